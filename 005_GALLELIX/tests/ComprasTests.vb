Imports System.Reflection
Imports GALLELIX

' Purchases and suppliers from the program's start: Entorno.Menu()
' logs in, the menu item opens the form, dialogs are answered with Dialogos. Rows of their own:
' supplier 1790011674001, product CP1; accounts and SRI codes (withholding 312, sustento 01) are
' the company schema's own; also the customer/settings/voucher tests that came with this file.
Public Class ComprasTests
    Private Const Ruc As String = "1710034065"
    Private Const RucProveedor As String = "1790011674001"

    ' Answers every message box: Yes where its text holds si, No where it holds no, else OK.
    Private Shared Function Responder(si As String, Optional no As String = "@") As Action(Of Form)()
        Return Enumerable.Repeat(Dialogos.Con(Sub(f)
                                                  Dim t = Dialogos.TextoDe(f)
                                                  f.DialogResult = If(t.Contains(si), DialogResult.Yes, If(t.Contains(no), DialogResult.No, DialogResult.OK))
                                              End Sub), 20).ToArray()
    End Function

    ' The outside programs' stand-in writes its line to programas.log once it has started.
    ' Marca() is its length before the job runs.
    Private Shared ReadOnly Bitacora As String = Path.Combine(Environment.CurrentDirectory, "programas.log")
    Private Shared Function Marca() As Integer
        Return If(File.Exists(Bitacora), File.ReadAllText(Bitacora).Length, 0)
    End Function
    Private Shared Function EnRegistro(desde As Integer, texto As String) As Boolean
        Return Dialogos.Esperar(Function() File.Exists(Bitacora) AndAlso File.ReadAllText(Bitacora).Substring(desde).Contains(texto))
    End Function

    ' Logs in and makes, once, through their screens what the purchase jobs read: the settings
    ' (Configurar), the supplier, warehouse 1 and product CP1.
    Private Shared Function Datos() As mdimenu
        Dim m = Entorno.Menu()
        Configurar()
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", RucProveedor)) = 0 Then NuevoProveedor(RucProveedor, "PROVEEDOR COMPRAS")
        If CLng(Entorno.Empresa("select count(*) from bodegas where codigo='1'")) = 0 Then NuevaBodega("1", "MATRIZ", "1.01.01")
        If CLng(Entorno.Empresa("select count(*) from productos where codigo='CP1'")) = 0 Then NuevoProducto("CP1", "PRODUCTO COMPRAS", 5, 10, 100)
        Return m
    End Function

    ' The settings the purchase jobs read, made once through Herramientas › Parámetros: the
    ' accounts of the Compras and Ventas tabs (Actualizar), the accounts of the 1% income-tax and
    ' 30% VAT withholdings (Establecer % Renta/IVA, accounts picked with F1) and the withholding's
    ' authorization (Cambiar Numeración de Documentos).
    Private Shared configurado As Boolean
    Private Shared Sub Configurar()
        If configurado Then Return
        Dim p = Entorno.Parametros()
        p.txtctaiva.Text = "5.01.04" : p.txtctaiva0.Text = "5.01.04" : p.txtctacompralc.Text = "5.01.04"
        p.txtctacredito.Text = "2.01.03.01" : p.txtctavaliva.Text = "1.01.05.01"
        p.txtctacontado.Text = "1.01.01.01" : p.txtanticipoprov.Text = "1.01.04.01" : p.txtctadevcompra.Text = "5.01.06"
        p.txtivav.Text = "12" : p.txtctacontadov.Text = "1.01.01.01"
        Using d As New Dialogos()
            Pulsar(p.Button1)
            Pulsar(p.Button3)
        End Using
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                 Dim r = DirectCast(f, FrmHerrConfCompraRet)
                                                 r.txtporcentaje.Text = "1"
                                                 Tecla(r.txtcuenta, Keys.F1)
                                                 r.Button1.PerformClick()
                                                 r.optiva.Checked = True
                                                 r.txtporcentaje.Text = "30"
                                                 Tecla(r.txtcuenta, Keys.F1)
                                                 r.Button1.PerformClick()
                                                 r.Close()
                                             End Sub), Elegir("2.01.07.01.02"), Dialogos.Boton(DialogResult.OK), Elegir("2.01.07.01.03"))
            Pulsar(p.Button5)
        End Using
        p.Close()
        Entorno.Autorizar("1234567890", "RET")
        configurado = True
    End Sub

    ' Opens the purchase screen from Compras → Factura, loads the supplier (this file's unless ruc
    ' is given) with Enter and types the invoice's authorization; the supplier's advances are
    ' removed first unless conAnticipos.
    Private Shared Function AbrirCompra(conAnticipos As Boolean, Optional respuestas() As Action(Of Form) = Nothing, Optional ruc As String = RucProveedor) As FrmCompraNuevo1
        Dim m = Datos()
        If Not conAnticipos Then Entorno.Empresa("delete from proveedoranticipos where proveedor=@p0", ruc)
        m.FacturaToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        f.txtruc.Text = ruc
        Using d As New Dialogos(If(respuestas, New Action(Of Form)() {}))
            Tecla(f.txtruc, Keys.Enter)
        End Using
        Assert.Equal(CStr(Entorno.Empresa("select nombre from proveedores where ruc=@p0", ruc)), f.txtnombre.Text)
        f.txtautoriza.Text = "1234567890"
        Return f
    End Function

    ' The supplier has an unapplied advance: loading the supplier asks for its number and
    ' whether to apply it; the advance then counts as payment of the purchase (saved, the payable is
    ' the rest and the advance is marked with the purchase). The purchase voided («Eliminar», loaded
    ' by number), the advance is free again: the next purchase is offered it.
    <Fact>
    Public Sub AnticipoPendienteSeOfreceAlCargarElProveedor()
        Dim numero As Long
        AnticipoGuardado("5", numero).Close()
        Dim f = AbrirCompra(True, {Dialogos.Escribir(CStr(numero)), Dialogos.Boton(DialogResult.Yes)})
        Assert.Equal(CStr(numero), f.TXTANTICIPONUMERO.Text)
        Assert.Equal(5.0, Val(f.txtanticipo.Text))
        Llenar(f, "000798", "5")
        Dim compra = f.txtnumero.Text
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal(5.74, CDbl(Entorno.Empresa("select saldo from proveedorcuenta where ingreso=@p0", Val(compra))), 2)
        Assert.Equal(compra, CStr(Entorno.Empresa("select numfactura from proveedoranticipos where numero=@p0", numero)))
        f.txtnumero.Text = compra
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Tecla(f.txtnumero, Keys.Enter)
        End Using
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button3)
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & compra & " eliminado"))
        End Using
        f.Close()
        Assert.Equal("", CStr(Entorno.Empresa("select numfactura from proveedoranticipos where numero=@p0", numero)))
        f = AbrirCompra(True, {Dialogos.Escribir(CStr(numero)), Dialogos.Boton(DialogResult.Yes)})
        Assert.Equal(CStr(numero), f.TXTANTICIPONUMERO.Text)
        f.Close()
    End Sub

    ' A FACTURA of supplier invoice 001-001-factura filled in the purchase screen: sustento C01
    ' and income-tax code C312 (1%) picked with F1, one line (code|description|quantity, else two
    ' units of CP1) at costo (5: 11.20 with VAT), 30% of the VAT withheld, the rest on credit.
    Private Shared Function CompraConRetencion(factura As String, Optional ruc As String = RucProveedor, Optional costo As String = "5", Optional linea As String = "CP1|PRODUCTO COMPRAS|2") As FrmCompraNuevo1
        Dim f = AbrirCompra(False, ruc:=ruc)
        Llenar(f, factura, costo, linea)
        Return f
    End Function
    Private Shared Sub Llenar(f As FrmCompraNuevo1, factura As String, costo As String, Optional linea As String = "CP1|PRODUCTO COMPRAS|2")
        CodigosSRI(f)
        f.txtnum1.Text = "001" : f.txtnum2.Text = "001" : f.txtnum3.Text = factura
        For c = 0 To 9
            f.g.set_TextMatrix(1, c, ({"1"}.Concat(linea.Split("|"c)).Concat({costo, "10", "100", "*", "UNID", "1"}).ToArray())(c))
        Next
        f.cmbtipopago.Text = "CREDITO"
        f.txtporciva.Text = "30"
        f.Totales()
        f.txtcredito.Text = CStr(Val(f.txttotal.Text) - Val(f.txtvalorretrenta.Text) - Val(f.txtvalorretiva.Text))
    End Sub

    ' Runs the job under a decimal comma (es-ES), then goes back to the program's culture.
    Private Shared Sub ConComa(trabajo As Action)
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            trabajo()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ' Sustento and income-tax codes of the purchase picked with F1.
    Private Shared Sub CodigosSRI(f As FrmCompraNuevo1)
        For Each codigo In {Tuple.Create("01", f.txtcodsust), Tuple.Create("312", f.txtcodret)}
            Using d As New Dialogos(Elegir(codigo.Item1))
                Tecla(codigo.Item2, Keys.F1)
            End Using
        Next
    End Sub

    ' Parámetros › Compras «% IVA» set to tasa and saved (Actualizar).
    Private Shared Sub IvaDeCompras(tasa As String)
        Dim p = Entorno.Parametros()
        p.txtiva.Text = tasa
        Using d As New Dialogos()
            Pulsar(p.Button1)
        End Using
        p.Close()
    End Sub

    ' A FACTURA bought on credit at the Compras tab's «% IVA» (15; the Ventas tab's is
    ' 12); sustento and income-tax codes picked with F1 (the code brings its 1% and the number is
    ' the emission point's counter plus one) and 30% of the VAT withheld; its line goes into warehouse 2, refused until Bodegas → Nueva bodega makes it; saved
    ' with header (state REGISTRO, rate 15 and its VAT), payable, withholding voucher, balanced journal
    ' entry with the VAT withholding's account; the withholding is printed. The rate goes back to 12
    ' once the screen has read it. A settlement (LCOMPRA, to a cédula) opens with the next number of
    ' its own series; a number typed over it is the one saved, and the series goes on from it.
    <Fact>
    Public Sub CompraConRetencionSeGuardaYSeImprimeLaRetencion()
        Dim siguiente = CLng(Entorno.Empresa("select max(numeracion) from puntoemision where tipo='RET' and punto_de_venta='001-001-'")) + 1
        IvaDeCompras("15")
        Dim f = CompraConRetencion("000777")
        IvaDeCompras("12")
        Dim numero = f.txtnumero.Text
        Assert.Equal(15.0, Val(f.txtivaporc.Text))
        Assert.Equal("01", f.txtcodsust.Text)
        Assert.Equal(1.0, Val(f.txtporcrenta.Text))
        Assert.Equal(siguiente, CLng(Val(f.txtnumret.Text)))
        Assert.Equal(11.5, Val(f.txttotal.Text))
        Assert.Equal(0.1, Val(f.txtvalorretrenta.Text))
        Assert.Equal(0.45, Val(f.txtvalorretiva.Text))
        f.g.set_TextMatrix(1, 0, "2")
        Entorno.Empresa("delete from bodegas where codigo='2'")
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("no existe bodega ->[ 2 ]"))
        End Using
        NuevaBodega("2", "BODEGA COMPRAS", "1.01.01")
        Dim desde = Marca()
        Using d As New Dialogos(Responder("Imprimir Retencion", "Imprimir Compra"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from ingresocab where refingreso=@p0 and proveedor=@p1 and facturaproveedor='001-001-000777'", Val(numero), RucProveedor)))
        Assert.Equal(15.0, CDbl(Entorno.Empresa("select iva from ingresocab where refingreso=@p0", Val(numero))))
        Assert.Equal(1.5, CDbl(Entorno.Empresa("select tvaloriva from ingresocab where refingreso=@p0", Val(numero))), 2)
        Assert.Equal(11.5, CDbl(Entorno.Empresa("select ttotal from ingresocab where refingreso=@p0", Val(numero))), 2)
        Assert.Equal("2", CStr(Entorno.Empresa("select bodegas from ingresodet where refingreso=@p0 and codigo='CP1'", Val(numero))))
        Assert.Equal(0.1, CDbl(Entorno.Empresa("select sum(valor) from comprobanteretd where numerofactura='001-001-000777' and impuesto='RENTA'")), 2)
        Assert.Equal(0.45, CDbl(Entorno.Empresa("select sum(valor) from comprobanteretd where numerofactura='001-001-000777' and impuesto='IVA'")), 2)
        Assert.Equal(10.95, CDbl(Entorno.Empresa("select saldo from proveedorcuenta where ingreso=@p0", Val(numero))), 2)
        Assert.Equal(0.45, Math.Abs(CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0 and cuenta='2.01.07.01.03'", "CC-" & Val(numero)))), 2)
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CC-" & Val(numero))), 2)
        Assert.Equal(siguiente, CLng(Entorno.Empresa("select numeracion from puntoemision where tipo='RET' and punto_de_venta='001-001-'")))
        Assert.True(EnRegistro(desde, "PrParametros.exe|/IMPRRET " & RucProveedor))
        Assert.NotEqual(numero, f.txtnumero.Text)
        f.Close()
        Entorno.Autorizar("1234567890", "LCOMPRA")
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Ruc)) = 0 Then NuevoProveedor(Ruc, "PROVEEDOR LIQUIDACION")
        Dim serie = Function() CLng(Entorno.Empresa("select numeracion from puntoemision where tipo='LCOMPRA' and punto_de_venta='001-001-'"))
        Datos().FacturaToolStripMenuItem.PerformClick()
        f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        f.cmbtipodoc.Text = "LCOMPRA"
        f.Button4.PerformClick()
        Assert.Equal(CStr(serie() + 1), f.txtnum3.Text)
        f.txtruc.Text = Ruc
        Using d As New Dialogos()
            Tecla(f.txtruc, Keys.Enter)
        End Using
        f.txtautoriza.Text = "1234567890"
        Dim tecleado = CStr(serie() + 5)
        Llenar(f, tecleado, "5")
        numero = f.txtnumero.Text
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal("001-001-" & tecleado, CStr(Entorno.Empresa("select facturaproveedor from lcompracab where refingreso=@p0", Val(numero))))
        Assert.Equal(CLng(tecleado), serie())
        f.Close()
    End Sub

    ' Two suppliers' withholding purchases with the same document number: saving the second keeps
    ' the first one's withholding voucher and its lines.
    <Fact>
    Public Sub RetencionDeOtroProveedorConElMismoNumeroSeConserva()
        Const Ruc110 As String = "1790023451001"
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Ruc110)) = 0 Then NuevoProveedor(Ruc110, "PROVEEDOR NOTAS DE VENTA")
        CompraGuardada("000795", Now.Date, 30)
        CompraGuardada("000795", Now.Date, 30, Ruc110)
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from comprobanteretc where numerofactura='001-001-000795' and ruc=@p0", RucProveedor)))
        Assert.Equal(2L, CLng(Entorno.Empresa("select count(distinct numero) from comprobanteretd where numerofactura='001-001-000795'")))
    End Sub

    ' Compras → Notas de crédito: F1 in the purchase number lists the processed purchase
    ' (CompraProcesada, 22.40) and loads its supplier and returnable lines; one unit goes back on
    ' credit, or in cash when contado (the purchase then paid in cash) (Guardar). Returns the form and
    ' the note's number.
    Friend Shared Function NotaDeCredito(ByRef numero As Long, Optional contado As Boolean = False) As FrmCompraNC
        Dim compra = CompraProcesada("000701", plazo:=If(contado, 0, 30))
        Datos().NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNC
        Using d As New Dialogos(Elegir(CStr(compra)))
            Tecla(f.txtnumfactura, Keys.F1)
        End Using
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Assert.Equal("PROVEEDOR COMPRAS", f.txtnombre.Text)
        Assert.Equal("22.40", f.lbltotal.Text)
        LineaDeNota(f.g, "1")
        f.Totales()
        Assert.Equal(11.2, Val(f.txttotal.Text))
        f.txtcontado.Text = If(contado, "11.2", "0") : f.txtcredito.Text = If(contado, "0", "11.2")
        numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Return f
    End Function

    ' Compras › Factura, Tipo Doc NVENTA and Nuevo: a purchase from ruc on its note 001-001-factura
    ' of CP1 at costo, the line on cuenta, saved (the form stays open); its number.
    Private Shared Function CompraNotaDeVenta(factura As String, ruc As String, costo As String, cuenta As String) As Long
        Datos().FacturaToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        f.cmbtipodoc.Text = "NVENTA"
        f.Button4.PerformClick()
        f.txtruc.Text = ruc
        Using d As New Dialogos()
            Tecla(f.txtruc, Keys.Enter)
        End Using
        f.txtautoriza.Text = "1234567890"
        Llenar(f, factura, costo)
        f.g.set_TextMatrix(1, 10, cuenta)
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Return CLng(Entorno.Empresa("select max(refingreso) from ingresonvcab where facturaproveedor=@p0", "001-001-" & factura))
    End Function

    ' A note's line (credit or debit note to a supplier): cantidad of CP1 at 10, on account 1.01.01.01.
    Private Shared Sub LineaDeNota(g As AxMSFlexGridLib.AxMSFlexGrid, cantidad As String)
        For c = 0 To 10
            g.set_TextMatrix(1, c, {"1", "CP1", "PRODUCTO COMPRAS", cantidad, "10", "", "2", "*", "UNID", "1", "1.01.01.01"}(c))
        Next
    End Sub

    ' The note, paid back in cash, is stored with its lines, the cash received (ingreso),
    ' a balanced journal entry CND- and its kardex row.
    <Fact>
    Public Sub NotaDeCreditoDeCompraSeGuardaSobreLaCompraProcesada()
        Dim numero As Long
        Dim f = NotaDeCredito(numero, contado:=True)
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select ttotal from notadebitocab where refingreso=@p0", numero)), 2)
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select sum(ingreso) - sum(egreso) from caja where referencia=@p0 and tipo='N.DEBITO' and estado<>'ELIMINADO'", CStr(numero))), 2)
        Assert.Equal(1.0, CDbl(Entorno.Empresa("select sum(cantidad) from notadebitodet where refingreso=@p0", numero)))
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CND-" & numero)), 2)
        ' its kardex row takes the unit out of the stock it had: closing = opening - 1
        Assert.Equal(1.0, CDbl(Entorno.Empresa("select saldoanterior-saldo from kardex where referencia=@p0 and compraoventa='N.DEBITO' and codigo='CP1'", CStr(numero))))
        ' Loaded and saved again over its number (GuardarND(1), which no button reaches), the
        ' stock, kardex and the purchase's credited amount still count the note once.
        Dim stock = CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'"))
        f.txtnumero.Text = CStr(numero)
        Tecla(f.txtnumero, Keys.Enter)
        f.g.set_TextMatrix(1, 10, "1.01.01.01")
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.GuardarND(1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
        End Using
        Assert.Equal(stock, CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'")))
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from kardex where referencia=@p0 and compraoventa='N.DEBITO'", CStr(numero))))
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select valornc from proveedorcuenta where descripcion='COMPRA' and ingreso=(select nfactura from notadebitocab where refingreso=@p0)", numero)), 2)
        f.Close()
    End Sub

    ' The note is opened by number + Enter and voided under a decimal comma (password,
    ' confirmation): marked ELIMINADO, its journal entry removed and the purchase's debt back up
    ' by the note.
    <Fact>
    Public Sub NotaDeCreditoDeCompraSeAbreYSeAnula()
        Dim numero As Long
        CompraProcesada("000781")
        Dim f = NotaDeCredito(numero)
        Dim deuda = "select saldo from proveedorcuenta where descripcion='COMPRA' and ingreso=(select nfactura from notadebitocab where refingreso=@p0)"
        Dim antes = CDbl(Entorno.Empresa(deuda, numero))
        ' F1 in the note's number lists the notes (their numbers), and the picked one is loaded
        Dim claves As New List(Of String)
        Using d As New Dialogos(Sub(p)
                                    Dim l = DirectCast(p, FrmListaGrilla)
                                    For r = 1 To l.g1.Rows - 1 : claves.Add(l.g1.get_TextMatrix(r, 0)) : Next
                                    Elegir(CStr(numero))(p)
                                End Sub)
            Tecla(f.txtnumero, Keys.F1)
        End Using
        Assert.Equal(CStr(Entorno.Empresa("select group_concat(refingreso order by refingreso) from notadebitocab")), String.Join(",", claves))
        Tecla(f.txtnumero, Keys.Enter)
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Assert.Equal(11.2, Val(f.txttotal.Text), 2)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            ConComa(Sub() Pulsar(f.Button3))
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notadebitocab where refingreso=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "CND-" & numero)))
        Assert.Equal(antes + 11.2, CDbl(Entorno.Empresa(deuda, numero)), 2)
        f.Close()
    End Sub

    ' A purchase of three units with two credit notes of one unit each: loaded in a third note,
    ' one unit is left to return.
    <Fact>
    Public Sub NotaDeCreditoRestaLoDevueltoEnCadaNota()
        Dim compra = CompraProcesada("000796", linea:="CP1|PRODUCTO COMPRAS|3")
        For i = 1 To 3
            Datos().NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
            Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNC
            Using d As New Dialogos(Elegir(CStr(compra)))
                Tecla(f.txtnumfactura, Keys.F1)
            End Using
            If i < 3 Then
                LineaDeNota(f.g, "1")
                f.Totales()
                f.txtcontado.Text = "0" : f.txtcredito.Text = f.txttotal.Text
                Using d As New Dialogos(Responder("@", "Imprimir"))
                    f.Button1.PerformClick()
                End Using
            End If
            f.Close()
        Next
        Assert.Equal(1.0, CDbl(Entorno.Empresa("select stock from productoscompra where codigo='CP1'")))
    End Sub

    ' Voiding the credit note of a sales note (NVENTA): a purchase of that type from a supplier of its own (Compras ›
    ' Factura, its line's account typed) processed; a credit note of type NVENTA returns two of
    ' its units, and the purchase loaded by number shows that note's total, which Nuevo clears; voided, the note puts
    ' back in stock the two units of its own lines, its kardex row running on from the stock it had.
    <Fact>
    Public Sub NotaDeCreditoDeNotaDeVentaCompradaSeAnulaConSusLineas()
        Const Ruc110 As String = "1790023451001"
        Dim m = Datos()
        If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Ruc110)) = 0 Then NuevoProveedor(Ruc110, "PROVEEDOR NOTAS DE VENTA")
        Dim compra = CStr(CompraNotaDeVenta("000891", Ruc110, "10", "1.01.01.01"))
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        f.Button5.PerformClick()
        f.dtdesde.Value = Now.Date : f.dthasta.Value = Now.Date
        Pulsar(f.Button10)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = compra).Cells(0)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button15)
        End Using
        f.Close()
        m.NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
        Dim n = GALLELIX.My.MyProject.Forms.FrmCompraNC
        n.cmbtipodoc.Text = "NVENTA"
        n.Button4.PerformClick()
        Using d As New Dialogos(Elegir(compra))
            Tecla(n.txtnumfactura, Keys.F1)
        End Using
        LineaDeNota(n.g, "2")
        n.Totales()
        n.txtcontado.Text = "0" : n.txtcredito.Text = n.txttotal.Text
        Dim numero = CStr(Val(n.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            n.Button1.PerformClick()
        End Using
        Assert.Equal("2", CStr(Entorno.Empresa("select cantidad from notadebitonvdet where refingreso=@p0", numero)))
        ' loaded by number, the purchase shows the total of its own notes (TOTAL NC.)
        Dim total = CDbl(Entorno.Empresa("select contado+credito+cheque from notadebitonvcab where refingreso=@p0", numero))
        m.FacturaToolStripMenuItem.PerformClick()
        f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        f.cmbtipodoc.Text = "NVENTA"
        f.txtnumero.Text = compra
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Tecla(f.txtnumero, Keys.Enter)
        End Using
        Assert.Equal("TOTAL NC." & total, f.LBLTOTALNC.Text)
        f.Button4.PerformClick()
        Assert.Equal("", f.LBLTOTALNC.Text)
        f.Close()
        Dim stock = CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'"))
        n.txtnumero.Text = numero
        Tecla(n.txtnumero, Keys.Enter)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Pulsar(n.Button3)
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notadebitonvcab where refingreso=@p0", numero)))
        Assert.Equal(stock + 2, CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'")))
        Assert.Equal(stock & " 2 " & (stock + 2), CStr(Entorno.Empresa("select concat(saldoanterior,' ',ingreso,' ',saldo) from kardex where referencia=@p0 and concepto='Ingreso Merc.Elim.N.DEBITONV'", numero)))
        n.Close()
    End Sub

    ' Proveedores → Mantenimiento; a new supplier is saved, found again by RUC +
    ' Enter (update mode) and its name changed.
    <Fact>
    Public Sub ProveedorSeGuardaYSeActualiza()
        Const Nuevo As String = "1790016919001"
        Dim m = Datos()
        Entorno.Empresa("delete from proveedores where ruc=@p0", Nuevo)
        m.MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        Assert.Equal("Guardar", f.Button1.Text)
        f.txtci1.Text = Nuevo
        f.CMBTIPOID.Text = "RUC"
        f.txtnombre1.Text = "PROVEEDOR NUEVO"
        f.txtdireccion1.Text = "GUAYAQUIL"
        f.txtcuentacontable1.Text = "2.01.03.01"
        Using d As New Dialogos(Responder("@"))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado"))
        End Using
        Assert.Equal("PROVEEDOR NUEVO", CStr(Entorno.Empresa("select nombre from proveedores where ruc=@p0", Nuevo)))
        Assert.Equal("", f.txtci1.Text)
        f.txtci1.Text = Nuevo
        Tecla(f.txtci1, Keys.Enter)
        Assert.Equal("Actualizar", f.Button1.Text)
        Assert.Equal("GUAYAQUIL", f.txtdireccion1.Text.Trim())
        f.txtnombre1.Text = "PROVEEDOR CAMBIADO"
        Using d As New Dialogos(Responder("@"))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
        End Using
        Assert.Equal("PROVEEDOR CAMBIADO", CStr(Entorno.Empresa("select nombre from proveedores where ruc=@p0", Nuevo)))
        f.Close()
    End Sub

    ' The listing tab shows the suppliers; a double click opens one in update
    ' mode; «Nuevo» clears the form for a new one.
    <Fact>
    Public Sub ListadoDeProveedoresAbreUnoYNuevoLimpia()
        Datos().MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        f.TabControl1.SelectedIndex = 1
        Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = RucProveedor)
        Assert.Equal("PROVEEDOR COMPRAS", CStr(fila.Cells(1).Value))
        f.DataGridView1.CurrentCell = fila.Cells(0)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        Assert.Equal(0, f.TabControl1.SelectedIndex)
        Assert.Equal("PROVEEDOR COMPRAS", f.txtnombre1.Text)
        Assert.Equal("Actualizar", f.Button1.Text)
        f.Button4.PerformClick()
        Assert.Equal("Guardar", f.Button1.Text)
        Assert.Equal("", f.txtci1.Text)
        Assert.Equal("", f.txtnombre1.Text)
        f.Close()
    End Sub

    ' «Eliminar» stays disabled while the supplier has purchases; once it has none the
    ' supplier is deleted after confirmation.
    <Fact>
    Public Sub ProveedorConComprasNoSeElimina()
        Dim m = Datos()
        Entorno.Empresa("delete from ingresocab where proveedor=@p0", RucProveedor)
        Dim compra = CompraGuardada("000704", Now.Date, 30)
        m.MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        f.txtci1.Text = RucProveedor
        Tecla(f.txtci1, Keys.Enter)
        Assert.Equal("PROVEEDOR COMPRAS", f.txtnombre1.Text)
        Assert.False(f.Button3.Enabled)
        Entorno.Empresa("delete from ingresocab where refingreso=@p0", compra)
        Tecla(f.txtci1, Keys.Enter)
        Assert.True(f.Button3.Enabled)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(f.Button3)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Eliminado"))
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", RucProveedor)))
        f.Close()
    End Sub

    ' Proveedores → Anticipos; supplier picked with F1, a standalone advance of 50
    ' paid in cash: advance row, journal entry ANTPROV- (advance account against cash), the cash
    ' paid out in the cash rows (egreso), printed.
    <Fact>
    Public Sub AnticipoDeProveedorSeRegistraYSeImprime()
        Dim f = Anticipo("50")
        Assert.Equal("PROVEEDOR COMPRAS", f.txtnombre.Text)
        Dim numero = CLng(Val(f.txtnumero.Text))
        Entorno.Empresa("delete from transacciones where referencia=@p0", "ANTPROV-" & numero)
        Dim desde = Marca()
        Using d As New Dialogos(Responder("IMPRIMIR Anticipo"))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Guardado"))
        End Using
        Assert.Equal(50.0, CDbl(Entorno.Empresa("select valor from proveedoranticipos where numero=@p0 and proveedor=@p1", numero, RucProveedor)))
        Assert.Equal(50.0, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.04.01'", "ANTPROV-" & numero)))
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "ANTPROV-" & numero)))
        Assert.Equal(50.0, CDbl(Entorno.Empresa("select sum(egreso) - sum(ingreso) from caja where referencia=@p0 and tipo='ANTICIPOPROV' and estado<>'ELIMINADO'", CStr(numero))))
        Assert.True(EnRegistro(desde, "PrParametros.exe|/IMPRANTPROV " & numero))
        Assert.Equal(numero + 1, CLng(Val(f.txtnumero.Text)))
        f.Close()
    End Sub

    Private Shared Function Kardex() As frmProvKardex
        Datos().ListadoDeCuentasPorPagarToolStripMenuItem.PerformClick()
        Dim f = Application.OpenForms.OfType(Of frmProvKardex)().First()
        Using d As New Dialogos(Elegir(RucProveedor))
            Tecla(f.txtruc, Keys.F1)
        End Using
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Return f
    End Function

    ' Reportes → Listado de cuentas por pagar, one supplier, only overdue: the report
    ' program gets /REPCXPAG with the RUC after the date and the overdue flag are stored.
    <Fact>
    Public Sub CuentasPorPagarDeUnProveedorVanAlProgramaDeReportes()
        Dim f = Kardex()
        f.chk_solo_vencidas.Checked = True
        Dim desde = Marca()
        f.Button2.PerformClick()
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPCXPAG " & RucProveedor))
        Assert.Contains("porpagar/SOLO_VENCIDAS=True", File.ReadAllText(Bitacora).Substring(desde), StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    ' A purchase of two lines typed in the grid, one picked with F1 (its cost typed
    ' over after Enter) and one by its code in letters, is paid in cash and saved with both lines;
    ' the supplier kardex then leaves each document's balance as debe - paga (that purchase 0, an
    ' older one on credit still owed 10.74) and calls /REPPRVKAR with the period and document type.
    <Fact>
    Public Sub KardexDeProveedorRecalculaElSaldoAntesDelReporte()
        Datos()
        Entorno.Empresa("delete from proveedorcuenta where proveedor=@p0", RucProveedor)
        Dim vieja = CompraGuardada("000780", #1/5/2032#, 30)
        If CLng(Entorno.Empresa("select count(*) from productos where codigo='CP2'")) = 0 Then NuevoProducto("CP2", "OTRO PRODUCTO", 2, 4, 50)
        Dim f = AbrirCompra(False)
        CodigosSRI(f)
        f.txtnum1.Text = "001" : f.txtnum2.Text = "001" : f.txtnum3.Text = "000779"
        Dim teclear = Sub(texto As String)
                          For Each c In texto
                              GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.g, {New KeyPressEventArgs(c)})
                          Next
                      End Sub
        f.g.Row = 1 : f.g.Col = 1
        Using d As New Dialogos(Dialogos.Con(Sub(l)
                                                 Dim caja = Dialogos.Controles(l).OfType(Of TextBox)().First(Function(t) t.Name = "text1")
                                                 caja.Text = "PRODUCTO COMPRAS"
                                                 Tecla(caja, Keys.Enter)
                                             End Sub))
            Tecla(f.g, Keys.F1)
        End Using
        teclear("2") : Tecla(f.g, Keys.Enter) : teclear("6") : Tecla(f.g, Keys.Enter)
        Assert.Equal({"3", "1", "1"}, {CStr(f.g.Rows), f.g.get_TextMatrix(2, 0), CStr(f.g.Col)})
        teclear("CP2") : Tecla(f.g, Keys.Enter) : teclear("3")
        Assert.Equal("OTRO PRODUCTO", f.g.get_TextMatrix(2, 2))
        Dim numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("Se generara", "Imprimir"))
            Tecla(f, Keys.F12)
        End Using
        Assert.Equal("CP1 2 6|CP2 3 2", CStr(Entorno.Empresa("select group_concat(concat(codigo,' ',cantidad,' ',costo) order by codigo separator '|') from ingresodet where refingreso=@p0", numero)))
        Dim k = Kardex()
        k.cmbtipodoc.Text = "FACTURA"
        Dim desde = Marca()
        k.Button1.PerformClick()
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select saldo from proveedorcuenta where ingreso=@p0", numero)))
        Assert.Equal(10.74, CDbl(Entorno.Empresa("select saldo from proveedorcuenta where ingreso=@p0", vieja)))
        Assert.True(EnRegistro(desde, "/REPPRVKAR"))
        Assert.Contains(" FAC " & RucProveedor, File.ReadAllText(Bitacora).Substring(desde))
        k.Close()
        f.Close()
    End Sub

    ' A purchase of CompraGuardada (supplier invoice 001-001-factura, its line, else two units of
    ' CP1, at costo) of fecha, listed by date in the purchase screen's search tab (Button5, Button10) and processed
    ' there («Procesar Documento», Button15); numero is its number. Dated purchases of these tests
    ' fall in 2032, a year no other test's accounting report reads. The one of an earlier test with
    ' that invoice is removed first.
    Private Shared Function CompraListada(ByRef numero As Long, Optional factura As String = "000702", Optional fecha As Date = #3/10/2032#, Optional costo As String = "5", Optional linea As String = "CP1|PRODUCTO COMPRAS|2", Optional plazo As Integer = 30) As FrmCompraNuevo1
        Entorno.Empresa("delete from ingresocab where facturaproveedor=@p0", "001-001-" & factura)
        numero = CompraGuardada(factura, fecha, plazo, costo:=costo, linea:=linea)
        Dim f = AbrirCompra(False)
        f.Button5.PerformClick()
        f.dtdesde.Value = fecha : f.dthasta.Value = fecha
        Pulsar(f.Button10)
        Dim n = CStr(numero)
        Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = n)
        Assert.Equal(RucProveedor, CStr(fila.Cells(5).Value))
        f.DataGridView1.CurrentCell = fila.Cells(0)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button15)
        End Using
        Return f
    End Function

    ' CompraListada's purchase of today for invoice factura at costo, processed; its number.
    Friend Shared Function CompraProcesada(factura As String, Optional costo As String = "10", Optional linea As String = "CP1|PRODUCTO COMPRAS|2", Optional plazo As Integer = 30) As Long
        Dim numero As Long
        CompraListada(numero, factura, Now.Date, costo, linea, plazo).Close()
        Return numero
    End Function

    ' «Procesar Documento»: the listed purchase is PROCESADO, its 2 units of CP1 are in stock with a
    ' kardex row COMPRA of its number, which the kardex-versus-documents analysis pairs with
    ' the purchase line; a second press is refused.
    <Fact>
    Public Sub CompraListadaSeProcesa()
        Datos()
        Dim stock = CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'"))
        Dim numero As Long
        Dim f = CompraListada(numero)
        Assert.Equal("PROCESADO", CStr(Entorno.Empresa("select estado from ingresocab where refingreso=@p0", numero)))
        Assert.Equal(stock + 2, CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'")))
        Assert.Equal("2", CStr(Entorno.Empresa("select ingreso from kardex where compraoventa='COMPRA' and referencia=@p0", CStr(numero))))
        Using d As New Dialogos()
            Pulsar(f.Button15)
            Assert.Contains(d.Textos, Function(t) t.Contains("NO ES LA ADECUADA"))
        End Using
        f.Close()
        Dim a As New aaFrmAnalizarKardexVsArchivos
        a.Show()
        a.txtcodigo.Text = "CP1"
        a.Button1.PerformClick()
        Dim r = Enumerable.Range(1, a.grilla.Rows - 1).Single(Function(i) a.grilla.get_TextMatrix(i, 1) = CStr(numero) AndAlso a.grilla.get_TextMatrix(i, 0).StartsWith("COMPRA"))
        Assert.Equal({"COMPRAFAC", "2", "2"}, {0, 3, 5}.Select(Function(c) a.grilla.get_TextMatrix(r, c)).ToArray())
        a.Close()
    End Sub

    ' Purchases searched by date; the journal entry of the listed one is shown by
    ' the report program.
    <Fact>
    Public Sub ComprasPorFechaYSuAsiento()
        Dim numero As Long
        Dim f = CompraListada(numero)
        Dim desde = Marca()
        Pulsar(f.Button22)
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPDIARIOUNO " & CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "CC-" & numero))))
        f.Close()
    End Sub

    ' The withholding of the listed purchase is reprinted with its supplier and number.
    <Fact>
    Public Sub RetencionDeCompraListadaSeReimprime()
        Dim f = CompraListada(0)
        Dim desde = Marca()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(f.Button26)
        End Using
        Assert.True(EnRegistro(desde, "PrParametros.exe|/IMPRRET " & RucProveedor))
        Assert.Contains("001-001-000702", File.ReadAllText(Bitacora).Substring(desde))
        f.Close()
        ' With electronic invoicing, a settlement's (LCOMPRA) withholding is queued as RETENCION-LC:
        ' its PDF is asked for with that type and the access key stored for it.
        Try
            Entorno.FacturacionElectronica(True)
            Entorno.Empresa("delete from lcompracab where facturaproveedor='001-001-000703'")
            If CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Ruc)) = 0 Then NuevoProveedor(Ruc, "PROVEEDOR LIQUIDACION")
            CompraGuardada("000703", #3/10/2032#, 30, Ruc, tipodoc:="LCOMPRA")
            Dim lc = CLng(Entorno.Empresa("select refingreso from lcompracab where facturaproveedor='001-001-000703'"))
            Dim numret = CStr(Entorno.Empresa("select numeroretencion from lcompracab where refingreso=@p0", lc))
            Dim clave = CStr(Entorno.Empresa("select clave_acceso from documentos_electronicos where tipo_documento='RETENCION-LC' and numero_documento=@p0", numret))
            f = AbrirCompra(False)
            f.cmbtipodoc.Text = "LCOMPRA"
            f.Button5.PerformClick()
            f.dtdesde.Value = #3/10/2032# : f.dthasta.Value = #3/10/2032#
            Pulsar(f.Button10)
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = CStr(lc)).Cells(0)
            desde = Marca()
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Pulsar(f.Button26)
            End Using
            Assert.True(EnRegistro(desde, "Facturacion-E.exe|PDF " & clave & " RETENCION-LC " & numret & " "))
            f.Close()
        Finally
            Entorno.FacturacionElectronica(False)
        End Try
    End Sub

    ' «Estado Registro» returns the PROCESADO purchase to REGISTRO and takes its units
    ' out of stock again; a second try is refused.
    <Fact>
    Public Sub CompraProcesadaVuelveARegistro()
        Dim numero As Long
        Dim f = CompraListada(numero)
        Dim stock = CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'"))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(f.Button31)
        End Using
        Assert.Equal("REGISTRO", CStr(Entorno.Empresa("select estado from ingresocab where refingreso=@p0", numero)))
        Assert.Equal(stock - 2, CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'")))
        Using d As New Dialogos()
            Pulsar(f.Button31)
            Assert.Contains(d.Textos, Function(t) t.Contains("NO ES LA ADECUADA"))
        End Using
        Assert.Equal(stock - 2, CDbl(Entorno.Empresa("select stock from productos where codigo='CP1'")))
        f.Close()
    End Sub

    ' Answer for FrmUsuarioClave: types the password and accepts.
    Private Shared Function Clave(texto As String) As Action(Of Form)
        Return Sub(c)
                   DirectCast(c, FrmUsuarioClave).txtclave.Text = texto
                   DirectCast(c, FrmUsuarioClave).Button1.PerformClick()
               End Sub
    End Function

    ' A purchase is loaded by number + Enter after the password check and confirmation; a
    ' PROCESADO one is shown read-only with its state. One paid part in cash and the rest on a
    ' 30-day term (COMBINADO) loads with that split.
    <Fact>
    Public Sub CompraSeCargaPorNumeroConClave()
        Dim numero As Long
        Dim f = CompraListada(numero)
        f.txtnumero.Text = CStr(numero)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Tecla(f.txtnumero, Keys.Enter)
        End Using
        Assert.Equal("Actualizar", f.Button1.Text)
        Assert.False(f.Button1.Enabled)
        Assert.Equal("PROCESADO", f.lbleliminado.Text)
        Assert.Equal("001", f.txtnum1.Text)
        Assert.Equal("CP1", f.g.get_TextMatrix(1, 1))
        Assert.Equal(11.2, Val(f.txttotal.Text))
        f.Close()
        Entorno.Empresa("delete from ingresocab where facturaproveedor='001-001-000799'")
        f = CompraConRetencion("000799")
        f.cmbplazo.Text = "30" : f.cmbtipopago.Text = "COMBINADO"
        f.txtcontado.Text = "4" : f.txtcredito.Text = "6.74"
        numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        f.txtnumero.Text = CStr(numero)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Tecla(f.txtnumero, Keys.Enter)
        End Using
        Assert.Equal({"COMBINADO", "30"}, {f.cmbtipopago.Text, f.cmbplazo.Text})
        Assert.Equal({4.0, 6.74}, {Val(f.txtcontado.Text), Val(f.txtcredito.Text)})
        f.Close()
    End Sub

    ' «Eliminar»: a REGISTRO purchase loaded by number is voided (password, confirmation): ELIMINADO,
    ' its journal entry CC- and its payable gone. Enter on an empty or non-numeric number loads nothing.
    <Fact>
    Public Sub CompraEnRegistroSeAnula()
        Dim numero = CompraGuardada("000731", Now.Date, 30)
        Dim f = AbrirCompra(False)
        For Each t In {"", "A1"}
            f.txtnumero.Text = t
            Tecla(f.txtnumero, Keys.Enter)
        Next
        Assert.Equal("Guardar", f.Button1.Text)
        f.txtnumero.Text = CStr(numero)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Tecla(f.txtnumero, Keys.Enter)
        End Using
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button3)
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from ingresocab where refingreso=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "CC-" & numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from proveedorcuenta where ingreso=@p0", numero)))
        f.Close()
    End Sub

    ' The other payables reports hand their options to the report program; this one, the
    ' summary of all documents, the supplier's RUC.
    <Fact>
    Public Sub ResumenDeCuentasPorPagar()
        Dim f = Kardex()
        Dim desde = Marca()
        f.Button5.PerformClick()
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPCXPA1 " & RucProveedor))
        f.Close()
    End Sub

    ' Overdue supplier invoices, of the document type chosen.
    <Fact>
    Public Sub FacturasVencidasPorTipoDeDocumento()
        Dim f = Kardex()
        f.cmbtipodoc.Text = "NVENTA"
        Dim desde = Marca()
        f.Button3.PerformClick()
        Assert.True(EnRegistro(desde, "/REPCOMVEN "))
        Assert.Contains(" NVENTA", File.ReadAllText(Bitacora).Substring(desde))
        f.Close()
    End Sub

    ' Payables ageing, of the document type chosen.
    <Fact>
    Public Sub AntiguedadDeCuentasPorPagar()
        Dim f = Kardex()
        f.cmbtipodoc.Text = "LCOMPRA"
        Dim desde = Marca()
        f.Button6.PerformClick()
        Assert.True(EnRegistro(desde, "/REPCOMVE1 "))
        Assert.Contains(" LCOMPRA", File.ReadAllText(Bitacora).Substring(desde))
        f.Close()
    End Sub

    ' Supplier advances, pending only when so checked.
    <Fact>
    Public Sub AnticiposDeProveedoresPendientes()
        Dim f = Kardex()
        f.chkanticipos.Checked = True
        Dim desde = Marca()
        f.Button8.PerformClick()
        Assert.True(EnRegistro(desde, "/REPPROANTIC "))
        Assert.Contains("anticipospro/VALOR=-1", File.ReadAllText(Bitacora).Substring(desde), StringComparison.OrdinalIgnoreCase)
        f.Close()
    End Sub

    ' Compras → Nota de débito: F1 loads the processed purchase of invoice factura (CompraProcesada)
    ' with its supplier; one unit of CP1 at 10 on credit, authorization and the supplier's document
    ' 001-001-0factura typed: ready to save.
    Private Shared Function NotaDeDebito(factura As String) As FrmCompraND
        Dim compra = CompraProcesada(factura)
        Datos().ToolStripMenuItem19.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraND
        Using d As New Dialogos(Elegir(CStr(compra)))
            Tecla(f.txtnumfactura, Keys.F1)
        End Using
        Assert.Equal(RucProveedor, f.txtruc.Text)
        LineaDeNota(f.g, "1")
        f.Totales()
        f.txtcontado.Text = "0" : f.txtcredito.Text = f.txttotal.Text
        f.txtautoriza.Text = "1234567890"
        f.txtconcepto.Text = "001-001-0" & factura
        Return f
    End Function

    ' The debit note's save refuses a missing authorization and a document number out
    ' of format 000-000-0000000, then writes the note with its journal entry CND1-.
    <Fact>
    Public Sub NotaDeDebitoDeCompraExigeAutorizacionYFormato()
        Dim f = NotaDeDebito("000703")
        f.txtautoriza.Text = ""
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Ingrese numero de autorizacion"))
        End Using
        f.txtautoriza.Text = "1234567890"
        f.txtconcepto.Text = "0010010000555"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("formato 000-000-0000000"))
        End Using
        f.txtconcepto.Text = "001-001-0000555"
        Dim numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal(11.2, CDbl(Entorno.Empresa("select ttotal from notadebitondcab where refingreso=@p0", numero)), 2)
        Assert.Equal(-11.2, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0 and cuenta='2.01.03.01'", "CND1-" & numero)), 2)
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CND1-" & numero)), 2)
        ' Loaded and saved again over its number (GuardarND(1), which no button reaches), the
        ' purchase's debt still counts the note once.
        Dim deuda = "select debe from proveedorcuenta where descripcion='COMPRA' and ingreso=(select nfactura from notadebitondcab where refingreso=@p0)"
        Dim antes = CDbl(Entorno.Empresa(deuda, numero))
        f.txtnumero.Text = CStr(numero)
        Tecla(f.txtnumero, Keys.Enter)
        f.g.set_TextMatrix(1, 10, "1.01.01.01")
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.GuardarND(1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
        End Using
        Assert.Equal(antes, CDbl(Entorno.Empresa(deuda, numero)), 2)
        f.Close()
    End Sub

    ' Proveedores → Anticipos for the supplier (picked with F1, no advance of its own yet), the
    ' advance's value typed.
    Private Shared Function Anticipo(valor As String) As FrmProvAnticipos
        Dim m = Datos()
        Entorno.Empresa("delete from transacciones where referencia in (select concat('ANTPROV-',numero) from proveedoranticipos where proveedor=@p0)", RucProveedor)
        Entorno.Empresa("delete from proveedoranticipos where proveedor=@p0", RucProveedor)
        m.ToolStripMenuItem29.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvAnticipos
        Using d As New Dialogos(Elegir(RucProveedor))
            Tecla(f.txtruc, Keys.F1)
        End Using
        f.TXTvaloranticipo.Text = valor
        Return f
    End Function

    ' Anticipo(valor), paid through banco with cheque when given, saved (not printed); numero is
    ' its number.
    Private Shared Function AnticipoGuardado(valor As String, ByRef numero As Long, Optional banco As String = "", Optional cheque As String = "") As FrmProvAnticipos
        Dim f = Anticipo(valor)
        f.txtbanco.Text = banco : f.txtnumcheque.Text = cheque
        numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "IMPRIMIR"))
            f.Button1.PerformClick()
        End Using
        Return f
    End Function

    ' Saves an advance of 20 for the supplier and lists it by date (Button5, Button10) with its
    ' row selected; numero is its number.
    Private Shared Function AnticipoListado(ByRef numero As Long) As FrmProvAnticipos
        Dim f = AnticipoGuardado("20", numero)
        f.Button5.PerformClick()
        Pulsar(f.Button10)
        Dim n = numero
        Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CLng(Val(CStr(r.Cells(0).Value))) = n)
        f.DataGridView1.CurrentCell = fila.Cells(0)
        Return f
    End Function

    ' The listed advance is reprinted and its journal entry shown.
    <Fact>
    Public Sub AnticipoListadoSeReimprimeYMuestraSuAsiento()
        Dim numero As Long
        Dim f = AnticipoListado(numero)
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "ANTPROV-" & numero))
        Dim desde = Marca()
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Pulsar(f.Button9)
        End Using
        Assert.True(EnRegistro(desde, "PrParametros.exe|/IMPRANTPROV " & numero))
        Pulsar(f.Button16)
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPDIARIOUNO " & diario))
        f.Close()
    End Sub

    ' The advance saved today is listed by date and opened with a double click;
    ' «Eliminar» (password, confirmation) removes it with its journal entry.
    <Fact>
    Public Sub AnticipoSeListaSeAbreYSeAnula()
        Dim numero As Long
        Dim f = AnticipoListado(numero)
        Dim fila = f.DataGridView1.CurrentCell.RowIndex
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, fila)})
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Assert.Equal(20.0, Val(f.TXTvaloranticipo.Text))
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Pulsar(f.Button3)
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from proveedoranticipos where numero=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "ANTPROV-" & numero)))
        f.Close()
    End Sub

    ' An advance applied to a supplier's NVENTA (the type chosen before F1 lists
    ' its purchases, its balance shown) lowers that document's payable; listed by number and opened
    ' it keeps its type, so voiding it gives the amount back to that NVENTA.
    <Fact>
    Public Sub AnticipoAplicadoAUnaNotaDeVentaSeAnulaSobreEsaNota()
        Dim m = Datos()
        Entorno.Empresa("delete from proveedoranticipos where proveedor=@p0", RucProveedor)
        Dim compra = CompraNotaDeVenta("000790", RucProveedor, "5", "5.01.04")
        GALLELIX.My.MyProject.Forms.FrmCompraNuevo1.Close()
        Dim saldo = Function() CDbl(Entorno.Empresa("select saldo from proveedorcuentanv where proveedor=@p0 and ingreso=@p1", RucProveedor, compra))
        Dim antes = saldo()
        m.ToolStripMenuItem29.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvAnticipos
        f.cmbtipo.Text = "AFECTAR A FACT"
        f.cmbtipodoc.Text = "NVENTA"
        Using d As New Dialogos(Elegir(RucProveedor))
            Tecla(f.txtruc, Keys.F1)
        End Using
        f.cmbfacturas.SelectedItem = f.cmbfacturas.Items.Cast(Of Object)().Single(Function(o) CLng(o) = compra)
        Assert.Equal(antes, Val(f.txtvalorfac.Text), 2)
        f.TXTvaloranticipo.Text = "3"
        Dim numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "IMPRIMIR"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal(antes - 3, saldo(), 2)
        f.Button5.PerformClick()
        f.txtdesde.Text = CStr(numero)
        Pulsar(f.Button12)
        f.DataGridView2.CurrentCell = f.DataGridView2.Rows(0).Cells(0)
        Using d As New Dialogos()
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView2, {New DataGridViewCellEventArgs(0, 0)})
        End Using
        Assert.Equal("NVENTA", f.cmbtipodoc.Text)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button3)
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal(antes, saldo(), 2)
        Entorno.Empresa("delete from ingresonvcab where refingreso=@p0 and proveedor=@p1", compra, RucProveedor)
        f.Close()
    End Sub

    ' «Actualizar» of the Compras tab (Button1, a handler the first commit lacked: no job of its own)
    ' stores its accounts in the registry.
    <Fact>
    Public Sub CuentasDeComprasSeGuardanConActualizar()
        Dim m = Datos()
        Using d As New Dialogos()
            m.ParametrosDelSistemaToolStripMenuItem.PerformClick()
        End Using
        Dim f = GALLELIX.My.MyProject.Forms.FrmHerrParam
        f.txtctaiva.Text = "2.01.03.01"
        Using d As New Dialogos()
            Pulsar(f.Button1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Datos de Compras Actualizados"))
        End Using
        Assert.Equal("2.01.03.01", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", ""))
        f.Close()
    End Sub

    ' «Modificar RUC» moves the loaded supplier, its payables and purchase headers to the
    ' RUC typed in the input box; a RUC of another supplier is refused.
    <Fact>
    Public Sub RucDeProveedorSeCambiaEnTodasSusTablas()
        Const Viejo As String = "1790022222001", Nuevo As String = "1790022223001"
        Dim m = Datos()
        For Each r In {Viejo, Nuevo}
            Entorno.Empresa("delete from proveedores where ruc=@p0", r)
            Entorno.Empresa("delete from ingresocab where proveedor=@p0", r)
            Entorno.Empresa("delete from proveedorcuenta where proveedor=@p0", r)
        Next
        NuevoProveedor(Viejo, "PROVEEDOR RUC")
        Dim compra = CompraGuardada("000705", Now.Date, 30, Viejo)
        m.MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        f.txtci1.Text = Viejo
        Tecla(f.txtci1, Keys.Enter)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Escribir(RucProveedor), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button11)
            Assert.Contains(d.Textos, Function(t) t.Contains("Ruc existente"))
        End Using
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from proveedores where ruc=@p0", Viejo)))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Escribir(Nuevo), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button11)
            Assert.Contains(d.Textos, Function(t) t.Contains("RUC/CI actualizado"))
        End Using
        Assert.Equal("PROVEEDOR RUC", CStr(Entorno.Empresa("select nombre from proveedores where ruc=@p0", Nuevo)))
        Assert.Equal(Nuevo, CStr(Entorno.Empresa("select proveedor from ingresocab where refingreso=@p0", compra)))
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from proveedorcuenta where proveedor=@p0", Nuevo)))
        Assert.Equal(Nuevo, f.txtci1.Text)
        Entorno.Empresa("delete from ingresocab where refingreso=@p0", compra)
        f.Close()
    End Sub

    ' F1 in the withholding code brings its percentage; F1 in the ledger account fills it.
    <Fact>
    Public Sub CodigoDeRetencionYCuentaDelProveedorConF1()
        Datos().MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        Using d As New Dialogos(Elegir("312"))
            Tecla(f.txtcodret, Keys.F1)
        End Using
        Assert.Equal("312", f.txtcodret.Text)
        Assert.Equal(1.0, Val(f.txtRENTA.Text))
        Using d As New Dialogos(Elegir("2.01.07.01.02"))
            Tecla(f.txtcuentacontable1, Keys.F1)
        End Using
        Assert.Equal("2.01.07.01.02", f.txtcuentacontable1.Text)
        f.Close()
    End Sub

    ' ID type from the length, the key filters, the e-mail domain and lower case;
    ' «Proveedor Ejm» fills the demo supplier.
    <Fact>
    Public Sub AyudasDeIngresoDelProveedor()
        Datos().MantenimientoToolStripMenuItem2.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmProvNuevo
        Dim foco = GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim tecleo = Function(caja As String, e As KeyPressEventArgs) GetType(FrmProvNuevo).GetMethod(caja & "_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, e})
        For Each c In {"1710034065|CEDULA", "1790011674001|RUC", "A123|PASAPORTE"}
            f.txtci1.Text = c.Split("|"c)(0)
            foco.Invoke(f.txtci1, {EventArgs.Empty})
            Assert.Equal(c.Split("|"c)(1), f.CMBTIPOID.Text)
        Next
        For Each c In {"-|1|1", "7|0|0", " |1|0", ".|1|1"}
            Dim k = c.Split("|"c)
            Dim e1 As New KeyPressEventArgs(k(0)(0)), e2 As New KeyPressEventArgs(k(0)(0))
            tecleo("txtci1", e1)
            tecleo("txtnombre1", e2)
            Assert.Equal(c & (k(1) = "1"), c & e1.Handled)
            Assert.Equal(c & (k(2) = "1"), c & e2.Handled)
        Next
        f.txtemail1.Text = "Compras"
        f.CMBCORREOS.SelectedIndex = 3
        foco.Invoke(f.txtemail1, {EventArgs.Empty})
        Assert.Equal("compras@gmail.com", f.txtemail1.Text)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button12.PerformClick()
        End Using
        Assert.Equal("PROVEEDOR DEMOSTRACION", f.txtnombre1.Text)
        Assert.Equal("RUC", f.CMBTIPOID.Text)
        f.Close()
    End Sub
    ' «Nuevo» clears the advance and takes the next number; the bank diagnostic
    ' (Button13_Click, which nothing calls) files once the cheque of an advance paid through a
    ' bank whose cheque row was lost.
    <Fact>
    Public Sub NuevoAnticipoYChequesDeAnticiposPorBanco()
        Datos()
        ClientesBancosTests.BancoNuevo("BANCO COMPRAS", "BANCO COMPRAS", "1.01.01.02", "2200")
        Dim numero As Long
        Dim f = AnticipoGuardado("30", numero, "BANCO COMPRAS", "456")
        Entorno.Empresa("delete from cheques where tipodoc='ANTPROV' and numdoc=@p0", CStr(numero))
        f.TXTvaloranticipo.Text = "15"
        f.txtnumero.Text = "5"
        f.Button4.PerformClick()
        Assert.Equal("", f.TXTvaloranticipo.Text)
        Assert.Equal(CLng(Entorno.Empresa("select max(numero) from proveedoranticipos")) + 1, CLng(Val(f.txtnumero.Text)))
        Assert.Equal("SOLO ANTICIPO", f.cmbtipo.Text)
        Assert.Equal("Guardar", f.Button1.Text)
        ' without the advance account (Parámetros) «Nuevo» leaves Guardar off
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "")
        f.Button4.PerformClick()
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "1.01.04.01")
        Assert.False(f.Button1.Enabled)
        Dim diagnostico = GetType(FrmProvAnticipos).GetMethod("Button13_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        For vez = 1 To 2
            Using d As New Dialogos(Responder("registras"))
                diagnostico.Invoke(f, {Nothing, EventArgs.Empty})
                Assert.Contains(d.Textos, Function(t) t.Contains("Anticipos registrados en banco"))
            End Using
        Next
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from cheques where tipodoc='ANTPROV' and numdoc=@p0 and numerocuenta='2200' and chequenumero=456 and valor=30", CStr(numero))))
        f.Close()
    End Sub
    ' The note saved on the processed purchase is listed by product (Button13) and its
    ' journal entry CND- shown by the report program; it is listed by date, supplier and number too
    ' (Button10, 11, 12) after «Nuevo», and opened again with a double click on the number list.
    <Fact>
    Public Sub NotaDeCreditoListadaMuestraSuAsiento()
        Dim numero As Long
        Dim f = NotaDeCredito(numero)
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "CND-" & numero))
        f.Button5.PerformClick()
        f.txtcodigo.Text = "CP1"
        Pulsar(f.Button13)
        For r = 1 To f.g4.Rows - 1
            If f.g4.get_TextMatrix(r, 0) = CStr(numero) Then f.g4.Row = r
        Next
        Assert.Equal(CStr(numero), f.g4.get_TextMatrix(f.g4.Row, 0))
        Dim desde = Marca()
        Pulsar(f.Button18)
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPDIARIOUNO " & diario))
        f.Button4.PerformClick() : f.Button5.PerformClick()
        f.dtdesde.Value = Now.Date : f.dthasta.Value = Now.Date
        f.txtproveedor.Text = RucProveedor : f.txtdesde.Text = CStr(numero) : f.txthasta.Text = CStr(numero)
        For Each b In {f.Button10, f.Button11, f.Button12}
            Pulsar(b)
        Next
        For Each g In {f.g1, f.g2, f.g3}
            Assert.Contains(CStr(numero), Enumerable.Range(1, g.Rows - 1).Select(Function(r) g.get_TextMatrix(r, 0)))
        Next
        f.g3.Row = 1
        Assert.Equal("001-001-0", f.g3.get_TextMatrix(1, 15))
        f.g3.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.g3, {EventArgs.Empty})
        Assert.Equal({CStr(numero), RucProveedor}, {f.txtnumero.Text, f.txtruc.Text})
        f.Close()
    End Sub

    ' The list offers FACTURA (NOTA DE DEBITO series); a type typed in, then «Nuevo», takes
    ' its own series and rules (NVENTA without VAT, NENTREGA with fixed codes).
    <Fact>
    Public Sub NuevaNotaDeCreditoSigueLaSerieDelTipo()
        Datos().NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNC
        Dim serie = Function(d As String) CLng(Entorno.Empresa("select max(numero) from numeracion where documento=@p0", d)) + 1
        f.cmbtipodoc.Text = "NVENTA"
        f.Button4.PerformClick()
        Assert.Equal(serie("NOTA DE DEBITO NV"), CLng(Val(f.txtnumero.Text)))
        Assert.Equal("0", f.txtivaporc.Text)
        Assert.False(f.txtporcrenta.Enabled)
        f.cmbtipodoc.Text = "NENTREGA"
        f.Button4.PerformClick()
        Assert.Equal(serie("NOTA DE DEBITO NE"), CLng(Val(f.txtnumero.Text)))
        Assert.Equal("000", f.txtcodret.Text)
        Assert.False(f.txtcodret.Enabled)
        f.txtruc.Text = RucProveedor
        f.cmbtipodoc.Text = "OTRO"
        Using d As New Dialogos()
            f.Button4.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("No ha elegido el documento correcto"))
            f.cmbtipodoc.SelectedIndex = -1
        End Using
        Assert.Equal(RucProveedor, f.txtruc.Text)
        f.cmbtipodoc.SelectedIndex = 0
        Assert.True(f.txtcodret.Enabled)
        Assert.Equal(serie("NOTA DE DEBITO"), CLng(Val(f.txtnumero.Text)))
        Assert.Equal("", f.txtruc.Text)
        Assert.Equal("Guardar", f.Button1.Text)
        f.Close()
    End Sub

    ' Compras → Nota de débito; a debit note of the supplier is listed by
    ' supplier (Button11), opened with a double click, its journal entry CND1- shown; «Nuevo»
    ' starts over in the NOTA DE DEBITO1 series (FACTURA only).
    <Fact>
    Public Sub NotaDeDebitoSeBuscaSeAbreYMuestraSuAsiento()
        CompraProcesada("000782")
        Dim f = NotaDeDebito("000706")
        Dim numero = CStr(Val(f.txtnumero.Text))
        ' 1% income and 30% VAT withheld: the credit is the rest, and the entry still balances
        f.cmbtipopago.SelectedItem = "CREDITO"
        f.txtporcrenta.Text = "1" : f.txtporciva.Text = "30"
        Assert.Equal(10.74, Val(f.txtcredito.Text), 2)
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CND1-" & numero)), 2)
        Dim diario = CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", "CND1-" & numero))
        f.Button5.PerformClick()
        f.txtproveedor.Text = RucProveedor
        Pulsar(f.Button11)
        For r = 1 To f.g2.Rows - 1
            If f.g2.get_TextMatrix(r, 0) = numero Then f.g2.Row = r
        Next
        Assert.Equal(numero, f.g2.get_TextMatrix(f.g2.Row, 0))
        Assert.Equal("001-001-0", f.g2.get_TextMatrix(f.g2.Row, 15))
        Dim desde = Marca()
        Pulsar(f.Button15)
        Assert.True(EnRegistro(desde, "PrParametros.exe|/REPDIARIOUNO " & diario))
        f.g2.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.g2, {EventArgs.Empty})
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Assert.Equal("CP1", f.g.get_TextMatrix(1, 1))
        Assert.Equal(11.2, Val(f.txttotal.Text), 2)
        ' F1 in the note's number lists the debit notes (their numbers)
        Dim claves As New List(Of String)
        Using d As New Dialogos(Sub(p)
                                    Dim l = DirectCast(p, FrmListaGrilla)
                                    For r = 1 To l.g1.Rows - 1 : claves.Add(l.g1.get_TextMatrix(r, 0)) : Next
                                    Tecla(l, Keys.Escape)
                                End Sub)
            Tecla(f.txtnumero, Keys.F1)
        End Using
        Assert.Equal(CStr(Entorno.Empresa("select group_concat(refingreso order by refingreso) from notadebitondcab")), String.Join(",", claves))
        f.Button4.PerformClick()
        Assert.Equal(CLng(Entorno.Empresa("select max(numero) from numeracion where documento='NOTA DE DEBITO1'")) + 1, CLng(Val(f.txtnumero.Text)))
        Assert.Equal("", f.txtruc.Text)
        f.Close()
    End Sub
    ' Leaving the number checks it against the supplier's purchases (a repeat is refused and
    ' cleared); digits only, a double click steps the series, the authorization is composed.
    <Fact>
    Public Sub NumeroDeFacturaDelProveedorNoSeRepite()
        Dim previa = CompraGuardada("000709", Now.Date, 30)
        Dim f = AbrirCompra(False)
        Dim salir = GetType(Control).GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic)
        f.txtnum1.Text = "001" : f.txtnum2.Text = "001" : f.txtnum3.Text = "000709"
        Using d As New Dialogos()
            salir.Invoke(f.txtnum3, {EventArgs.Empty})
            Assert.Contains(d.Textos, Function(t) t.Contains("Ya se ha ingresado la Factura-> 001-001-000709 en el registro Nro. " & previa))
        End Using
        Assert.Equal("", f.txtnum3.Text)
        f.txtnum3.Text = "000710"
        Using d As New Dialogos()
            salir.Invoke(f.txtnum3, {EventArgs.Empty})
            Assert.Empty(d.Textos)
        End Using
        Assert.Equal("000710", f.txtnum3.Text)
        Dim e1 As New KeyPressEventArgs("-"c), e2 As New KeyPressEventArgs("5"c)
        GetType(FrmCompraNuevo1).GetMethod("txtnum1_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, e1})
        GetType(FrmCompraNuevo1).GetMethod("txtnum1_KeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, e2})
        Assert.True(e1.Handled)
        Assert.False(e2.Handled)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtnum2, {EventArgs.Empty})
        Assert.Equal("002", f.txtnum2.Text)
        f.dtfecha.Value = #3/10/2024#
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtautoriza, {EventArgs.Empty})
        Assert.Equal("1003202401" & RucProveedor & "2001002000710ABCDEFGHIJ", f.txtautoriza.Text)
        Entorno.Empresa("delete from ingresocab where refingreso=@p0", previa)
        f.Close()
    End Sub

    ' The search tab lists the purchases of the supplier typed in (Button11).
    <Fact>
    Public Sub ComprasDeUnProveedor()
        Dim numero As Long
        Dim f = CompraListada(numero)
        f.txtproveedor.Text = RucProveedor
        Pulsar(f.Button11)
        Dim filas = f.DataGridView2.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
        Assert.Contains(filas, Function(r) CStr(r.Cells(0).Value) = CStr(numero) AndAlso CStr(r.Cells(4).Value) = "001-001-000702")
        Assert.All(filas, Sub(r) Assert.Equal(RucProveedor, CStr(r.Cells(5).Value)))
        f.Close()
    End Sub

    ' The search tab «Número» lists the purchases of a number range, or those whose supplier invoice
    ' holds the text typed in «#Fact. Prov» (Button12; its 15 characters hold only part of a 17-character
    ' number); the «Producto» tab those with a line of the product picked with F1 (Button13). A
    ' double-click opens one, «Procesar Documento» processes one from each tab, and pressed on an
    ' empty list does nothing.
    <Fact>
    Public Sub ComprasPorNumeroYPorProducto()
        Datos()
        If CLng(Entorno.Empresa("select count(*) from productos where codigo='CP2'")) = 0 Then NuevoProducto("CP2", "OTRO PRODUCTO", 2, 4, 50)
        Dim a = CompraGuardada("000741", Now.Date, 30), b = CompraGuardada("000742", Now.Date, 30, linea:="CP2|OTRO PRODUCTO|3"), c = CompraGuardada("000000743", Now.Date, 30)
        Dim f = AbrirCompra(False)
        Dim lista = Function(g As DataGridView) String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
        Dim procesar = Sub(g As DataGridView, numero As Long, boton As Button)
                           g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = CStr(numero)).Cells(0)
                           Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.OK))
                               Pulsar(boton)
                           End Using
                           Assert.Equal("PROCESADO", CStr(Entorno.Empresa("select estado from ingresocab where refingreso=@p0", numero)))
                       End Sub
        f.Button5.PerformClick()
        Pulsar(f.Button18)
        f.txtdesde.Text = CStr(a) : f.txthasta.Text = CStr(b)
        Pulsar(f.Button12)
        Assert.Equal(b & "," & a, lista(f.DataGridView3))
        f.txtnumfactbusq.Text = "001-001-0000007"
        Pulsar(f.Button12)
        Assert.Equal(CStr(c), lista(f.DataGridView3))
        procesar(f.DataGridView3, c, f.Button18)
        Using d As New Dialogos(Elegir("CP2"))
            Tecla(f.txtcodigo, Keys.F1)
        End Using
        Assert.Equal("OTRO PRODUCTO", f.txtdescripcionprod.Text)
        Pulsar(f.Button13)
        Assert.Contains(CStr(b), lista(f.DataGridView4).Split(","c))
        Assert.DoesNotContain(CStr(a), lista(f.DataGridView4).Split(","c))
        procesar(f.DataGridView4, b, f.Button20)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            Manejar(f, "DataGridView4_CellDoubleClick", f.DataGridView4, New DataGridViewCellEventArgs(0, f.DataGridView4.CurrentCell.RowIndex))
        End Using
        Assert.Equal({CStr(b), "000742"}, {f.txtnumero.Text, f.txtnum3.Text})
        f.Close()
    End Sub

    ' «Cartera» (a button the form keeps hidden, so its handler is called) shows the
    ' supplier's open purchases with their balance (debe less paid: 5 of 10.74 paid by a voucher);
    ' one paid in full is left out.
    <Fact>
    Public Sub CarteraDelProveedorDesdeLaCompra()
        Datos()
        For Each t In {"proveedorcuenta", "proveedorcuentanv", "proveedorcuentane", "proveedorcuentalc", "proveedorcuentanotadebito"}
            Entorno.Empresa("delete from " & t & " where proveedor=@p0", RucProveedor)
        Next
        Dim abierta = CompraGuardada("000711", Now.Date, 30), pagada = CompraGuardada("000712", Now.Date, 30)
        Pagar(abierta, Now.Date, "5")
        Pagar(pagada, Now.Date)
        Dim f = AbrirCompra(False)
        Dim filas As New List(Of String)
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 Dim g = DirectCast(p, FrmPantallaCuentaCli).grilla
                                                 For r = 1 To g.Rows - 1
                                                     filas.Add(g.get_TextMatrix(r, 1) & "|" & g.get_TextMatrix(r, 3))
                                                 Next
                                                 p.Close()
                                             End Sub))
            GetType(FrmCompraNuevo1).GetMethod("btncartera_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
        End Using
        Assert.Equal({abierta & "|5.74"}, filas.ToArray())
        f.Close()
    End Sub
    ' A purchase of CompraConRetencion (a document of type tipodoc) dated fecha with a term of
    ' plazo days (0: paid in cash), saved; its number.
    Friend Shared Function CompraGuardada(factura As String, fecha As Date, plazo As Integer, Optional ruc As String = RucProveedor, Optional costo As String = "5", Optional tipodoc As String = "FACTURA", Optional linea As String = "CP1|PRODUCTO COMPRAS|2") As Long
        Dim f = CompraConRetencion(factura, ruc, costo, linea)
        f.dtfecha.Value = fecha : f.cmbplazo.Text = CStr(plazo) : f.cmbtipodoc.Text = tipodoc
        If plazo = 0 Then f.cmbtipopago.Text = "CONTADO" : f.Totales()
        Dim numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        f.Close()
        Return numero
    End Function

    ' Contabilidad → Comprobantes: a COMPROBANTE DE EGRESO of fecha pays in cash the supplier's
    ' purchase numero, picked with F1 in Facturas: the valor typed there, else its whole balance;
    ' entry: supplier account against cash.
    Friend Shared Sub Pagar(numero As Long, fecha As Date, Optional valor As String = "", Optional ruc As String = RucProveedor)
        Entorno.Menu().ToolStripMenuItem1.PerformClick()
        Dim v = Application.OpenForms.OfType(Of FrmContaCompr)().First()
        v.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        v.dtfecha.Value = fecha
        v.txtruc.Text = ruc
        v.PresentarDatosProveedor()
        v.txtconcepto.Text = "PAGO COMPRA " & numero
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 Dim g = DirectCast(p, FrmPantallaCuentaCli).grilla
                                                 For r = 1 To g.Rows - 1
                                                     If g.get_TextMatrix(r, 1) = CStr(numero) Then g.Row = r
                                                 Next
                                                 For Each c In valor
                                                     g.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New KeyPressEventArgs(c)})
                                                 Next
                                                 g.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {EventArgs.Empty})
                                                 p.DialogResult = DialogResult.Cancel
                                             End Sub))
            Manejar(v, "txtfacturas_KeyDown", v.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        valor = v.txtvalorfactura.Text
        v.g.Rows = 3
        For c = 0 To 3
            v.g.set_TextMatrix(1, c, {"2.01.03.01", "PROVEEDORES LOCALES", valor, ""}(c))
            v.g.set_TextMatrix(2, c, {"1.01.01.01", "CAJA", "", valor}(c))
        Next
        v.txtcontado.Text = valor
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            v.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado CMP.EG."))
        End Using
        v.Close()
    End Sub

    ' Paid invoices of the supplier in the period: days late against the term (one paid
    ' late, one early), the share paid late. Both are bought on credit with 1% income tax and
    ' 30% of the VAT withheld (credit 10.74 of 11.20) and paid in full by payment vouchers.
    <Fact>
    Public Sub FacturasPagadasConDiasDeAtraso()
        Datos()
        Entorno.Empresa("delete from proveedorcuenta where proveedor=@p0", RucProveedor)
        Dim tarde = CompraGuardada("000713", #1/1/2032#, 10)
        Dim antes = CompraGuardada("000714", #1/2/2032#, 30)
        Pagar(tarde, #1/15/2032#)
        Pagar(antes, #1/6/2032#)
        Dim f = Kardex()
        f.dtdesde.Value = #1/1/2032# : f.dthasta.Value = #1/31/2032#
        Pulsar(f.Button11)
        Dim filas = Enumerable.Range(1, f.GRILLA.Rows - 1).Select(Function(r) String.Join("|", {0, 4, 8, 9}.Select(Function(c) f.GRILLA.get_TextMatrix(r, c).Trim()))).ToArray()
        Assert.Equal({"FAC-" & antes & "|10.74|-26|FACTURA CANCELADA ANTES DE TIEMPO", "FAC-" & tarde & "|10.74|4|FACTURA ATRASADA NO CANCELADA A TIEMPO"}, filas)
        Assert.Equal("50", f.LBLPORCENTAJEATRASO.Text)
        ' A period with no paid invoice shows 0, not NaN.
        f.dtdesde.Value = #2/1/2033# : f.dthasta.Value = #2/28/2033#
        Pulsar(f.Button11)
        Assert.Equal("0", f.LBLPORCENTAJEATRASO.Text)
        f.Close()
    End Sub
    ' Quantity typed in the grid warns over the product's maximum; totals take the discount %
    ' (or an amount through «D»), ICE into the VAT base; an unknown code is reported.
    <Fact>
    Public Sub LineasDeCompraAvisanSobreStockYCalculanTotales()
        Dim f = AbrirCompra(False)
        CambiarProducto("CP1", Sub(p) p.txtmaximo.Text = "50")
        For c = 0 To 9
            f.g.set_TextMatrix(1, c, {"1", "CP1", "PRODUCTO COMPRAS", "", "5", "", "45", "*", "UNID", "1"}(c))
        Next
        f.g.Row = 1 : f.g.Col = 3
        Dim tecla = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using d As New Dialogos(Responder("@"))
            tecla.Invoke(f.g, {New KeyPressEventArgs("1"c)})
            Assert.Empty(d.Textos)
            tecla.Invoke(f.g, {New KeyPressEventArgs("0"c)})
            Assert.Contains(d.Textos, Function(t) t.Contains("lo maximo es -> 50"))
        End Using
        Assert.Equal("10", f.g.get_TextMatrix(1, 3))
        f.txtivaporc.Text = "12"
        f.txtdescuentoporc.Text = "10"
        f.TXTICE.Text = "5"
        Assert.Equal({"50.00", "5.00", "45.00", "6.00", "56.00"}, {f.txtsubtotal.Text, f.txtdescuento.Text, f.txtiva.Text, f.txtvaloriva.Text, f.txttotal.Text})
        ' the line untaxed, the discount still shows 5.00
        f.g.set_TextMatrix(1, 7, "") : f.Totales()
        Assert.Equal("5.00", f.txtdescuento.Text)
        f.g.set_TextMatrix(1, 7, "*")
        Using d As New Dialogos(Dialogos.Escribir("10"))
            f.Button30.PerformClick()
        End Using
        Assert.Equal(20.0, Val(f.txtdescuentoporc.Text))
        Assert.Equal(0L, f.VerSiExisteCodigo())
        f.g.set_TextMatrix(1, 1, "NOEXISTE")
        Using d As New Dialogos(Responder("@"))
            Assert.Equal(1L, f.VerSiExisteCodigo())
            Assert.Contains(d.Textos, Function(t) t.Contains("Codigo no existe->NOEXISTE"))
        End Using
        CambiarProducto("CP1", Sub(p) p.txtmaximo.Text = "0")
        f.Close()
    End Sub
    ' The term sets cash or credit; bank, cash-flow type and SRI payment form picked with F1;
    ' F1 in the card receipt lists the paid card receipts CBTAR- (two card sales collected in Cobros
    ' con tarjeta, the commission typed with VAT on one and without on the other), loads the card's
    ' supplier and the commissions; a receipt already used by a purchase is refused.
    <Fact>
    Public Sub DatosDePagoConF1YReciboDeTarjeta()
        Datos()
        ClientesBancosTests.BancoNuevo("BC97", "BANCO TARJETA", "1.01.01.01", "")
        ClientesBancosTests.TarjetaNueva("TARJETA COMPRAS", RucProveedor, "1.01.01.01")
        Dim ventas As New List(Of String)
        For i = 1 To 2
            Dim v = VentasTests.AbrirVenta()
            ventas.Add(v.txtnumero.Text)
            VentasTests.VentaConTarjeta(v, "TARJETA COMPRAS")
        Next
        VentasTests.ParametrosDeVentas(Sub(p) p.txtcomisiontarjeta.Text = "5.02.01.12")
        Entorno.Menu().ToolStripMenuItem10.PerformClick()
        Dim cobro = GALLELIX.My.MyProject.Forms.FrmClixCobrarTarj
        Using d As New Dialogos(Elegir("TARJETA COMPRAS"))
            Tecla(cobro.txttarjeta, Keys.F1)
        End Using
        For Each r In cobro.g.Rows.Cast(Of DataGridViewRow)().Where(Function(x) ventas.Contains(CStr(x.Cells(1).Value)))
            r.Cells(0).Value = True
            r.Cells(5).Value = If(CStr(r.Cells(1).Value) = ventas(0), 3, 1) : r.Cells(6).Value = If(CStr(r.Cells(1).Value) = ventas(0), 0.36, 0)
        Next
        Using d As New Dialogos(Elegir("BC97"))
            Tecla(cobro.txtbanco, Keys.F1)
        End Using
        cobro.txtdocumento.Text = "D97"
        Using d As New Dialogos()
            cobro.Button1.PerformClick()
        End Using
        cobro.Close()
        ' the receipt is the entry the collection marked the sales with
        Dim recibo = "CBTAR-" & Format(CLng(Entorno.Empresa("select numdiario from egresocab where refegreso=@p0", ventas(1))), "000000000")
        Dim f = AbrirCompra(False)
        f.cmbplazo.SelectedIndex = 2
        Assert.Equal("CREDITO", f.cmbtipopago.Text)
        f.cmbplazo.SelectedIndex = 0
        Assert.Equal("CONTADO", f.cmbtipopago.Text)
        For Each c In {"BC97|txtbanco", "95010201|txttipoflujo", "19|txttipopagosri"}
            Dim caja = DirectCast(Dialogos.Controles(f).Single(Function(x) x.Name = c.Split("|"c)(1)), TextBox)
            Using d As New Dialogos(Elegir(c.Split("|"c)(0)))
                Tecla(caja, Keys.F1)
            End Using
            Assert.Equal(c.Split("|"c)(0), caja.Text)
        Next
        f.txtruc.Text = ""
        Using d As New Dialogos(Elegir(recibo), Dialogos.Boton(DialogResult.OK))
            Tecla(f.TXTNUMRECIBOTARJETA, Keys.F1)
            Assert.Contains(d.Textos, Function(t) t.Contains("Num Documento: D97"))
        End Using
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Assert.Equal("COMISION CON IVA: 3 SIN IVA: 1 IVA: 0.36", f.txtconcepto.Text)
        ' the purchase is saved with the receipt; a new one can't take it again
        Llenar(f, "000797", "5")
        Dim numero = f.txtnumero.Text
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        f.Close()
        f = AbrirCompra(False)
        Using d As New Dialogos(Elegir(recibo), Dialogos.Boton(DialogResult.OK))
            Tecla(f.TXTNUMRECIBOTARJETA, Keys.F1)
            Assert.Contains(d.Textos, Function(t) t.Contains("ocupado en la compra " & numero))
        End Using
        Assert.Equal("", f.TXTNUMRECIBOTARJETA.Text)
        Entorno.Empresa("delete from ingresocab where refingreso=@p0", numero)
        f.Close()
    End Sub
    ' A debit note saved (PROCESADO) is voided under a decimal comma (password, confirmation): its
    ' payable and journal entry go, the purchase's debt drops by the note's credit, state
    ' ELIMINADO; opened again it can't be voided.
    <Fact>
    Public Sub NotaDeDebitoDeCompraSeAnula()
        Dim f = NotaDeDebito("000716")
        Dim numero = CStr(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@", "Imprimir"))
            f.Button1.PerformClick()
        End Using
        Dim deuda = "select saldo from proveedorcuenta where proveedor=@p0 and ingreso=(select nfactura from notadebitondcab where refingreso=@p1)"
        Dim antes = CDbl(Entorno.Empresa(deuda, RucProveedor, numero))
        f.txtnumero.Text = numero
        Tecla(f.txtnumero, Keys.Enter)
        Assert.Equal(RucProveedor, f.txtruc.Text)
        Using d As New Dialogos(Clave(""), Dialogos.Boton(DialogResult.Yes))
            ConComa(Sub() Pulsar(f.Button3))
            Assert.Contains(d.Textos, Function(t) t.Contains("Documento " & numero & " eliminado"))
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estado from notadebitondcab where refingreso=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from proveedorcuentandnd where ingreso=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "CND1-" & numero)))
        Assert.Equal(antes - 11.2, CDbl(Entorno.Empresa(deuda, RucProveedor, numero)), 2)
        f.txtnumero.Text = numero
        Tecla(f.txtnumero, Keys.Enter)
        Assert.False(f.Button3.Enabled)
        Assert.Equal("ELIMINADO", f.lbleliminado.Text)
        f.Close()
    End Sub
    ' On the credit note of a processed purchase, F1 in the code column lists its returnable
    ' products and fills the line (cost, stock, ledger account); more than bought is refused; F1 in
    ' the account column; ICE and payment type recompute; supplier and withholding code with F1
    ' (a code whose % differs is refused); Enter adds a line, Delete on an empty cell drops it.
    <Fact>
    Public Sub LineasDeNotaDeCreditoSeEditan()
        Dim compra = CompraProcesada("000708")
        Dim m = Datos()
        CambiarProducto("CP1", Sub(p) Tecla(p.txtcodigocuenta, Keys.F1), Elegir("1.01.03.01"))
        m.NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNC
        Using d As New Dialogos(Elegir(CStr(compra)))
            Tecla(f.txtnumfactura, Keys.F1)
        End Using
        f.g.set_TextMatrix(1, 0, "1")
        f.g.Row = 1 : f.g.Col = 1
        Using d As New Dialogos(Elegir("CP1"))
            Tecla(f.g, Keys.F1)
        End Using
        Assert.Equal({"PRODUCTO COMPRAS", "10", "2", "1.01.03.01"}, {f.g.get_TextMatrix(1, 2), f.g.get_TextMatrix(1, 4), f.g.get_TextMatrix(1, 6), f.g.get_TextMatrix(1, 10)})
        Assert.Equal(3, f.g.Col)
        Dim pulso = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        f.g.set_TextMatrix(1, 3, "")
        Using d As New Dialogos(Responder("@"))
            pulso.Invoke(f.g, {New KeyPressEventArgs("5"c)})
            Assert.Contains(d.Textos, Function(t) t.Contains("Stock no disponible, MAXIMO ->2"))
            Assert.Equal("2", f.g.get_TextMatrix(1, 3))
        End Using
        f.g.set_TextMatrix(1, 3, "")
        pulso.Invoke(f.g, {New KeyPressEventArgs("1"c)})
        Assert.Equal(1.0, Val(f.g.get_TextMatrix(1, 3)))
        f.txtivaporc.Text = "12"
        f.TXTICE.Text = "5"
        Assert.Equal({"10.00", "1.80", "16.80"}, {f.txtiva.Text, f.txtvaloriva.Text, f.txttotal.Text})
        ' 10% off a taxed and an untaxed line of 10.00 each shows 2.00
        f.g.Rows = 3
        For c = 0 To 7 : f.g.set_TextMatrix(2, c, {"1", "CP1", "PRODUCTO COMPRAS", "1", "10", "", "2", ""}(c)) : Next
        f.txtdescuentoporc.Text = "10"
        Assert.Equal("2.00", f.txtdescuento.Text)
        f.g.Rows = 2 : f.txtdescuentoporc.Text = "0"
        f.cmbtipopago.SelectedItem = "CREDITO"
        Assert.Equal(16.8, Val(f.txtcredito.Text))
        f.g.Col = 10
        Using d As New Dialogos(Elegir("1.01.04.01"))
            Tecla(f.g, Keys.F1)
        End Using
        Assert.Equal("1.01.04.01", f.g.get_TextMatrix(1, 10))
        f.txtruc.Text = ""
        Using d As New Dialogos(Elegir(RucProveedor))
            Tecla(f.txtruc, Keys.F1)
        End Using
        Assert.Equal("PROVEEDOR COMPRAS", f.txtnombre.Text)
        For Each c In {"1|312", "2|"}
            f.txtporcrenta.Text = c.Split("|"c)(0)
            Using d As New Dialogos(Elegir("312"), Dialogos.Boton(DialogResult.OK))
                Tecla(f.txtcodret, Keys.F1)
            End Using
            Assert.Equal(c.Split("|"c)(1), f.txtcodret.Text)
        Next
        ' the 2% income withholding (of 10.00) comes off the credit
        Assert.Equal({0.2, 16.6}, {Val(f.txtvalorretrenta.Text), Math.Round(Val(f.txtcredito.Text), 2)})
        Dim filas = f.g.Rows
        f.g.Row = 1 : f.g.Col = 3
        Tecla(f.g, Keys.Enter)
        Assert.Equal(filas + 1, f.g.Rows)
        f.g.Row = f.g.Rows - 1 : f.g.Col = 3
        Tecla(f.g, Keys.Delete)
        Assert.Equal(filas, f.g.Rows)
        ' Delete on an empty cell of the only line keeps that line
        f.g.Row = 1 : f.g.Col = 3 : f.g.set_TextMatrix(1, 3, "")
        Tecla(f.g, Keys.Delete)
        Assert.Equal(2, f.g.Rows)
        f.Close()
    End Sub
    ' On the debit note of a processed purchase, F1 in the product column picks a product of
    ' the purchase and fills the line; F5 takes the product's first unit and cost; the
    ' quantity is capped at the purchased one unless «Con valores» (check1) is ticked, which also
    ' sets the first line to UNID 1; bank with F1; CREDITO carries the total; Delete clears a cell.
    <Fact>
    Public Sub LineasDeNotaDeDebitoSeEditan()
        Dim compra = CompraProcesada("000719")
        Dim m = Datos()
        ClientesBancosTests.BancoNuevo("BC16", "BANCO NOTA DEBITO", "1.01.01.01", "")
        m.ToolStripMenuItem19.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraND
        Using d As New Dialogos(Elegir(CStr(compra)))
            Tecla(f.txtnumfactura, Keys.F1)
        End Using
        f.g.set_TextMatrix(1, 0, "1")
        f.g.Row = 1 : f.g.Col = 1
        Using d As New Dialogos(Elegir("CP1"))
            Tecla(f.g, Keys.F1)
        End Using
        Assert.Equal({"PRODUCTO COMPRAS", "2", "3"}, {f.g.get_TextMatrix(1, 2), f.g.get_TextMatrix(1, 6), CStr(f.g.Col)})
        For c = 0 To 7
            f.g.set_TextMatrix(1, c, {"1", "CP1", "PRODUCTO COMPRAS", "", "10", "", "2", "*"}(c))
        Next
        f.g.Row = 1 : f.g.Col = 4
        Tecla(f.g, Keys.F5)
        Assert.Equal({"5", "UNID", "1"}, {f.g.get_TextMatrix(1, 4), f.g.get_TextMatrix(1, 8), f.g.get_TextMatrix(1, 9)})
        f.check1.Checked = False
        Assert.Equal({"", ""}, {f.g.get_TextMatrix(1, 8), f.g.get_TextMatrix(1, 9)})
        f.check1.Checked = True
        Assert.Equal({"UNID", "1"}, {f.g.get_TextMatrix(1, 8), f.g.get_TextMatrix(1, 9)})
        Dim pulso = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        f.g.Col = 3
        Using d As New Dialogos(Responder("@"))
            pulso.Invoke(f.g, {New KeyPressEventArgs("4"c)})
            Assert.Empty(d.Textos)
            Assert.Equal("4", f.g.get_TextMatrix(1, 3))
            f.check1.Checked = False
            pulso.Invoke(f.g, {New KeyPressEventArgs("0"c)})
            Assert.Contains(d.Textos, Function(t) t.Contains("Stock no disponible, MAXIMO ->2"))
            Assert.Equal("2", f.g.get_TextMatrix(1, 3))
        End Using
        f.g.set_TextMatrix(1, 3, "2")
        f.txtivaporc.Text = "12"
        f.cmbtipopago.SelectedItem = "CONTADO"
        f.cmbtipopago.SelectedItem = "CREDITO"
        Assert.Equal(11.2, Val(f.txtcredito.Text))
        ' 10% off the line, untaxed, shows 1.00
        f.g.set_TextMatrix(1, 7, "") : f.txtdescuentoporc.Text = "10"
        Assert.Equal("1.00", f.txtdescuento.Text)
        f.g.set_TextMatrix(1, 7, "*") : f.txtdescuentoporc.Text = "0"
        Using d As New Dialogos(Elegir("BC16"))
            Tecla(f.txtbanco, Keys.F1)
        End Using
        Assert.Equal("BC16", f.txtbanco.Text)
        f.g.Col = 3
        Tecla(f.g, Keys.Delete)
        Assert.Equal("", f.g.get_TextMatrix(1, 3))
        Assert.Equal(0.0, Val(f.txtsubtotal.Text))
        f.Close()
    End Sub

    ' «XML» reads the supplier's e-invoice: RUC (and the supplier), authorization, number
    ' parts and date fill the purchase; a file without the tags gets the format message.
    <Fact>
    Public Sub CompraSeLlenaDesdeElXmlDelProveedor()
        Dim m = Datos()
        Entorno.Empresa("delete from proveedoranticipos where proveedor=@p0", RucProveedor)
        Dim xml = Path.Combine(Environment.CurrentDirectory, "compra99.xml")
        File.WriteAllText(xml, "<factura><infoTributaria><razonSocial>PROVEEDOR COMPRAS</razonSocial><ruc>" & RucProveedor & "</ruc><estab>002</estab><ptoEmi>003</ptoEmi><secuencial>000000123</secuencial></infoTributaria><numeroAutorizacion>1503202401179001167400120020030000001231234567813</numeroAutorizacion><infoFactura><fechaEmision>2024-03-15</fechaEmision></infoFactura></factura>")
        m.FacturaToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNuevo1
        Using d As New Dialogos(Dialogos.Archivo(xml))
            Pulsar(f.Button32)
        End Using
        Assert.Equal({RucProveedor, "PROVEEDOR COMPRAS", "1503202401179001167400120020030000001231234567813", "002", "003", "123"}, {f.txtruc.Text, f.txtnombre.Text, f.txtautoriza.Text, f.txtnum1.Text, f.txtnum2.Text, f.txtnum3.Text})
        Assert.Equal(#3/15/2024#, f.dtfecha.Value.Date)
        File.WriteAllText(xml, "<factura></factura>")
        Using d As New Dialogos(Dialogos.Archivo(xml), Dialogos.Boton(DialogResult.OK))
            Pulsar(f.Button32)
            Assert.Contains(d.Textos, Function(t) t.Contains("formato de xml no es el estandar"))
        End Using
        Assert.Equal("", f.txtruc.Text)
        f.Close()
    End Sub
    ' On the credit note of a processed purchase (invoice 000729), «XML» fills authorization,
    ' document number and date; the invoice the XML modifies is checked against the loaded purchase
    ' (warns otherwise).
    <Fact>
    Public Sub NotaDeCreditoSeLlenaDesdeElXml()
        Dim compra = CompraProcesada("000729")
        Datos().NotasDeCreditoAFacturasToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCompraNC
        Using d As New Dialogos(Elegir(CStr(compra)))
            Tecla(f.txtnumfactura, Keys.F1)
        End Using
        Dim xml = Path.Combine(Environment.CurrentDirectory, "nc109.xml")
        For Each afectada In {"729", "730"}
            File.WriteAllText(xml, "<notaCredito><infoTributaria><estab>002</estab><ptoEmi>003</ptoEmi><secuencial>000000055</secuencial></infoTributaria><numeroAutorizacion>1234567890</numeroAutorizacion><infoNotaCredito><fechaEmision>2024-03-15</fechaEmision><numDocModificado>001-001-000000" & afectada & "</numDocModificado></infoNotaCredito></notaCredito>")
            Using d As New Dialogos(Dialogos.Archivo(xml), Dialogos.Boton(DialogResult.OK))
                Pulsar(f.btn_xml)
                Assert.Equal(afectada = "730", d.Textos.Any(Function(t) t.Contains("no coincide con el numero de la factura")))
            End Using
        Next
        Assert.Equal({"1234567890", "002-003-55"}, {f.txtautoriza.Text, f.txtconcepto.Text})
        Assert.Equal(#3/15/2024#, f.dtfecha.Value.Date)
        f.Close()
    End Sub
    ' Herramientas › Bloquear mes and Contabilidad › Cierre de periodo: a purchase dated in the
    ' locked month, or in the closed year, is refused with the program's message; Desbloquear and
    ' Abrir año take the locks away.
    <Fact>
    Public Sub MesBloqueadoYAnioCerradoRechazanLaCompra()
        Dim f = CompraConRetencion("000778")
        f.dtfecha.Value = #2/10/2019#
        Dim m = Entorno.Menu()
        m.BloquearMesToolStripMenuItem.PerformClick()
        Dim b = GALLELIX.My.MyProject.Forms.FrmHerrBloquearMes
        b.cmbmes.SelectedIndex = 1 : b.txtanio.Text = "2019"
        b.Button1.PerformClick()
        Assert.Contains("2019-02", b.lstbloqueos.Items.Cast(Of String)())
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Este mes esta bloqueado por seguridad, imposible continuar"))
        End Using
        b.lstbloqueos.SelectedItem = "2019-02"
        b.Button3.PerformClick()
        Assert.DoesNotContain("2019-02", b.lstbloqueos.Items.Cast(Of String)())
        b.Close()
        m.CierreDePeriodoToolStripMenuItem.PerformClick()
        Dim c2 = GALLELIX.My.MyProject.Forms.FrmContaCierrePeriodo
        c2.txtanio.Text = "2019"
        c2.Button1.PerformClick()
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Este año esta cerrado"))
            Assert.DoesNotContain(d.Textos, Function(t) t.Contains("bloqueado"))
        End Using
        c2.lstanios.SelectedItem = "2019"
        c2.Button3.PerformClick()
        Assert.Empty(c2.lstanios.Items)
        c2.Close()
        f.Close()
    End Sub

    ' A supplier advance paid by cheque from a bank and account made in Bancos › Bancos and picked with F1:
    ' the credit goes to the bank's account and the cheque, with its amount in words, is filed in impcheques (copied column
    ' by column from cheques) for printing. «Presentar» of the supplier tab (Button13) lists
    ' the advance.
    <Fact>
    Public Sub AnticipoPagadoConChequeDejaElChequeParaImprimir()
        Dim f = Anticipo("40")
        ClientesBancosTests.BancoNuevo("BANCO ANT", "BANCO ANT", "1.01.01.02", "3300")
        Using d As New Dialogos(Elegir("BANCO ANT"))
            Tecla(f.txtbanco, Keys.F1)
        End Using
        f.txtnumcheque.Text = "789"
        Dim numero = CLng(Val(f.txtnumero.Text))
        Using d As New Dialogos(Responder("@"))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Guardado"))
        End Using
        Assert.Equal(-40.0, CDbl(Entorno.Empresa("select valor from transacciones where referencia=@p0 and cuenta='1.01.01.02'", "ANTPROV-" & numero)))
        Assert.Equal("BANCO ANT|3300|CORRIENTE|Anticipo prov|789|NO|SI|CUARENTA CON 00/100 DOLARES", CStr(Entorno.Empresa("select concat(banco,'|',numerocuenta,'|',tipocuenta,'|',concepto,'|',chequenumero,'|',anulado,'|',emitido,'|',valorenletras) from impcheques")))
        f.Button5.PerformClick()
        f.txtproveedor.Text = RucProveedor
        Pulsar(f.Button13)
        Assert.Equal({numero}, f.DataGridView3.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells(0).Value)).ToArray())
        f.Close()
    End Sub
End Class
