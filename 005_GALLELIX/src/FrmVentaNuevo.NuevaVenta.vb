Imports ADODB
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    Private Sub FrmVentaNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any version setting other than "COMPLETA" hides these four buttons before the form is
        ' reset.
        If tipoversion <> "COMPLETA" Then
            Button16.Visible = False
            Button18.Visible = False
            Button20.Visible = False
            Button22.Visible = False
        End If
        ' The document type is set before NuevaVenta runs, because NuevaVenta stops with an error
        ' message for any type other than FACTURA, NVENTA, NENTREGA or PROFORMA.
        ' RestauraDatosPerdido runs after the reset, so what it restores is not cleared again.
        cmbtipodoc.Text = "FACTURA"
        Call NuevaVenta()
        Call RestauraDatosPerdido()
    End Sub

    Private Sub FrmVentaNuevo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 and Button1 both go through Boton_click, so saving has a single entry point;
        ' NuevaVenta's tooltip on Button1 advertises this key.
        If e.KeyCode = Keys.F12 Then
            Call Boton_click()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Boton_click()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call NuevaVenta()
    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CrearCliente runs before PresentarCli, so the lookup happens after it. TAB is sent
            ' even when the box is blank, so Enter always moves focus on.
            If Trim(txtruc.Text) <> "" Then
                Call CrearCliente()
                Call PresentarCli()
            End If
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            ' The modal list returns its choice through the shared CodigoSeleccionado and
            ' DescripcionSeleccionado values. They are cleared after use, so a later dialog closed
            ' without a choice is not taken for a selection.
            FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarCli()
            End If
        End If
    End Sub

    Private Sub cmbtipopago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtipopago.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbtipopago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipopago.SelectedIndexChanged
        Call Totales()
    End Sub

    ''' <summary>
    ''' The flex grid reports raw virtual-key codes: 112 is F1, 46 is Delete and 13 is Enter. Column
    ''' 0 holds the warehouse code and column 1 the product code, matching the header that
    ''' NuevaVenta sets.
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        'F1 busqueda de productos en la columna del codigo
        If e.keyCode = 112 Then
            FrmListaGrillaProd.ShowDialog()
            If CodigoSeleccionado <> "" Then
                ' A blank warehouse cell gets CODIGOBODEGA first, because PresentarProd looks up
                ' by both code and warehouse. The order matters: PresentarProd fills the row,
                ' Valida_si_hay_repetidos checks it against the other rows, and Totales then sums
                ' the result.
                If Trim(g.TextMatrix(g.Row, 0)) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                g.TextMatrix(g.Row, 1) = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProd()
                Call Valida_si_hay_repetidos()
                Call Totales()
                g.Focus()
            End If
        End If

        ' AndAlso runs SuprimirEnGrilla only on Delete, and totals are recomputed only when it
        ' returns True.
        If e.keyCode = 46 AndAlso SuprimirEnGrilla(g) Then
            Call Totales()
            g.Focus()
        End If

        If e.keyCode = 13 Then
            ' Enter on a product code whose description is still empty looks the product up.
            ' Otherwise, once the quantity cell (column 3) has text, Enter moves to the next row's
            ' code column. On the last row it adds a row first, so with Rows = 3 and Row = 2, Rows
            ' becomes 4 and Row becomes 3, with the default warehouse.
            If g.Col = 1 And Trim(g.TextMatrix(g.Row, 1)) <> "" And Trim(g.TextMatrix(g.Row, 2)) = "" Then
                If Trim(g.TextMatrix(g.Row, 0)) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                Call PresentarProd()
                Call Valida_si_hay_repetidos()
                Call Totales()
            ElseIf g.TextMatrix(g.Row, 3) <> "" Then
                If g.Row = g.Rows - 1 Then
                    g.Rows = g.Rows + 1
                    g.Row = g.Rows - 1
                    If g.TextMatrix(g.Row, 0) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                Else
                    g.Row = g.Row + 1
                End If
                g.Col = 1
            End If
            ' This flag is set on every Enter, whichever branch ran, and NuevaVenta resets it to
            ' False.
            cambio_de_columna = True
        End If
    End Sub

    ''' <summary>
    ''' Deja la pantalla lista para una venta nueva del tipo de documento elegido: limpia, toma
    ''' el siguiente numero y carga las formas de pago del SRI.
    ''' </summary>
    Public Sub NuevaVenta()
        ' The form is cleared before the type is checked. With an unknown type the method
        ' therefore exits after clearing, without resetting the dates, grid or number.
        Call Limpiar_Textos(Me)
        Select Case cmbtipodoc.Text
            Case "FACTURA", "NVENTA", "NENTREGA", "PROFORMA"
            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select
        dtfecha.Value = Date.Now
        dtfecha.Enabled = True
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        dtfechaemiteguia.Value = Date.Now
        dtfechainicio.Value = Date.Now
        dtfechafin.Value = Date.Now
        ' Two rows means the header plus one empty data row. Each cell of row 1 is then blanked
        ' and given the default warehouse. The padded header texts set the column widths. The 13
        ' columns, 0 to 12, are filled by index in PresentarProd: 4 price, 6 stock, 7 VAT flag, 8
        ' unit label, 9 conversion, 10 discount percent, 11 price before discount, 12 price type.
        g.Rows = 2
        g.FormatString = "BOD|CODIGO                     |DESCRIPCION                                                  |CANT.    |PRECIO     |SUBTOT.    |DISP.   |IVA |ETI.UNID |CONVERS |DESC.% |VALOR ANT.DESC |TIPO PRECIO"
        For i As Long = 0 To g.Cols - 1
            g.TextMatrix(1, i) = ""
        Next
        g.TextMatrix(1, 0) = CODIGOBODEGA
        g.Enabled = True
        cambio_de_columna = False
        ' The VAT percentage comes from the FIVA setting, or "12" when it is unset. The other
        ' numeric fields start at 0, and payment starts as CONTADO with plazo 0.
        txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", "12")
        txtdescuentoporc.Text = 0
        txttransporte.Text = 0
        txtpropinaporcentaje.Text = 0
        txtpropina.Text = 0
        txtporcrenta.Text = 0
        txtporciva.Text = 0
        txtanticipo.Text = 0
        txtanticipo.BackColor = Color.White
        cmbplazo.Text = 0
        cmbtipopago.Text = "CONTADO"
        cmbtipopago.Enabled = True
        cmbplazo.Enabled = True
        ' The number is taken only after the document type has passed the check above.
        Call NumeroVenta()
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        Button30.Visible = False
        Button31.Visible = False
        txtnumero.Enabled = True
        cmbtipodoc.Enabled = True
        TabControl.Visible = False
        lbleliminado.Visible = False
        LBLTOTALNC.Text = ""
        textodescripcion.Visible = False
        chkconguia.Enabled = True
        chkconguia.Checked = False
        chkvisibleguia.Checked = False
        groupguiaremision.Visible = False
        chkseleccNE.Checked = False
        chkseleccNE.Visible = False
        GroupBox1.Visible = False
        gne.Rows = 1
        gne.FormatString = "NOTA ENTREGA        "
        ' PMAY checks optpreciomay and P3 checks optprecio3. Any other value, including the unset
        ' default PVP, checks optpvp. PresentarProd reads these options to pick the price column.
        Select Case GetSetting(NOMBREINFACO, "DATOSBASICOS", "preciodefault", "PVP")
            Case "PMAY" : optpreciomay.Checked = True
            Case "P3" : optprecio3.Checked = True
            Case Else : optpvp.Checked = True
        End Select

        'formas de pago del SRI: codigo, descripcion y valor
        grillatipopagosri.Rows = 1
        ' The grid gets a header, then one row per SRI payment type in code order, with the value
        ' column left empty.
        grillatipopagosri.FormatString = "COD |FORMA DE PAGO SRI                                  |VALOR      "
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open("select codigo,descripcion from tipospagosSRI order by codigo", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rs.EOF = False
            grillatipopagosri.Rows = grillatipopagosri.Rows + 1
            ' Appending "" turns a null field into an empty string, so DBNull never reaches a
            ' cell. The same pattern is used in every lookup below.
            grillatipopagosri.TextMatrix(grillatipopagosri.Rows - 1, 0) = rs.Fields("codigo").Value & ""
            grillatipopagosri.TextMatrix(grillatipopagosri.Rows - 1, 1) = rs.Fields("descripcion").Value & ""
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        ' With no payment types the grid still gets one empty data row under the header.
        If grillatipopagosri.Rows = 1 Then grillatipopagosri.Rows = 2

        ' A default client is loaded through PresentarCli, which can override the payment type,
        ' plazo, discount and retention values set above.
        Dim clientedefault As String = GetSetting(NOMBREINFACO, "PARAMETROS", "CLIENTEDEFAULT", "")
        If Trim(clientedefault) <> "" Then
            txtruc.Text = clientedefault
            Call PresentarCli()
        End If

        ToolTip.SetToolTip(g, "F1 Busqueda de Productos")
        ToolTip.SetToolTip(txtruc, "F1 Busqueda de Clientes")
        ToolTip.SetToolTip(txtbanco, "F1 Busqueda de Bancos")
        ToolTip.SetToolTip(txtvendedor, "F1 Busqueda de Vendedores")
        ToolTip.SetToolTip(txtnombretarjeta, "F1 Busqueda de Tarjetas de Credito")
        ToolTip.SetToolTip(txttipopagosri, "F1 Busqueda de formas de pago SRI")
        ToolTip.SetToolTip(Button5, "Opcion para buscar un documento y poder eliminar")
        ToolTip.SetToolTip(cmbtipodoc, "Tiene que escoger el tipo de documento antes de registrarlo")
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")
        TextBox1.Text = "Registro de ventas: FACTURA, NOTA DE VENTA, NOTA DE ENTREGA y PROFORMA. Digite el RUC del cliente y los productos (F1 en la grilla)"
        ' Totales runs last, so the totals reflect the cleared grid.
        Call Totales()
    End Sub

    ''' <summary>
    ''' Presenta los datos del cliente de txtruc: nombre, direccion, telefono, plazo, descuento y
    ''' retenciones; luego sus anticipos y notas de entrega pendientes.
    ''' </summary>
    Public Sub PresentarCli()
        If Trim(txtruc.Text) = "" Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' The ? placeholder takes the trimmed RUC as a command parameter rather than as SQL text.
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select * from clientes where ruc=?", Trim(txtruc.Text)).Execute()
        Dim existe As Boolean = Not rs.EOF
        If existe Then
            ' The stored RUC replaces the typed text. A plazocliente of 30 gives CREDITO with
            ' plazo 30, while 0, a negative value or null gives CONTADO and 0.
            txtruc.Text = rs.Fields("ruc").Value & ""
            txtnombre.Text = rs.Fields("nombre").Value & ""
            txtdir.Text = rs.Fields("direccion").Value & ""
            txttelf.Text = rs.Fields("telefono").Value & ""
            If Val(rs.Fields("plazocliente").Value & "") > 0 Then
                cmbtipopago.Text = "CREDITO"
                cmbplazo.Text = Val(rs.Fields("plazocliente").Value & "")
            Else
                cmbtipopago.Text = "CONTADO"
                cmbplazo.Text = 0
            End If
            txtdescuentoporc.Text = Val(rs.Fields("descuentoporc").Value & "")
            ' Retention percentages are loaded only for FACTURA; other document types keep the
            ' zeros set by NuevaVenta.
            If cmbtipodoc.Text = "FACTURA" Then
                txtporcrenta.Text = Val(rs.Fields("IMPRENTA").Value & "")
                txtporciva.Text = Val(rs.Fields("IMPIVA").Value & "")
            End If
        End If
        rs.Close()
        cn.Close()
        ' The recordset and connection are closed before this exit. An unknown RUC therefore loads
        ' no advances, no pending delivery notes and no totals.
        If Not existe Then Exit Sub
        Call PresentarAnticipoCliente()
        Call cargarNEPendientes()
        Call Totales()
    End Sub

    ''' <summary>
    ''' Llena la fila actual de la grilla con el producto de bodega (col 0) y codigo (col 1): precio
    ''' segun la opcion de precio, stock, IVA, unidad y conversion.
    ''' </summary>
    Public Sub PresentarProd()
        Dim fila As Long = g.Row
        ' Header row 0 and a blank code are skipped.
        If fila < 1 Or Trim(g.TextMatrix(fila, 1)) = "" Then Exit Sub
        If Trim(g.TextMatrix(fila, 0)) = "" Then g.TextMatrix(fila, 0) = CODIGOBODEGA
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select * from productos where codigo=? and cbodega=?", Trim(g.TextMatrix(fila, 1)), Trim(g.TextMatrix(fila, 0))).Execute()
        If rs.EOF = False Then
            Dim precio As Double = Val(rs.Fields("precio").Value & "")
            Dim tipoprecio As String = "PVP"
            ' preciom is used for optpreciomay and precio3 for optprecio3, otherwise precio. If
            ' both options were checked, the later test would win.
            If optpreciomay.Checked Then precio = Val(rs.Fields("preciom").Value & "") : tipoprecio = "PMAY"
            If optprecio3.Checked Then precio = Val(rs.Fields("precio3").Value & "") : tipoprecio = "P3"
            g.TextMatrix(fila, 1) = rs.Fields("codigo").Value & ""
            g.TextMatrix(fila, 2) = rs.Fields("descripcion").Value & ""
            g.TextMatrix(fila, 6) = Val(rs.Fields("stock").Value & "")
            g.TextMatrix(fila, 7) = rs.Fields("conosiniva").Value & ""
            ' A blank unit label becomes UNID, and a conversion that is zero, negative or null
            ' becomes 1.
            g.TextMatrix(fila, 8) = IIf(Trim(rs.Fields("eti1").Value & "") = "", "UNID", rs.Fields("eti1").Value & "")
            g.TextMatrix(fila, 9) = IIf(Val(rs.Fields("unid1").Value & "") <= 0, 1, Val(rs.Fields("unid1").Value & ""))
            ' A product flagged "*" has its catalogue price treated as VAT-inclusive, and the tax
            ' is removed at three decimals. For example, 11.20 with txtivaporc 12 gives 11.20 /
            ' 1.12 = 10.000.
            If g.TextMatrix(fila, 7) = "*" Then
                precio = Val(Format(precio / (Val(txtivaporc.Text) / 100 + 1), "0.000"))
            End If
            ' Price and price before discount start equal, with a 0% discount, and the cursor
            ' moves to the quantity column. When no product matches, the row is left as typed.
            g.TextMatrix(fila, 4) = precio
            g.TextMatrix(fila, 10) = 0
            g.TextMatrix(fila, 11) = precio
            g.TextMatrix(fila, 12) = tipoprecio
            g.Col = 3
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Presenta el producto digitado en txtcodigo (pestaña de busqueda por producto).
    ''' </summary>
    Public Sub PresentarProd1()
        If Trim(txtcodigo.Text) = "" Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' This lookup always uses the default warehouse, not a grid cell. A code with no match
        ' clears the description but keeps the typed code.
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select codigo,descripcion from productos where codigo=? and cbodega=?", Trim(txtcodigo.Text), CODIGOBODEGA).Execute()
        If rs.EOF = False Then
            txtcodigo.Text = rs.Fields("codigo").Value & ""
            txtdescripcionprod.Text = rs.Fields("descripcion").Value & ""
        Else
            txtdescripcionprod.Text = ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Presenta el transportista de txttransruc para la guia de remision.
    ''' </summary>
    Public Sub PresentarTrans()
        If Trim(txttransruc.Text) = "" Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select ruc,nombre from transportistas where ruc=?", Trim(txttransruc.Text)).Execute()
        ' When no transporter matches, both boxes keep what they held, including any previous
        ' name.
        If rs.EOF = False Then
            txttransruc.Text = rs.Fields("ruc").Value & ""
            txttransnombre.Text = rs.Fields("nombre").Value & ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' 1 cuando el costo de ventas del documento grabado (cantidad x conversion x costo) supera
    ''' lo vendido (cantidad x precio); 0 en otro caso.
    ''' </summary>
    Public Function VerificarCostoVsVenta() As Integer
        ' FACTURA and any unlisted type read egresodet. The table name is only ever one of these
        ' four fixed names, while the document number goes in as a parameter.
        Dim detalle As String = "egresodet"
        Select Case cmbtipodoc.Text
            Case "NVENTA" : detalle = "notaventadet"
            Case "NENTREGA" : detalle = "notaentregadet"
            Case "PROFORMA" : detalle = "proformadet"
        End Select
        Dim costoventas As Double = 0
        Dim venta As Double = 0
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select cantidad,costo,precio,unid from " & detalle & " where refegreso=?", txtnumero.Text).Execute()
        While rs.EOF = False
            ' A conversion of 0 or less counts as 1. For example, 2 units with conversion 6 and
            ' cost 1.50 give a cost of 18.00, against a sale of 2 x 8.00 = 16.00, so the result is
            ' 1.
            Dim unid As Double = Val(rs.Fields("unid").Value & "")
            If unid <= 0 Then unid = 1
            costoventas = costoventas + Val(rs.Fields("cantidad").Value & "") * unid * Val(rs.Fields("costo").Value & "")
            venta = venta + Val(rs.Fields("cantidad").Value & "") * Val(rs.Fields("precio").Value & "")
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        ' Both sums are rounded to two decimals before comparing, so amounts equal to the cent
        ' return 0. A document with no detail rows compares 0 with 0 and also returns 0.
        If Math.Round(costoventas, 2) > Math.Round(venta, 2) Then Return 1
        Return 0
    End Function
End Class
