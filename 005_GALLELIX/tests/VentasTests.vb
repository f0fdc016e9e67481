Imports System.Reflection
Imports GALLELIX

' Sales jobs (jobs.md section 3) from the program's start: Entorno.Menu() logs in, the menu item
' opens the form, keys go to the controls as the user types them (grid F1 → FrmListaGrillaProd),
' dialogs are answered with Dialogos. Rows of their own: product VT1, customer 1715551238,
' documents numbered 001-001-09xxxxx; the points of emission are set up as the configuration does.
Public Class VentasTests
    Private Const Ruc As String = "1715551238"
    Private Const Prod As String = "VT1"

    Private Shared Sub Tecla(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(k)})
    End Sub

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

    Private Shared Function Largo() As Long
        Return If(File.Exists("programas.log"), File.ReadAllText("programas.log").Length, 0)
    End Function

    ' The block the outside programs' stand-in logged since antes for a call starting inicio
    ' ("PrParametros.exe|/REPVLV"): the command line, then the registry values set before it.
    Private Shared Function Llamada(antes As Long, inicio As String) As String
        Dim bloque As String = Nothing
        Dialogos.Esperar(Function()
                             If Not File.Exists("programas.log") Then Return False
                             Dim texto = File.ReadAllText("programas.log")
                             bloque = texto.Substring(CInt(Math.Min(antes, texto.Length))).Split({vbLf & vbLf}, StringSplitOptions.None).FirstOrDefault(Function(b) b.TrimStart().StartsWith(inicio))
                             Return bloque IsNot Nothing
                         End Function, 20000)
        Assert.True(bloque IsNot Nothing, "no se llamo " & inicio)
        Return bloque
    End Function

    Private Shared Sub Datos()
        Dim m = Entorno.Menu()
        For Each t In {"FAC", "NV", "NE", "PR", "NC", "NCNV", "NCNE", "NDCLI", "GUIAR"}
            ' Proformas, delivery notes and their credit notes count under point of sale "1".
            Dim punto = If({"PR", "NE", "NCNV", "NCNE"}.Contains(t), "1", "001-001-")
            If CLng(Entorno.Empresa("select count(*) from puntoemision where tipo=@p0 and punto_de_venta=@p1", t, punto)) = 0 Then
                Entorno.Empresa("insert into puntoemision(tipo,punto_de_venta,numeracion,autorizacion,fechacaduca,numerohasta) values(@p0,@p1,0,'1234567890',CURDATE(),0)", t, punto)
            End If
        Next
        If CLng(Entorno.Empresa("select count(*) from bodegas where codigo='1'")) = 0 Then Entorno.Empresa("insert into bodegas(codigo,descripcion) values('1','MATRIZ')")
        Entorno.Empresa("delete from productos where codigo=@p0", Prod)
        Entorno.Empresa("insert into productos(codigo,cbodega,descripcion,costo,precio,preciom,precio3,stock,minimo,conosiniva,eti1,unid1,estado_desactivado) values(@p0,'1','PRODUCTO VENTAS',5,11.2,10,9,100,0,'*','UNID',1,'no')", Prod)
        Entorno.Empresa("delete from clientes where ruc=@p0", Ruc)
        Entorno.Empresa("insert into clientes(ruc,nombre,direccion,telefono,plazocliente,descuentoporc,imprenta,impiva,cupomaximocredito) values(@p0,'CLIENTE VENTAS','QUITO','022000000',0,0,0,0,0)", Ruc)
        If CLng(Entorno.Empresa("select count(*) from tipospagosSRI where codigo='01'")) = 0 Then Entorno.Empresa("insert into tipospagosSRI(codigo,descripcion) values('01','SIN UTILIZACION DEL SISTEMA FINANCIERO')")
        SaveSetting("GALLELIX", "DATOSBASICOS", "FIVA", "12")
        ' Sales accounts as the configuration leaves them (cash, sales, VAT, 0% sales, discount,
        ' transport); no cost-of-sales account, so no cost entry.
        For Each c In {"CAJA", "VENTAS", "IVA", "IVA0", "DSCTO", "TRANS", "DEVOLUCION"}
            Entorno.Empresa("delete from cuentas where cuenta=@p0", "VT." & c)
            Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo) values(@p0,@p1,'M')", "VT." & c, c & " VENTAS")
            SaveSetting("GALLELIX", "DATOSBASICOS", "F" & c & "CUENTA", "VT." & c)
        Next
        SaveSetting("GALLELIX", "DATOSBASICOS", "FVENTASCUENTA", "VT.VENTAS")
        SaveSetting("GALLELIX", "DATOSBASICOS", "FCVTACUENTA", "")
    End Sub

    Private Shared Function Stock() As Double
        Return CDbl(Entorno.Empresa("select stock from productos where codigo=@p0 and cbodega='1'", Prod))
    End Function

    ' The user's own password (USUARIO has none) in FrmUsuarioClave, then Aceptar.
    Private Shared ReadOnly Clave As Action(Of Form) = Sub(d) Dialogos.Controles(d).OfType(Of Button)().First(Function(b) b.Name = "Button1").PerformClick()

    ' Ventas → Factura: customer by RUC + Enter, product by F1 in the grid, quantity typed,
    ' SRI payment value, Guardar. Returns the number it was saved under.
    Private Shared Function Vender(v As FrmVentaNuevo, cantidad As String) As String
        Dim numero = v.txtnumero.Text
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Teclear(v.g, cantidad)
        v.grillatipopagosri.set_TextMatrix(1, 2, v.txttotal.Text)
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Return numero
    End Function

    Private Shared Function AbrirVenta() As FrmVentaNuevo
        Datos()
        Entorno.Menu().OptionsToolStripMenuItem.PerformClick()
        Return GALLELIX.My.MyProject.Forms.FrmVentaNuevo
    End Function

    ' J29 + J39: the line is priced from the product (PVP without VAT), totals follow the typed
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
        v.Button4.PerformClick()
        Dim numero = Vender(v, "2")
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from egresocab where refegreso=@p0 and cliente=@p1 and ttotal=22.4", numero, Ruc)))
        Assert.Equal(98.0, Stock())
        Assert.NotEqual(numero, v.txtnumero.Text)
        ' The journal entry: cash 22.40 against sales 20.00 and VAT 2.40.
        Assert.Equal(22.4, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='VT.CAJA'", "CV-" & numero)))
        Assert.Equal(0.0, Math.Round(CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CV-" & numero)), 2))
    End Sub

    ' J39 rule: a quantity above the stock shown is cut back to it, with a message.
    <Fact>
    Public Sub CantidadMayorAlStockSeRecortaAlDisponible()
        Dim v = AbrirVenta()
        v.Button4.PerformClick()
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Using d As New Dialogos()
            Teclear(v.g, "500")
            Assert.Contains(d.Textos, Function(t) t.Contains("Stock no disponible"))
        End Using
        Assert.Equal("100", v.g.get_TextMatrix(1, 3))
    End Sub

    ' J32 + J30 + J31: search the day's invoices, double-click one to load it, void it with the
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

    ' J52 + J53 + J91: Ventas → Notas de credito; F1 on the invoice number lists the sales
    ' (FrmListaGrillaNC), the chosen one loads its lines, Guardar writes the credit note and
    ' returns the stock.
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
        nc.g.Row = 1 : nc.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(nc.g, Keys.F1)
        End Using
        Assert.Equal(Prod, nc.g.get_TextMatrix(1, 1))
        Assert.Equal("4", nc.g.get_TextMatrix(1, 6))
        Teclear(nc.g, "3")
        Assert.Equal(33.6, Val(nc.txttotal.Text))
        Using d As New Dialogos()
            nc.Button1.PerformClick()
            Assert.DoesNotContain(d.Textos, Function(t) t.Contains("descuadrado"))
        End Using
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from notacreditocab where refegreso=@p0 and nfactura=@p1", numero, factura)))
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

    ' J64: Reportes → Ventas, sales book of invoices, credit only: PrParametros /REPVLV with the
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

    ' J65-J81: every other report button of FrmVentaRep starts PrParametros with its switch.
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

    ' J59 + J60 + J61: Ventas → Nota de debito; F1 picks the invoice, F1 in the grid takes its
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
    End Sub

    Private Shared Function Numeros(g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToList()
    End Function

    ' J33 + J34 + J35: the search tab finds the sale by customer (F1 picker), by number range and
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

    ' J36 + J37: a listed sale is reprinted (PrParametros /IMPVENTA) and its journal entry shown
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

    ' J89 + J90: Ventas → Reportes → Estadisticas por producto, "Hoy": the product sold today is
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

    ' J45: a proforma saved from the same screen moves no stock; loaded by number into a new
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

    ' J85: the sale screen's SEI button opens the touch catalogue: the SEI table exists, the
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

    ' Customer by RUC, product by F1 in the grid, the quantity typed (a sale not yet saved).
    Private Shared Sub Lineas(v As FrmVentaNuevo, cantidad As String)
        v.txtruc.Text = Ruc
        Tecla(v.txtruc, Keys.Enter)
        v.g.Row = 1 : v.g.Col = 1
        Using d As New Dialogos(Elegir("PRODUCTO VENTAS"))
            Tecla(v.g, Keys.F1)
        End Using
        Teclear(v.g, cantidad)
    End Sub

    ' J41: a 30-day term makes the sale CREDITO with the whole total on credit; the seller and the
    ' SRI payment form come from their F1 lists and a double-click puts the total in the SRI grid;
    ' the invoice and the receivable are written so. On the next sale bank, cash-flow type and
    ' card come from F1 too, and the card takes over the amount of a COMBINADO payment.
    <Fact>
    Public Sub DatosDePagoSeEligenConF1YQuedanEnLaVenta()
        Dim v = AbrirVenta()
        Entorno.Empresa("delete from vendedores where codigo=977")
        Entorno.Empresa("insert into vendedores(codigo,nombre) values(977,'VENDEDOR VENTAS')")
        Entorno.Empresa("delete from bancos where codigo='VTB'")
        Entorno.Empresa("insert into bancos(codigo,banco,cuenta) values('VTB','BANCO VENTAS','VT.CAJA')")
        Entorno.Empresa("delete from tarjetas where nombre='TARJETA VENTAS'")
        Entorno.Empresa("insert into tarjetas(nombre,cuenta,porcentajecomision,retencioniva,retencionrenta) values('TARJETA VENTAS','VT.CAJA',0,0,'0')")
        Entorno.Empresa("delete from tipoflujo where cuenta='VT.FLUJO'")
        Entorno.Empresa("insert into tipoflujo(cuenta,descripcion,tipoie) values('VT.FLUJO','FLUJO VENTAS','I')")
        ' A credit sale posts to the customer's own account.
        Entorno.Empresa("delete from cuentas where cuenta='VT.CXC'")
        Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo) values('VT.CXC','CLIENTES VENTAS','M')")
        Entorno.Empresa("update clientes set clientecuenta='VT.CXC' where ruc=@p0", Ruc)
        v.Button4.PerformClick()
        Dim numero = v.txtnumero.Text
        Lineas(v, "2")
        v.cmbplazo.SelectedItem = "30"
        Assert.Equal("CREDITO", v.cmbtipopago.Text)
        Assert.Equal(22.4, Val(v.txtcredito.Text))
        Using d As New Dialogos(Elegir("VENDEDOR VENTAS"))
            Tecla(v.txtvendedor, Keys.F1)
        End Using
        Assert.Equal("977", v.txtvendedor.Text)
        Using d As New Dialogos(Elegir("SIN UTILIZACION"))
            Tecla(v.txttipopagosri, Keys.F1)
        End Using
        Assert.Equal("01", v.txttipopagosri.Text)
        v.grillatipopagosri.Row = 1
        DobleClic(v.grillatipopagosri)
        Assert.Equal(22.4, Val(v.grillatipopagosri.get_TextMatrix(1, 2)))
        Using d As New Dialogos()
            v.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from egresocab where refegreso=@p0 and pago='CREDITO' and plazo='30' and vendedor=977 and credito=22.4 and tipopagosri='01'", numero)))
        Assert.Equal(22.4, CDbl(Entorno.Empresa("select credito from clientecuenta where factura=@p0 and cliente=@p1", numero, Ruc)))
        Lineas(v, "1")
        Using d As New Dialogos(Elegir("BANCO VENTAS"))
            Tecla(v.txtbanco, Keys.F1)
        End Using
        Assert.Equal("VTB", v.txtbanco.Text)
        Using d As New Dialogos(Elegir("FLUJO VENTAS"))
            Tecla(v.txttipoflujo, Keys.F1)
        End Using
        Assert.Equal("VT.FLUJO", v.txttipoflujo.Text)
        ' A card payment is a COMBINADO one (CONTADO would put the cash back).
        v.cmbtipopago.SelectedItem = "COMBINADO"
        Using d As New Dialogos(Elegir("TARJETA VENTAS"))
            Tecla(v.txtnombretarjeta, Keys.F1)
        End Using
        Assert.Equal("TARJETA VENTAS", v.txtnombretarjeta.Text)
        Assert.Equal(11.2, Val(v.txtvalortarjeta.Text))
        Assert.Equal("", v.txtcontado.Text)
    End Sub
End Class
