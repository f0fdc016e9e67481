' Lists and prints sales documents on the sale form. The text of cmbtipodoc (FACTURA, NVENTA,
' NENTREGA or PROFORMA) picks which header/detail table pair is queried, and the results are bound
' to DataGridView3 or DataGridView4 under fixed headings. The key handlers fill client and product
' codes from picker dialogs through the shared CodigoSeleccionado and DescripcionSeleccionado
' values, which are cleared right after each read. NumeroVenta works out the next document and
' remission-guide numbers from PUNTOEMISION, VerificaStockDeProductos checks each row of g against
' productos stock, and CrearCliente opens FrmCliNuevo for a RUC not yet stored. The print buttons
' pass the selected document to ImprimirFacturas and, when comprobar_si_tiene_guia finds a guide,
' to an external program.
Imports ADODB
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the documents of the chosen type whose refegreso falls between txtdesde and txthasta,
    ''' inclusive at both ends, newest first. Rows described as 'SALDO INICIAL' are excluded, and
    ''' only documents whose cliente matches a RUC in clientes appear, because of the inner join.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ' The range is saved to the per-user settings before the query runs, so it is kept even if
        ' the query then fails.
        SaveSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADODESDE", "VENTAS", txtdesde.Text)
        SaveSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADOHASTA", "VENTAS", txthasta.Text)
        Dim nombretabla As String = "egresocab"
        Dim nombretabladet As String = "egresodet"

        ' Any text other than the four listed values leaves the FACTURA tables in place.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                nombretabla = "egresocab"
                nombretabladet = "egresodet"
            Case "NVENTA"
                nombretabla = "notaventacab"
                nombretabladet = "notaventadet"
            Case "NENTREGA"
                nombretabla = "notaentregacab"
                nombretabladet = "notaentregadet"
            Case "PROFORMA"
                nombretabla = "proformacab"
                nombretabladet = "proformadet"
        End Select
        With DataGridView3
            ' VirtualMode is switched off while the grid is rebound and the columns are set up,
            ' then switched back on after the headings are set.
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim SQLCEC As OleDb.OleDbConnection
            Dim da As OleDb.OleDbDataAdapter
            Dim DS3 As New DataSet
            Dim DT As New DataTable


            Dim sql3 As String

            SQLCEC = New OleDb.OleDbConnection
            SQLCEC.ConnectionString = NombreCONEXION & NombreBD & contraseñabd

            ' The table name is joined into the SQL text, while the range values are passed as
            ' parameters.
            sql3 = "SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO,  cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & nombretabla & " cab,clientes c Where cab.descripcion<>'SALDO INICIAL' AND cab.cliente=c.RUC and cab.refegreso>=? and cab.refegreso<=? ORDER BY cab.REFeGRESO DESC; "
            da = New OleDb.OleDbDataAdapter(sql3, SQLCEC)
            ' OleDb binds "?" markers by position, so the parameter names are ignored and desde
            ' must be added before hasta to match the two markers in order.
            da.SelectCommand.Parameters.AddWithValue("@desde", txtdesde.Text)
            da.SelectCommand.Parameters.AddWithValue("@hasta", txthasta.Text)

            SQLCEC.Open()
            da.Fill(DT)
            .DataSource = DT
            SQLCEC.Close()
            ' The indexes 0 to 13 match the 14 columns of the SELECT in order; adding or
            ' reordering a column there shifts every width and heading below. Only NOMBRE (index
            ' 5) is wider, at 300.
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 300
            .Columns(6).Width = 100
            .Columns(7).Width = 100
            .Columns(8).Width = 100
            .Columns(9).Width = 100
            .Columns(10).Width = 100
            .Columns(11).Width = 100
            .Columns(12).Width = 100
            .Columns(13).Width = 100
            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "DESCRIPCION"
            .Columns(2).HeaderText = "FECHA"
            .Columns(3).HeaderText = "ESTADO"
            .Columns(4).HeaderText = "RUC CLIENTE"
            .Columns(5).HeaderText = "NOMBRE"
            .Columns(6).HeaderText = "SUBT. IVA 0%"
            .Columns(7).HeaderText = "SUBT. IVA %"
            .Columns(8).HeaderText = "TRANSPORTE"
            .Columns(9).HeaderText = "IVA %"
            .Columns(10).HeaderText = "IVA"
            .Columns(11).HeaderText = "TOTAL"
            .Columns(12).HeaderText = "RET IMPTO"
            .Columns(13).HeaderText = "RET IVA"
            .VirtualMode = True

            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
    End Sub

    ''' <summary>
    ''' Lists every document of the chosen type that has a detail line whose CODIGO equals
    ''' txtcodigo. The header and detail tables are joined on refegreso, so a document with several
    ''' matching lines appears once per line. Its columns and layout match those of Button12_Click.
    ''' </summary>
    Sub presentarvtaproducto()
        Dim nombretabla As String = "egresocab"
        Dim nombretabladet As String = "egresodet"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                nombretabla = "egresocab"
                nombretabladet = "egresodet"
            Case "NVENTA"
                nombretabla = "notaventacab"
                nombretabladet = "notaventadet"
            Case "NENTREGA"
                nombretabla = "notaentregacab"
                nombretabladet = "notaentregadet"
            Case "PROFORMA"
                nombretabla = "proformacab"
                nombretabladet = "proformadet"
        End Select

        With DataGridView4
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim SQLCEC As OleDb.OleDbConnection
            Dim da As OleDb.OleDbDataAdapter
            Dim DS3 As New DataSet
            Dim DT As New DataTable


            Dim sql3 As String

            SQLCEC = New OleDb.OleDbConnection
            SQLCEC.ConnectionString = NombreCONEXION & NombreBD & contraseñabd

            sql3 = "SELECT cab.refegreso, DESCRIPCION, fecha, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & nombretabla & " CAB," & nombretabladet & " DET,clientes c Where cab.descripcion<>'SALDO INICIAL' AND cab.cliente=c.RUC AND CODIGO=? AND cab.refegreso = det.refegreso ORDER BY cab.REFeGRESO DESC; "

            da = New OleDb.OleDbDataAdapter(sql3, SQLCEC)
            ' This is the only "?" in the query, so a single positional parameter is enough.
            da.SelectCommand.Parameters.AddWithValue("@codigo", txtcodigo.Text)

            SQLCEC.Open()
            da.Fill(DT)
            .DataSource = DT
            SQLCEC.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 300
            .Columns(6).Width = 100
            .Columns(7).Width = 100
            .Columns(8).Width = 100
            .Columns(9).Width = 100
            .Columns(10).Width = 100
            .Columns(11).Width = 100
            .Columns(12).Width = 100
            .Columns(13).Width = 100
            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "DESCRIPCION"
            .Columns(2).HeaderText = "FECHA"
            .Columns(3).HeaderText = "ESTADO"
            .Columns(4).HeaderText = "RUC CLIENTE"
            .Columns(5).HeaderText = "NOMBRE"
            .Columns(6).HeaderText = "SUBT. IVA 0%"
            .Columns(7).HeaderText = "SUBT. IVA %"
            .Columns(8).HeaderText = "TRANSPORTE"
            .Columns(9).HeaderText = "IVA %"
            .Columns(10).HeaderText = "IVA"
            .Columns(11).HeaderText = "TOTAL"
            .Columns(12).HeaderText = "RET IMPTO"
            .Columns(13).HeaderText = "RET IVA"
            .VirtualMode = True

            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        presentarvtaproducto()
    End Sub
    ''' <summary>
    ''' F1 opens the client picker, and its selection is copied in and then cleared so that a later
    ''' cancelled pick cannot reuse it. Enter looks up the typed RUC in clientes, with single quotes
    ''' doubled, and fills the name on a match. presentarvtacliente runs on Enter even when no
    ''' client is found.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaCli.ShowDialog()
            If Not CodigoSeleccionado = "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""

            End If

        End If

        If e.KeyCode = Keys.Enter Then
            Dim cn As New ADODB.Connection
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs As New Recordset
            rs.Open("select * from clientes where ruc='" & Replace(txtproveedor.Text, "'", "''") & "'", cn)
            If Not rs.EOF Then
                txtproveedor.Text = rs.Fields("ruc").Value
                txtnombreproveedor.Text = rs.Fields("nombre").Value
            End If
            rs.Close()
            cn.Close()
            ' This runs after the connection is closed, so it does not share this lookup's
            ' connection.
            presentarvtacliente()
        End If
    End Sub
    ''' <summary>
    ''' PresentarProd1 runs after an F1 pick only when a code was chosen, and on Enter before the
    ''' sales listing for the code is refreshed.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaProd.ShowDialog()
            If Not CodigoSeleccionado = "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProd1()

            End If

        End If

        If e.KeyCode = Keys.Enter Then
            PresentarProd1()
            presentarvtaproducto()

        End If


    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    ''' <summary>
    ''' NuevaVenta resets the form for the new type first. chkparafacturar is then cleared for every
    ''' type except NENTREGA, which keeps its current state.
    ''' </summary>
    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        NuevaVenta()
        If cmbtipodoc.Text = "NENTREGA" Then

            Exit Sub
        End If
        chkparafacturar.Checked = False

    End Sub

    ''' <summary>
    ''' Builds the next number for the chosen document type: it takes the highest NUMERACION stored
    ''' in PUNTOEMISION for that TIPO and point of sale and adds one. The remission-guide number
    ''' comes from the GUIAR row in the same way. The result is left in the shared numeroegreso and
    ''' shown in txtnumero and txtnumguia. Establecerpuntoemisionbase runs first, before any query.
    ''' </summary>
    Sub NumeroVenta()
        Establecerpuntoemisionbase()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New Recordset
        If cmbtipodoc.Text = "FACTURA" Then
            rs.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='FAC' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-") & "'", cn)
        End If
        If cmbtipodoc.Text = "NVENTA" Then
            rs.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NV' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-") & "'", cn)
            ' Every type except FACTURA forces both percentage boxes to 0.
            txtporcrenta.Text = 0
            txtporciva.Text = 0
        End If
        If cmbtipodoc.Text = "NENTREGA" Then
            rs.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NE' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANE", "1") & "'", cn)
            txtporcrenta.Text = 0
            txtporciva.Text = 0
        End If
        If cmbtipodoc.Text = "PROFORMA" Then
            ' PROFORMA always uses the point of sale '1' rather than a stored setting.
            rs.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='PR' AND punto_de_venta='" & 1 & "'", cn)
            txtporcrenta.Text = 0
            txtporciva.Text = 0
        End If
        ' MAX over no rows still returns one row holding Null. Null & "" gives "", and Val("") is
        ' 0, so the first document of a type gets number 1. A stored maximum of 41 gives 42.
        If Not rs.EOF Then
            numeroegreso = Val(rs.Fields("maximo").Value & "") + 1
        Else
            numeroegreso = 1
        End If
        rs.Close()
        rs = New Recordset
        rs.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='GUIAR' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-") & "'", cn)
        If Not rs.EOF Then
            ' The guide number is the FGUIAR prefix followed by EncerarPuntoemision of the next
            ' GUIAR value with 7.
            txtnumguia.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-") & EncerarPuntoemision(Val(rs.Fields("maximo").Value & "") + 1, 7)
        End If
        rs.Close()
        cn.Close()

        ' FACTURA and NVENTA numbers carry their point-of-sale prefix in front. NENTREGA and
        ' PROFORMA show only the EncerarPuntoemision part.
        If cmbtipodoc.Text = "FACTURA" Then
            txtnumero.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-") & EncerarPuntoemision(numeroegreso, 7)
        End If
        If cmbtipodoc.Text = "NVENTA" Then
            txtnumero.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-") & EncerarPuntoemision(numeroegreso, 7)
        End If
        If cmbtipodoc.Text = "NENTREGA" Then
            txtnumero.Text = EncerarPuntoemision(numeroegreso, 7)
        End If
        If cmbtipodoc.Text = "PROFORMA" Then
            txtnumero.Text = EncerarPuntoemision(numeroegreso, 7)
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when at least one row of g asks for more than the stored stock, and 0 otherwise. A
    ''' row counts only while Button1 reads "Guardar" and the CONTROLSTOCK setting is 1, which is
    ''' its default. The loop checks every row and shows one message per short row instead of
    ''' stopping at the first.
    ''' </summary>
    Public Function VerificaStockDeProductos() As Long
        VerificaStockDeProductos = 0
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim fila As Long
        ' The loop starts at row 1, so row 0 is never checked.
        For fila = 1 To g.Rows - 1

            'aqui verificamos el stock
            Dim rs As ADODB.Recordset
            rs = New ADODB.Recordset

            ' Stock is looked up by the value in column 0 matched against cbodega and column 1
            ' matched against codigo, both trimmed and with single quotes doubled. A row with no
            ' match is skipped.
            rs.Open("SELECT stock From productos where cbodega='" & Replace(Trim(g.TextMatrix(fila, 0)), "'", "''") & "' and codigo='" & Replace(Trim(g.TextMatrix(fila, 1)), "'", "''") & "'", cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

            If Not rs.EOF Then

                ' The quantity needed is column 3 times column 9. For example, 2 × 12 = 24 against
                ' a stock of 20 is rejected, while 24 against 24 passes, because the test is
                ' strictly greater than.
                If Val(g.TextMatrix(fila, 3)) * Val(g.TextMatrix(fila, 9)) > rs.Fields("stock").Value() Then
                    If Button1.Text = "Guardar" Then
                        If Val(GetSetting(NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", 1)) = 1 Then
                            MsgBox("La cantidad digitada del codigo " & g.TextMatrix(fila, 1) & " no esta disponible en stock, maximo: " & rs.Fields("stock").Value, vbInformation, "Información")
                            VerificaStockDeProductos = 1
                        End If
                    End If

                End If

            End If
            rs.Close()

        Next

        cn.Close()
    End Function
    ''' <summary>
    ''' Does nothing when the RUC is already in clientes. Otherwise, when the CIRUC setting is 1
    ''' (its default), the RUC is checked by ValidaCIRuc and its first 10 characters by
    ''' VerificaCedula2, and the user is asked only if both checks fail. Answering No closes the
    ''' recordset and connection and leaves; in every other case FrmCliNuevo opens modally with
    ''' clicrear = 1 and the RUC filled in.
    ''' </summary>
    Sub CrearCliente()

        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New Recordset
        rs.Open("select * from clientes WHERE RUC='" & Replace(txtruc.Text, "'", "''") & "';", cn)
        If rs.EOF Then
            Dim validoruc, validocedula As Boolean
            validoruc = True
            validocedula = True
            If Val(GetSetting(NOMBREINFACO, "CONFIGURACION", "CIRUC", 1)) = 1 Then
                If ValidaCIRuc(txtruc.Text) = 0 Then validoruc = False
                If Not VerificaCedula2(Mid(txtruc.Text, 1, 10)) Then validocedula = False

                If Not validoruc And Not validocedula Then
                    If MsgBox("Cedula no paso por ninguno de los dos validadores diponibles, desea continuar? ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Informacion") = MsgBoxResult.No Then
                        rs.Close()
                        cn.Close()
                        Exit Sub
                    End If
                End If
            End If

            FrmCliNuevo.clicrear = 1

            FrmCliNuevo.txtci.Text = txtruc.Text
            FrmCliNuevo.StartPosition = FormStartPosition.CenterScreen

            FrmCliNuevo.ShowDialog()
        End If
        rs.Close()

        cn.Close()
    End Sub

    ''' <summary>
    ''' Enter copies the edited text into column 2 of the current row of g. Escape hides the box
    ''' without writing, and both return focus to g.
    ''' </summary>
    Private Sub textodescripcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textodescripcion.KeyDown
        If e.KeyCode = Keys.Enter Then
            textodescripcion.Visible = False
            g.TextMatrix(g.Row, 2) = textodescripcion.Text
            g.Focus()
        End If
        If e.KeyCode = Keys.Escape Then
            textodescripcion.Visible = False
            g.Focus()
        End If
    End Sub

    Private Sub textodescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textodescripcion.TextChanged

    End Sub

    Private Sub txttransporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransporte.TextChanged
        ' The totals are recalculated on every change to the transport value, including each
        ' keystroke.
        Totales()
    End Sub

    Private Sub Label35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label35.Click

    End Sub

    ''' <summary>
    ''' Uses the value of the first selected cell in DataGridView1 as the document number. For
    ''' NENTREGA it opens the delivery-note report directly. For other types it offers to print, and
    ''' then, whatever the answer, offers the remission guide when one is recorded.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If DataGridView1.SelectedCells.Count = 0 Then Exit Sub
        If cmbtipodoc.Text = "NENTREGA" Then

            ' Val turns the cell text into a number before it reaches the label, so for example
            ' "0000042" becomes 42.
            frm_reporte_nentrega.lbl_nota_entrega.Text = Val(DataGridView1.SelectedCells.Item(0).Value.ToString)

            frm_reporte_nentrega.ShowDialog()
        Else
            If MsgBox("IMPRIMIR " & cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then

                ImprimirFacturas(DataGridView1.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text)
            End If
            'IMPRIMIMOS LA GUIA DE REMISION
            If comprobar_si_tiene_guia(DataGridView1.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text) = True Then
                If MsgBox("IMPRIMIR Guia Remision", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                    ' DIRECTACTUAL is written before the Shell call, so the value is already
                    ' stored when the external program starts. The /IMPVGRE switch and the
                    ' document number are passed on its command line.
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPVGRE " & DataGridView1.SelectedCells.Item(0).Value.ToString, AppWinStyle.NormalFocus)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the header table for tipo_doc holds a row with this refegreso whose
    ''' conguia is -1, the value VB uses for True.
    ''' </summary>
    Function comprobar_si_tiene_guia(ByVal numero_factura As String, ByVal tipo_doc As String) As Boolean
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        cn = New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim tabla As String

        If tipo_doc = "FACTURA" Then
            tabla = "egresocab"
        End If

        If tipo_doc = "NVENTA" Then
            tabla = "notaventacab"
        End If

        If tipo_doc = "NENTREGA" Then
            tabla = "notaentregacab"
        End If

        If tipo_doc = "PROFORMA" Then
            tabla = "proformacab"
        End If

        rs = New ADODB.Recordset

        rs.Open("SELECT * From " & tabla & " where refegreso='" & Replace(numero_factura, "'", "''") & "' and conguia=-1", cn)

        If Not rs.EOF Then
            comprobar_si_tiene_guia = True
        Else
            comprobar_si_tiene_guia = False
        End If
        rs.Close()

        cn.Close()
    End Function

    ''' <summary>
    ''' Does the same as the non-NENTREGA branch of Button14_Click, but takes the document number
    ''' from the first selected cell of DataGridView2.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        If DataGridView2.SelectedCells.Count = 0 Then Exit Sub
        If MsgBox("IMPRIMIR " & cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then

            ImprimirFacturas(DataGridView2.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text)

        End If
        'IMPRIMIMOS LA GUIA DE REMISION

        If comprobar_si_tiene_guia(DataGridView2.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text) = True Then
            If MsgBox("IMPRIMIR Guia Remision", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPVGRE " & DataGridView2.SelectedCells.Item(0).Value.ToString, AppWinStyle.NormalFocus)
            End If

        End If

    End Sub

End Class
