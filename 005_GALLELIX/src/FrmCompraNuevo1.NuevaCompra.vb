Imports ADODB
Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    Private Sub FrmCompraNuevo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        If tipoversion <> "COMPLETA" Then
            Button22.Visible = False
            Button23.Visible = False
            Button24.Visible = False
            Button25.Visible = False
        End If
        cmbtipodoc.Text = "FACTURA"
        cmbtipocompra.Text = "FACTURA"
        Call NuevaCompra()
    End Sub

    Private Sub FrmCompraNuevo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            Call Boton_click()
        End If
    End Sub

    ''' <summary>
    ''' Saves the purchase (Button1, F12): "Guardar" a new one, otherwise the one shown after
    ''' confirmation.
    ''' </summary>
    Public Sub Boton_click()
        If Button1.Text = "Guardar" Then
            GuardarCompra(0)
        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarCompra(1)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Boton_click()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("Desea Salir de esta pantalla", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call NuevaCompra()
    End Sub

    ''' <summary>
    ''' Enter loads the supplier typed; F1 picks one from the list.
    ''' </summary>
    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call PresentarProv()
        End If
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProv()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the screen for a new purchase of the chosen document type and takes its number.
    ''' </summary>
    Public Sub NuevaCompra()
        Call Limpiar_Textos(Me)
        Select Case cmbtipodoc.Text
            Case "FACTURA", "NVENTA", "NENTREGA", "LCOMPRA"
            Case Else
                cmbtipodoc.Text = "FACTURA"
        End Select
        dtfecha.Value = Date.Now
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        g.Rows = 2
        g.FormatString = "BOD|CODIGO                             |DESCRIPCION                                                               |CANT.  |COSTO      | SUBTOT.|DISP. |IVA |ETI.UNID|CONVERS|CUENTA CONTABLE         "
        For i As Long = 0 To g.Cols - 1
            g.TextMatrix(1, i) = ""
        Next
        g.TextMatrix(1, 0) = CODIGOBODEGA
        Call NumeroCompra()
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        cmbtipodoc.Enabled = True
        tabcontrol.Visible = False
        lbleliminado.Visible = False
        lbleliminado1.Visible = False
        LBLTOTALNC.Text = ""
        txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")
        If cmbtipodoc.Text <> "FACTURA" And cmbtipodoc.Text <> "LCOMPRA" Then txtivaporc.Text = 0
        txtdescuentoporc.Text = 0
        txttransporte.Text = 0
        TXTICE.Text = 0
        txtporcrenta.Text = 0
        txtporciva.Text = 0
        cmbplazo.Text = 0
        cmbtipopago.Text = "CONTADO"
        txttipoflujo.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTIPOFLUJO", "")
        txtanticipo.BackColor = Color.White
        optionbien.Checked = True
        optionbien2.Checked = True
        chkret2.Checked = False
        If cmbtipodoc.Text = "LCOMPRA" Then
            Dim serie As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "LCOMPRAPUNTOEMISION" & DIRECTORIOACTUAL, "001-001-")
            txtnum1.Text = Mid(serie, 1, 3)
            txtnum2.Text = Mid(serie, 5, 3)
        End If
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")
        ToolTip.SetToolTip(txtruc, "F1 Busqueda de Proveedores")
        ToolTip.SetToolTip(txtnumero, "F1 Busqueda de compras; Enter presenta la compra")
        Call Totales()
    End Sub

    ''' <summary>
    ''' Next internal number of the purchase series of the document type (numeracion COMPRA,
    ''' COMPRANV, COMPRANE, COMPRALC, the counters GuardarCompra advances).
    ''' </summary>
    Sub NumeroCompra()
        Dim documento As String = "COMPRA"
        Select Case cmbtipodoc.Text
            Case "NVENTA"
                documento = "COMPRANV"
            Case "NENTREGA"
                documento = "COMPRANE"
            Case "LCOMPRA"
                documento = "COMPRALC"
        End Select
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(CrearConsultaParametrizada(cn, "select max(numero) as maximo from numeracion where documento=?", documento), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False AndAlso Not IsDBNull(rs.Fields("maximo").Value) Then
            txtnumero.Text = Val(rs.Fields("maximo").Value & "") + 1
        Else
            txtnumero.Text = 1
        End If
        rs.Close()
        cn.Close()
        If cmbtipodoc.Text = "LCOMPRA" And Trim(txtnum3.Text) = "" Then
            ' The settlement is a document this company issues: a new one (its number still blank)
            ' takes the next number of its own series; a number typed stays for GuardarCompra.
            Dim cn2 As New ADODB.Connection
            cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn2.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs2 As New ADODB.Recordset
            rs2.Open(CrearConsultaParametrizada(cn2, "select max(numeracion) as maximo from puntoemision where tipo='LCOMPRA' and punto_de_venta=?", GetSetting(NOMBREINFACO, "DATOSBASICOS", "LCOMPRAPUNTOEMISION" & DIRECTORIOACTUAL, "001-001-")), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs2.EOF = False AndAlso Not IsDBNull(rs2.Fields("maximo").Value) Then
                txtnum3.Text = Val(rs2.Fields("maximo").Value & "") + 1
            Else
                txtnum3.Text = 1
            End If
            rs2.Close()
            cn2.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads supplier txtruc (name, address, phone, authorization, withholding defaults) and
    ''' offers an open advance of the supplier.
    ''' </summary>
    Public Sub PresentarProv()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(CrearConsultaParametrizada(cn, "select * from proveedores where ruc=?", Trim(txtruc.Text)), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim existe As Boolean = Not rs.EOF
        If existe Then
            txtruc.Text = rs.Fields("ruc").Value & ""
            txtnombre.Text = rs.Fields("nombre").Value & ""
            txtdir.Text = rs.Fields("direccion").Value & ""
            txttelf.Text = rs.Fields("telefono").Value & ""
            If Trim(rs.Fields("numeroautorizacion").Value & "") <> "" Then txtautoriza.Text = Trim(rs.Fields("numeroautorizacion").Value & "")
            If Trim(rs.Fields("codigoretencion").Value & "") <> "" Then txtcodret.Text = Trim(rs.Fields("codigoretencion").Value & "")
            If Val(rs.Fields("IMPRENTA").Value & "") <> 0 Then txtporcrenta.Text = Val(rs.Fields("IMPRENTA").Value & "")
            If Val(rs.Fields("IMPIVA").Value & "") <> 0 Then txtporciva.Text = Val(rs.Fields("IMPIVA").Value & "")
            ' fechacaduca is kept as MM/yyyy.
            Dim caduca As String = rs.Fields("fechacaduca").Value & ""
            If Len(caduca) = 7 AndAlso Val(Mid(caduca, 1, 2)) >= 1 AndAlso Val(Mid(caduca, 1, 2)) <= 12 AndAlso Val(Mid(caduca, 4, 4)) > 1900 Then
                dtfechacaduca.Value = New Date(Val(Mid(caduca, 4, 4)), Val(Mid(caduca, 1, 2)), 1)
            End If
        End If
        rs.Close()
        cn.Close()
        If existe And Button1.Text = "Guardar" Then PresentarAnticipoProveedor()
    End Sub

    ''' <summary>
    ''' Fills the empty expense accounts of grid g (column 10) from the purchase accounts of the
    ''' document type: rows with "*" in column 7 (taxed) take gastocuenta12, the rest gastocuenta0.
    ''' A purchase of type GASTO takes the expense account for both.
    ''' </summary>
    Sub Establecerctagastos(ByVal tipoCompra As String, ByVal tipoDoc As String)
        Select Case tipoDoc
            Case "NVENTA"
                gastocuenta12 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNOTAVENTACUENTA", "")
                gastocuenta0 = gastocuenta12
            Case "NENTREGA"
                gastocuenta12 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNOTAENTREGACUENTA", "")
                gastocuenta0 = gastocuenta12
            Case "LCOMPRA"
                gastocuenta12 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CLCOMPRACUENTA", "")
                gastocuenta0 = gastocuenta12
            Case Else
                gastocuenta12 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", "")
                gastocuenta0 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA0CUENTA", "")
        End Select
        If UCase(Trim(tipoCompra)) = "GASTO" Then
            gastocuenta12 = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CGASTOS", gastocuenta12)
            gastocuenta0 = gastocuenta12
        End If
    End Sub

    ''' <summary>
    ''' Check digit of an SRI access key, module 11 with weights 2 to 7 from the right (as on
    ''' the sales forms).
    ''' </summary>
    Function moduloonce(ByVal cadena As String) As String
        Dim total As Long
        Dim cadenareves As String = StrReverse(cadena)
        Dim multiplicador As Long = 2
        For contador As Long = 1 To Len(cadenareves)
            total = total + Val(Mid(cadenareves, contador, 1)) * multiplicador
            multiplicador = multiplicador + 1
            If multiplicador > 7 Then multiplicador = 2
        Next contador
        moduloonce = Str(11 - (total Mod 11))
    End Function

    ''' <summary>
    ''' 49-digit access key: date, document code, RUC, environment, series, 9-digit sequence,
    ''' numeric code, emission type "1" and check digit; in contingency the contingency key.
    ''' </summary>
    Private Function ClaveDeAcceso(ByVal codigodoc As String, ByVal serie As String, ByVal secuencia As Long) As String
        establecerrucparafactelectronicaensavesetting()
        Dim tipoambiente As String = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        Dim fechadocs As String = Format(dtfecha.Value.Day, "00") & Format(dtfecha.Value.Month, "00") & dtfecha.Value.Year
        Dim establecimiento As String = Mid(serie, 1, 3)
        Dim ptoemision As String = Mid(serie, 5, 3)
        Randomize()
        Dim codigonumerico As String = "000000" & Int((6 * Rnd()) + 1) & Int((6 * Rnd()) + 1)
        Dim clave As String = fechadocs & codigodoc _
            & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")) & tipoambiente _
            & establecimiento & ptoemision _
            & EncerarPuntoemision(secuencia, 9) & codigonumerico & "1"
        Dim digito As Long = Val(moduloonce(clave))
        If digito = 11 Then digito = 0
        If digito = 10 Then digito = 1
        clave = clave & Trim(digito)
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", 0)) <> 0 Then
            clave = fechadocs & codigodoc & Trim(sacarclavecontingencia()) & "2"
            digito = Val(moduloonce(clave))
            If digito = 11 Then digito = 0
            If digito = 10 Then digito = 1
            clave = clave & Trim(digito)
        End If
        Return clave
    End Function

    ''' <summary>Access key of the withholding voucher (code 07) numbered txtnumret.</summary>
    Function GENERARCLAVEACCESO() As String
        Return ClaveDeAcceso("07", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, "001-001-"), Val(txtnumret.Text))
    End Function

    ''' <summary>Access key of the purchase settlement (code 03) numbered txtnum3.</summary>
    Function GENERARCLAVEACCESOLC() As String
        Return ClaveDeAcceso("03", GetSetting(NOMBREINFACO, "DATOSBASICOS", "LCOMPRAPUNTOEMISION" & DIRECTORIOACTUAL, "001-001-"), Val(txtnum3.Text))
    End Function

    ''' <summary>
    ''' Screenshot of the primary screen into picCaptura, saved as ERRORSISTEMA.jpg (as on the
    ''' sales and voucher forms). Errors such as a missing folder are ignored.
    ''' </summary>
    Sub GUARDARIMAGENERROR()
        On Error Resume Next
        Dim captura As Graphics = Me.CreateGraphics()
        Dim tamaño As Size = Screen.PrimaryScreen.Bounds.Size
        Dim area_capturada As New Bitmap(tamaño.Width, tamaño.Height, captura)
        Dim gr As Graphics = Graphics.FromImage(area_capturada)
        gr.CopyFromScreen(0, 0, 0, 0, tamaño)
        picCaptura.Image = area_capturada
        picCaptura.Image.Save("C:\" & NOMBREINFACO & "\imagenes\ERRORSISTEMA.jpg", Imaging.ImageFormat.Jpeg)
    End Sub

    ''' <summary>
    ''' Prints purchase settlement LBL_REIMPRIME_LC: header, supplier, lines and totals.
    ''' </summary>
    Private Sub hoja_LC_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles hoja_LC.PrintPage
        Dim fuente As New Font("Arial", 9)
        Dim negrita As New Font("Arial", 10, FontStyle.Bold)
        Dim x As Single = e.MarginBounds.Left
        Dim y As Single = e.MarginBounds.Top
        Dim alto As Single = fuente.GetHeight(e.Graphics) + 2
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(CrearConsultaParametrizada(cn, "select cab.*,p.nombre,p.direccion,p.telefono from lcompracab cab,proveedores p where cab.proveedor=p.ruc and cab.refingreso=?", Val(LBL_REIMPRIME_LC.Text)), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF Then
            rs.Close()
            cn.Close()
            e.HasMorePages = False
            Exit Sub
        End If
        e.Graphics.DrawString("LIQUIDACION DE COMPRA No. " & rs.Fields("facturaproveedor").Value, negrita, Brushes.Black, x, y) : y += alto * 2
        e.Graphics.DrawString("Fecha: " & Format(rs.Fields("fecha").Value, "dd/MM/yyyy"), fuente, Brushes.Black, x, y) : y += alto
        e.Graphics.DrawString("Proveedor: " & rs.Fields("nombre").Value & "   RUC/CI: " & rs.Fields("proveedor").Value, fuente, Brushes.Black, x, y) : y += alto
        e.Graphics.DrawString("Direccion: " & rs.Fields("direccion").Value & "   Telefono: " & rs.Fields("telefono").Value, fuente, Brushes.Black, x, y) : y += alto
        e.Graphics.DrawString("Concepto: " & rs.Fields("descripcion").Value, fuente, Brushes.Black, x, y) : y += alto * 2
        Dim subtotal0 As Double = Val(rs.Fields("tsubtotalsiniva").Value & "")
        Dim subtotaliva As Double = Val(rs.Fields("tsubtotalconiva").Value & "")
        Dim iva As Double = Val(rs.Fields("tvaloriva").Value & "")
        Dim total As Double = Val(rs.Fields("ttotal").Value & "")
        rs.Close()
        e.Graphics.DrawString("CODIGO", negrita, Brushes.Black, x, y)
        e.Graphics.DrawString("DESCRIPCION", negrita, Brushes.Black, x + 110, y)
        e.Graphics.DrawString("CANT.", negrita, Brushes.Black, x + 420, y)
        e.Graphics.DrawString("COSTO", negrita, Brushes.Black, x + 490, y)
        e.Graphics.DrawString("SUBTOTAL", negrita, Brushes.Black, x + 570, y)
        y += alto
        rs = New ADODB.Recordset
        rs.Open(CrearConsultaParametrizada(cn, "select * from lcompradet where refingreso=?", Val(LBL_REIMPRIME_LC.Text)), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF
            Dim cantidad As Double = Val(rs.Fields("cantidad").Value & "")
            Dim costo As Double = Val(rs.Fields("costo").Value & "")
            e.Graphics.DrawString(rs.Fields("codigo").Value & "", fuente, Brushes.Black, x, y)
            e.Graphics.DrawString(Mid(rs.Fields("descripcionp").Value & "", 1, 45), fuente, Brushes.Black, x + 110, y)
            e.Graphics.DrawString(Format(cantidad, "0.00"), fuente, Brushes.Black, x + 420, y)
            e.Graphics.DrawString(Format(costo, "0.00"), fuente, Brushes.Black, x + 490, y)
            e.Graphics.DrawString(Format(cantidad * costo, "0.00"), fuente, Brushes.Black, x + 570, y)
            y += alto
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        y += alto
        e.Graphics.DrawString("SUBTOTAL IVA 0%: " & Format(subtotal0, "0.00"), fuente, Brushes.Black, x + 420, y) : y += alto
        e.Graphics.DrawString("SUBTOTAL IVA:    " & Format(subtotaliva, "0.00"), fuente, Brushes.Black, x + 420, y) : y += alto
        e.Graphics.DrawString("IVA:             " & Format(iva, "0.00"), fuente, Brushes.Black, x + 420, y) : y += alto
        e.Graphics.DrawString("TOTAL:           " & Format(total, "0.00"), negrita, Brushes.Black, x + 420, y)
        e.HasMorePages = False
    End Sub

    ''' <summary>Reimpresión of the purchase selected in a result list (first cell = number).</summary>
    Private Sub ReimprimirCompraDe(ByVal grilla As DataGridView)
        If grilla.SelectedCells.Count = 0 Then Exit Sub
        Dim numero As Long = Val(grilla.Rows(grilla.SelectedCells(0).RowIndex).Cells(0).Value & "")
        If numero = 0 Then Exit Sub
        If cmbtipodoc.Text = "LCOMPRA" Then
            LBL_REIMPRIME_LC.Text = numero
            hoja_LC.Print()
        Else
            ImpresionDeCompra(numero, cmbtipodoc.Text)
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ReimprimirCompraDe(DataGridView1)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ReimprimirCompraDe(DataGridView2)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ReimprimirCompraDe(DataGridView3)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ReimprimirCompraDe(DataGridView4)
    End Sub

    ''' <summary>
    ''' The lists of the «Número» and «Producto» tabs, in the form of Presentarcompras (same columns,
    ''' headers and widths, over the tables of the document type): the purchases that meet condicion,
    ''' whose ? take valores.
    ''' </summary>
    Private Sub ListarCompras(ByVal grilla As DataGridView, ByVal condicion As String, ByVal ParamArray valores() As Object)
        Dim tabla As String = TablaCompra()
        Dim titulos() As String = {"REF", "DESCRIPCION", "FECHA", "ESTADO", "# FAC PROVEED.", "RUC PROVEEDOR", "NOMBRE", "SUBT. IVA 0%", "SUBT. IVA %", "TRANSPORTE", "IVA %", "IVA", "TOTAL", "RET IMPTO", "RET IVA", "NUM.RETENCION"}
        With grilla
            .VirtualMode = False
            .ForeColor = Color.Black
            .DataSource = TablaDe(BaseEmpresa, "SELECT cab.refingreso,DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA,cab.serieret + cab.NUMERORETENCION From " & tabla & "cab cab,PROVEEDORES p Where cab.PROVEEDOR=p.RUC and " & condicion & " ORDER BY cab.REFINGRESO DESC", valores)
            For i As Integer = 0 To 15
                .Columns(i).HeaderText = titulos(i)
                If i < 15 Then .Columns(i).Width = If(i = 6, 300, 100)
            Next
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
        End With
    End Sub

    ' «Presentar» of «Número»: numbers from Desde to Hasta, or the supplier invoices holding the text typed in «#Fact. Prov».
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If Trim(txtnumfactbusq.Text) <> "" Then
            ListarCompras(DataGridView3, "cab.facturaproveedor like ?", "%" & Trim(txtnumfactbusq.Text) & "%")
        Else
            ListarCompras(DataGridView3, "cab.refingreso>=? and cab.refingreso<=?", Val(txtdesde.Text), Val(txthasta.Text))
        End If
    End Sub

    ' «Presentar» of «Producto»: the purchases with a line of the product in Código.
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ListarCompras(DataGridView4, "cab.refingreso in (select refingreso from " & TablaCompra() & "det where codigo=?)", Trim(txtcodigo.Text))
    End Sub

    ' F1 on Código picks a product of the current warehouse, as on the credit note's.
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA=? order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd, CODIGOBODEGA)
        If CodigoSeleccionado <> "" Then txtcodigo.Text = CodigoSeleccionado : txtdescripcionprod.Text = DescripcionSeleccionado
        CodigoSeleccionado = ""
        DescripcionSeleccionado = ""
    End Sub

    ''' <summary>
    ''' Suffix of the document type's tables and codes: "" for FACTURA, nv, ne, lc (ingresonvcab,
    ''' proveedorcuentanv, CCNV-, COMPRANV; lcompracab for lc).
    ''' </summary>
    Private Function SufijoCompra() As String
        Return Choose(Array.IndexOf({"NVENTA", "NENTREGA", "LCOMPRA"}, cmbtipodoc.Text) + 2, "", "nv", "ne", "lc")
    End Function

    ''' <summary>The document type's tables, before cab and det: ingreso, ingresonv, ingresone or lcompra.</summary>
    Private Function TablaCompra() As String
        Dim s As String = SufijoCompra()
        Return IIf(s = "lc", "lcompra", "ingreso" & s)
    End Function

    ''' <summary>
    ''' «Procesar Documento» of each result list, the counterpart of Button31_Click «Estado
    ''' Registro»: the purchase selected in the list of its tab (first cell = number), entered in the
    ''' current warehouse and in REGISTRO or MODIFICADO, goes into stock and the kardex after
    ''' confirmation (ProcesarCompra).
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click, Button16.Click, Button18.Click, Button20.Click
        Dim grilla As DataGridView = CType(sender, Control).Parent.Controls.OfType(Of DataGridView)().First()
        If grilla.SelectedCells.Count = 0 Then Exit Sub
        Dim numero As Long = Val(grilla.SelectedCells(0).Value.ToString)
        Dim s As String = SufijoCompra(), tabla As String = TablaCompra()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select estado,fecha,bodegac from " & tabla & "cab where refingreso=?", numero)
        Dim estado As String = "", fecha As Date, bodega As String = ""
        If rs.EOF = False Then estado = rs.Fields("estado").Value & "" : fecha = rs.Fields("fecha").Value : bodega = rs.Fields("bodegac").Value & ""
        rs.Close()
        cn.Close()
        If estado <> "" And bodega <> Trim(CODIGOBODEGA) Then
            MsgBox("Error: Esta compra fue ingresada en la bodega " & bodega & ", cambie de bodega para poder continuar", MsgBoxStyle.Information, "Información")
        ElseIf estado <> "REGISTRO" And estado <> "MODIFICADO" Then
            MsgBox("LA SITUACION DEL DOCUMENTO " & numero & vbCrLf & " NO ES LA ADECUADA PARA REALIZAR ESTA ACCION", MsgBoxStyle.Information, "ERROR")
        ElseIf MsgBox("DESEA PROCESAR EL DOCUMENTO: COMPRA " & numero & "   [S/N]", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
            ProcesarCompra(numero, fecha, tabla & "cab", tabla & "det", "COMPRA" & UCase(s))
            MsgBox("Procesado", MsgBoxStyle.Information, "Información")
            If numero = Val(txtnumero.Text) Then Button1.Enabled = False : Button3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' «Eliminar» voids the purchase shown, as FrmCompraNC.Button3_Click voids a credit note
    ''' (ADMINISTRADOR, password, confirmation): its journal entry and payable rows go, its cash row
    ''' and its header become ELIMINADO, the audit notes it; the supplier advance it applied is
    ''' freed, as the sale's void frees the customer's. PresentarCompra enables the button only for
    ''' a REGISTRO or MODIFICADO purchase, so no stock moves.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad") : Exit Sub
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then Exit Sub
        Dim numero As Long = Val(txtnumero.Text), s As String = SufijoCompra()
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & numero, MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.No Then Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        EjecutarMdl(cn, "delete from transacciones where referencia=?", "CC" & UCase(s) & "-" & numero)
        cn.Close()
        cn = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        EjecutarMdl(cn, "delete from proveedorcuenta" & s & " where ingreso=?", numero)
        EjecutarMdl(cn, "update " & TablaCompra() & "cab set estado='ELIMINADO' where refingreso=?", numero)
        EjecutarMdl(cn, "update proveedoranticipos set tipodoc='',numfactura='' where proveedor=? and numfactura=? and numero=?", txtruc.Text, CStr(numero), Val(TXTANTICIPONUMERO.Text))
        cn.Close()
        RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), numero, "COMPRA" & UCase(s), 0, 0, "ELIMINADO", 0, 0)
        MsgBox("Documento " & numero & " eliminado", MsgBoxStyle.Information, "Informacion")
        RegistrarAuditoria(numero, "ANULACION DE COMPRA: " & cmbtipodoc.Text, "COMPRAS", usuario)
        NuevaCompra()
    End Sub

    ' Leaving the third part of the supplier's document number runs the duplicate check, which
    ' nothing called.
    Private Sub txtnum3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnum3.Leave
        ValidarFacturaRepetida()
    End Sub

    ''' <summary>
    ''' Keys of the line grid, as the credit notes' grids take them: F1 in the code column picks a
    ''' product of the current warehouse, and Enter after a code typed in looks it up; Enter goes on
    ''' to quantity and cost, and after the cost to the code of the next row (a new one, in the
    ''' current warehouse, after the last). Supr clears the cell, or removes the row when the cell is
    ''' already empty. After a move the first key typed replaces the cell (g_KeyPressEvent).
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        Dim fila As Long = g.Row, columna As Long = g.Col
        If e.keyCode = Keys.F1 And g.Col = 1 Then
            FrmListaGrillaProd.ShowDialog()
            If CodigoSeleccionado <> "" Then g.TextMatrix(g.Row, 1) = CodigoSeleccionado : Call PresentarProd()
            CodigoSeleccionado = ""
        End If
        If e.keyCode = Keys.Delete AndAlso SuprimirEnGrilla(g) Then
            Call Totales()
            g.Focus()
        End If
        If e.keyCode = Keys.Enter Then
            If g.Col = 1 And Trim(g.TextMatrix(g.Row, 1)) <> "" And Trim(g.TextMatrix(g.Row, 2)) = "" Then
                Call PresentarProd()
            ElseIf g.Col < 3 Then
                g.Col = 3
            ElseIf g.Col = 3 Then
                g.Col = 4
            ElseIf Trim(g.TextMatrix(g.Row, 3)) <> "" Then
                If g.Row = g.Rows - 1 Then
                    g.Rows = g.Rows + 1
                    g.Row = g.Rows - 1
                    g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                Else
                    g.Row = g.Row + 1
                End If
                g.Col = 1
            End If
        End If
        If g.Row <> fila Or g.Col <> columna Then cambio_de_columna = True
    End Sub

    ''' <summary>
    ''' Fills the current row from the product of its code in the row's warehouse: description,
    ''' cost, stock, VAT mark, first unit and its conversion, ledger account; then goes to the
    ''' quantity. An unknown code leaves the row as it is.
    ''' </summary>
    Sub PresentarProd()
        If Trim(g.TextMatrix(g.Row, 0)) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open(CrearConsultaParametrizada(cn, "select * from productos where codigo=? and cbodega=?", Trim(g.TextMatrix(g.Row, 1)), g.TextMatrix(g.Row, 0)), , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            LlenarFilaProducto(g, rs, "costo")
            g.TextMatrix(g.Row, 10) = rs.Fields("codigocuenta").Value & ""
        End If
        rs.Close()
        cn.Close()
    End Sub
End Class
