''' <summary>
''' Lists every product of the current warehouse with its stock, unit cost and stock value, then
''' looks up each product's latest outgoing movement, latest sales note and latest purchase to show
''' how long it has gone without selling. The loader fills cells by column position, so
''' configura_dgv_con_columnas must run first to clear the grid and build its nine columns; both the
''' form load and the refresh button call the two routines in that order. The export button copies
''' whatever the grid shows to the clipboard as tab-separated text.
''' </summary>
Public Class Frm_antiguedad_producto_sin_venta


    Private Sub btn_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The loader only appends rows, so the grid is cleared and rebuilt first; otherwise each
    ''' refresh would duplicate the list.
    ''' </summary>
    Private Sub btn_actualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_actualizar.Click
        configura_dgv_con_columnas()
        presentar_antiguedad_del_producto_sin_ventas()
    End Sub



    ''' <summary>
    ''' Runs one query for the product list, then three single-row queries per product on the same
    ''' open connection. Columns 5 and 6 hold months and days since the last sale, 7 the last
    ''' purchase date and 8 the last sale date.
    ''' </summary>
    Sub presentar_antiguedad_del_producto_sin_ventas()

        Dim RS As New ADODB.Recordset
        Dim cn As New ADODB.Connection
        Dim f As Integer
        Dim fechaminima As Date

        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        ' For Access the database name and password are appended to the connection string; any
        ' other type uses the string as it is.
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Else
            cn.Open(NombreCONEXION)
        End If

        ' Single quotes in the warehouse code are doubled so the value stays inside the SQL
        ' literal. The stock value comes from the query as cost times stock.
        RS.Open("SELECT CODIGO, DESCRIPCION, STOCK, COSTO, COSTO * STOCK AS INVERSION FROM PRODUCTOS WHERE (CBODEGA = '" & Replace(CODIGOBODEGA, "'", "''") & "') order by descripcion", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While RS.EOF = False

            ' Only eight values are given for nine columns: the three empty strings fill columns 5
            ' to 7, and column 8 stays empty until the sale lookups below fill it.
            Dgv_listado.Rows.Add(RS.Fields("codigo").Value, _
                                 RS.Fields("descripcion").Value, _
                                 RS.Fields("stock").Value, _
                                 Math.Round(RS.Fields("costo").Value, 2), _
                                 Math.Round(RS.Fields("inversion").Value, 2), _
                                 "", "", "" _
                                 )

            RS.MoveNext()

        End While

        RS.Close()

        'recorremos los productos para buscar la ultima fecha en que se egresaron
        fechaminima = #12/31/2100#

        For f = 0 To Dgv_listado.Rows.Count - 1

            ' Val turns the cell text into a number, so negative stock is highlighted in yellow;
            ' text that is not numeric reads as 0 and is not marked.
            If Val(Dgv_listado.Item(2, f).Value) < 0 Then Dgv_listado.Rows(f).Cells(2).Style.BackColor = Color.Yellow

            ' Descriptions that start with a space are highlighted in orange.
            If Mid(Dgv_listado.Item(1, f).Value, 1, 1) = " " Then Dgv_listado.Rows(f).Cells(1).Style.BackColor = Color.Orange

            ' Sorting by date descending and taking TOP 1 yields the most recent outgoing movement
            ' that contains this product code.
            RS.Open("Select TOP (1) EGRESOCAB.FECHA FROM EGRESOCAB INNER JOIN EGRESODET ON EGRESOCAB.REFEGRESO = EGRESODET.REFEGRESO WHERE (EGRESODET.CODIGO = '" & Replace(Dgv_listado.Item(0, f).Value & "", "'", "''") & "') ORDER BY EGRESOCAB.FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' Resetting the marker to 31 Dec 2100 means the sales-note check below only replaces
            ' values when a note is dated later than that.
            If RS.EOF Then
                Dgv_listado.Item(5, f).Value = "Nunca se ha vendido"
                Dgv_listado.Item(6, f).Value = "Nunca se ha vendido"
                Dgv_listado.Item(8, f).Value = "Sin ventas"
                Dgv_listado.Rows(f).Cells(5).Style.BackColor = Color.Gray
                Dgv_listado.Rows(f).Cells(6).Style.BackColor = Color.Gray
                Dgv_listado.Rows(f).Cells(8).Style.BackColor = Color.Gray
                fechaminima = #12/31/2100#
            Else
                Dgv_listado.Item(8, f).Value = RS.Fields("fecha").Value
                ' DateDiff by month counts calendar month boundaries crossed, so 31 Jan to 1 Feb
                ' gives 1. The trailing space stores the number as text, like the label strings.
                Dgv_listado.Item(5, f).Value = DateDiff(DateInterval.Month, RS.Fields("fecha").Value, Now) & " "
                Dgv_listado.Item(6, f).Value = DateDiff(DateInterval.Day, RS.Fields("fecha").Value, Now) & " "
                ' DateValue drops the time of day, so the comparison below is made by whole days.
                fechaminima = DateValue(RS.Fields("fecha").Value)
            End If

            RS.Close()

            'buscamos en notaventacab para ver si hubo una venta de contado que no genera egreso

            RS.Open("SELECT TOP (1) NOTAVENTACAB.FECHA FROM NOTAVENTACAB INNER JOIN NOTAVENTADET ON NOTAVENTACAB.REFEGRESO = NOTAVENTADET.REFEGRESO WHERE (NOTAVENTADET.CODIGO = '" & Replace(Dgv_listado.Item(0, f).Value & "", "'", "''") & "') ORDER BY NOTAVENTACAB.FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' A sales note replaces the shown sale only if it is strictly later. For example, an
            ' outgoing movement on 10 Mar and a note on 15 Mar show 15 Mar, while a note on the
            ' same day keeps the movement's values.
            If RS.EOF = False Then
                If fechaminima < DateValue(RS.Fields("fecha").Value) Then
                    Dgv_listado.Item(8, f).Value = RS.Fields("fecha").Value
                    Dgv_listado.Item(5, f).Value = DateDiff(DateInterval.Month, RS.Fields("fecha").Value, Now) & " "
                    Dgv_listado.Item(6, f).Value = DateDiff(DateInterval.Day, RS.Fields("fecha").Value, Now) & " "
                End If
            End If

            RS.Close()

            'buscamos la ultima fecha de compra
            RS.Open("Select TOP (1) INGRESOCAB.FECHA FROM INGRESOCAB INNER JOIN INGRESODET ON INGRESOCAB.REFINGRESO = INGRESODET.REFINGRESO WHERE (INGRESODET.CODIGO = '" & Replace(Dgv_listado.Item(0, f).Value & "", "'", "''") & "') ORDER BY INGRESOCAB.FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' Products with no incoming movement get "Sin compras" in orange red instead of a
            ' date.
            If RS.EOF = True Then
                Dgv_listado.Item(7, f).Value = "Sin compras"
                Dgv_listado.Rows(f).Cells(7).Style.BackColor = Color.OrangeRed
            Else
                Dgv_listado.Item(7, f).Value = RS.Fields("fecha").Value
            End If

            RS.Close()

        Next


        cn.Close()

    End Sub

    Private Sub Frm_antiguedad_producto_sin_venta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        configura_dgv_con_columnas()
        presentar_antiguedad_del_producto_sin_ventas()

    End Sub

    ''' <summary>
    ''' Setting ColumnCount to 9 adds or removes columns as needed, and the names, widths and
    ''' alignments below are applied by position.
    ''' </summary>
    Sub configura_dgv_con_columnas()

        Dgv_listado.Rows.Clear()

        Dgv_listado.ColumnCount = 9

        Dgv_listado.ColumnHeadersVisible = True

        Dim columnHeaderStyle As New DataGridViewCellStyle()
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Dgv_listado.ColumnHeadersDefaultCellStyle = columnHeaderStyle

        Dgv_listado.Columns(0).Name = "Codigo"
        Dgv_listado.Columns(1).Name = "Descripcion"
        Dgv_listado.Columns(2).Name = "Unidades"
        Dgv_listado.Columns(3).Name = "Costo unitario"
        Dgv_listado.Columns(4).Name = "Total"
        Dgv_listado.Columns(5).Name = "Antiguedad sin venta en (Meses)"
        Dgv_listado.Columns(6).Name = "En (Dias)"
        Dgv_listado.Columns(7).Name = "Ultima compra"
        Dgv_listado.Columns(8).Name = "Ultima venta"

        Dgv_listado.Columns(0).Width = 100
        Dgv_listado.Columns(1).Width = 250
        Dgv_listado.Columns(2).Width = 80
        Dgv_listado.Columns(3).Width = 80
        Dgv_listado.Columns(4).Width = 80
        Dgv_listado.Columns(5).Width = 240
        Dgv_listado.Columns(6).Width = 140
        Dgv_listado.Columns(7).Width = 140
        Dgv_listado.Columns(8).Width = 140

        Dgv_listado.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dgv_listado.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dgv_listado.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dgv_listado.AllowUserToAddRows = False
        Dgv_listado.AllowUserToDeleteRows = False

        ' The last purchase and last sale columns mix dates with text labels, so sorting is turned
        ' off for them.
        Dgv_listado.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_listado.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable


    End Sub

    ''' <summary>
    ''' Builds one text block with a tab after every cell and a line break after every row, so a
    ''' spreadsheet pastes each grid row onto one line.
    ''' </summary>
    Private Sub btn_exportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exportar.Click

        'si no hay nada que copiar...
        If Dgv_listado.RowCount = 0 Then
            MsgBox("No hay nada en el listado para copiar...")
            Exit Sub
        End If

        Dim row As Integer
        Dim col As Integer
        Dim copyBuffer As String

        Try
            copyBuffer = "" 'reinicializamos el buffer...
            For row = 0 To Dgv_listado.RowCount - 1
                'aqui instruimos para mandar a seleccionar todos los campos de la row actual, en el bucle
                Dgv_listado.CurrentCell = Dgv_listado.Item(0, row)
                For col = 0 To Dgv_listado.ColumnCount - 1
                    If IsNothing(Dgv_listado.CurrentRow.Cells.Item(col).Value) Then MsgBox("Nada")

                    ' Database nulls become a single space so the later cells stay in their
                    ' columns.
                    If IsDBNull(Dgv_listado.CurrentRow.Cells.Item(col).Value) Then
                        copyBuffer = copyBuffer & " " & vbTab
                    Else
                        ' Trim turns the cell value into text and drops leading and trailing
                        ' spaces.
                        copyBuffer = copyBuffer & Trim(Dgv_listado.CurrentRow.Cells.Item(col).Value) & vbTab
                    End If

                Next

                copyBuffer = copyBuffer & vbCrLf 'y agregando el salto de linea
            Next
            'borramos el portapapeles
            Clipboard.Clear()
            Clipboard.SetText(copyBuffer) 'fijamos el nuevo texto al portapapeles...
            MsgBox("Copiado a portapapeles, para obtener la informacion abra excel y presione Ctrl-V o pegar...")
        Catch ex As Exception
            ' Any error while building the text or writing to the clipboard is reported in a
            ' message box, and nothing more is copied.
            MsgBox("Ocurrio el sigiente error al exportar: " & ex.Message)
        End Try

    End Sub
End Class
