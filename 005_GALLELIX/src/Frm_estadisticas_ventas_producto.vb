' Shows a per-product sales summary for a chosen date range and an optional category, read through
' ADO from the sales detail, sales header and product tables and shown in a grid with footer
' totals. Each range button sets the two date pickers and then calls presentar_listado, which
' rebuilds the grid from scratch. The load handler lays out six grid columns, and the row filling,
' the footer sums and the clipboard export all depend on that column order. cargar_categorias
' fills the category combo with a leading "Todas" entry, which presentar_listado treats as no
' filter.
Imports ADODB

Public Class Frm_estadisticas_ventas_producto

    Private Sub btn_hoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_hoy.Click
        ' The range covers today only, from midnight to 23:59:59, so sales stamped late in the
        ' evening are still included.
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        dtdesde.Value = New DateTime(dthasta.Value.Year, dthasta.Value.Month, dthasta.Value.Day, 0, 0, 0)
        presentar_listado()
    End Sub

    Private Sub btn_3_meses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3_meses.Click
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        ' Start is midnight 90 days back and end is tonight's last second, so the range spans 91
        ' calendar days counting both ends.
        dtdesde.Value = New DateTime(dthasta.Value.AddDays(-90).Year, dthasta.Value.AddDays(-90).Month, dthasta.Value.AddDays(-90).Day, 0, 0, 0)
        presentar_listado()
    End Sub

    Private Sub btn_semana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_semana.Click
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        ' Same pattern as the other range buttons: seven days back at 00:00:00 through today at
        ' 23:59:59, eight calendar days inclusive.
        dtdesde.Value = New DateTime(dthasta.Value.AddDays(-7).Year, dthasta.Value.AddDays(-7).Month, dthasta.Value.AddDays(-7).Day, 0, 0, 0)
        presentar_listado()
    End Sub

    Sub presentar_listado()
        ' Turns the configured percentage into a multiplier, read through GetSetting with a
        ' default of 12: 12 / 100 + 1 = 1.12, so a stored price of 10.00 is shown as 11.20.
        Dim fiva As Double = (GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", "12") / 100) + 1
        Dim cndbusqueda As ADODB.Connection
        cndbusqueda = New ADODB.Connection
        ' A client-side cursor makes RecordCount known once the recordset opens, and the row loop
        ' below depends on that count.
        cndbusqueda.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cndbusqueda.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Finally closes the connection even when the query or grid filling throws; the exception
        ' still propagates to the calling handler.
        Try
        Dim rs As New ADODB.Recordset
        Dim cadena_sql As String
        ' "Todas" is the sentinel added first by cargar_categorias. Any other text filters by
        ' category, with single quotes doubled so a category name containing an apostrophe stays
        ' inside the SQL literal.
        If cmb_categoria.Text <> "Todas" Then
            ' precio_promedio is weighted by quantity: 2 units at 5 and 1 unit at 8 give total 18
            ' and quantity 3, so the average is 6. Rows whose header is marked ELIMINADO are
            ' excluded, and the join also matches the product's warehouse against the detail
            ' line's warehouse.
            cadena_sql = "SELECT EGRESODET.CODIGO, PRODUCTOS.CATEGORIA, EGRESODET.DESCRIPCIONP, SUM(EGRESODET.CANTIDAD) AS veces, SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) / SUM(EGRESODET.CANTIDAD) AS precio_promedio, SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) AS total FROM EGRESODET INNER JOIN EGRESOCAB ON EGRESODET.REFEGRESO = EGRESOCAB.REFEGRESO INNER JOIN PRODUCTOS ON EGRESODET.CODIGO = PRODUCTOS.CODIGO AND PRODUCTOS.CBODEGA = EGRESODET.BODEGAS WHERE EGRESOCAB.Fecha>='" & Format(dtdesde.Value, "yyyyMMdd HH:mm:ss") & "' and EGRESOCAB.Fecha<='" & Format(dthasta.Value, "yyyyMMdd HH:mm:ss") & "' and PRODUCTOS.categoria='" & Replace(cmb_categoria.Text, "'", "''") & "' and egresocab.ESTADO<>'ELIMINADO' GROUP BY EGRESODET.CODIGO, PRODUCTOS.CATEGORIA, EGRESODET.DESCRIPCIONP"
        Else
            cadena_sql = "SELECT EGRESODET.CODIGO, PRODUCTOS.CATEGORIA, EGRESODET.DESCRIPCIONP, SUM(EGRESODET.CANTIDAD) AS veces, SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) / SUM(EGRESODET.CANTIDAD) AS precio_promedio, SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) AS total FROM EGRESODET INNER JOIN EGRESOCAB ON EGRESODET.REFEGRESO = EGRESOCAB.REFEGRESO INNER JOIN PRODUCTOS ON EGRESODET.CODIGO = PRODUCTOS.CODIGO AND PRODUCTOS.CBODEGA = EGRESODET.BODEGAS WHERE EGRESOCAB.Fecha>='" & Format(dtdesde.Value, "yyyyMMdd HH:mm:ss") & "' and EGRESOCAB.Fecha<='" & Format(dthasta.Value, "yyyyMMdd HH:mm:ss") & "' and egresocab.ESTADO<>'ELIMINADO' GROUP BY EGRESODET.CODIGO, PRODUCTOS.CATEGORIA, EGRESODET.DESCRIPCIONP"
        End If
        ' Appended after either branch, so both queries list the best-selling products first by
        ' units sold.
        cadena_sql &= " ORDER BY veces DESC"

        rs.Open(cadena_sql, cndbusqueda, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Old rows are cleared only after the query opens, so a failed query leaves the previous
        ' listing on screen.
        Dgv_listado.Rows.Clear()
        If Not rs.EOF Then
            For i = 1 To rs.RecordCount
                ' Quantity is shown raw, while price and total are scaled by fiva and formatted
                ' with two decimals; the argument order must match the columns defined in the Load
                ' handler.
                Dgv_listado.Rows.Add(rs.Fields("codigo").Value, rs.Fields("categoria").Value, rs.Fields("descripcionp").Value, rs.Fields("veces").Value, Format((Val(rs.Fields("precio_promedio").Value) * fiva), "0.00"), Format((Val(rs.Fields("total").Value) * fiva), "0.00"))
                rs.MoveNext()
            Next i
        End If

        rs.Close()
        Finally
        cndbusqueda.Close()
        End Try

        Dgv_listado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        ' The footer sums read column 3 (quantity) and column 5 (total, already scaled by fiva)
        ' back from the grid, so they reflect exactly what is displayed.
        Dim suma_veces As Integer
        For Each fila As DataGridViewRow In Dgv_listado.Rows
            suma_veces += Val(fila.Cells(3).Value)
        Next
        lbl_suma_veces.Text = suma_veces

        Dim suma_valor As Double
        For Each fila As DataGridViewRow In Dgv_listado.Rows
            suma_valor += Val(fila.Cells(5).Value)
        Next
        lbl_suma_valor.Text = Format(suma_valor, "0.00")
    End Sub

    Private Sub btn_dos_semanas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_dos_semanas.Click
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        dtdesde.Value = New DateTime(dthasta.Value.AddDays(-14).Year, dthasta.Value.AddDays(-14).Month, dthasta.Value.AddDays(-14).Day, 0, 0, 0)
        presentar_listado()
    End Sub

    Private Sub btn_1_mes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1_mes.Click
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        dtdesde.Value = New DateTime(dthasta.Value.AddDays(-30).Year, dthasta.Value.AddDays(-30).Month, dthasta.Value.AddDays(-30).Day, 0, 0, 0)
        presentar_listado()
    End Sub

    Private Sub btn_exportar_xls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exportar_xls.Click
        If Dgv_listado.RowCount = 0 Then
            MsgBox("No hay nada en el listado para copiar...")
        Else
            Try
                Dim copiado_clipboard As String = ""
                For fila As Integer = 0 To Dgv_listado.RowCount - 1
                    ' Moving CurrentCell to each row is how CurrentRow is made to point at that
                    ' row; the selection is left on the last row afterwards.
                    Dgv_listado.CurrentCell = Dgv_listado(0, fila)
                    For columna As Integer = 0 To Dgv_listado.ColumnCount - 1
                        If IsNothing(Dgv_listado.CurrentRow.Cells(columna).Value) Then
                            MsgBox("Nada")
                        End If
                        ' Null database values are written as a single space, so each row keeps
                        ' the same number of tab-separated columns when pasted.
                        If IsDBNull(Dgv_listado.CurrentRow.Cells(columna).Value) Then
                            copiado_clipboard &= " " & vbTab
                        Else
                            copiado_clipboard &= Trim(Dgv_listado.CurrentRow.Cells(columna).Value) & vbTab
                        End If
                    Next columna
                    copiado_clipboard &= vbCrLf
                Next fila
                ' The text is one line per grid row, with tab-separated cells and CRLF line ends,
                ' a layout spreadsheets split into cells when pasted.
                Clipboard.Clear()
                Clipboard.SetText(copiado_clipboard)
                MsgBox("Copiado a portapapeles, para obtener la informacion abra excel y presione Ctrl-V o pegar...")
            Catch ex As Exception
                MsgBox("Ocurrio el sigiente error al exportar: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub Frm_estadisticas_ventas_producto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column indexes 0 to 5 set here are the positions that presentar_listado fills and sums,
        ' so reordering them means changing those indexes too.
        Dgv_listado.ColumnCount = 6
        Dgv_listado.ColumnHeadersVisible = True
        Dim estilocabecera As DataGridViewCellStyle = New DataGridViewCellStyle()
        estilocabecera.BackColor = Color.Beige
        estilocabecera.Font = New Font("Verdana", 8, FontStyle.Bold)
        Dgv_listado.ColumnHeadersDefaultCellStyle = estilocabecera
        Dgv_listado.Columns(0).Name = "Codigo"
        Dgv_listado.Columns(1).Name = "Categoria"
        Dgv_listado.Columns(2).Name = "Descripcion"
        Dgv_listado.Columns(3).Name = "Cantidad"
        Dgv_listado.Columns(4).Name = "Precio"
        Dgv_listado.Columns(5).Name = "Total"
        Dgv_listado.Columns(0).Width = 80
        Dgv_listado.Columns(1).Width = 180
        Dgv_listado.Columns(2).Width = 320
        Dgv_listado.Columns(3).Width = 80
        Dgv_listado.Columns(4).Width = 80
        Dgv_listado.Columns(5).Width = 80
        Dgv_listado.AllowUserToAddRows = False
        Dgv_listado.AllowUserToDeleteRows = False
        Dgv_listado.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dgv_listado.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dgv_listado.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The form opens on today's range and loads the listing before the category combo is
        ' filled.
        dthasta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        dtdesde.Value = New DateTime(dthasta.Value.Year, dthasta.Value.Month, dthasta.Value.Day, 0, 0, 0)
        presentar_listado()
        cargar_categorias()
    End Sub

    Sub cargar_categorias()
        Dim cnd_categorias As New ADODB.Connection
        cnd_categorias.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnd_categorias.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs_categorias As New ADODB.Recordset
        ' Products whose warehouse code is 99 do not contribute categories to the filter list.
        Dim cadsql As String = "SELECT distinct categoria from productos where cbodega<>99 order by categoria"
        rs_categorias.Open(cadsql, cnd_categorias, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        cmb_categoria.Items.Clear()
        cmb_categoria.Items.Add("Todas")
        For i = 1 To rs_categorias.RecordCount
            cmb_categoria.Items.Add(rs_categorias.Fields("categoria").Value)
            rs_categorias.MoveNext()
        Next i
        rs_categorias.Close()
        cnd_categorias.Close()
        ' Selecting "Todas" last leaves the combo in the no-filter state for the next listing.
        cmb_categoria.Text = "Todas"
    End Sub

    Private Sub btn_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cerrar.Click
        Me.Close()
    End Sub


    Private Sub btn_presentar_actualizar_listado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_presentar_actualizar_listado.Click
        presentar_listado()
    End Sub

    Private Sub btn_ayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ayer.Click
        ' Steps back one day from the current end date rather than from the clock, so repeated
        ' clicks walk back one day at a time.
        dthasta.Value = New DateTime(dthasta.Value.AddDays(-1).Year, dthasta.Value.AddDays(-1).Month, dthasta.Value.AddDays(-1).Day, 23, 59, 59)
        dtdesde.Value = New DateTime(dthasta.Value.Year, dthasta.Value.Month, dthasta.Value.Day, 0, 0, 0)
        presentar_listado()
    End Sub
End Class
