' Searches sales credit notes into the g3 and g4 grids, loads a chosen note when a row of g2, g3
' or g4 is double-clicked, fills client and product boxes from F1 lookup lists, computes the next
' credit-note number and checks grid quantities against stock. The text of cmbtipodoc picks the
' header/detail table pair used by the searches: FACTURA, NVENTA or NENTREGA. Each search, the
' numbering and the stock check open their own ADODB connection from NombreCONEXION & NombreBD &
' contraseñabd and close it when done. Lookups hand their pick back through the shared
' CodigoSeleccionado and DescripcionSeleccionado, which are cleared after reading.
Imports ADODB
Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the credit notes whose refegreso lies between txtdesde and txthasta, both ends
    ''' included, newest reference first, in grid g3.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        Dim sql1 As String
        Dim sql2 As String
        ' Default pair, so any cmbtipodoc text other than the three cases below still queries the
        ' FACTURA tables.
        sql1 = "notacreditocab" : sql2 = "notacreditodet"
        Select Case cmbtipodoc.Text
            Case "FACTURA" : sql1 = "notacreditocab" : sql2 = "notacreditodet"
            Case "NVENTA" : sql1 = "notacreditonvcab" : sql2 = "notacreditonvdet"
            Case "NENTREGA" : sql1 = "notacreditonecab" : sql2 = "notacreditonedet"
        End Select
        With g3
            ' Keeps only the heading row, so each search replaces the previous results instead of
            ' adding to them.
            .Rows = 1 'prepara grilla para dibujar los registros
            'selecciona datos de la notacredito de acuerdo al tipo de documento
            Dim cn1 As Connection
            cn1 = New Connection
            cn1.CursorLocation = CursorLocationEnum.adUseClient
            cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs1 As Recordset
            rs1 = New Recordset
            With rs1
                ' Doubling each single quote keeps what is typed in the range boxes inside the SQL
                ' literal. The inner join on clientes.RUC leaves out notes whose cliente has no
                ' matching client row.
                .Open("SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO,  cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & sql1 & " cab,clientes c Where cab.cliente=c.RUC and cab.refegreso>='" & Replace(txtdesde.Text, "'", "''") & "' and cab.refegreso<='" & Replace(txthasta.Text, "'", "''") & "' ORDER BY cab.REFeGRESO DESC; ", cn1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End With
            ' The heading defines 15 columns (0 to 14). Column 4 (# FAC) is never filled by the
            ' loop. The grid stays hidden while rows are added and is shown again after the loop.
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  " : .Visible = False
            Do While Not rs1.EOF
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = rs1.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = rs1.Fields("descripcion").Value
                ' fecha is parsed with DateValue and shown as day/month/year, e.g. 5 March 2021
                ' becomes 05/03/2021.
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(rs1.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = rs1.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = rs1.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = rs1.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(rs1.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(rs1.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(rs1.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(rs1.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(rs1.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(rs1.Fields("TTOTAL").Value, "0.00")
                ' The two retention columns are copied as stored, unlike the amounts above, which
                ' are formatted to two decimals.
                .TextMatrix(.Rows - 1, 13) = rs1.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = rs1.Fields("RETENCIONIVA").Value
                rs1.MoveNext()
            Loop
            .Visible = True
            rs1.Close()
            cn1.Close() 'cierra conexion
        End With

    End Sub

    ''' <summary>
    ''' Lists in grid g4 the credit notes that contain the product typed in txtcodigo, using the
    ''' detail table of the selected document type.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim sql1 As String
        Dim sql2 As String
        sql1 = "notacreditocab" : sql2 = "notacreditodet"
        Select Case cmbtipodoc.Text
            Case "FACTURA" : sql1 = "notacreditocab" : sql2 = "notacreditodet"
            Case "NVENTA" : sql1 = "notacreditonvcab" : sql2 = "notacreditonvdet"
            Case "NENTREGA" : sql1 = "notacreditonecab" : sql2 = "notacreditonedet"
        End Select
        With g4
            .Rows = 1 'prepara grilla para dibujar los registros
            'selecciona datos de la notacredito de acuerdo al tipo de documento
            Dim cn1 As Connection
            cn1 = New Connection
            cn1.CursorLocation = CursorLocationEnum.adUseClient
            cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs1 As Recordset
            rs1 = New Recordset
            With rs1
                ' Joining the detail table gives one row per matching detail line, so a note that
                ' has the product on two lines is listed twice.
                .Open("SELECT cab.refegreso, DESCRIPCION, fecha, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & sql1 & " CAB," & sql2 & " DET,clientes c Where cab.cliente=c.RUC AND CODIGO='" & Replace(txtcodigo.Text, "'", "''") & "' AND cab.refegreso = det.refegreso ORDER BY cab.REFeGRESO DESC; ", cn1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End With
            .FormatString = "REF                      |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC       |   RUC CLIENTE        |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  " : .Visible = False
            Do While Not rs1.EOF
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = rs1.Fields("refegreso").Value
                .TextMatrix(.Rows - 1, 1) = rs1.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(rs1.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = rs1.Fields("estado").Value
                .TextMatrix(.Rows - 1, 5) = rs1.Fields("cliente").Value
                .TextMatrix(.Rows - 1, 6) = rs1.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(rs1.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(rs1.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(rs1.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(rs1.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(rs1.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(rs1.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = rs1.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = rs1.Fields("RETENCIONIVA").Value
                rs1.MoveNext()
            Loop
            .Visible = True
            rs1.Close()
            cn1.Close() 'cierra conexion
        End With

    End Sub

    ''' <summary>
    ''' F1 opens the client list as a modal dialog. The code and name are copied only when something
    ''' was picked, and the shared values are then emptied so a later lookup closed without a pick
    ''' cannot reuse them.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The product list offers only products of the current warehouse, CODIGOBODEGA. After
            ' a pick, PresentarProd runs with txtcodigo already filled.
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" & CODIGOBODEGA & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProd()
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    ''' <summary>
    ''' Double-clicking a row takes the reference in column 0 of the current row and loads that note
    ''' through PresentarNC. g3 and g4 below do the same.
    ''' </summary>
    Private Sub g2_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g2.DblClick
        txtnumero.Text = g2.TextMatrix(g2.Row, 0)
        PresentarNC(txtnumero.Text)
    End Sub

    Private Sub g3_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g3.DblClick
        txtnumero.Text = g3.TextMatrix(g3.Row, 0)
        PresentarNC(txtnumero.Text)
    End Sub

    Private Sub g3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g3.Enter

    End Sub

    Private Sub g4_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g4.DblClick
        txtnumero.Text = g4.TextMatrix(g4.Row, 0)
        PresentarNC(txtnumero.Text)
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        ' Changing the document type starts a new note, because numbering and table choice depend
        ' on that type.
        NuevaNC()
    End Sub
    ''' <summary>
    ''' Works out the next credit-note number for the selected type as the highest NUMERACION in
    ''' PUNTOEMISION plus one, then writes it to txtnumero. numeroegreso is left set for other code
    ''' of the form.
    ''' </summary>
    Sub NumeroNC()
        Establecerpuntoemisionbase()
        ' selecciona campo autonumerico de la base
        Dim cnNumero As Connection
        cnNumero = New Connection
        cnNumero.CursorLocation = CursorLocationEnum.adUseClient
        cnNumero.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rsnumero As Recordset
        rsnumero = New Recordset
        ' FACTURA numbers are counted per point of sale read from the registry setting
        ' FPUNTOVENTANC (default "001-001-"). The NCNV and NCNE types always use punto de venta
        ' '1'.
        If cmbtipodoc.Text = "FACTURA" Then rsnumero.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NC' AND punto_de_venta='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-") & "'", cnNumero, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If cmbtipodoc.Text = "NVENTA" Then rsnumero.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NCNV' AND punto_de_venta='" & 1 & "'", cnNumero, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If cmbtipodoc.Text = "NENTREGA" Then rsnumero.Open("select max(NUMERACION) as maximo from PUNTOEMISION where TIPO='NCNE' AND punto_de_venta='" & 1 & "'", cnNumero, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' For example, a maximum of 45 gives 46. An empty maximum, after the appended "" and Val,
        ' counts as 0, so the first number for a type is 1.
        If Not rsnumero.EOF Then
            numeroegreso = Val(rsnumero.Fields("maximo").Value & "") + 1
        Else
            numeroegreso = 1
        End If
        rsnumero.Close()
        cnNumero.Close()
        'selecciona la ultima factura ingresada para incrementar  
        If cmbtipodoc.Text = "FACTURA" Then txtnumero.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-") & EncerarPuntoemision(numeroegreso, 7)
        If cmbtipodoc.Text = "NVENTA" Then txtnumero.Text = EncerarPuntoemision(numeroegreso, 7)
        If cmbtipodoc.Text = "NENTREGA" Then txtnumero.Text = EncerarPuntoemision(numeroegreso, 7)

    End Sub

    Private Sub g4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g4.Enter

    End Sub
    ''' <summary>
    ''' Returns 0 when every grid line fits in stock and 1 when at least one does not. It checks all
    ''' lines and shows one message for each line that exceeds stock. A line whose product is not
    ''' found in that warehouse is not flagged.
    ''' </summary>
    Function VerificaStockDeProductos() As Long
        VerificaStockDeProductos = 0
        Dim cnvalidastock As Connection
        cnvalidastock = New Connection
        cnvalidastock.CursorLocation = CursorLocationEnum.adUseClient
        cnvalidastock.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim contador As Long
        ' Starts at row 1 to skip the heading row. Column 0 holds the warehouse, column 1 the
        ' product code and column 3 the quantity.
        For contador = 1 To g.Rows - 1
            'verifica las existencias de los productos
            Dim rs As Recordset
            rs = New Recordset
            With rs
                .Open("SELECT stock From productos where cbodega='" & Replace(Trim(g.TextMatrix(contador, 0)), "'", "''") & "' and codigo='" & Replace(Trim(g.TextMatrix(contador, 1)), "'", "''") & "'", cnvalidastock, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not .EOF Then
                    ' For example, a quantity of "5" against a stock of 3 shows the message with
                    ' maximum 3 and sets the result to 1. Equal values pass.
                    If Val(g.TextMatrix(contador, 3)) > rs.Fields("stock").Value Then
                        MsgBox("La cantidad digitada del codigo " & g.TextMatrix(contador, 1) & " no esta disponible en stock, maximo: " & rs.Fields("stock").Value, MsgBoxStyle.Information, "Información")
                        VerificaStockDeProductos = 1
                    End If
                End If
                .Close()
            End With
        Next
        ' The connection is shared by all lines of the check and closed once, after the loop.
        cnvalidastock.Close()
    End Function

End Class
