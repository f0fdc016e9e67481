Imports System.Reflection
Imports GALLELIX

' Sales jobs from the program's start: Entorno.Menu() logs in, the menu item
' opens the form, keys go to the controls as the user types them (grid F1 → FrmListaGrillaProd),
' dialogs are answered with Dialogos. Rows of their own: product VT1, customer 1715551238,
' documents numbered 001-001-09xxxxx; the points of emission are set up as the configuration does.
Public Class VentasTests
    Private Const Ruc As String = "1715551238"
    Private Const Prod As String = "VT1"

    Private Shared Sub Teclear(c As Control, texto As String)
        For Each ch In texto
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ' Answer for a picker list (FrmListaGrillaProd/Cli/NC): types the text, Enter accepts.
    Private Shared Function Elegir(texto As String) As Action(Of Form)
        Return Sub(d)
                   Dim caja = Dialogos.Controles(d).OfType(Of TextBox)().First(Function(t) t.Name = "text1")
                   caja.Text = texto
                   Tecla(caja, Keys.Enter)
               End Sub
    End Function

    ' FrmListaGrillaNC: Enter in the search box does nothing; the user goes down to the list and
    ' presses Enter there.
    Private Shared Function ElegirEnLista(texto As String) As Action(Of Form)
        Return Sub(d)
                   Dialogos.Controles(d).OfType(Of TextBox)().First(Function(t) t.Name = "text1").Text = texto
                   Tecla(Dialogos.Controles(d).OfType(Of DataGridView)().First(), Keys.Enter)
               End Sub
    End Function

    Private Shared preparado As Boolean
    Private Shared Sub Datos()
        Dim m = Entorno.Menu()
        ' Once: the SRI authorization of each document the sales issue (Cambiar Numeración de
        ' Documentos), the sales settings (no cost-of-sales account, so no cost entry) and the customer.
        If Not preparado Then
            Entorno.Autorizar("1234567890", "FAC", "NV", "NE", "PR", "NC", "NCNV", "NCNE", "NDCLI", "GUIAR")
            Entorno.CuentasDeVentas()
            Entorno.NuevoCliente(Ruc, "CLIENTE VENTAS")
            preparado = True
        End If
        ' Each test starts from 100 units counted.
        Entorno.NuevoProducto(Prod, "PRODUCTO VENTAS", 5, 11.2, 100)
        ' No advance of the customer pending (AnticipoDelClienteSeAplicaALaFactura makes its own), so entering the RUC asks nothing.
        Entorno.Empresa("delete from clienteanticipos where cliente=@p0", Ruc)
        ' No recovery copy pending, so opening the sale screen asks nothing (VentaNoGuardadaSeRecuperaAlAbrirLaPantalla sets one itself).
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    Private Shared Function Stock() As Double
        Return CDbl(Entorno.Empresa("select stock from productos where codigo=@p0 and cbodega='1'", Prod))
    End Function

    ' The user's own password (USUARIO has none) in FrmUsuarioClave, then Aceptar.
    Friend Shared ReadOnly Clave As Action(Of Form) = Sub(d) Dialogos.Controles(d).OfType(Of Button)().First(Function(b) b.Name = "Button1").PerformClick()

    ' The messages the last Vender's Guardar showed.
    Friend Shared Mensajes As List(Of String)

    ' Ventas → Factura: customer by RUC + Enter, product by F1 in the grid, quantity typed, a
    ' discount when given («Descuento %» for "10%", else «Descuento $»), SRI payment value,
    ' Guardar. Returns the number it was saved under.
    Private Shared Function Vender(v As FrmVentaNuevo, cantidad As String, Optional cliente As String = Ruc, Optional plazo As String = Nothing, Optional producto As String = "PRODUCTO VENTAS", Optional descuento As String = Nothing) As String
        Dim numero = v.txtnumero.Text
        Lineas(v, cantidad, cliente, producto)
        If plazo IsNot Nothing Then v.cmbplazo.SelectedItem = plazo
        If descuento IsNot Nothing Then
            Using d As New Dialogos(Dialogos.Escribir(descuento.TrimEnd("%"c)))
                If descuento.EndsWith("%") Then v.Button35.PerformClick() Else v.Button24.PerformClick()
            End Using
        End If
        Using d As New Dialogos()
            v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
            v.Button1.PerformClick()
            Mensajes = d.Textos
        End Using
        Return numero
    End Function

    Friend Shared Function AbrirVenta() As FrmVentaNuevo
        Datos()
        Entorno.Menu().OptionsToolStripMenuItem.PerformClick()
        ' The screen stays open between tests: a new invoice of today, as it opens.
        GALLELIX.My.MyProject.Forms.FrmVentaNuevo.cmbtipodoc.Text = "FACTURA"
        GALLELIX.My.MyProject.Forms.FrmVentaNuevo.dtfecha.Value = Date.Today
        GALLELIX.My.MyProject.Forms.FrmVentaNuevo.Button4.PerformClick()
        Return GALLELIX.My.MyProject.Forms.FrmVentaNuevo
    End Function

    ' A sale for other classes, saved from Ventas → Factura: an invoice (or the document type
    ' given) of one unit (10 + VAT 1.20) or the quantity given, of the product picked by its
    ' description (a line each for "A|B"), «Para facturar» if asked, the discount given (Vender).
    Friend Shared Function FacturaA(Optional cliente As String = Ruc, Optional fecha As Date = Nothing, Optional tipo As String = "FACTURA", Optional cantidad As String = "1", Optional paraFacturar As Boolean = False, Optional producto As String = "PRODUCTO VENTAS", Optional descuento As String = Nothing) As String
        Dim v = AbrirVenta()
        v.cmbtipodoc.Text = tipo
        v.Button4.PerformClick()
        If fecha <> Nothing Then v.dtfecha.Value = fecha
        v.chkparafacturar.Checked = paraFacturar
        Return Vender(v, cantidad, cliente, producto:=producto, descuento:=descuento)
    End Function

    ' Herramientas › Parámetros: the Ventas tab's fields as cambio sets them, Actualizar.
    Friend Shared Sub ParametrosDeVentas(cambio As Action(Of FrmHerrParam))
        Dim p = Entorno.Parametros()
        cambio(p)
        Using d As New Dialogos()
            Pulsar(p.Button3)
        End Using
        p.Close()
    End Sub

    ' The sale numero opened by its number (Enter) and voided (Eliminar), the password given.
    Friend Shared Sub Anular(numero As String)
        Dim v = GALLELIX.My.MyProject.Forms.FrmVentaNuevo
        v.txtnumero.Text = numero
        Using d As New Dialogos(Clave)
            Tecla(v.txtnumero, Keys.Enter)
        End Using
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            v.Button3.PerformClick()
        End Using
    End Sub

    ' The step run while the cash register's table is away, so writing to it fails; the table
    ' comes back afterwards.
    Private Shared Sub SinCaja(paso As Action)
        Entorno.Empresa("rename table caja to caja_fuera")
        Try
            paso()
        Finally
            Entorno.Empresa("rename table caja_fuera to caja")
        End Try
    End Sub

    ' Ventas → Vendedores: a new seller takes the next code; Guardar. Returns the code.
    Private Shared Function NuevoVendedor(nombre As String) As String
        Entorno.Menu().VendedoresToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmVendNuevo
        Dim codigo = f.txtcodigo.Text
        f.txtnombre.Text = nombre
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        f.Close()
        Return codigo
    End Function

    ' The line is priced from the product (PVP without VAT), totals follow the typed
    ' quantity, the sale is written and stock goes down.
    <Fact>
    Public Sub FacturaNuevaConLineaElegidaConF1SeGuarda()
        Dim v = AbrirVenta()
        Assert.StartsWith("001-001-", v.txtnumero.Text)
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        Assert.Equal("CLIENTE VENTAS", v.txtnombre.Text)
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Assert.Equal("10", v.g.get_TextMatrix(1, 4))
        Assert.Equal(3, v.g.Col)
        Teclear(v.g, "2")
        Assert.Equal(22.4, Val(v.txttotal.Text))
        ' A 10% tip on the 20.00 net is in the total at once.
        v.txtpropinaporcentaje.Text = "10"
        Assert.Equal(2.0, Val(v.txtpropina.Text))
        Assert.Equal(24.4, Val(v.txttotal.Text))
        v.Button4.PerformClick()
        Dim numero = Vender(v, "2")
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from egresocab where refegreso=@p0 and cliente=@p1 and ttotal=22.4", numero, Ruc)))
        Assert.Equal(98.0, Stock())
        Assert.NotEqual(numero, v.txtnumero.Text)
        ' The journal entry: cash 22.40 against sales 20.00 and VAT 2.40.
        Assert.Equal(22.4, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.01.01'", "CV-" & numero)))
        Assert.Equal(0.0, Math.Round(CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CV-" & numero)), 2))
    End Sub

    ' A quantity above the stock shown is cut back to it, with a message; what it leaves
    ' is under the minimum of 5 that Productos › Mantenimiento gave the product: warned too.
    <Fact>
    Public Sub CantidadMayorAlStockSeRecortaAlDisponible()
        Dim v = AbrirVenta()
        CambiarProducto(Prod, Sub(p) p.txtminimo.Text = "5")
        v.Button4.PerformClick()
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Using d As New Dialogos()
            Teclear(v.g, "500")
            Assert.Contains(d.Textos, Function(t) t.Contains("Stock no disponible"))
            Assert.Contains(d.Textos, Function(t) t.Contains("Producto por debajo de lo minimo"))
        End Using
        Assert.Equal("100", v.g.get_TextMatrix(1, 3))
        CambiarProducto(Prod, Sub(p) p.txtminimo.Text = "0")
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    ' Search the day's invoices, double-click one to load it, void it with the
    ' password: stock comes back and the invoice is marked ELIMINADO.
    <Fact>
    Public Sub FacturaBuscadaPorFechaSeAbreYSeAnula()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "3")
        Assert.Equal(97.0, Stock())
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        Dim fila = v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero)
        v.DataGridView1.CurrentCell = fila.Cells(0)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        End Using
        Assert.Equal(numero, v.txtnumero.Text)
        Assert.Equal("Actualizar", v.Button1.Text)
        Assert.True(v.Button3.Enabled)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            v.Button3.PerformClick()
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from egresocab where refegreso=@p0", numero)))
        Assert.Equal(100.0, Stock())
    End Sub

    ' Ventas → Notas de credito; F1 on the invoice number lists the sales
    ' (FrmListaGrillaNC), the chosen one loads its lines; two lines are entered with Enter (F1 and
    ' quantity on each, Enter after it: each new row is in the current warehouse, as the sale grid
    ' makes it); Guardar writes the credit note with both and returns the stock.
    <Fact>
    Public Sub NotaDeCreditoConFacturaElegidaConF1SeGuarda()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "4")
        Assert.Equal(96.0, Stock())
        Entorno.Menu().NotasDeCreditoAFacturaToolStripMenuItem.PerformClick()
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        nc.Button4.PerformClick()
        Dim numero = nc.txtnumero.Text
        Using d As New Dialogos(ElegirEnLista(factura))
            Tecla(nc.txtnumfactura, Keys.F1)
        End Using
        Assert.Equal(factura, nc.txtnumfactura.Text)
        Assert.Equal(Ruc, nc.txtruc.Text)
        ' 1% income and 30% VAT withheld: the cash returned is the total less them
        nc.txtporcrenta.Text = "1" : nc.txtporciva.Text = "30"
        nc.g.Row = 1 : nc.g.Col = 1
        For Each cantidad In {"1", "2"}
            Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
                Tecla(nc.g, Keys.F1)
            End Using
            Teclear(nc.g, cantidad)
            Tecla(nc.g, Keys.Enter)
        Next
        Assert.Equal({Prod, "4", "1", "1"}, {nc.g.get_TextMatrix(1, 1), nc.g.get_TextMatrix(1, 6), nc.g.get_TextMatrix(2, 0), nc.g.get_TextMatrix(3, 0)})
        Assert.Equal(33.6, Val(nc.txttotal.Text))
        Assert.Equal({0.3, 1.08, 32.22}, {Val(nc.txtvalorretrenta.Text), Val(nc.txtvalorretiva.Text), Math.Round(Val(nc.txtcontado.Text), 2)})
        ' The cash register can't be written (its table is away) after the note is committed:
        ' the save shows that error and the note stays saved.
        SinCaja(Sub()
                    Using d As New Dialogos()
                        nc.Button1.PerformClick()
                        Assert.DoesNotContain(d.Textos, Function(t) t.Contains("descuadrado"))
                        Assert.Contains(d.Textos, Function(t) t.Contains("caja"))
                    End Using
                End Sub)
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from notacreditocab where refegreso=@p0 and nfactura=@p1", numero, factura)))
        Assert.Equal(-1.38, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0 and cuenta in ('1.01.05.02','1.01.05.04')", "NC-" & numero)), 2)
        Assert.Equal("1|2", CStr(Entorno.Empresa("select group_concat(cantidad order by cantidad separator '|') from notacreditodet where refegreso=@p0", numero)))
        Assert.Equal(99.0, Stock())
    End Sub

    Private Shared Function AbrirReportes() As FrmVentaRep
        Datos()
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = New Date(2026, 1, 1)
        r.dthasta.Value = New Date(2026, 1, 31)
        Return r
    End Function

    ' Reportes → Ventas, sales book of invoices, credit only: PrParametros /REPVLV with the
    ' dates, after the filters are saved for it.
    <Fact>
    Public Sub LibroDeVentasLlamaAlReporteConSusFiltros()
        Dim r = AbrirReportes()
        r.cmbtipodoc.Text = "FACTURA"
        r.chkcredito.Checked = True
        Dim antes = Largo()
        r.Button1.PerformClick()
        Dim b = Llamada(antes, "PrParametros.exe|/REPVLV ")
        Assert.Contains("2026", b.Split({vbLf}, StringSplitOptions.None)(0))
        Assert.Contains("/reportes/SNCREDITO=SOLOCREDITO", b)
        Assert.Contains("/empresa/DIRECTACTUAL=001", b)
    End Sub

    ' Every other report button of FrmVentaRep starts PrParametros with its switch.
    <Fact>
    Public Sub CadaReporteDeVentasLlamaASuInforme()
        Dim r = AbrirReportes()
        r.cmbtipodoc.Text = "FACTURA"
        For Each caso In {(r.Button2, "/REPVDV "), (r.Button4, "/REPVRR "), (r.Button3, "/REPVRI "), (r.Button21, "/REPVRT "),
                          (r.Button10, "/REPVXVEND "), (r.Button11, "/VPRODMASVEND "), (r.Button13, "/REPUTPROD "), (r.Button14, "/REPVDIA "),
                          (r.Button6, "/REPVTARJ "), (r.Button15, "/REPVTCLI "), (r.Button7, "/REPVCONSCLI "), (r.Button16, "/REPVTENDCLI "),
                          (r.Button17, "/RVNTAS "), (r.Button18, "/REPVLW "), (r.Button19, "/REPVLX "), (r.Button20, "/REPVLZ ")}
            Dim antes = Largo()
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                caso.Item1.PerformClick()
            End Using
            Llamada(antes, "PrParametros.exe|" & caso.Item2)
        Next
    End Sub

    ' Ventas → Nota de debito; F1 picks the invoice, F1 in the grid takes its
    ' line, Guardar writes the debit note against the invoice.
    <Fact>
    Public Sub NotaDeDebitoConFacturaElegidaConF1SeGuarda()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "1")
        Entorno.Menu().ToolStripMenuItem18.PerformClick()
        Dim nd = GALLELIX.My.MyProject.Forms.FrmVentaND
        Dim numero = nd.txtnumero.Text
        Assert.StartsWith("001-001-", numero)
        Using d As New Dialogos(ElegirEnLista(factura))
            Tecla(nd.txtnumfactura, Keys.F1)
        End Using
        Assert.Equal(Ruc, nd.txtruc.Text)
        nd.g.Row = 1 : nd.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(nd.g, Keys.F1)
        End Using
        Assert.Equal(Prod, nd.g.get_TextMatrix(1, 1))
        Teclear(nd.g, "1")
        Assert.Equal(11.2, Val(nd.txttotal.Text))
        Using d As New Dialogos()
            nd.Button1.PerformClick()
        End Using
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select ttotal from notacreditondcab where refegreso=@p0 and nfactura=@p1", numero, factura)))
        ' the cash it collects is the cash row's ingreso, as the entry's cash line is a debit
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select sum(ingreso) - sum(egreso) from caja where referencia=@p0 and tipo='NDEBITO' and estado<>'ELIMINADO'", numero)), 2)
        ' Loaded and saved again over its number (GuardarND(1), which no button reaches), the
        ' invoice's debt and balance still count the note once.
        Dim fila = "select concat(round(debe,2),' ',round(saldo,2)) from clientecuenta where factura=@p0 and descripcion='FACTURA'"
        Dim antes = CStr(Entorno.Empresa(fila, factura))
        nd.txtnumero.Text = numero
        Tecla(nd.txtnumero, Keys.Enter)
        Using d As New Dialogos()
            nd.GuardarND(1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
        End Using
        Assert.Equal(antes, CStr(Entorno.Empresa(fila, factura)))
    End Sub

    Private Shared Function Numeros(g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToList()
    End Function

    ' The search tab finds the sale by customer (F1 picker), by number range and
    ' by product (F1 picker).
    <Fact>
    Public Sub VentaSeEncuentraPorClienteNumeroYProducto()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "1")
        v.Button5.PerformClick()
        Using d As New Dialogos(Elegir("CLIENTE VENTAS"))
            Tecla(v.txtproveedor, Keys.F1)
        End Using
        Assert.Equal(Ruc, v.txtproveedor.Text)
        v.TabControl.SelectedTab = CType(v.DataGridView2.Parent, TabPage)
        v.Button11.PerformClick()
        Assert.Contains(numero, Numeros(v.DataGridView2))
        v.txtdesde.Text = numero : v.txthasta.Text = numero
        v.TabControl.SelectedTab = CType(v.DataGridView3.Parent, TabPage)
        v.Button12.PerformClick()
        Assert.Equal({numero}, Numeros(v.DataGridView3))
        Assert.Equal(numero, GetSetting("GALLELIX", "ULTIMONUMEROCONSULTADODESDE", "VENTAS"))
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.txtcodigo, Keys.F1)
        End Using
        Assert.Equal(Prod, v.txtcodigo.Text)
        v.TabControl.SelectedTab = CType(v.DataGridView4.Parent, TabPage)
        v.Button13.PerformClick()
        Assert.Contains(numero, Numeros(v.DataGridView4))
    End Sub

    ' A listed sale is reprinted (PrParametros /IMPVENTA) and its journal entry shown
    ' (/REPDIARIOUNO with the entry's number).
    <Fact>
    Public Sub VentaListadaSeReimprimeYMuestraSuAsiento()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "1")
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        v.DataGridView1.CurrentCell = v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero).Cells(0)
        Dim antes = Largo()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            v.Button14.PerformClick()
        End Using
        Assert.StartsWith("PrParametros.exe|/IMPVENTA " & numero & " FACTURA", Llamada(antes, "PrParametros.exe|/IMPVENTA"))
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "CV-" & numero))
        antes = Largo()
        v.Button16.PerformClick()
        Assert.StartsWith("PrParametros.exe|/REPDIARIOUNO " & diario, Llamada(antes, "PrParametros.exe|/REPDIARIOUNO"))
    End Sub

    ' Ventas → Reportes → Estadisticas por producto, "Hoy": the product sold today is
    ' listed with its units and average price with VAT; the list is copied for Excel.
    <Fact>
    Public Sub EstadisticaDeHoyListaElProductoVendidoYSeCopia()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Vender(v, "2")
        Entorno.Menu().EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem.PerformClick()
        Dim est = GALLELIX.My.MyProject.Forms.Frm_estadisticas_ventas_producto
        est.btn_hoy.PerformClick()
        Dim fila = est.Dgv_listado.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = Prod)
        Dim unidades = CDbl(Entorno.Empresa("select sum(d.cantidad) from egresodet d join egresocab c on c.refegreso=d.refegreso where d.codigo=@p0 and c.estado<>'ELIMINADO' and c.fecha=CURDATE()", Prod))
        Assert.Equal(unidades, Val(fila.Cells(3).Value))
        Assert.Equal("11.20", CStr(fila.Cells(4).Value))
        Using d As New Dialogos()
            est.btn_exportar_xls.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Copiado a portapapeles"))
        End Using
        Assert.Contains(Prod & vbTab, Clipboard.GetText())
    End Sub

    ' A proforma saved from the same screen moves no stock; loaded by number into a new
    ' invoice it brings customer and lines, and the invoice then sells them.
    <Fact>
    Public Sub ProformaSeConvierteEnFactura()
        Dim v = AbrirVenta()
        v.cmbtipodoc.Text = "PROFORMA"
        Dim proforma = Vender(v, "3")
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from proformacab where refegreso=@p0 and cliente=@p1", proforma, Ruc)))
        Assert.Equal(100.0, Stock())
        v.cmbtipodoc.Text = "FACTURA"
        Using d As New Dialogos(Dialogos.Escribir(proforma), Dialogos.Boton(DialogResult.Yes))
            v.Button23.PerformClick()
        End Using
        Assert.Equal(Ruc, v.txtruc.Text)
        Assert.Equal(Prod, v.g.get_TextMatrix(1, 1))
        Assert.Equal("3", v.g.get_TextMatrix(1, 3))
        Assert.Equal(33.6, Val(v.txttotal.Text))
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Assert.Equal(97.0, Stock())
    End Sub

    ' The sale screen's SEI button opens the touch catalogue: the SEI table exists, the
    ' launch is counted and the button gallery is built; past 100 launches the trial ends.
    <Fact>
    Public Sub CatalogoTactilSeAbreDesdeLaVentaYCuentaLaPrueba()
        Dim v = AbrirVenta()
        SaveSetting("GALLELIX", "SEI", "INGRESOS", "0")
        Using d As New Dialogos()
            v.btn_SEI.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("DEMO"))
        End Using
        Dim touch = GALLELIX.My.MyProject.Forms.FrmVentaTouch
        Assert.True(touch.Visible)
        Assert.Equal("1", GetSetting("GALLELIX", "SEI", "INGRESOS"))
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from information_schema.tables where table_schema='gallelix001' and table_name='sei'")))
        Assert.Contains(Dialogos.Controles(touch), Function(c) c.Name.StartsWith("boton"))
        touch.Close()
        ' The trial's hundred openings stand in.
        SaveSetting("GALLELIX", "SEI", "INGRESOS", "100")
        Using d As New Dialogos()
            v.btn_SEI.PerformClick()
            Assert.Contains(d.Textos, Function(x) x.Contains("Finalizo el periodo de prueba"))
        End Using
        GALLELIX.My.MyProject.Forms.FrmVentaTouch.Close()
        SaveSetting("GALLELIX", "SEI", "INGRESOS", "0")
    End Sub

    Private Shared Sub DobleClic(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Customer by RUC, product by F1 in the grid, the quantity typed; a line each for "A|B" (a
    ' sale not yet saved).
    Private Shared Sub Lineas(v As FrmVentaNuevo, cantidad As String, Optional cliente As String = Ruc, Optional producto As String = "PRODUCTO VENTAS")
        v.txtruc.Text = cliente
        Tecla(v.txtruc, Keys.Enter)
        v.g.Row = 1 : v.g.Col = 1
        For Each p In producto.Split("|"c)
            ' Enter on a line with its quantity opens the next one.
            If v.g.get_TextMatrix(v.g.Row, 3) <> "" Then Tecla(v.g, Keys.Enter)
            Using d As New Dialogos(Elegir(p))
                Tecla(v.g, Keys.F1)
            End Using
            Teclear(v.g, cantidad)
        Next
    End Sub

    ' A 30-day term makes the sale CREDITO with the whole total on credit; the seller and the
    ' SRI payment form come from their F1 lists and a double-click puts the total in the SRI grid;
    ' the invoice and the receivable are written so. The seller is made in Ventas → Vendedores and
    ' changed there, opened by the menu's search on it (code on the clipboard, pasted, Enter); the
    ' payment form is added in SRI › Tipos de pago (Ins: code, description) and its description
    ' changed (Enter): the sale's lists offer both as changed; then Eliminar and Supr remove them.
    ' On the next sale bank, cash-flow type and card come from F1 too, and the card takes over the
    ' amount of a COMBINADO payment.
    <Fact>
    Public Sub DatosDePagoSeEligenConF1YQuedanEnLaVenta()
        Dim v = AbrirVenta()
        Dim vendedor = NuevoVendedor("VENDEDOR PAGOS")
        Dim m = Entorno.Menu()
        m.TextBox1.Text = "VENDEDOR PAGOS"
        Manejar(m, "TextBox1_KeyDown", m.TextBox1, New KeyEventArgs(Keys.Enter))
        Dim b = GALLELIX.My.MyProject.Forms.FrmBusquedaGlobal
        Assert.Equal("VENDEDORES", b.grilla.get_TextMatrix(1, 0))
        b.grilla.Row = 1
        Using d As New Dialogos()
            Manejar(b, "grilla_DblClick", b.grilla, EventArgs.Empty)
        End Using
        Dim f = GALLELIX.My.MyProject.Forms.FrmVendNuevo
        f.txtcodigo.Text = Clipboard.GetText()
        Tecla(f.txtcodigo, Keys.Enter)
        Assert.Equal("VENDEDOR PAGOS", f.txtnombre.Text)
        f.txtnombre.Text = "VENDEDOR COBROS"
        Entorno.Empresa("delete from tipospagossri where codigo='98'")
        Dim t = GALLELIX.My.MyProject.Forms.FrmSRITipoPago
        Dim fila98 = Function() Enumerable.Range(1, t.GRILLA.Rows - 1).First(Function(i) t.GRILLA.get_TextMatrix(i, 0) = "98")
        ' The seller's Guardar says so; the payment form's Ins asks code and description.
        Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Escribir("98"), Dialogos.Escribir("PAGO PRUEBA"))
            f.Button1.PerformClick()
            m.ToolStripMenuItem26.PerformClick()
            Tecla(t.GRILLA, Keys.Insert)
        End Using
        t.GRILLA.Row = fila98()
        Using d As New Dialogos(Dialogos.Escribir("PAGO CAMBIADO"))
            Tecla(t.GRILLA, Keys.Enter)
        End Using
        ClientesBancosTests.BancoNuevo("VTB", "BANCO VENTAS", "1.01.01.01", "")
        ClientesBancosTests.TarjetaNueva("TARJETA VENTAS", "", "1.01.01.01")
        v.Button4.PerformClick()
        Dim numero = v.txtnumero.Text
        Lineas(v, "2")
        v.cmbplazo.SelectedItem = "30"
        Assert.Equal("CREDITO", v.cmbtipopago.Text)
        Assert.Equal(22.4, Val(v.txtcredito.Text))
        ' With «Elegir vendedor al facturar» (Parámetros, Ventas) the sale without a seller is refused.
        ParametrosDeVentas(Sub(p) p.chkelegirvendedor.Checked = True)
        Using d As New Dialogos()
            v.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(x) x.Contains("Escoja vendedor"))
        End Using
        Using d As New Dialogos(Elegir("VENDEDOR COBROS"))
            Tecla(v.txtvendedor, Keys.F1)
        End Using
        Assert.Equal(vendedor, v.txtvendedor.Text)
        Using d As New Dialogos(Elegir("PAGO CAMBIADO"))
            Tecla(v.txttipopagosri, Keys.F1)
        End Using
        Assert.Equal("98", v.txttipopagosri.Text)
        v.grillatipopagosri.Row = 1
        DobleClic(v.grillatipopagosri)
        Assert.Equal(22.4, Val(v.grillatipopagosri.get_TextMatrix(1, 2)))
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        ParametrosDeVentas(Sub(p) p.chkelegirvendedor.Checked = False)
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from egresocab where refegreso=@p0 and pago='CREDITO' and plazo='30' and vendedor=@p1 and credito=22.4 and tipopagosri='98'", numero, vendedor)))
        f.txtcodigo.Text = vendedor
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button3.PerformClick()
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from vendedores where codigo=@p0", vendedor)))
        f.Close()
        t.GRILLA.Row = fila98()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Tecla(t.GRILLA, Keys.Delete)
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from tipospagossri where codigo='98'")))
        t.Close()
        Assert.Equal(22.4, CDbl(Entorno.Empresa("select credito from clientecuenta where factura=@p0 and cliente=@p1", numero, Ruc)))
        Lineas(v, "1")
        Using d As New Dialogos(Elegir("BANCO VENTAS"))
            Tecla(v.txtbanco, Keys.F1)
        End Using
        Assert.Equal("VTB", v.txtbanco.Text)
        Using d As New Dialogos(Elegir("COBROS PROCEDENTES"))
            Tecla(v.txttipoflujo, Keys.F1)
        End Using
        Assert.Equal("95010101", v.txttipoflujo.Text)
        ' A card payment is a COMBINADO one (CONTADO would put the cash back).
        v.cmbtipopago.SelectedItem = "COMBINADO"
        Using d As New Dialogos(Elegir("TARJETA VENTAS"))
            Tecla(v.txtnombretarjeta, Keys.F1)
        End Using
        Assert.Equal("TARJETA VENTAS", v.txtnombretarjeta.Text)
        Assert.Equal(11.2, Val(v.txtvalortarjeta.Text))
        Assert.Equal("", v.txtcontado.Text)
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    ' An RUC not on file opens FrmCliNuevo with it; the customer saved there is shown in the
    ' sale, and Label68 shows the e-mail. An ID that passes neither check is asked about first.
    <Fact>
    Public Sub ClienteNuevoSeCreaDesdeLaVentaYMuestraSuCorreo()
        Dim v = AbrirVenta()
        Const Nuevo As String = "1715551246"
        Entorno.Empresa("delete from clientes where ruc=@p0", Nuevo)
        v.Button4.PerformClick()
        v.txtruc.Text = Nuevo
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim c = DirectCast(f, FrmCliNuevo)
                                                 Assert.Equal(Nuevo, c.txtci.Text)
                                                 c.txtnombre.Text = "NUEVO DESDE LA VENTA"
                                                 c.txtcuentacontable.Text = "1.01.02.01"
                                                 c.txtemail.Text = "nuevo@ventas.test"
                                                 c.Button1.PerformClick()
                                             End Sub))
            Tecla(v.txtruc, Keys.Enter)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado"))
        End Using
        Assert.Equal("NUEVO DESDE LA VENTA", v.txtnombre.Text)
        Assert.Equal("nuevo@ventas.test", CStr(Entorno.Empresa("select email from clientes where ruc=@p0", Nuevo)))
        Using d As New Dialogos()
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.Label68, {EventArgs.Empty})
            Assert.Contains(d.Textos, Function(t) t.Contains("nuevo@ventas.test"))
        End Using
        v.txtruc.Text = "1700000009"
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            Tecla(v.txtruc, Keys.Enter)
            Assert.Contains(d.Textos, Function(t) t.Contains("no paso por ninguno"))
            Assert.Equal(1, d.Textos.Count)
        End Using
    End Sub

    ' Lines typed and not saved are kept in the registry; the sale screen opened again offers
    ' them and, accepted, brings back customer, lines and totals.
    <Fact>
    Public Sub VentaNoGuardadaSeRecuperaAlAbrirLaPantalla()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Lineas(v, "2")
        Assert.Equal("MAL", GetSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO"))
        v.Close()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Entorno.Menu().OptionsToolStripMenuItem.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("archivo de recuperaci"))
        End Using
        v = GALLELIX.My.MyProject.Forms.FrmVentaNuevo
        Assert.Equal(Ruc, v.txtruc.Text)
        Assert.Equal("CLIENTE VENTAS", v.txtnombre.Text)
        Assert.Equal(Prod, v.g.get_TextMatrix(1, 1))
        Assert.Equal("2", v.g.get_TextMatrix(1, 3))
        Assert.Equal(22.4, Val(v.txttotal.Text))
        Assert.Equal("BIEN", GetSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO"))
    End Sub

    ' 10% on all lines lowers the price; an amount of 2.00 on the total becomes the header
    ' discount %; an amount on a line that already has a % is refused; re-pricing brings the
    ' list price back; an amount with VAT on the line (Yes) becomes its %.
    <Fact>
    Public Sub DescuentosPorPorcentajeYPorValor()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Lineas(v, "2")
        Using d As New Dialogos(Dialogos.Escribir("10"))
            v.Button35.PerformClick()
        End Using
        Assert.Equal("9", v.g.get_TextMatrix(1, 4))
        Assert.Equal(20.16, Val(v.txttotal.Text))
        Using d As New Dialogos(Dialogos.Escribir("2"))
            v.Button24.PerformClick()
        End Using
        Assert.Equal(2.0, Val(v.txtdescuento.Text))
        Assert.Equal(17.92, Val(v.txttotal.Text))
        Using d As New Dialogos()
            v.Button34.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("ya tiene un descuento"))
        End Using
        v.txtdescuentoporc.Text = "0"
        v.Button15.PerformClick()
        Assert.Equal("10", v.g.get_TextMatrix(1, 4))
        Assert.Equal(22.4, Val(v.txttotal.Text))
        Using d As New Dialogos(Dialogos.Escribir("11.2"), Dialogos.Boton(DialogResult.Yes))
            v.Button34.PerformClick()
        End Using
        Assert.Equal("50", v.g.get_TextMatrix(1, 10))
        Assert.Equal(11.2, Val(v.txttotal.Text))
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    ' «Descuento %» 10 and «Descuento $» 1.40 on two units each of a VAT-bearing and a
    ' zero-rate product save a balanced entry with no «descuadrado» message: the sales credited
    ' at their amount before the discount, the discount debited.
    <Fact>
    Public Sub VentasConDescuentoGuardanAsientoCuadrado()
        Entorno.NuevoProducto("VT0", "PRODUCTO SIN IVA", 1, 3, 10, conIva:=False)
        For Each descuento In {"10%", "1.40"}
            Dim diario = Entorno.Empresa("select diario from transacciones where referencia=@p0", "CV-" & FacturaA(cantidad:="2", producto:="PRODUCTO VENTAS|PRODUCTO SIN IVA", descuento:=descuento))
            Assert.DoesNotContain(Mensajes, Function(t) t.Contains("descuadrado"))
            Assert.Equal(0.0, CDbl(Entorno.Empresa("select round(sum(valor),2) from transacciones where diario=@p0", diario)))
            Assert.Equal("-20.00|-6.00|" & If(descuento = "10%", "2.60", "1.40"), CStr(Entorno.Empresa("select group_concat(round(valor,2) order by cuenta separator '|') from transacciones where diario=@p0 and cuenta in ('4.01.01','4.01.02','4.01.10')", diario)))
        Next
    End Sub

    ' An advance entered in Anticipos de clientes (next number, no invoice yet) is offered when
    ' the customer's RUC is entered in the sale; the chosen advance lowers the cash and the saved invoice takes it (numfactura set).
    <Fact>
    Public Sub AnticipoDelClienteSeAplicaALaFactura()
        Dim v = AbrirVenta()
        Entorno.Menu().ToolStripMenuItem14.PerformClick()
        Dim a = GALLELIX.My.MyProject.Forms.FrmCliAnticipos
        Dim anticipo = a.txtnumero.Text
        a.txtcliente.Text = Ruc
        Tecla(a.txtcliente, Keys.Enter)
        Assert.Equal("CLIENTE VENTAS", a.lblnombre.Text)
        a.txtvalor.Text = "5"
        Using d As New Dialogos()
            a.Button1.PerformClick()
        End Using
        a.Close()
        v.Button4.PerformClick()
        Dim numero = v.txtnumero.Text
        v.txtruc.Text = Ruc
        Using d As New Dialogos(Dialogos.Escribir(anticipo), Dialogos.Boton(DialogResult.Yes))
            Tecla(v.txtruc, Keys.Enter)
            Assert.Contains(d.Textos, Function(t) t.Contains(anticipo & "-> 5"))
        End Using
        Assert.Equal("5", v.txtanticipo.Text)
        ' The advance number's box leaves the label «% Rta» of the income-tax withholding % uncovered.
        Assert.False(v.TXTANTICIPONUMERO.Bounds.IntersectsWith(v.Label13.Bounds))
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Teclear(v.g, "2")
        Assert.Equal(17.4, Val(v.txtcontado.Text))
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Assert.Equal(numero, CStr(Entorno.Empresa("select numfactura from clienteanticipos where cliente=@p0 and numero=@p1", Ruc, anticipo)))
        Assert.Equal(5.0, CDbl(Entorno.Empresa("select valoranticipo from egresocab where refegreso=@p0", numero)))
    End Sub

    ' A delivery note marked for invoicing is pending for its customer: the invoice lists it
    ' with a warning, a click on it loads its lines, and saving marks it invoiced.
    <Fact>
    Public Sub NotaDeEntregaPendienteSeFactura()
        ' A customer of its own, so no other test's delivery note is pending for it.
        Const Cliente As String = "1715551253"
        Entorno.NuevoCliente(Cliente, "CLIENTE NOTAS")
        Dim v = AbrirVenta()
        v.cmbtipodoc.Text = "NENTREGA"
        v.Button4.PerformClick()
        v.chkparafacturar.Checked = True
        Dim nota = Vender(v, "3", Cliente)
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from notaentregacab where refegreso=@p0 and facturado=0", nota)))
        v.cmbtipodoc.Text = "FACTURA"
        v.Button4.PerformClick()
        Dim factura = v.txtnumero.Text
        v.txtruc.Text = Cliente
        Using d As New Dialogos()
            Tecla(v.txtruc, Keys.Enter)
            Assert.Contains(d.Textos, Function(t) t.Contains("notas de entrega pendientes"))
        End Using
        ' The pending notes' box, now shown, covers neither the withholding VAT % nor its label.
        Assert.True(v.chkseleccNE.Visible)
        Assert.False(v.chkseleccNE.Bounds.IntersectsWith(v.txtporciva.Bounds) OrElse v.chkseleccNE.Bounds.IntersectsWith(v.Label14.Bounds))
        Assert.Equal(nota, v.gne.get_TextMatrix(1, 0))
        v.gne.Row = 1 : v.gne.Col = 0
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.gne, {EventArgs.Empty})
        Assert.Equal(Prod, v.g.get_TextMatrix(1, 1))
        Assert.Equal("3", v.g.get_TextMatrix(1, 3))
        Assert.Equal("CONTADO", v.cmbtipopago.Text)
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Assert.Equal(factura, CStr(Entorno.Empresa("select numerofactura from notaentregacab where refegreso=@p0 and facturado=1", nota)))
    End Sub

    ' Two lines copied to the clipboard (one alone is refused) are pasted into a new
    ' document as the same lines.
    <Fact>
    Public Sub LineasSeCopianYSePeganEnOtroDocumento()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Lineas(v, "2")
        Using d As New Dialogos()
            v.Button36.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("minimo dos registros"))
        End Using
        v.g.Rows = 3
        v.g.Row = 2 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Teclear(v.g, "3")
        Using d As New Dialogos()
            v.Button36.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Copiado a portapapeles"))
        End Using
        v.Button4.PerformClick()
        v.Button37.PerformClick()
        Assert.Equal(3, v.g.Rows)
        Assert.Equal({Prod, Prod}, {v.g.get_TextMatrix(1, 1), v.g.get_TextMatrix(2, 1)})
        Assert.Equal({"2", "3"}, {v.g.get_TextMatrix(1, 3), v.g.get_TextMatrix(2, 3)})
        Assert.Equal("10", v.g.get_TextMatrix(2, 4))
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    ' The account statement lists the customer's open invoices with their balance (a credit
    ' sale); settled ones (a cash sale) are left out.
    <Fact>
    Public Sub CarteraDelClienteMuestraSusFacturasPendientes()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim credito = Vender(v, "1", plazo:="30")
        v.Button4.PerformClick()
        Dim contado = Vender(v, "1")
        v.Button4.PerformClick()
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        Dim filas As New List(Of String)
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim g = DirectCast(f, FrmPantallaCuentaCli).grilla
                                                 For i = 1 To g.Rows - 1
                                                     filas.Add(g.get_TextMatrix(i, 1) & "=" & g.get_TextMatrix(i, 3))
                                                 Next
                                                 f.Close()
                                             End Sub))
            v.btncartera.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("DATOS DEL CLIENTE [CUENTAS]"))
        End Using
        Assert.Contains(credito & "=11.2", filas)
        Assert.DoesNotContain(filas, Function(x) x.StartsWith(contado & "="))
    End Sub

    ' Ventas → Notas de credito: the document type typed (FACTURA unless given), Nuevo, the
    ' invoice picked with F1, the product (F1) and the quantity on one line, Guardar. Returns its
    ' number.
    Private Shared Function NotaDeCredito(factura As String, cantidad As String, Optional fecha As Date = Nothing, Optional tipo As String = "FACTURA") As String
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        Dim numero = NotaConProducto(factura, fecha, tipo)
        Teclear(nc.g, cantidad)
        Using d As New Dialogos()
            nc.Button1.PerformClick()
        End Using
        Return numero
    End Function

    ' The credit note's first steps up to the product picked on its line; returns the note's number.
    Private Shared Function NotaConProducto(factura As String, Optional fecha As Date = Nothing, Optional tipo As String = "FACTURA") As String
        Entorno.Menu().NotasDeCreditoAFacturaToolStripMenuItem.PerformClick()
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        nc.cmbtipodoc.Text = tipo
        nc.Button4.PerformClick()
        If fecha <> Nothing Then nc.dtfecha.Value = fecha
        Dim numero = nc.txtnumero.Text
        Using d As New Dialogos(ElegirEnLista(factura))
            Tecla(nc.txtnumfactura, Keys.F1)
        End Using
        nc.g.Row = 1 : nc.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(nc.g, Keys.F1)
        End Using
        Return numero
    End Function

    ' A saved credit note is found by date, reprinted (/IMPNCCLI), its
    ' journal entry shown (/REPDIARIOUNO); double-clicked it loads, and voiding it with the
    ' password marks it ELIMINADO and takes the returned stock out again.
    <Fact>
    Public Sub NotaDeCreditoSeBuscaReimprimeMuestraAsientoYSeAnula()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "4")
        Dim numero = NotaDeCredito(factura, "3")
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        Assert.Equal(99.0, Stock())
        ' Its kardex row takes the 3 units in: 96 before, 99 after.
        Assert.Equal("96 3 99", Entorno.Empresa("select concat(saldoanterior,' ',ingreso,' ',saldo) from kardex where referencia=@p0 and compraoventa='NCREDITO'", numero))
        nc.dtdesde.Value = Date.Today : nc.dthasta.Value = Date.Today
        nc.Button5.PerformClick()
        nc.TabControl.SelectedTab = nc.TabPage1
        nc.Button10.PerformClick()
        Dim fila = Enumerable.Range(1, nc.g1.Rows - 1).First(Function(i) nc.g1.get_TextMatrix(i, 0) = numero)
        nc.g1.Row = fila
        Dim antes = Largo()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            nc.Button14.PerformClick()
        End Using
        Assert.StartsWith("PrParametros.exe|/IMPNCCLI " & numero & " FACTURA", Llamada(antes, "PrParametros.exe|/IMPNCCLI"))
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "NC-" & numero))
        antes = Largo()
        nc.Button15.PerformClick()
        Assert.StartsWith("PrParametros.exe|/REPDIARIOUNO " & diario, Llamada(antes, "PrParametros.exe|/REPDIARIOUNO"))
        DobleClic(nc.g1)
        Assert.Equal(numero, nc.txtnumero.Text)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            nc.Button3.PerformClick()
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notacreditocab where refegreso=@p0", numero)))
        Assert.Equal(96.0, Stock())
    End Sub

    ' Credit note of a sales note (NVENTA, typed in the screen's type box): the credit note on a
    ' sales note sold on credit keeps that note's number as the document it credits and lowers its
    ' balance; voided, the sales note's balance is whole again.
    <Fact>
    Public Sub NotaDeCreditoDeNotaDeVentaSeAnulaYDevuelveElSaldo()
        Dim v = AbrirVenta()
        v.cmbtipodoc.Text = "NVENTA"
        v.Button4.PerformClick()
        Dim venta = Vender(v, "4", plazo:="30")
        Dim saldo = Function() CDbl(Entorno.Empresa("select saldo from clientenotacuenta where factura=@p0 and descripcion='FACTURA'", venta))
        Assert.Equal(44.8, saldo(), 2)
        Dim numero = NotaDeCredito(venta, "1", tipo:="NVENTA")
        Assert.Equal(venta, CStr(Entorno.Empresa("select nfactura from notacreditonvcab where refegreso=@p0", numero)))
        Assert.Equal(33.6, saldo(), 2)
        Dim nc = GALLELIX.My.MyProject.Forms.FrmVentaNC
        nc.dtdesde.Value = Date.Today : nc.dthasta.Value = Date.Today
        nc.Button5.PerformClick()
        nc.TabControl.SelectedTab = nc.TabPage1
        nc.Button10.PerformClick()
        nc.g1.Row = Enumerable.Range(1, nc.g1.Rows - 1).First(Function(i) nc.g1.get_TextMatrix(i, 0) = numero)
        DobleClic(nc.g1)
        ' Loaded and saved again over its number (GuardarNC(1), which no button reaches), the sales
        ' note's balance and credited amount still count the note once; then listed again to void.
        Using d As New Dialogos()
            nc.GuardarNC(1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
        End Using
        Assert.Equal(33.6, saldo(), 2)
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select valornc from clientenotacuenta where factura=@p0 and descripcion='FACTURA'", venta)), 2)
        nc.Button5.PerformClick() : nc.Button10.PerformClick()
        nc.g1.Row = Enumerable.Range(1, nc.g1.Rows - 1).First(Function(i) nc.g1.get_TextMatrix(i, 0) = numero)
        DobleClic(nc.g1)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            nc.Button3.PerformClick()
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notacreditonvcab where refegreso=@p0", numero)))
        Assert.Equal(44.8, saldo(), 2)
        nc.cmbtipodoc.Text = "FACTURA"
    End Sub

    ' With two earlier credit notes of 1 unit each on an invoice of 6, the invoice's line
    ' offers the 4 units still open for credit.
    <Fact>
    Public Sub NotaDeCreditoDescuentaTodasLasNotasAnteriores()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "6")
        NotaDeCredito(factura, "1")
        NotaDeCredito(factura, "1")
        NotaConProducto(factura)
        Assert.Equal("4", GALLELIX.My.MyProject.Forms.FrmVentaNC.g.get_TextMatrix(1, 6))
    End Sub

    ' A saved debit note is found by date and its journal entry (NDCLI-) is shown
    ' through PrParametros /REPDIARIOUNO.
    <Fact>
    Public Sub NotaDeDebitoSeBuscaPorFechaYMuestraSuAsiento()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim factura = Vender(v, "1")
        Entorno.Menu().ToolStripMenuItem18.PerformClick()
        Dim nd = GALLELIX.My.MyProject.Forms.FrmVentaND
        Dim numero = nd.txtnumero.Text
        Using d As New Dialogos(ElegirEnLista(factura))
            Tecla(nd.txtnumfactura, Keys.F1)
        End Using
        nd.g.Row = 1 : nd.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(nd.g, Keys.F1)
        End Using
        ' 1% income and 30% VAT withheld: the cash collected is the total less them
        nd.txtporcrenta.Text = "1" : nd.txtporciva.Text = "30"
        Teclear(nd.g, "1")
        Assert.Equal({0.1, 0.36, 10.74}, {Val(nd.txtvalorretrenta.Text), Val(nd.txtvalorretiva.Text), Math.Round(Val(nd.txtcontado.Text), 2)})
        ' The cash register can't be written (its table is away) after the note is committed:
        ' the save shows that error and the note stays saved.
        SinCaja(Sub()
                    Using d As New Dialogos()
                        nd.Button1.PerformClick()
                        Assert.DoesNotContain(d.Textos, Function(t) t.Contains("descuadrado"))
                        Assert.Contains(d.Textos, Function(t) t.Contains("caja"))
                    End Using
                End Sub)
        Assert.Equal(0.46, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0 and cuenta in ('1.01.05.02','1.01.05.04')", "NDCLI-" & numero)), 2)
        nd.dtdesde.Value = Date.Today : nd.dthasta.Value = Date.Today
        nd.Button5.PerformClick()
        nd.TabControl.SelectedTab = nd.TabPage1
        nd.Button10.PerformClick()
        nd.g1.Row = Enumerable.Range(1, nd.g1.Rows - 1).First(Function(i) nd.g1.get_TextMatrix(i, 0) = numero)
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "NDCLI-" & numero))
        Dim antes = Largo()
        nd.Button15.PerformClick()
        Assert.StartsWith("PrParametros.exe|/REPDIARIOUNO " & diario, Llamada(antes, "PrParametros.exe|/REPDIARIOUNO"))
        ' Voided (double-click, password, Yes) while the cash register can't be written: the void
        ' is committed before it, so it shows that error and the note stays ELIMINADO.
        DobleClic(nd.g1)
        SinCaja(Sub()
                    Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
                        nd.Button3.PerformClick()
                        Assert.Contains(d.Textos, Function(t) t.Contains("caja"))
                    End Using
                End Sub)
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notacreditondcab where refegreso=@p0", numero)))
    End Sub

    ' Reportes → Ventas, profit by seller: each invoice of the range goes to the clipboard with
    ' its seller's name, cost, price and profit (2 units costing 5 sold at 10).
    <Fact>
    Public Sub UtilidadPorVendedorSeCopiaAlPortapapeles()
        Dim v = AbrirVenta()
        Dim vendedor = NuevoVendedor("VENDEDOR UTILIDAD")
        v.Button4.PerformClick()
        v.txtvendedor.Text = vendedor
        ' A day of its own: rows other tests write straight into egresocab carry no seller.
        Dim dia = New Date(2031, 3, 3)
        v.dtfecha.Value = dia
        Dim numero = Vender(v, "2")
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = dia : r.dthasta.Value = dia
        Using d As New Dialogos()
            r.btn_rep_util_por_vendedor.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("portapapeles"))
        End Using
        Dim linea = Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None).Single(Function(l) l.StartsWith(numero & vbTab))
        Assert.EndsWith(vbTab & vendedor & vbTab & "VENDEDOR UTILIDAD" & vbTab & "10.00" & vbTab & "20.00" & vbTab & "10.00" & vbTab, linea)
    End Sub

    ' Reprinting a listed delivery note opens its PDF screen with the saved
    ' viewer; the viewer chosen there in the file dialog is saved for the next time.
    <Fact>
    Public Sub NotaDeEntregaListadaAbreSuPantallaYGuardaElVisor()
        Dim v = AbrirVenta()
        ' The PDF viewer, in Parámetros (Actualizar of the electronic-invoicing tab).
        Dim par = Entorno.Parametros()
        par.txtacrobatreader.Text = "visor-anterior.exe"
        Using d As New Dialogos()
            Pulsar(par.Button13)
        End Using
        par.Close()
        v.cmbtipodoc.Text = "NENTREGA"
        v.Button4.PerformClick()
        Dim nota = Vender(v, "1")
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        v.DataGridView1.CurrentCell = v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = nota).Cells(0)
        Dim visto = "", etiqueta = ""
        Dim nuevo = Path.GetFullPath("visor-ventas.exe")
        File.WriteAllText(nuevo, "")
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim n = DirectCast(f, frm_reporte_nentrega)
                                                 visto = n.txt_acrobat_reader_ubicacion.Text
                                                 etiqueta = n.lbl_nota_entrega.Text
                                                 n.btn_buscar_acrobar_reader.PerformClick()
                                                 n.Close()
                                             End Sub),
                                Dialogos.Archivo(nuevo))
            v.Button14.PerformClick()
        End Using
        Assert.Equal("visor-anterior.exe", visto)
        Assert.Equal(CStr(Val(nota)), etiqueta)
        Assert.Equal(nuevo, GetSetting("GALLELIX", "DATOSBASICOS", "ACROBATREADER"))
    End Sub

    ' Answers Yes to the dialog whose text holds clave, OK to any other.
    Private Shared Function SiA(clave As String) As Action(Of Form)
        Return Sub(f) f.DialogResult = If(Dialogos.TextoDe(f).Contains(clave), DialogResult.Yes, DialogResult.OK)
    End Function

    ' "con guia" shows the waybill group, the carrier made in Ventas → Transportistas comes
    ' from its F1 list; the invoice
    ' saves the waybill with the next GUIAR number and prints it (/IMPVGRE); the group's close
    ' button hides it.
    <Fact>
    Public Sub FacturaConGuiaDeRemisionGuardaLaGuiaYLaImprime()
        Dim v = AbrirVenta()
        Entorno.Menu().ToolStripMenuItem30.PerformClick()
        Dim t = GALLELIX.My.MyProject.Forms.FrmTransportistas
        t.txtruc.Text = "1790000000001" : t.txtnombre.Text = "TRANSPORTES VENTAS"
        Using d As New Dialogos()
            t.Button1.PerformClick()
        End Using
        t.Close()
        v.Button4.PerformClick()
        Dim numero = v.txtnumero.Text
        Lineas(v, "1")
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.chkconguia, {EventArgs.Empty})
        Assert.True(v.chkconguia.Checked)
        Assert.True(v.groupguiaremision.Visible)
        Using d As New Dialogos(Elegir("TRANSPORTES VENTAS"))
            Tecla(v.txttransruc, Keys.F1)
        End Using
        Assert.Equal("1790000000001", v.txttransruc.Text)
        Assert.Equal("TRANSPORTES VENTAS", v.txttransnombre.Text)
        v.txtmotivo.Text = "VENTA"
        v.txtpuntopartida.Text = "QUITO" : v.txtpuntollegada.Text = "AMBATO"
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Dim siguiente = CLng(Entorno.Empresa("select max(numeracion) from puntoemision where tipo='GUIAR' and punto_de_venta='001-001-'")) + 1
        Dim antes = Largo()
        Using d As New Dialogos(Enumerable.Repeat(SiA("Guia Remision"), 6).ToArray())
            v.Button1.PerformClick()
        End Using
        Assert.Equal("PrParametros.exe|/IMPVGRE " & numero, Llamada(antes, "PrParametros.exe|/IMPVGRE").Split({vbLf}, StringSplitOptions.None)(0).Trim())
        Assert.Equal("TRANSPORTES VENTAS|AMBATO", CStr(Entorno.Empresa("select concat(transnombre,'|',puntollegada) from guiaderemision where factura=@p0 and numguia=@p1", numero, "001-001-" & Format(siguiente, "0000000"))))
        Assert.False(v.chkconguia.Checked)
        Dim clic = Sub(c As Control) GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        clic(v.chkconguia)
        Assert.True(v.groupguiaremision.Visible)
        v.Button25.PerformClick()
        Assert.False(v.groupguiaremision.Visible)
        clic(v.chkconguia)
        Assert.False(v.chkconguia.Checked)
    End Sub

    ' A voided invoice selected in the list is re-issued: its lines come back into a new
    ' sale, which is saved under a new number; a sale not voided is refused.
    <Fact>
    Public Sub VentaAnuladaSeReemiteComoNueva()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "2")
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        Dim fila = Function() v.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero)
        v.DataGridView1.ClearSelection()
        fila().Selected = True
        Using d As New Dialogos()
            v.Button33.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("tiene que estar eliminada"))
        End Using
        v.DataGridView1.CurrentCell = fila().Cells(0)
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.DataGridView1, {New DataGridViewCellEventArgs(0, fila().Index)})
        End Using
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            v.Button3.PerformClick()
        End Using
        Assert.Equal(100.0, Stock())
        v.Button5.PerformClick()
        v.TabControl.SelectedTab = CType(v.DataGridView1.Parent, TabPage)
        v.Button10.PerformClick()
        v.DataGridView1.ClearSelection()
        fila().Selected = True
        v.Button33.PerformClick()
        Assert.Equal(Prod, v.g.get_TextMatrix(1, 1))
        Assert.Equal("2", v.g.get_TextMatrix(1, 3))
        Assert.Equal(22.4, Val(v.txttotal.Text))
        Dim nuevo = v.txtnumero.Text
        Assert.NotEqual(numero, nuevo)
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Assert.Equal(98.0, Stock())
        Assert.Equal(22.4, CDbl(Entorno.Empresa("select ttotal from egresocab where refegreso=@p0 and estado<>'ELIMINADO'", nuevo)))
    End Sub

    ' 3 units sold and 1 credited on dia; Ventas › Reportes opened for that day.
    Private Shared Function ReportesConNotaDeCredito(dia As Date) As FrmVentaRep
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        v.dtfecha.Value = dia
        NotaDeCredito(Vender(v, "3"), "1", dia)
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = dia : r.dthasta.Value = dia
        Return r
    End Function

    ' Best-selling statistics: FrmImprimir asks for the output; with "pantalla" the temp
    ' tables are rebuilt for the range (3 sold less 1 credited) and the report is called
    ' (/REPPRODMASVEND 1); closed without choosing, nothing runs. The product is also kept in a
    ' second warehouse (1 unit moved there in Bodegas › Traspasos de bodega): each line still
    ' counts once.
    <Fact>
    Public Sub EstadisticaDeMasVendidosPideSalidaYDescuentaNotasDeCredito()
        Dim dia = New Date(2031, 4, 4)
        Dim r = ReportesConNotaDeCredito(dia)
        NuevaBodega("V2", "BODEGA VENTAS DOS", "1.01.03.01")
        Entorno.Menu().TraspasosDeBodegaToolStripMenuItem.PerformClick()
        Dim t = GALLELIX.My.MyProject.Forms.FrmBodTraspaso
        Using d As New Dialogos(Entorno.Elegir("V2"))
            Tecla(t.txtbodega, Keys.F1)
        End Using
        t.GRILLA.Row = 1 : t.GRILLA.Col = 0
        Using d As New Dialogos(Entorno.Elegir(Prod))
            Tecla(t.GRILLA, Keys.F1)
        End Using
        Teclear(t.GRILLA, "1")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            t.Button2.PerformClick()
        End Using
        t.Close()
        Assert.Equal(1.0, CDbl(Entorno.Empresa("select stock from productos where codigo=@p0 and cbodega='V2'", Prod)))
        ' The designer hides Button12, so its Click is raised directly.
        Dim clic = Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(r.Button12, {EventArgs.Empty})
        Dim antes = Largo()
        Using d As New Dialogos(Dialogos.Con(Sub(f) f.Close()))
            clic()
        End Using
        Assert.Equal(4, IndicaImpresion)
        Using d As New Dialogos(Dialogos.Con(Sub(f) DirectCast(f, FrmImprimir).Button1.PerformClick()))
            clic()
        End Using
        Assert.Equal("PrParametros.exe|/REPPRODMASVEND 1", Llamada(antes, "PrParametros.exe|/REPPRODMASVEND").Split({vbLf}, StringSplitOptions.None)(0).Trim())
        Dim vendidas = CDbl(Entorno.Empresa("select sum(d.cantidad) from egresodet d join egresocab c on c.refegreso=d.refegreso where d.codigo=@p0 and c.fecha=@p1 and c.estado in ('REGISTRO','MODIFICADO')", Prod, dia))
        Dim devueltas = CDbl(Entorno.Empresa("select sum(d.cantidad) from notacreditodet d join notacreditocab c on c.refegreso=d.refegreso where d.codigo=@p0 and c.fecha=@p1", Prod, dia))
        Assert.True(vendidas >= 3 And devueltas >= 1)
        Assert.Equal(vendidas - devueltas, CDbl(Entorno.Empresa("select unid from REPRODMASVENDIDOS where codigo=@p0", Prod)))
        Entorno.Empresa("delete from productos where codigo=@p0 and cbodega='V2'", Prod)
    End Sub

    ' Best-selling products: the temp tables are rebuilt for the range, the units sold less
    ' the units credited (3 sold, 1 credited), and the report is called (/VPRODMASVEND).
    <Fact>
    Public Sub MasVendidosDescuentaNotasDeCredito()
        Dim dia = New Date(2031, 4, 14)
        Dim r = ReportesConNotaDeCredito(dia)
        Dim antes = Largo()
        r.Button11.PerformClick()
        Llamada(antes, "PrParametros.exe|/VPRODMASVEND ")
        Assert.Equal(2.0, CDbl(Entorno.Empresa("select unid from REPRODMASVENDIDOS where codigo=@p0", Prod)))
    End Sub

    ' The rows of a sheet the Excel stand-in saved: each row as column number → text.
    Private Shared Function Filas(archivo As String) As List(Of Dictionary(Of Integer, String))
        Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Return Xml.Linq.XDocument.Load(archivo).Descendants(ss + "Row").Select(Function(r) r.Elements(ss + "Cell").ToDictionary(Function(c) CInt(c.Attribute(ss + "Index")), Function(c) c.Value)).ToList()
    End Function

    ' The DINARDAP credit file lists each invoice of the range with the customer's ID type,
    ' the operation number (invoice without its point), value, balance and term.
    <Fact>
    Public Sub ArchivoDinardapListaLaVentaACreditoConSuSaldo()
        Dim v = AbrirVenta()
        Dim dia = New Date(2031, 5, 5)
        v.Button4.PerformClick()
        v.dtfecha.Value = dia
        Dim numero = Vender(v, "2", plazo:="30")
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = dia : r.dthasta.Value = dia
        r.txtcodigoentidad.Text = "VT01"
        File.Delete("C:\GALLELIX\VENTASlistado.XLS")
        r.Button22.PerformClick()
        Dim fila = Filas("C:\GALLELIX\VENTASlistado.XLS").Single(Function(f) f.ContainsKey(13) AndAlso f(13) = Mid(numero, 9))
        Assert.Equal({"VT01", "C", Ruc, "N", "22.4", "22.4", "30"}, {fila(1), fila(3), fila(4), fila(6), fila(14), fila(15), fila(19)})
    End Sub

    ' A passport customer's row after a cédula one takes no ID type or class from it; the
    ' period shows in the title row.
    <Fact>
    Public Sub ArchivoDinardapNoArrastraElTipoDeIdAlPasaporte()
        Dim v = AbrirVenta()
        Entorno.NuevoCliente("PA123456", "CLIENTE PASAPORTE")
        Dim dia = New Date(2031, 5, 7)
        For Each cliente In {Ruc, "PA123456"}
            v.Button4.PerformClick()
            v.dtfecha.Value = dia
            Vender(v, "1", cliente)
        Next
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = dia : r.dthasta.Value = dia
        r.Button22.PerformClick()
        Dim hoja = Filas("C:\GALLELIX\VENTASlistado.XLS")
        Dim fila = hoja.Single(Function(f) f.ContainsKey(4) AndAlso f(4) = "PA123456")
        Assert.Equal({False, False}, {fila.ContainsKey(3), fila.ContainsKey(6)})
        Assert.StartsWith("PERIODO DEL: ", hoja(0)(3))
    End Sub

    ' The item detail lists each line of the range's invoices with customer, product,
    ' quantity and price.
    <Fact>
    Public Sub DetalleDeItemsVendidosVaAExcel()
        Dim v = AbrirVenta()
        Dim dia = New Date(2031, 6, 6)
        v.Button4.PerformClick()
        v.dtfecha.Value = dia
        Dim numero = Vender(v, "3")
        Entorno.Menu().ToolStripMenuItem3.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRep
        r.dtdesde.Value = dia : r.dthasta.Value = dia
        File.Delete("C:\GALLELIX\VENTASDETALLEITEMS.XLS")
        r.Button23.PerformClick()
        Dim fila = Filas("C:\GALLELIX\VENTASDETALLEITEMS.XLS").Single(Function(f) f.ContainsKey(2) AndAlso f(2) = numero)
        Assert.Equal({"_" & Ruc, Prod, "PRODUCTO VENTAS", "3", "10"}, {fila(3), fila(5), fila(6), fila(7), fila(8)})
    End Sub

    ' With the touch catalogue opened from the sale (it makes the SEI table), the category
    ' (kept by PrParametros /CAT) that Productos › Mantenimiento gave two products opens them; each
    ' clicked and its quantity accepted in the calculator, the cart button shows the cart with
    ' «Vaciar carrito» and «Exportar selección» in place of Configuración and Salir; the cart is
    ' exported as selection SEI-n and imported into a new sale: its products and quantities become
    ' the lines, priced, and the concept names the selection. A cart emptied with «Vaciar carrito»
    ' and hidden brings Configuración and Salir back.
    <Fact>
    Public Sub SeleccionDelCatalogoTactilPasaALaVenta()
        Dim v = AbrirVenta()
        Entorno.Empresa("delete from categorias where categoria='VTCAT'")
        Entorno.Empresa("insert into categorias(categoria) values('VTCAT')")
        Entorno.NuevoProducto("VT0", "PRODUCTO SIN IVA", 1, 3, 0, conIva:=False)
        For Each codigo In {Prod, "VT0"}
            CambiarProducto(codigo, Sub(p) Tecla(p.txtcategoria, Keys.F1), Elegir("VTCAT"))
        Next
        Using d As New Dialogos()
            v.btn_SEI.PerformClick()
        End Using
        SaveSetting("GALLELIX", "SEI", "INGRESOS", "0")
        Dim t = GALLELIX.My.MyProject.Forms.FrmVentaTouch
        Dim clic = Sub(etiqueta As String) GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Dialogos.Controles(t).First(Function(c) c.Name.StartsWith("boton") AndAlso c.Visible AndAlso CStr(c.Tag) = etiqueta), {EventArgs.Empty})
        Dim poner = Sub(codigo As String, cantidad As String)
                        clic(codigo)
                        t.txt_calc_cantidad.Text = cantidad
                        t.btn_calc_aceptar.PerformClick()
                    End Sub
        Dim barra = Function() {t.btn_vaciar_carrito.Visible, t.btn_exportar_seleccion.Visible, t.btn_configuracion.Visible, t.btn_salir.Visible}
        clic("VTCAT")
        poner(Prod, "4") : poner("VT0", "2")
        t.btn_carrito.PerformClick()
        Assert.Equal({True, True, False, False}, barra())
        t.btn_exportar_seleccion.PerformClick()
        Dim seleccion = t.lbl_numero_seleccion.Text.Replace("SEI-", "")
        t.btn_aceptar_numero_SEI.PerformClick()
        poner(Prod, "1")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            t.btn_vaciar_carrito.PerformClick()
        End Using
        Assert.Equal({0, 0}, {t.lst_codigos.Items.Count, t.lst_cantidades.Items.Count})
        Assert.StartsWith("0 Items", t.btn_carrito.Text)
        t.btn_carrito.PerformClick()
        Assert.Equal({False, False, True, True}, barra())
        t.Close()
        Using d As New Dialogos(Dialogos.Escribir(seleccion), Dialogos.Boton(DialogResult.Yes))
            v.btn_SEI_seleccion.PerformClick()
        End Using
        Assert.Equal("SEI-" & seleccion, v.txtconcepto.Text)
        Assert.Equal(3, v.g.Rows)
        Assert.Equal({Prod, "4", "10", "VT0", "2", "3"}, {v.g.get_TextMatrix(1, 1), v.g.get_TextMatrix(1, 3), v.g.get_TextMatrix(1, 4), v.g.get_TextMatrix(2, 1), v.g.get_TextMatrix(2, 3), v.g.get_TextMatrix(2, 4)})
        Assert.Equal(50.8, Val(v.txttotal.Text))
    End Sub

    ' In the touch catalogue the idle count that starts the screensaver goes back to 0 on a
    ' mouse move and on either option box; a click on the screensaver picture leaves it (the lock
    ' buttons turn green).
    <Fact>
    Public Sub ProtectorDelCatalogoTactilSeReiniciaYSeSale()
        Dim v = AbrirVenta()
        Using d As New Dialogos()
            v.btn_SEI.PerformClick()
        End Using
        SaveSetting("GALLELIX", "SEI", "INGRESOS", "0")
        Dim t = GALLELIX.My.MyProject.Forms.FrmVentaTouch
        Try
            Dim inactivo = GetType(FrmVentaTouch).GetField("G_contador_segundos_inactividad", BindingFlags.Instance Or BindingFlags.NonPublic)
            For Each accion In New Action() {
                    Sub() GetType(Control).GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)}),
                    Sub() t.chk_protector.Checked = Not t.chk_protector.Checked,
                    Sub() t.chk_volver_menu_categorias.Checked = Not t.chk_volver_menu_categorias.Checked}
                inactivo.SetValue(t, 30)
                accion()
                Assert.Equal(0, CInt(inactivo.GetValue(t)))
            Next
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t.pic_imagenes_protector, {EventArgs.Empty})
            Assert.True(CBool(GetType(FrmVentaTouch).GetField("G_saliendo_protector", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(t)))
            Assert.Equal(Drawing.Color.Green, t.btn_bloquea_pantalla_arriba.BackColor)
            Assert.Equal(Drawing.Color.Green, t.btn_bloquea_pantalla_abajo.BackColor)
        Finally
            t.Close()
        End Try
    End Sub

    ' The integration's writer (public call, no caller) saves the sale on screen as an
    ' invoice under the number shown: header, lines, receivable, the cash and VAT lines of the
    ' entry, and the point of sale's counter moves on. A sale with a 10% header discount on a
    ' taxed and a zero-rate line credits both sales at their amount before the discount and
    ' debits the discount: the entry nets to 0.
    <Fact>
    Public Sub VentaDeLaIntegracionSeGrabaComoFactura()
        Entorno.NuevoProducto("VT0", "PRODUCTO SIN IVA", 1, 3, 10, conIva:=False)
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = v.txtnumero.Text
        Lineas(v, "2")
        Using d As New Dialogos()
            v.paragrabarventaeninstitodiagnostico()
            Assert.Empty(d.Textos)
        End Using
        Dim hay = Function(sql As String, a As Object, b As Object) CLng(Entorno.Empresa("select count(*) from " & sql, a, b))
        Assert.Equal(1L, hay("egresocab where refegreso=@p0 and cliente=@p1 and ttotal=22.4", numero, Ruc))
        Assert.Equal(1L, hay("egresodet where refegreso=@p0 and codigo=@p1 and cantidad=2", numero, Prod))
        Assert.Equal(1L, hay("clientecuenta where factura=@p0 and cliente=@p1 and debe=22.4", numero, Ruc))
        Assert.Equal(1L, hay("transacciones where referencia=@p0 and cuenta=@p1 and valor=22.4", "CV-" & numero, "1.01.01.01"))
        Assert.Equal(1L, hay("transacciones where referencia=@p0 and cuenta=@p1 and valor=-2.4", "CV-" & numero, "2.01.07.01.01"))
        Assert.Equal(CLng(Val(Mid(numero, 9))), CLng(Entorno.Empresa("select numeracion from puntoemision where tipo='FAC' and punto_de_venta='001-001-'")))
        v.Button4.PerformClick()
        numero = v.txtnumero.Text
        Lineas(v, "2", producto:="PRODUCTO VENTAS|PRODUCTO SIN IVA")
        v.txtdescuentoporc.Text = "10"
        Using d As New Dialogos()
            v.paragrabarventaeninstitodiagnostico()
            Assert.Empty(d.Textos)
        End Using
        Assert.Equal("-20.00|-6.00|2.60", CStr(Entorno.Empresa("select group_concat(round(valor,2) order by cuenta separator '|') from transacciones where referencia=@p0 and cuenta in ('4.01.01','4.01.02','4.01.10')", "CV-" & numero)))
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select round(sum(valor),2) from transacciones where referencia=@p0", "CV-" & numero)))
        SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
    End Sub

    ' A withholding registered on an issued invoice in Ventas → Retencion a factura (the
    ' invoice brings its customer) keeps the invoice, loaded again, from being saved or voided;
    ' deleted there, the invoice is free again.
    <Fact>
    Public Sub RetencionAFacturaBloqueaLaFacturaHastaEliminarla()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        Dim numero = Vender(v, "1")
        Entorno.Menu().RetencionAFacturaToolStripMenuItem.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmVentaRetieneImpdoble
        r.txtnumerofact.Text = numero
        Tecla(r.txtnumerofact, Keys.Enter)
        Assert.Equal(Ruc, r.txtruc.Text)
        Using d As New Dialogos()
            r.Button1.PerformClick()
        End Using
        Dim abrir = Function() As List(Of String)
                        v.Button4.PerformClick()
                        v.txtnumero.Text = numero
                        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
                            Tecla(v.txtnumero, Keys.Enter)
                            Return d.Textos
                        End Using
                    End Function
        Assert.Contains(abrir(), Function(t) t.Contains("Ventas->Retencion a factura"))
        Assert.False(v.Button1.Enabled Or v.Button3.Enabled)
        r.txtnumerofact.Text = numero
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            r.Button3.PerformClick()
        End Using
        r.Close()
        Assert.DoesNotContain(abrir(), Function(t) t.Contains("Ventas->Retencion a factura"))
        Assert.True(v.Button1.Enabled And v.Button3.Enabled)
        v.Button4.PerformClick()
    End Sub

    ' Ventas › Bloquear facturas para no modificar: an invoice dated on or before the lock date
    ' opens with the program's message and can't be saved again; Desbloquear takes the lock away.
    <Fact>
    Public Sub FacturaDeFechaBloqueadaNoSeModifica()
        Dim v = AbrirVenta()
        Dim numero = Vender(v, "1")
        Entorno.Menu().BloquearFacturasParaNoModificarToolStripMenuItem.PerformClick()
        Dim b = GALLELIX.My.MyProject.Forms.FrmVentaBloquear
        Try
            b.dtfecha.Value = Date.Today
            b.Button1.PerformClick()
            Assert.Equal("Facturas bloqueadas hasta el " & Format(Date.Today, "dd/MM/yyyy"), b.lblbloqueo.Text)
            v.txtnumero.Text = numero
            Using d As New Dialogos(Clave)
                Tecla(v.txtnumero, Keys.Enter)
                Assert.Contains(d.Textos, Function(t) t.Contains("la Fecha de esta Factura esta bloqueada, no se puede modificar"))
            End Using
            Assert.False(v.Button1.Enabled)
        Finally
            b.Button3.PerformClick()
        End Try
        Assert.Equal("Sin bloqueo", b.lblbloqueo.Text)
        b.Close()
        v.Button4.PerformClick()
    End Sub

    ' A nota de venta: saved from the sale screen, it loads again by its number (Enter in
    ' the number box, password, Yes) with its customer and lines, ready for update.
    <Fact>
    Public Sub NotaDeVentaSeCargaPorSuNumero()
        Dim v = AbrirVenta()
        v.cmbtipodoc.Text = "NVENTA"
        v.Button4.PerformClick()
        Dim nota = Vender(v, "3")
        Assert.Equal(97.0, Stock())
        v.Button4.PerformClick()
        v.txtnumero.Text = nota
        Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
            Tecla(v.txtnumero, Keys.Enter)
        End Using
        Assert.Equal({"Actualizar", Ruc, "3"}, {v.Button1.Text, v.txtruc.Text, v.g.get_TextMatrix(1, 3)})
    End Sub

    ' A nota de venta with electronic invoicing: numbered (Cambiar Numeración de
    ' Documentos) as an e-invoice already issued, it opens without that invoice's access key,
    ' which the save stored under FACTURA.
    <Fact>
    Public Sub NotaDeVentaNoTomaLaClaveElectronicaDeLaFacturaDeSuNumero()
        Dim v = AbrirVenta()
        Entorno.FacturacionElectronica(True)
        Try
            Dim factura = Vender(v, "1")
            Dim acceso = CStr(Entorno.Empresa("select clave_acceso from documentos_electronicos where tipo_documento='FACTURA' and numero_documento=@p0", factura))
            Dim p = Entorno.Parametros()
            Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                     Dim n = DirectCast(f, FrmHerrPuntoEmision)
                                                     n.cmbtipo.Text = "NV"
                                                     n.txtnumero.Text = CStr(Val(Mid(factura, 9)))
                                                     n.Button1.PerformClick()
                                                     n.Close()
                                                 End Sub))
                Pulsar(p.Button7)
            End Using
            p.Close()
            v.cmbtipodoc.Text = "NVENTA"
            v.Button4.PerformClick()
            Assert.Equal(factura, Vender(v, "1"))
            v.txtnumero.Text = factura
            Using d As New Dialogos(Clave, Dialogos.Boton(DialogResult.Yes))
                Tecla(v.txtnumero, Keys.Enter)
                Assert.DoesNotContain(d.Textos, Function(t) t.Contains(acceso))
            End Using
            Assert.Equal({"Actualizar", Ruc}, {v.Button1.Text, v.txtruc.Text})
        Finally
            Entorno.FacturacionElectronica(False)
            v.cmbtipodoc.Text = "FACTURA"
        End Try
    End Sub

    ' A code typed as letters into the grid stays there (no letter is taken as a shortcut of
    ' the main window's menu) and Enter loads its product.
    <Fact>
    Public Sub CodigoEscritoEnLaGrillaCargaElProducto()
        Dim v = AbrirVenta()
        v.g.Row = 1 : v.g.Col = 1
        ' Each key as the message loop hands it on: first offered to the window (dialog keys,
        ' mnemonics of the form and its menu), then, unless taken there, to the grid.
        For Each ch In "VT1" & vbCr
            For Each m In {Message.Create(v.g.Handle, &H100, New IntPtr(AscW(ch)), IntPtr.Zero), Message.Create(v.g.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)}
                If v.g.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.g, {m})
            Next
        Next
        Assert.Equal({Prod, "PRODUCTO VENTAS"}, {v.g.get_TextMatrix(1, 1), v.g.get_TextMatrix(1, 2)})
    End Sub

    ' A card made in Bancos › Tarjetas de credito, on an account made in Registrar
    ' nueva cuenta, pays a COMBINADO sale, which saves with a balanced entry whose debit goes to
    ' the card's account.
    <Fact>
    Public Sub VentaConTarjetaSeGuardaCuadrada()
        Dim v = AbrirVenta()
        Entorno.Empresa("delete from cuentas where cuenta='1.01.02.98'")
        ContabilidadTests.CuentaNueva("1.01.02.98", "TARJETAS DE CREDITO POR COBRAR", "M", "ACTIVO")
        ClientesBancosTests.TarjetaNueva("TARJETA CUADRE", "", "1.01.02.98")
        Dim numero = v.txtnumero.Text
        Assert.DoesNotContain(VentaConTarjeta(v, "TARJETA CUADRE"), Function(t) t.Contains("descuadrado"))
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.02.98'", "CV-" & numero)))
        Assert.Equal(0.0, Math.Round(CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CV-" & numero)), 2))
    End Sub

    ' A new COMBINADO sale of one unit (11.20) paid with the card chosen with F1, saved; returns
    ' the texts of the dialogs the save showed.
    Friend Shared Function VentaConTarjeta(v As FrmVentaNuevo, tarjeta As String) As List(Of String)
        Lineas(v, "1")
        v.cmbtipopago.SelectedItem = "COMBINADO"
        Using d As New Dialogos(Elegir(tarjeta))
            Tecla(v.txtnombretarjeta, Keys.F1)
        End Using
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
            SaveSetting("GALLELIX", "DATOS FACTURA" & EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
            Return d.Textos
        End Using
    End Function
End Class
