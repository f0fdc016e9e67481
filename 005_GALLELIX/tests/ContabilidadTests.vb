Imports System.Reflection
Imports GALLELIX

' Contabilidad and SRI jobs, from the menu of a real login (Entorno.Menu), on the company schema's
' chart of accounts. Rows of their own: customer/supplier RUC 0999600001.
Public Class ContabilidadTests
    Private Const Ruc As String = "0999600001"

    Private Shared Function Abrir(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    ' The outside programs' stand-in writes its line in programas.log once it has started: the
    ' lines written since Marca().
    Private Shared ReadOnly Bitacora As String = Path.Combine(Environment.CurrentDirectory, "programas.log")
    Private Shared Function Marca() As Integer
        Return If(File.Exists(Bitacora), File.ReadAllText(Bitacora).Length, 0)
    End Function
    Private Shared Function EnLog(desde As Integer, orden As String) As Boolean
        Return Dialogos.Esperar(Function() File.Exists(Bitacora) AndAlso File.ReadAllText(Bitacora).Substring(desde).Contains("PrParametros.exe|" & orden))
    End Function

    ' The customer, made in Clientes › Manteinimiento and there given its company name, address and a 30-day
    ' term (its sales are on credit), Actualizar.
    Private Shared cliente As Boolean
    Private Shared Sub DatosCliente()
        If cliente Then Return
        Entorno.NuevoCliente(Ruc, "CLIENTE CONTA")
        Entorno.Menu().ManteinimientoToolStripMenuItem.PerformClick()
        Dim c = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        c.txtci.Text = Ruc
        Tecla(c.txtci, Keys.Enter)
        c.txtrazonsocial.Text = "RAZON CONTA" : c.txtdireccion.Text = "CALLE 1" : c.txtplazo.Text = "30"
        Using d As New Dialogos()
            c.Button1.PerformClick()
        End Using
        c.Close()
        cliente = True
    End Sub
    ' An invoice of 112 (ten units) on credit to the customer, from Ventas › Factura; its number.
    Private Shared Function FacturaACredito() As String
        DatosCliente()
        Return VentasTests.FacturaA(Ruc, #1/10/2024#, cantidad:="10")
    End Function
    ' The row of an invoice in the customer's open invoices (FrmPantallaCuentaCli).
    Private Shared Function Renglon(p As Form, factura As String) As Integer
        Dim g = DirectCast(p, FrmPantallaCuentaCli).grilla
        Return Enumerable.Range(1, g.Rows - 1).First(Function(i) g.get_TextMatrix(i, 1) = factura)
    End Function

    Private Shared Sub Asiento(f As FrmContaCompr, ParamArray lineas() As String)
        Llenar(f.g, lineas)
    End Sub

    ' Comprobantes, a receipt of the date from the customer: F1 in Facturas lists the open invoices
    ' (the invoice's "number=balance" added to listados) and the value is typed on the invoice to
    ' pay it; cash debited, the customer's account credited.
    Private Shared Function Cobro(fecha As Date, factura As String, valor As String, concepto As String, listados As List(Of String)) As FrmContaCompr
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.dtfecha.Value = fecha
        f.txtruc.Text = Ruc
        f.PresentarDatosCliente()
        f.txtconcepto.Text = concepto
        Dim elegir = Dialogos.Con(Sub(p)
                                      Dim pantalla = DirectCast(p, FrmPantallaCuentaCli)
                                      pantalla.grilla.Row = Renglon(p, factura)
                                      listados.Add(factura & "=" & pantalla.grilla.get_TextMatrix(pantalla.grilla.Row, 3))
                                      For Each letra In valor
                                          pantalla.grilla.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pantalla.grilla, {New KeyPressEventArgs(letra)})
                                      Next
                                      pantalla.grilla.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pantalla.grilla, {EventArgs.Empty})
                                      p.DialogResult = DialogResult.Cancel
                                  End Sub)
        Using d As New Dialogos(elegir)
            Manejar(f, "txtfacturas_KeyDown", f.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        Asiento(f, "1.01.01.01|CAJA|" & valor & "||", "1.01.02.01|CLIENTES||" & valor & "|")
        f.txtcontado.Text = valor
        Return f
    End Function

    ' F1 in Facturas lists the open invoice; 40 of it is paid from a receipt
    ' voucher; saving writes header, lines, journal entry, cash record and the ABONO row, and the
    ' invoice is then listed with 72 left.
    <Fact>
    Public Sub Comprobante_de_ingreso_abona_la_factura_del_cliente()
        Dim factura = FacturaACredito()
        Dim listados As New List(Of String)
        Dim f = Cobro(#2/1/2024#, factura, "40", "ABONO PRUEBA", listados)
        Assert.Equal({factura & "=112"}, listados)
        Assert.Equal("40", f.GrillaCliProv.get_TextMatrix(1, 2))
        Assert.Equal("40.00", f.txtvalorfactura.Text)
        Dim numero = CLng(f.lblnumero.Text)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("ABONA-> 40"))
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado CMP.IN." & numero))
        End Using
        Assert.Equal(Ruc, CStr(Entorno.Empresa("select cliente from comprobanteingc where documento=@p0", numero)))
        Assert.Equal(2L, CLng(Entorno.Empresa("select count(*) from comprobanteingd where documento=@p0", numero)))
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "CMP.IN." & numero)))
        Assert.Equal(40.0, CDbl(Entorno.Empresa("select paga from clientecuenta where cliente=@p0 and descripcion='ABONO' and comprobante=@p1", Ruc, "C.ING. " & numero)))
        Assert.Equal(40.0, CDbl(Entorno.Empresa("select ingreso from caja where referencia=@p0 and tipo='C.ING.'", CStr(numero))))
        Assert.Equal("", f.GrillaCliProv.get_TextMatrix(1, 0))

        ' The invoice is still open with the rest.
        f.txtruc.Text = Ruc
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 listados.Add(DirectCast(p, FrmPantallaCuentaCli).grilla.get_TextMatrix(Renglon(p, factura), 3))
                                                 p.DialogResult = DialogResult.Cancel
                                             End Sub))
            Manejar(f, "txtfacturas_KeyDown", f.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal("72", listados.Last())
        f.Close()
    End Sub
    ' Two entries of the date debiting an account no other test leaves entries on (1.01.05.03), made once a
    ' date from Comprobantes: a receipt voucher's of 25 (paying part of a credit invoice, the
    ' customer's account credited) and a journal voucher's of 10 (3.01.01 credited). Returns their
    ' references.
    Private Shared ReadOnly hechos As New Dictionary(Of Date, String())
    Private Shared Function Diarios(fecha As Date) As String()
        If Not hechos.ContainsKey(fecha) Then
            Dim f = Cobro(fecha, FacturaACredito(), "25", "COBRO", New List(Of String))
            Asiento(f, "1.01.05.03|ANTICIPO DE IMPUESTO A LA RENTA|25||", "1.01.02.01|CLIENTES||25|")
            Dim ingreso = "CMP.IN." & f.lblnumero.Text
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado " & ingreso))
            End Using
            f.Close()
            hechos(fecha) = {ingreso, Diario(fecha, "1.01.05.03|ANTICIPO DE IMPUESTO A LA RENTA|10||", "3.01.01|CAPITAL SUSCRITO||10|")}
        End If
        Return hechos(fecha)
    End Function
    ' The journal number of an entry.
    Private Shared Function Numero(referencia As String) As Long
        Return CLng(Entorno.Empresa("select max(diario) from transacciones where referencia=@p0", referencia))
    End Function

    Private Shared Function Listados(g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Cells(0).Value IsNot Nothing).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CDbl(r.Cells(4).Value)).ToList()
    End Function

    ' The journal by dates and origin type, by number and by account, and its reports.
    <Fact>
    Public Sub Libro_diario_filtra_y_manda_sus_reportes()
        Dim n = Diarios(#3/5/2024#).Select(AddressOf Numero).ToArray()
        Dim f = Abrir(Of FrmContaDiarios)(Entorno.Menu().LibroDiarioToolStripMenuItem)
        f.dtdesde.Value = #3/1/2024#
        f.dthasta.Value = #3/31/2024#
        f.cmbtipodoc.Text = "COMPROBANTE INGRESO"
        f.Button4.PerformClick()
        Assert.Contains(n(0) & "=25", Listados(f.DataGridView1))
        Assert.DoesNotContain(n(1) & "=10", Listados(f.DataGridView1))
        f.cmbtipodoc.Text = "TODOS"
        f.Button4.PerformClick()
        Assert.Contains(n(1) & "=10", Listados(f.DataGridView1))
        f.txtdesde.Text = CStr(n(1))
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        Assert.Equal({n(1) & "=10"}, Listados(f.DataGridView1))
        ' By account, newest first (entries of other dates on it too).
        f.txtcodigo.Text = "1.01.05.03"
        Manejar(f, "Button13_Click", f.Button13, EventArgs.Empty)
        Assert.Equal({n(1) & "=10", n(0) & "=25"}, Listados(f.DataGridView1).Where(Function(l) l.StartsWith(n(0) & "=") OrElse l.StartsWith(n(1) & "=")))

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells(0).Value) = n(0)).Cells(0)
        Dim desde = Marca()
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        f.CheckBox1.Checked = False
        f.Button5.PerformClick()
        f.CheckBox1.Checked = True
        f.Button5.PerformClick()
        f.Button6.PerformClick()
        For Each orden In {"/REPDIARIOUNO " & n(0), "/REPDIARIOMES 2024 03", "/REPDIARIOPER 01/03/2024 31/03/2024", "/REPDIARIOEFE", "/REPNOTASAC"}
            Assert.True(EnLog(desde, orden), orden)
        Next
        Assert.Equal("2024-03-31", CDate(GetSetting("GALLELIX", "DIARIOS", "FECHAHASTA")).ToString("yyyy-MM-dd"))
        ' the month preset builds "01/12/yyyy" and reads it day-first
        f.cmbmes.Text = "DICIEMBRE"
        Manejar(f, "cmbmes_SelectedIndexChanged", f.cmbmes, EventArgs.Empty)
        Assert.Equal({New Date(Now.Year, 12, 1), New Date(Now.Year, 12, 31)}, {f.dtdesde.Value.Date, f.dthasta.Value.Date})
        ' With nothing listed, printing an entry does nothing.
        f.txtdesde.Text = "0" : f.txthasta.Text = "0"
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        f.Button1.PerformClick()
        f.Close()
    End Sub

    ' One account's debits and credits of the year, all accounts' balances, and their
    ' reports.
    <Fact>
    Public Sub Saldos_de_cuentas()
        Diarios(Now.Date)
        Dim f = Abrir(Of FrmContaRepSaldos)(Entorno.Menu().SaldosDeCuentasToolStripMenuItem)
        f.txtcuenta.Text = "1.01.05.03"
        f.Button3.PerformClick()
        Assert.Equal("35.00", f.txtdebe.Text)
        Assert.Equal("35.00", DirectCast(f.Controls.Find("textD" & Now.Month, True)(0), TextBox).Text)
        f.txtcuenta.Text = "3.01.01"
        f.Button3.PerformClick()
        Assert.Equal("0.00", f.txtdebe.Text)
        Assert.Equal("10.00", f.txthaber.Text)
        Manejar(f, "Button5_Click", f.Button5, EventArgs.Empty)
        Assert.Equal(-10.0, CDbl(Entorno.Empresa("select saldoactual from saldoscuentasgeneral where cuenta='3.01.01'")))
        Dim desde = Marca()
        f.Button1.PerformClick()
        Manejar(f, "Button4_Click", f.Button4, EventArgs.Empty)
        Assert.True(EnLog(desde, "/REPSALDOSCUENTA 3.01.01"))
        Assert.True(EnLog(desde, "/REPSALDOSCUENTG"))
        f.Close()
    End Sub
    ' The save's rules: an unbalanced entry, and a new receipt that pays no document, are refused.
    <Fact>
    Public Sub Rechaza_asiento_descuadrado_y_comprobante_que_no_abona()
        DatosCliente()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem33)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.txtruc.Text = Ruc
        f.txtconcepto.Text = "SIN ABONO"
        Dim numero = CLng(f.lblnumero.Text)
        Using d As New Dialogos()
            Asiento(f, "1.01.01.01|CAJA|40||", "1.01.02.01|CLIENTES||30|")
            f.Button1.PerformClick()
            Asiento(f, "1.01.01.01|CAJA|40||", "1.01.02.01|CLIENTES||40|")
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("descuadrado"))
            Assert.Contains(d.Textos, Function(t) t.Contains("No se cancelara ninguna"))
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from comprobanteingc where documento=@p0", numero)))
        f.Close()
    End Sub

    ' A payment voucher, opened from the number search and voided (Eliminar), gives back the
    ' purchase's balance and voids its cash record, so the cash closing no longer counts it.
    <Fact>
    Public Sub Anular_comprobante_de_egreso_devuelve_el_saldo_y_anula_la_caja()
        Dim compra = ComprasTests.CompraGuardada("096520", Now.Date, 30)
        ComprasTests.Pagar(compra, Now.Date, "4")
        Dim numero = CLng(Entorno.Empresa("select max(documento) from comprobanteegrc"))
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        f.txtdesde.Text = CStr(numero)
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        f.DataGridView2.CurrentCell = f.DataGridView2.Rows(0).Cells(0)
        Manejar(f, "DataGridView2_CellDoubleClick", f.DataGridView2, New DataGridViewCellEventArgs(0, 0))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Manejar(f, "Button3_Click", f.Button3, EventArgs.Empty)
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro Eliminado"))
        End Using
        Assert.Equal("ELIMINADO", CStr(Entorno.Empresa("select estadocompr from comprobanteegrc where documento=@p0", numero)))
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from proveedorcuenta where comprobante=@p0", "C.EGR. " & numero)))
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select coalesce(sum(egreso),0) from caja where tipo='C.EGR.' and referencia=@p0 and estado<>'ELIMINADO'", CStr(numero))))
        f.Close()
    End Sub

    ' The cash-flow type catalogue; the SRI filing calendar opens in the menu.
    <Fact>
    Public Sub Catalogo_de_flujo_y_calendario_sri()
        Entorno.Menu()
        Dim f = Abrir(Of FrmContaTipoFlujo)(Entorno.Menu().ToolStripMenuItem24)
        Dim filas = Enumerable.Range(1, f.grilla.Rows - 1).Select(Function(i) f.grilla.get_TextMatrix(i, 0) & "|" & f.grilla.get_TextMatrix(i, 1) & "|" & f.grilla.get_TextMatrix(i, 2))
        Assert.Contains("95010201|PAGOS A PROVEEDORES POR EL SUMINISTRO DE BIENES Y SERVICIOS|E", filas)
        f.Close()
        Dim c = Abrir(Of FrmSRIFechasdeclaracion)(Entorno.Menu().FechasDeDeclaracionToolStripMenuItem)
        Assert.True(c.Visible)
        Assert.Same(Entorno.Menu(), c.MdiParent)
        c.Close()
    End Sub
    ' Contabilidad › Modificar cuenta, after the user's password.
    Private Shared Function ModificarCuenta() As FrmCuentaSaldos
        Using d As New Dialogos(Dialogos.Con(Sub(p) DirectCast(p, FrmUsuarioClave).Button1.PerformClick()))
            Entorno.Menu().ModificarCuentaToolStripMenuItem.PerformClick()
        End Using
        Return GALLELIX.My.MyProject.Forms.FrmCuentaSaldos
    End Function
    ' There the account typed (Enter shows it) gets the opening balance, Guardar.
    Private Shared Sub SaldoInicial(cuenta As String, saldo As String)
        Dim s = ModificarCuenta()
        s.txtcuenta.Text = cuenta
        Tecla(s.txtcuenta, Keys.Enter)
        s.txtsaldoinicial.Text = saldo
        Using d As New Dialogos()
            s.Button1.PerformClick()
        End Using
        s.Close()
    End Sub
    ' Contabilidad › Comprobantes: a journal voucher of the date with the lines given, Guardar;
    ' returns its reference.
    Friend Shared Function Diario(fecha As Date, ParamArray lineas() As String) As String
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        f.dtfecha.Value = fecha
        f.txtconcepto.Text = "DIARIO " & fecha.ToString("MMMM")
        Asiento(f, lineas)
        Dim referencia = "CMP.DI." & f.lblnumero.Text
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado " & referencia))
        End Using
        f.Close()
        Return referencia
    End Function
    ' A test's own journal entries removed (its leftovers).
    Friend Shared Sub Borrar(ParamArray referencias() As String)
        For Each r In referencias
            Entorno.Empresa("delete from transacciones where referencia=@p0", r)
        Next
    End Sub
    ' Each month's balance with the opening balance, on answering Yes. Account
    ' 2.01.07.03.02 gets opening balance 10 and journal vouchers of 5 in January and 2 in
    ' February 2024; the cumulative vertical analysis of March brings the months up to date.
    <Fact>
    Public Sub Movimientos_de_cuentas_por_mes_acumulados()
        Entorno.Menu()
        SaldoInicial("2.01.07.03.02", "10")
        Dim referencias = {Diario(#1/15/2024#, "2.01.07.03.02|APORTE PATRONAL IESS POR PAGAR|5||", "1.01.01.01|CAJA||5|"),
                           Diario(#2/15/2024#, "2.01.07.03.02|APORTE PATRONAL IESS POR PAGAR|2||", "1.01.01.01|CAJA||2|")}
        Try
            Dim av = Abrir(Of FrmContaRepAV)(Entorno.Menu().AnalisisVerticalToolStripMenuItem)
            av.dtfecha.Value = #3/15/2024# : av.chkacumulado.Checked = True : av.ComboBox1.Text = "PASIVO"
            av.Button1.PerformClick()
            av.Close()
            Dim f As FrmCuentasPorMes
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f = Abrir(Of FrmCuentasPorMes)(Entorno.Menu().MovimientosDeCuentasPorMesToolStripMenuItem)
            End Using
            Dim fila = f.Dgv_listado.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "2.01.07.03.02")
            Assert.Equal({"10.00", "15.00", "17.00", "17.00"}, Enumerable.Range(5, 4).Select(Function(c) CStr(fila.Cells(c).Value)))
            f.Close()
        Finally
            SaldoInicial("2.01.07.03.02", "0")
            Borrar(referencias)
        End Try
    End Sub
    ' ---- Vouchers (FrmContaCompr): type, party, entry, bank, cheque, search, reprint, image ----
    Private Const RucProv As String = "0999600002"

    Friend Shared Sub Teclear(c As Control, texto As String)
        For Each t In texto
            c.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(t)})
        Next
    End Sub
    ' FrmListaGrilla (PresentarLista): types the filter (it matches descriptions) and takes the
    ' first row with Enter; closes the list when nothing matched.
    Friend Shared Function Elegir(texto As String) As Action(Of Form)
        Return Sub(p)
                   Dim caja = Dialogos.Controles(p).First(Function(c) c.Name = "text1")
                   caja.Text = texto
                   Manejar(p, "text1_KeyDown", caja, New KeyEventArgs(Keys.Enter))
                   If p.Visible Then p.Close()
               End Sub
    End Function
    Private Shared Function Fila(f As FrmContaCompr, i As Integer) As String
        Return String.Join("|", Enumerable.Range(0, 4).Select(Function(c) f.g.get_TextMatrix(i, c)))
    End Function

    ' Each voucher type shows its own cheque/bank controls and proposes its next number.
    <Fact>
    Public Sub El_tipo_de_comprobante_adapta_la_pantalla_y_el_numero()
        Entorno.Menu()
        ' A journal voucher saved first: its type has a number to follow.
        Borrar(Diario(#1/2/2024#, "5.02.01.10|COMISIONES|3||", "1.01.01.01|CAJA||3|"))
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        Assert.True(f.txtbanco.Visible)
        Assert.Equal("N.Cheque", f.Label13.Text)
        Assert.Equal(CStr(CLng(Entorno.Empresa("select coalesce(max(documento),0)+1 from comprobanteegrc"))), f.lblnumero.Text)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA"
        Assert.False(f.txtcheque.Visible)
        Assert.False(f.chkdebitocreditobanc.Visible)
        Assert.Equal(CStr(CLng(Entorno.Empresa("select coalesce(max(documento),0)+1 from comprobantecajac"))), f.lblnumero.Text)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Assert.False(f.txtbanco.Visible)
        Assert.DoesNotContain("LCOMPRA", f.cmbtipodoc.Items.Cast(Of String)())
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        Assert.False(f.Button9.Visible)
        Assert.Equal("N.Doc", f.Label13.Text)
        Assert.Equal(CStr(CLng(Entorno.Empresa("select max(documento)+1 from comprobantediarioc"))), f.lblnumero.Text)
        f.Close()
    End Sub

    ' F1 in the RUC box lists suppliers for a payment and customers for a receipt.
    <Fact>
    Public Sub F1_elige_el_proveedor_o_el_cliente()
        DatosCliente()
        Entorno.NuevoProveedor(RucProv, "PROVEEDOR CONTA")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        Using d As New Dialogos(Elegir("PROVEEDOR CONTA"))
            Manejar(f, "txtruc_KeyDown", f.txtruc, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal({RucProv, "PROVEEDOR CONTA", "QUITO"}, {f.txtruc.Text, f.txtnombre.Text, f.txtdireccion.Text.Trim()})
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 Dim lista = DirectCast(p, FrmListaGrillaCli)
                                                 lista.text1.Text = "CLIENTE CONTA"
                                                 Manejar(lista, "text1_KeyDown", lista.text1, New KeyEventArgs(Keys.Enter))
                                             End Sub))
            Manejar(f, "txtruc_KeyDown", f.txtruc, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal({Ruc, "CLIENTE CONTA", "CALLE 1"}, {f.txtruc.Text, f.txtnombre.Text, f.txtdireccion.Text})
        Dim guion As New KeyPressEventArgs("-"c)
        Manejar(f, "txtruc_KeyPress", f.txtruc, guion)
        Assert.True(guion.Handled)
        f.Close()
    End Sub
    ' A customer or supplier stored without an address (by another tool: the screens store
    ' «.») is taken all the same.
    <Fact>
    Public Sub Cliente_y_proveedor_sin_direccion()
        Entorno.Menu()
        For Each tabla In {"clientes", "proveedores"}
            Entorno.Empresa("delete from " & tabla & " where ruc='0999600096'")
            Entorno.Empresa("insert into " & tabla & "(ruc,nombre) values('0999600096','SIN DIRECCION 96')")
        Next
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.txtruc.Text = "0999600096"
        f.PresentarDatosCliente()
        Assert.Equal("SIN DIRECCION 96|", f.txtnombre.Text & "|" & f.txtdireccion.Text)
        f.txtnombre.Text = ""
        f.PresentarDatosProveedor()
        Assert.Equal("SIN DIRECCION 96|", f.txtnombre.Text & "|" & f.txtdireccion.Text)
        f.Close()
    End Sub

    ' A button of the voucher screen pressed, and the message it answers with.
    Private Shared Sub Mensaje(boton As Button, texto As String)
        Using d As New Dialogos()
            Manejar(boton.FindForm(), boton.Name & "_Click", boton, EventArgs.Empty)
            Assert.Contains(d.Textos, Function(t) t.Contains(texto))
        End Using
    End Sub

    ' The receipt's entry on screen: cash account debit, customer account credit; without a
    ' customer it is refused.
    <Fact>
    Public Sub Genera_el_asiento_en_pantalla_desde_contado_y_cliente()
        DatosCliente()
        Entorno.CuentasDeVentas()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Mensaje(f.Button9, "Primero ingrese un cliente")
        f.txtruc.Text = Ruc
        f.txtvalorfactura.Text = "30"
        Manejar(f, "txtcontado_DoubleClick", f.txtcontado, EventArgs.Empty)
        Assert.Equal("30", f.txtcontado.Text)
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            Manejar(f, "Button9_Click", f.Button9, EventArgs.Empty)
        End Using
        Assert.Equal(3, f.g.Rows)
        Assert.Equal("1.01.01.01|CAJA|30|", Fila(f, 1))
        Assert.Equal("1.01.02.01|CLIENTES||30", Fila(f, 2))
        Assert.Equal("0.00", f.txtdif.Text)
        ' A payment by cheque needs the bank whose account is credited.
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        f.txtruc.Text = RucProv
        f.txtcheque.Text = "20"
        Mensaje(f.Button9, "Ingrese un banco")
        f.Close()
    End Sub
    ' F1 on an account cell opens the chart picker (typing filters to movement
    ' accounts and their summary parent, which can't be taken); typed amounts total; one line
    ' can't carry debit and credit; F1 on the flow column, F5 loads a template.
    <Fact>
    Public Sub Edita_el_asiento_con_plan_de_cuentas_flujo_y_plantilla()
        DatosCliente()
        Entorno.PlantillaContable("PLANTILLA 96", "PAGO PLANTILLA", "1.01.01.01|CAJA|15|", "1.01.02.01|CLIENTES||15")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        Dim listado As New List(Of String)
        Dim plan = Dialogos.Con(Sub(p)
                                    Dim lista = DirectCast(p, FrmListaGrillaPlanCuentas)
                                    lista.text1.Text = "1.01.02.01"
                                    listado.AddRange(Enumerable.Range(1, lista.g.Rows - 1).Select(Function(i) lista.g.get_TextMatrix(i, 0) & "|" & lista.g.get_TextMatrix(i, 2)))
                                    ' After this answer returns, so that the refusal's MsgBox is answered too.
                                    lista.BeginInvoke(New MethodInvoker(Sub()
                                                                            lista.g.Row = 1
                                                                            Tecla(lista.g, Keys.Enter)
                                                                            lista.g.Row = 2
                                                                            Tecla(lista.g, Keys.Enter)
                                                                        End Sub))
                                End Sub)
        Using d As New Dialogos(plan)
            f.g.Row = 1
            f.g.Col = 0
            Tecla(f.g, Keys.F1)
            Assert.Contains(d.Textos, Function(t) t.Contains("no es de movimiento"))
        End Using
        Assert.Equal({"1.01.02|R", "1.01.02.01|M"}, listado)
        Assert.Equal("1.01.02.01|CLIENTES||", Fila(f, 1))
        Assert.Equal(2, f.g.Col)
        Teclear(f.g, "15")
        Assert.Equal("15", f.txttotaldebe.Text)
        f.g.Col = 3
        Using d As New Dialogos()
            Teclear(f.g, "5")
            Assert.Contains(d.Textos, Function(t) t.Contains("Imposible realizar"))
        End Using
        Assert.Equal("1.01.02.01|CLIENTES|15|", Fila(f, 1))
        f.g.Col = 4
        Using d As New Dialogos(Elegir("PAGOS A PROVEEDORES"))
            Tecla(f.g, Keys.F1)
        End Using
        Assert.Equal("95010201", f.g.get_TextMatrix(1, 4))
        Using d As New Dialogos(Elegir("PAGO PLANTILLA"))
            Tecla(f.g, Keys.F5)
        End Using
        Assert.Equal("PAGO PLANTILLA", f.txtconcepto.Text)
        Assert.Equal({"1.01.01.01|CAJA|15|0", "1.01.02.01|CLIENTES|0|15"}, {Fila(f, 1), Fila(f, 2)})
        Assert.Equal("0.00", f.txtdif.Text)
        f.Close()
    End Sub
    ' A receipt of its own from the customer (10 February 2024, 12 of the invoice paid), saved;
    ' its number.
    Private Shared Function Comprobante96() As String
        Dim f = Cobro(#2/10/2024#, FacturaACredito(), "12", "BUSCAR 96", New List(Of String))
        Dim numero = f.lblnumero.Text
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button1.PerformClick()
        End Using
        f.Close()
        Return numero
    End Function
    Private Shared Function Documentos(g As DataGridView) As String
        Return String.Join(" ", DirectCast(g.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DOCUMENTO")) & "=" & CStr(r("TOTAL"))))
    End Function

    ' With "Débito/Crédito bancario" and "Conciliación" ticked, a bank account of bancos1 is
    ' picked and the deposit is recorded in documentos; the main fields are required.
    <Fact>
    Public Sub Registra_el_documento_bancario_del_comprobante()
        ClientesBancosTests.BancoNuevo("BANCO 96", "BANCO 96", "1.01.01.02", "96001")
        Entorno.Empresa("delete from documentos where documentonumero='96CH1'")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.chkdebitocreditobanc.Checked = True
        f.txtconcepto.Text = "DEPOSITO 96"
        f.txtnumcheque.Text = "96CH1"
        f.txtcheque.Text = "50"
        f.CheckBox1.Checked = True
        Assert.True(f.TabControl1.Visible)
        Mensaje(f.Button17, "Ingrese los valores")
        f.grilla2.Row = Enumerable.Range(1, f.grilla2.Rows - 1).First(Function(i) f.grilla2.get_TextMatrix(i, 0) = "BANCO 96")
        Manejar(f, "grilla2_ClickEvent", f.grilla2, EventArgs.Empty)
        Assert.Equal({"96001", "96CH1", "50"}, {f.txtnumerocuenta1.Text, f.txtDocumentoNumero1.Text, f.txtvalor1.Text})
        f.cmbconcepto1.Text = "Deposito en efectivo"
        Mensaje(f.Button17, "Se ingreso el documento numero: 96CH1")
        Assert.Equal("BANCO 96|CORRIENTE|50|CREDITO|DEPOSITO 96", CStr(Entorno.Empresa("select concat(banco,'|',tipocuenta,'|',valor,'|',debitocredito,'|',referencia) from documentos where documentonumero='96CH1'")))
        Assert.Equal("Registrado en conciliacion", f.lblregistrado.Text)
        f.Close()
    End Sub
    ' The bank account's row takes the cheque typed after the tab was opened.
    <Fact>
    Public Sub La_cuenta_del_banco_toma_el_valor_del_cheque()
        ClientesBancosTests.BancoNuevo("BANCO 96", "BANCO 96", "1.01.01.02", "96001")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.chkdebitocreditobanc.Checked = True
        f.CheckBox1.Checked = True
        f.txtnumcheque.Text = "96CH2"
        f.txtcheque.Text = "60"
        f.grilla2.Row = Enumerable.Range(1, f.grilla2.Rows - 1).First(Function(i) f.grilla2.get_TextMatrix(i, 0) = "BANCO 96")
        Manejar(f, "grilla2_ClickEvent", f.grilla2, EventArgs.Empty)
        Assert.Equal({"96CH2", "60"}, {f.txtDocumentoNumero1.Text, f.txtvalor1.Text})
        f.Close()
    End Sub

    ' A payment voucher's cheque goes to the cheque-issuing screen with the voucher's bank
    ' account; a receipt can't issue one.
    <Fact>
    Public Sub Pasa_el_cheque_del_egreso_a_la_emision_de_cheques()
        Entorno.Menu()
        Entorno.NuevoProveedor(RucProv, "PROVEEDOR CONTA")
        ' The cheque screen finds the voucher's bank in bancos1 by the bank's name, which there is
        ' its code: code and name are the same.
        ClientesBancosTests.BancoNuevo("BANCO 96", "BANCO 96", "1.01.01.02", "96001")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Mensaje(f.Button16, "Seleccione un comprobante de egreso")
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        f.txtconcepto.Text = "PAGO CHEQUE 96"
        f.txtruc.Text = RucProv
        f.txtnombre.Text = "PROVEEDOR CONTA"
        f.txtcheque.Text = "70"
        f.txtnumcheque.Text = "123"
        f.txtbanco.Text = "BANCO 96"
        Manejar(f, "Button16_Click", f.Button16, EventArgs.Empty)
        Dim cheque = GALLELIX.My.MyProject.Forms.FrmCBChequeEmision
        Assert.True(cheque.Visible)
        Assert.Equal({"BANCO 96", "96001"}, {cheque.lblbanco.Text, cheque.lblnumerocuenta.Text})
        Assert.Equal({"PAGO CHEQUE 96", "PROVEEDOR CONTA", "70"}, {cheque.grilla1.get_TextMatrix(1, 0), cheque.grilla1.get_TextMatrix(1, 2), cheque.grilla1.get_TextMatrix(1, 3)})
        cheque.Close()
        f.Close()
    End Sub

    ' The voucher is found by dates, by number, by account and by customer; a double click
    ' shows it for update; the month presets the dates.
    <Fact>
    Public Sub Busca_comprobantes_y_presenta_el_elegido()
        Dim numero = Comprobante96()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.dtdesde.Value = #2/1/2024#
        f.dthasta.Value = #2/29/2024#
        Manejar(f, "Button10_Click", f.Button10, EventArgs.Empty)
        Assert.Contains(numero & "=12", Documentos(f.DataGridView1))
        f.txtdesde.Text = numero
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        Assert.Equal(numero & "=12", Documentos(f.DataGridView2))
        ' By account the total is that account's debit on the voucher.
        f.txtcodigo.Text = "1.01.01.01"
        Manejar(f, "Button13_Click", f.Button13, EventArgs.Empty)
        Assert.Contains(numero & "=12", Documentos(f.DataGridView3))
        f.txtcodigo.Text = "1.01.02.01"
        Manejar(f, "Button13_Click", f.Button13, EventArgs.Empty)
        Assert.Contains(numero & "=0", Documentos(f.DataGridView3))
        f.txtproveedor.Text = Ruc
        Manejar(f, "Button20_Click", f.Button20, EventArgs.Empty)
        Assert.Contains(numero & "=12", Documentos(f.DataGridView4))
        f.DataGridView2.CurrentCell = f.DataGridView2.Rows(0).Cells(0)
        Manejar(f, "DataGridView2_CellDoubleClick", f.DataGridView2, New DataGridViewCellEventArgs(0, 0))
        Assert.Equal({"BUSCAR 96", Ruc, "CLIENTE CONTA", "Actualizar"}, {f.txtconcepto.Text, f.txtruc.Text, f.txtnombre.Text, f.Button1.Text})
        Assert.Equal("1.01.01.01|CAJA|12.00|", Fila(f, 1))
        f.cmbmes.SelectedItem = "FEBRERO"
        Assert.Equal(New Date(Now.Year, 2, 1), f.dtdesde.Value.Date)
        Assert.Equal(New Date(Now.Year, 3, 1).AddDays(-1), f.dthasta.Value.Date)
        f.Close()
    End Sub

    ' Each search tab reprints its selected voucher through PrParametros /REPCOMP.
    <Fact>
    Public Sub Reimprime_el_comprobante_de_cada_busqueda()
        Dim numero = Comprobante96()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.dtdesde.Value = #2/10/2024# : f.dthasta.Value = #2/10/2024#
        Manejar(f, "Button10_Click", f.Button10, EventArgs.Empty)
        f.txtproveedor.Text = Ruc
        Manejar(f, "Button20_Click", f.Button20, EventArgs.Empty)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        Dim desde = Marca()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero).Cells(0)
        Manejar(f, "Button14_Click", f.Button14, EventArgs.Empty)
        Assert.True(EnLog(desde, "/REPCOMP CE " & numero))
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.DataGridView4.CurrentCell = f.DataGridView4.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = numero).Cells(0)
        desde = Marca()
        Manejar(f, "Button18_Click", f.Button18, EventArgs.Empty)
        Assert.True(EnLog(desde, "/REPCOMP CI " & numero))
        Assert.Equal("001", GetSetting("GALLELIX", "EMPRESA", "DIRECTACTUAL"))
        f.Close()
    End Sub

    ' The scanned voucher is attached from a file and shown in the viewer; without one the
    ' viewer refuses; cancelling the network folder and answering Yes clears it.
    <Fact>
    Public Sub Adjunta_y_muestra_la_imagen_del_comprobante()
        Entorno.Menu()
        Dim imagen = Path.Combine(Environment.CurrentDirectory, "comprobante96.jpg")
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(imagen, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        Using d As New Dialogos()
            Manejar(f, "btn_ver_comprobante_Click", f.btn_ver_comprobante, EventArgs.Empty)
            Assert.Contains(d.Textos, Function(t) t.Contains("No hay archivo relacionado"))
        End Using
        Dim archivo = Dialogos.Archivo(imagen)
        Using d As New Dialogos(archivo)
            Manejar(f, "picfoto_Click", f.picfoto, EventArgs.Empty)
        End Using
        Assert.Equal(imagen, f.lbl_archivo_relacionado.Text)
        Manejar(f, "btn_ver_comprobante_Click", f.btn_ver_comprobante, EventArgs.Empty)
        Dim visor = GALLELIX.My.MyProject.Forms.frm_conta_ver_comprobante
        Assert.True(visor.Visible)
        Assert.Same(f.picfoto.Image, visor.picfoto.Image)
        visor.Close()
        Red(f, "/tmp")
        Assert.Equal("/tmp", GetSetting("GALLELIX", "PATHRED", "COMPROBANTES_FISICOS"))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Cancel), Dialogos.Boton(DialogResult.Yes))
            Manejar(f, "btn_configurar_red_Click", f.btn_configurar_red, EventArgs.Empty)
        End Using
        Assert.Equal("", GetSetting("GALLELIX", "PATHRED", "COMPROBANTES_FISICOS"))
        Assert.Equal(Drawing.Color.Gray, f.btn_configurar_red.BackColor)
        f.Close()
    End Sub
    ' A sale's entry off by one cent is squared by moving the cent onto its smallest credit.
    <Fact>
    Public Sub Cuadra_el_centavo_del_asiento_de_venta()
        Entorno.Menu()
        Entorno.Empresa("delete from transacciones where diario=99613")
        ' A sale's entry a cent off, which no screen saves.
        Entorno.Empresa("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado) values('1.01.05.03','ANTICIPO DE IMPUESTO A LA RENTA',99613,1,'VENTA','CV-001-001-0099613','EGR',3,10,'2024-03-05','REGISTRO'),('3.01.01','CAPITAL SUSCRITO',99613,2,'VENTA','CV-001-001-0099613','EGR',3,-6,'2024-03-05','REGISTRO'),('3.01.01','CAPITAL SUSCRITO',99613,3,'IVA','CV-001-001-0099613','EGR',3,-3.99,'2024-03-05','REGISTRO')")
        Dim f = Abrir(Of FrmContaDiarios)(Entorno.Menu().LibroDiarioToolStripMenuItem)
        f.txtdesde.Text = "99613"
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
        Manejar(f, "Button8_Click", f.Button8, EventArgs.Empty)
        Assert.Equal(0.0, CDbl(Entorno.Empresa("select round(sum(valor),2) from transacciones where diario=99613")))
        Assert.Equal(-4.0, CDbl(Entorno.Empresa("select round(valor,2) from transacciones where diario=99613 and orden=3")))
        f.Close()
        Entorno.Empresa("delete from transacciones where diario=99613")
    End Sub

    ' The ledger: the menu offers the accounts' list (declined, it enables the step);
    ' accounts with their year's balance (zero ones dropped on Yes), then each account's movements
    ' and period balance; both lists go to the clipboard.
    <Fact>
    Public Sub Libro_mayor_y_copia_para_excel()
        Dim r = Diarios(#3/5/2024#)
        Dim n = r.Select(AddressOf Numero).ToArray()
        Dim f As FrmContaLibroMayorTotal
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            f = Abrir(Of FrmContaLibroMayorTotal)(Entorno.Menu().LibroMayorToolStripMenuItem)
        End Using
        f.dtdesde.Value = #3/1/2024#
        f.dthasta.Value = #3/31/2024#
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.Yes))
            f.Button3.PerformClick()
        End Using
        Dim cuentas = Enumerable.Range(0, f.g.Rows.Count).Select(Function(i) String.Join("|", Enumerable.Range(0, 5).Select(Function(c) f.g.Rows(i).Cells(c).Value & ""))).ToList()
        Assert.Contains("1.01.05.03|ANTICIPO DE IMPUESTO A LA RENTA|0.00|35.00|2", cuentas)
        Assert.DoesNotContain(cuentas, Function(c) c.StartsWith("2.01.07.04.04|"))
        f.Button5.PerformClick()
        Dim mayor = Enumerable.Range(0, f.g1.Rows.Count).Select(Function(i) String.Join("|", Enumerable.Range(0, 5).Select(Function(c) f.g1.Rows(i).Cells(c).Value & ""))).ToList()
        Dim inicio = mayor.FindIndex(Function(l) l.StartsWith("1.01.05.03|ANTICIPO DE IMPUESTO A LA RENTA Saldo Inicial:0.00"))
        ' (ordered by date only: the two entries of one day come in either order)
        Dim movimientos = {n(0) & "|COBRO   CLIENTE CONTA|" & r(0) & "|CON|25.00", n(1) & "|DIARIO " & #3/5/2024#.ToString("MMMM") & "   |" & r(1) & "|CON|10.00", "|||Saldo Periodo:|35.00"}
        Assert.Equal(movimientos, mayor.Skip(inicio + 1).Take(2).OrderBy(Function(l) Val(l)).Concat(mayor.Skip(inicio + 3).Take(1)))
        Using d As New Dialogos()
            f.Button2.PerformClick()
            Assert.Contains("1.01.05.03" & vbTab & "ANTICIPO DE IMPUESTO A LA RENTA" & vbTab & "0.00" & vbTab & "35.00", Clipboard.GetText())
            f.Button4.PerformClick()
            Assert.Contains(n(0) & vbTab & "COBRO   CLIENTE CONTA" & vbTab & r(0), Clipboard.GetText())
            Assert.Equal(2, d.Textos.Where(Function(t) t.Contains("Copiado a portapapeles")).Count())
        End Using
        f.Close()
    End Sub

    ' The monthly movements go to the clipboard, the type column marked "Clave: ".
    <Fact>
    Public Sub Exporta_los_movimientos_por_mes()
        Entorno.Menu()
        Dim f As FrmCuentasPorMes
        Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
            f = Abrir(Of FrmCuentasPorMes)(Entorno.Menu().MovimientosDeCuentasPorMesToolStripMenuItem)
        End Using
        Using d As New Dialogos()
            f.btn_exportar.PerformClick()
        End Using
        Dim linea = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("2.01.07.03.02" & vbTab))
        Assert.StartsWith("2.01.07.03.02" & vbTab & "APORTE PATRONAL IESS POR PAGAR" & vbTab, linea)
        Assert.Contains("Clave: ", linea)
        f.Close()
    End Sub
    ' A journal voucher of April 2024: 30 and 10 on two movement accounts of one group of the
    ' chart, against cash. Returns its reference.
    Private Shared Function Grupo96(uno As String, dos As String) As String
        Entorno.Menu()
        Return Diario(#4/10/2024#, uno & "||30||", dos & "||10||", "1.01.01.01|CAJA||40|")
    End Function

    ' Vertical analysis: each movement account's share of its group's level-1 total.
    <Fact>
    Public Sub Analisis_vertical_del_grupo_por_mes()
        Dim referencias = {Grupo96("5.01.02.01", "5.02.01.10"), ""}
        Dim f = Abrir(Of FrmContaRepAV)(Entorno.Menu().AnalisisVerticalToolStripMenuItem)
        f.dtfecha.Value = #4/15/2024#
        f.chkacumulado.Checked = False
        f.ComboBox1.Text = "GASTOS"
        Dim desde = Marca()
        f.Button1.PerformClick()
        Assert.True(EnLog(desde, "/REPCONTAAF GASTOS"))
        Assert.Equal("40|", CStr(Entorno.Empresa("select concat(meses,'|',coalesce(porcentaje,'')) from rindices1 where cuenta='5'")))
        Assert.Equal("30|75", CStr(Entorno.Empresa("select concat(meses,'|',porcentaje) from rindices1 where cuenta='5.01.02.01'")))
        Assert.Equal("10|25", CStr(Entorno.Empresa("select concat(meses,'|',porcentaje) from rindices1 where cuenta='5.02.01.10'")))
        ' Cumulative: every month up to April is recomputed from the journal (a March movement
        ' made since counts), plus the opening balance.
        referencias(1) = Diario(#3/10/2024#, "5.02.01.10|COMISIONES|10||", "1.01.01.01|CAJA||10|")
        f.chkacumulado.Checked = True
        f.Button1.PerformClick()
        Assert.Equal("30|60", CStr(Entorno.Empresa("select concat(meses,'|',porcentaje) from rindices1 where cuenta='5.01.02.01'")))
        Assert.Equal("20|40", CStr(Entorno.Empresa("select concat(meses,'|',porcentaje) from rindices1 where cuenta='5.02.01.10'")))
        f.Close()
        Borrar(referencias)
    End Sub

    ' F1 offers the ratios a new company ships; each is computed from its formula over the
    ' chart's summary accounts named in its table, and listed in repindices for the report. A
    ' September voucher: cash 80 and expenses 20 against suppliers 20 and sales 80.
    <Fact>
    Public Sub Indices_financieros_de_la_empresa_nueva()
        Entorno.Menu()
        Dim referencia = Diario(#9/10/2024#, "1.01.01.01||80||", "5.02.01.11||20||", "2.01.03.01|||20|", "4.01.01|||80|")
        Dim f = Abrir(Of FrmContaRepIF)(Entorno.Menu().IndicesFinancierosToolStripMenuItem)
        Using d As New Dialogos(Elegir("RENTABILIDAD SOBRE VENTAS"))
            Manejar(f, "txtif_KeyDown", f.txtif, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal("RENTABILIDAD", f.txtif.Text)
        f.dtfecha.Value = #9/15/2024#
        f.chkacumulado.Checked = False
        Dim desde = Marca()
        f.Button1.PerformClick()
        Assert.True(EnLog(desde, "/REPCONTAIF RENTABILIDAD"))
        Assert.Equal("ENDEUDAMIENTO=0.25,LIQUIDEZ=4,RENTABILIDAD=0.75", CStr(Entorno.Empresa("select group_concat(nombre,'=',total order by nombre) from repindices")))
        ' The same under a comma decimal separator.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            f.Button1.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Assert.Equal("ENDEUDAMIENTO=0.25,LIQUIDEZ=4,RENTABILIDAD=0.75", CStr(Entorno.Empresa("select group_concat(nombre,'=',total order by nombre) from repindices")))
        f.Close()
        Borrar(referencia)
    End Sub

    ' A double click types the new code; "Actualizar Codigos" renames the account in the
    ' chart, the journal and the voucher lines (of a journal voucher saved on it).
    <Fact>
    Public Sub Cambia_el_codigo_de_la_cuenta_en_todas_las_tablas()
        Entorno.Menu()
        Dim referencia = Diario(#5/1/2024#, "4.02.01|SOBRANTE DE INVENTARIO|5||", "1.01.01.01|CAJA||5|")
        Try
            Dim f = Abrir(Of FrmCuentaactualizacodigo)(Entorno.Menu().ToolStripMenuItem41)
            f.g.Row = Enumerable.Range(1, f.g.Rows - 1).First(Function(i) f.g.get_TextMatrix(i, 0) = "4.02.01")
            Using d As New Dialogos(Dialogos.Escribir("4.02.09"))
                Manejar(f, "g_DblClick", f.g, EventArgs.Empty)
            End Using
            Assert.Equal("4.02.09", f.g.get_TextMatrix(f.g.Row, 3))
            ' An earlier row takes the code the later row gives up.
            Dim sobrante = f.g.Row
            f.g.Row = Enumerable.Range(1, f.g.Rows - 1).First(Function(i) f.g.get_TextMatrix(i, 0) = "4.01.05")
            Using d As New Dialogos(Dialogos.Escribir("4.02.01"))
                Manejar(f, "g_DblClick", f.g, EventArgs.Empty)
            End Using
            f.g.Row = sobrante
            Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes))
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Listo"))
            End Using
            Assert.Equal("4.02.09|", f.g.get_TextMatrix(f.g.Row, 0) & "|" & f.g.get_TextMatrix(f.g.Row, 3))
            Assert.Equal("SOBRANTE DE INVENTARIO", CStr(Entorno.Empresa("select group_concat(nombrecuenta) from cuentas where cuenta='4.02.09'")))
            Assert.Equal("TRANSPORTE EN VENTAS", CStr(Entorno.Empresa("select group_concat(nombrecuenta) from cuentas where cuenta='4.02.01'")))
            Assert.Equal("4.02.09", CStr(Entorno.Empresa("select cuenta from transacciones where referencia=@p0 and valor>0", referencia)))
            Assert.Equal("4.02.09", CStr(Entorno.Empresa("select codigo from comprobantediariod where documento=@p0 and debe>0", referencia.Substring(7))))
            f.Close()
        Finally
            Entorno.Empresa("update cuentas set cuenta='4.02.01' where nombrecuenta='SOBRANTE DE INVENTARIO'")
            Entorno.Empresa("update cuentas set cuenta='4.01.05' where nombrecuenta='TRANSPORTE EN VENTAS'")
            Borrar(referencia)
        End Try
    End Sub
    Private Shared Function Renglones(g As AxMSFlexGridLib.AxMSFlexGrid, desde As Integer, hasta As Integer) As List(Of String)
        Return Enumerable.Range(1, g.Rows - 1).Select(Function(i) String.Join("|", Enumerable.Range(desde, hasta - desde + 1).Select(Function(c) g.get_TextMatrix(i, c)))).ToList()
    End Function

    ' An analysis screen's button pressed, and the message it ends with.
    Private Shared Sub Analizar(boton As Button, mensaje As String)
        Using d As New Dialogos()
            boton.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains(mensaje))
        End Using
    End Sub

    ' The analysis (no caller: opened directly) lists postings to a missing account, a
    ' date outside its period, a movement account under a movement account (summary account
    ' 1.01.04 made a movement one in Registrar nueva cuenta for the run), and the unbalanced
    ' entry with its amount. The movement account next to it whose summary account was deleted
    ' (1.01.04.00.01) has its summary reported missing, not badly defined.
    <Fact>
    Public Sub Analiza_niveles_de_cuentas_y_asientos_descuadrados()
        Entorno.Menu()
        Try
            CuentaNueva("1.01.04.00", "OTROS ANTICIPOS", "R", "ACTIVO")
            CuentaNueva("1.01.04.00.01", "ANTICIPOS VARIOS", "M", "ACTIVO")
            CuentaEliminada("1.01.04.00")
            CuentaNueva("1.01.04", "PAGOS ANTICIPADOS", "M", "ACTIVO")
            ' Broken postings no screen writes: a missing account, a period that is not the date's month.
            Entorno.Empresa("delete from transacciones where diario=99617")
            Entorno.Empresa("insert into transacciones(cuenta,nombrecuenta,diario,orden,referencia,periodo,valor,fechareferencia) values('1.01.04.01','ANTICIPOS A PROVEEDORES',99617,1,'CMP.DI.99617',5,5,'2024-05-02'),('9.6.49','SIN CUENTA',99617,2,'CMP.DI.99617',7,2,'2024-05-02')")
            Dim f As New aaFrmAnalizarcuentas
            f.Show()
            Analizar(f.Button1, "registros descuadrados")
            Dim filas = Renglones(f.grilla, 0, 2)
            Assert.Contains("9.6.49|fecha no coincid con periodo|99617", filas)
            Assert.Contains("9.6.49|no existe|99617", filas)
            Assert.Contains("1.01.04|CUENTA 1.01.04 DEBE SER DE RESUMEN O TITULAR|", filas)
            Assert.Contains("1.01.04.00|FALTA CUENTA|", filas)
            Assert.DoesNotContain("1.01.04.00|CUENTA 1.01.04.00 DEBE SER DE RESUMEN O TITULAR|", filas)
            Assert.Contains(Renglones(f.grilla, 1, 5), Function(l) l.StartsWith("DESCUADRADO|99617 ") AndAlso l.EndsWith("|CMP.DI.99617|" & #5/2/2024# & "|7"))
            f.Close()
        Finally
            CuentaNueva("1.01.04", "PAGOS ANTICIPADOS", "R", "ACTIVO")
            Entorno.Empresa("delete from cuentas where cuenta like '1.01.04.00%'")
            Entorno.Empresa("delete from transacciones where diario=99617")
        End Try
    End Sub

    ' Supplier credits and payments against the accounting (no caller): a credit purchase
    ' posted with its amount is not listed, one without posting and a debit note without posting
    ' are; a payment voucher paid in full and posted to the account is not.
    <Fact>
    Public Sub Compara_credito_de_proveedores_con_la_contabilidad()
        Dim compra = ComprasTests.CompraGuardada("96801", #6/1/2024#, 30)
        ComprasTests.Pagar(compra, #6/2/2024#)
        Dim pago = CLng(Entorno.Empresa("select max(documento) from comprobanteegrc"))
        Dim credito = CDbl(Entorno.Empresa("select credito from ingresocab where refingreso=@p0", CStr(compra)))
        ' Documents without their postings, which no screen leaves so.
        Entorno.Empresa("delete from ingresocab where refingreso='96802'")
        Entorno.Empresa("insert into ingresocab(refingreso,fecha,credito,estado) values('96802','2024-06-01',15,'REGISTRO')")
        Entorno.Empresa("delete from notadebitocab where refingreso='96803'")
        Entorno.Empresa("insert into notadebitocab(refingreso,fecha,credito,estado,nfactura) values('96803','2024-06-01',8,'REGISTRO','96')")
        Dim f As New FrmComparaCreditoProvvsConta
        f.Show()
        f.txtcuenta.Text = "2.01.03.01"
        Analizar(f.Button1, "listo")
        Dim filas = Renglones(f.grilla, 1, 8)
        Assert.Contains("96802|15||no existe|||15|", filas)
        Assert.Contains("96803|8||no existe||96||8", filas)
        Assert.Equal(Enumerable.Range(1, f.grilla.Rows - 2).Sum(Function(i) Val(f.grilla.get_TextMatrix(i, 8))), Val(f.grilla.get_TextMatrix(f.grilla.Rows - 1, 8)))
        Assert.DoesNotContain(filas, Function(l) l.StartsWith(compra & "|" & credito & "|") OrElse l.StartsWith(pago & "|" & credito & "|"))
        f.Close()
        Entorno.Empresa("delete from ingresocab where refingreso='96802'")
        Entorno.Empresa("delete from notadebitocab where refingreso='96803'")
    End Sub

    ' Customer credits and receipts against the accounting (no caller): a sale posted with
    ' another amount shows both; a receipt voucher paid only in part and without a line in the
    ' account is listed twice.
    <Fact>
    Public Sub Compara_credito_de_clientes_con_la_contabilidad()
        Entorno.Menu()
        ' Documents and postings that disagree, which no screen leaves so.
        Entorno.Empresa("delete from egresocab where refegreso='001-001-0096701'")
        Entorno.Empresa("insert into egresocab(refegreso,fecha,credito,estado) values('001-001-0096701','2024-06-01',50,'REGISTRO')")
        Entorno.Empresa("delete from transacciones where diario=99619")
        Entorno.Empresa("insert into transacciones(cuenta,diario,orden,referencia,valor,fechareferencia) values('1.01.02.01',99619,1,'CV-001-001-0096701',45,'2024-06-01')")
        Entorno.Empresa("delete from comprobanteingc where documento=99664")
        Entorno.Empresa("insert into comprobanteingc(documento,fecha,valor,estadocompr) values(99664,'2024-06-02',30,'REGISTRO')")
        Entorno.Empresa("delete from clientecuenta where comprobante='C.ING. 99664'")
        Entorno.Empresa("insert into clientecuenta(descripcion,comprobante,paga,fecha) values('ABONO','C.ING. 99664',25,'2024-06-02')")
        Entorno.Empresa("delete from notacreditocab where refegreso='001-001-0096702'")
        Entorno.Empresa("insert into notacreditocab(refegreso,fecha,credito,estado,nfactura) values('001-001-0096702','2024-06-01',6,'REGISTRO','96')")
        Dim f As New FrmComparaCreditoProvvsConta
        f.Show()
        f.txtcuenta.Text = "1.01.02.01"
        Using d As New Dialogos()
            f.Button2.PerformClick()
        End Using
        Dim filas = Renglones(f.grilla, 1, 4)
        Assert.Contains("001-001-0096701|50||45", filas)
        Assert.Contains("99664|25|30|", filas)
        Assert.Contains("99664|30||NO EXISTE", filas)
        Assert.Equal(Enumerable.Range(1, f.grilla.Rows - 2).Sum(Function(i) Val(f.grilla.get_TextMatrix(i, 8))), Val(f.grilla.get_TextMatrix(f.grilla.Rows - 1, 8)))
        f.Close()
        Entorno.Empresa("delete from egresocab where refegreso='001-001-0096701'")
        Entorno.Empresa("delete from transacciones where diario=99619")
        Entorno.Empresa("delete from comprobanteingc where documento=99664")
        Entorno.Empresa("delete from clientecuenta where comprobante='C.ING. 99664'")
        Entorno.Empresa("delete from notacreditocab where refegreso='001-001-0096702'")
    End Sub

    ' Contabilidad › Registrar nueva cuenta: the account typed is saved with Guardar.
    Friend Shared Sub CuentaNueva(cuenta As String, nombre As String, tipo As String, tipocuenta As String)
        Dim f = Abrir(Of FrmCuentaNuevo)(Entorno.Menu().RegistrarNuevaCuentaToolStripMenuItem)
        f.txtcuenta.Text = cuenta
        Tecla(f.txtcuenta, Keys.Enter)
        f.txtnombre.Text = nombre
        f.cmbtipo.Text = tipo
        f.cmbtipocuenta.Text = tipocuenta
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Cuenta guardada " & cuenta))
        End Using
        f.Close()
    End Sub

    ' Contabilidad › Registrar nueva cuenta: the account typed is deleted with Eliminar.
    Private Shared Sub CuentaEliminada(cuenta As String)
        Dim f = Abrir(Of FrmCuentaNuevo)(Entorno.Menu().RegistrarNuevaCuentaToolStripMenuItem)
        f.txtcuenta.Text = cuenta
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f.Button3.PerformClick()
        End Using
        f.Close()
    End Sub

    ' A movement account whose summary account is missing is refused; one made under
    ' a summary account of the shipped chart is found by the global search (pasted code + Enter
    ' shows it), picked with F1 in a voucher's line, and Modificar cuenta changes its name and
    ' opening balance.
    <Fact>
    Public Sub Cuenta_nueva_se_elige_con_F1_en_el_comprobante()
        Dim m = Entorno.Menu()
        Entorno.Empresa("delete from cuentas where cuenta='1.01.01.97'")
        Dim f = Abrir(Of FrmCuentaNuevo)(m.RegistrarNuevaCuentaToolStripMenuItem)
        f.txtcuenta.Text = "1.01.97.01" : f.txtnombre.Text = "CAJA NOVENTA Y SIETE" : f.cmbtipo.Text = "M" : f.cmbtipocuenta.Text = "ACTIVO"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("No existe la cuenta de resumen 1.01.97"))
        End Using
        f.Close()
        CuentaNueva("1.01.01.97", "CAJA NOVENTA Y SIETE", "M", "ACTIVO")
        Assert.Equal("M|ACTIVO|4", CStr(Entorno.Empresa("select concat(tipo,'|',tipocuenta,'|',nivel) from cuentas where cuenta='1.01.01.97'")))

        m.TextBox1.Text = "CAJA NOVENTA Y SIETE"
        Manejar(m, "TextBox1_KeyDown", m.TextBox1, New KeyEventArgs(Keys.Enter))
        Dim b = GALLELIX.My.MyProject.Forms.FrmBusquedaGlobal
        b.grilla.Row = 1
        Using d As New Dialogos()
            Manejar(b, "grilla_DblClick", b.grilla, EventArgs.Empty)
        End Using
        Dim c = GALLELIX.My.MyProject.Forms.FrmCuentaNuevo
        Assert.True(c.Visible)
        c.txtcuenta.Text = Clipboard.GetText()
        Tecla(c.txtcuenta, Keys.Enter)
        Assert.Equal({"CAJA NOVENTA Y SIETE", "M", "Actualizar"}, {c.txtnombre.Text, c.cmbtipo.Text, c.Button1.Text})
        c.Close()

        Dim v = Abrir(Of FrmContaCompr)(m.ToolStripMenuItem1)
        Dim plan = Dialogos.Con(Sub(p)
                                    Dim lista = DirectCast(p, FrmListaGrillaPlanCuentas)
                                    lista.text1.Text = "NOVENTA Y SIETE"
                                    lista.g.Row = Enumerable.Range(1, lista.g.Rows - 1).First(Function(i) lista.g.get_TextMatrix(i, 0) = "1.01.01.97")
                                    Tecla(lista.g, Keys.Enter)
                                End Sub)
        Using d As New Dialogos(plan)
            v.g.Row = 1
            v.g.Col = 0
            Tecla(v.g, Keys.F1)
        End Using
        Assert.Equal("1.01.01.97|CAJA NOVENTA Y SIETE||", Fila(v, 1))
        v.Close()

        Dim s = ModificarCuenta()
        Using d As New Dialogos(Elegir("CAJA NOVENTA Y SIETE"))
            Tecla(s.txtcuenta, Keys.F1)
        End Using
        Assert.Equal("CAJA NOVENTA Y SIETE", s.txtnombre.Text)
        s.txtnombre.Text = "CAJA CHICA 97"
        s.txtsaldoinicial.Text = "150.5"
        Using d As New Dialogos()
            s.Button1.PerformClick()
        End Using
        Assert.Equal("CAJA CHICA 97|150.5", CStr(Entorno.Empresa("select concat(nombrecuenta,'|',saldoinicial) from cuentas where cuenta='1.01.01.97'")))
        s.Close()
    End Sub

    ' The vouchers' image folder (Red), chosen in its folder dialog.
    Private Sub Red(f As FrmContaCompr, carpeta As String)
        f.dir_comprobantes.SelectedPath = carpeta
        Using d As New Dialogos(Dialogos.Con(Sub(p) Dialogos.Controles(p).OfType(Of Button)().First(Function(c) c.Text = "OK").PerformClick()))
            Manejar(f, "btn_configurar_red_Click", f.btn_configurar_red, EventArgs.Empty)
        End Using
    End Sub

    ' With the vouchers' image folder chosen (Red), a voucher saved with an image
    ' keeps it there under its type and number, and shows it again when it is opened.
    <Fact>
    Public Sub Comprobante_guardado_con_imagen_la_muestra_al_abrirlo()
        DatosCliente()
        Dim carpeta = Path.Combine(Environment.CurrentDirectory, "comprobantes18")
        Directory.CreateDirectory(carpeta)
        Dim imagen = Path.Combine(Environment.CurrentDirectory, "comprobante18.jpg")
        Using bmp As New Drawing.Bitmap(6, 6)
            bmp.Save(imagen, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        Red(f, carpeta)
        Assert.Equal(carpeta, GetSetting("GALLELIX", "PATHRED", "COMPROBANTES_FISICOS"))
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        f.txtconcepto.Text = "DIARIO CON IMAGEN"
        Asiento(f, "1.01.01.01|CAJA|12||", "1.01.02.01|CLIENTES||12|")
        Using d As New Dialogos(Dialogos.Archivo(imagen))
            Manejar(f, "picfoto_Click", f.picfoto, EventArgs.Empty)
        End Using
        Dim numero = CLng(f.lblnumero.Text)
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado CMP.DI." & numero))
        End Using
        Dim guardada = Path.Combine(carpeta, "CMP.DI." & numero & ".jpg")
        Assert.True(File.Exists(guardada))
        Assert.Equal("vacio", f.lbl_archivo_relacionado.Text)
        f.txtdesde.Text = CStr(numero)
        Manejar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        f.DataGridView2.CurrentCell = f.DataGridView2.Rows(0).Cells(0)
        Manejar(f, "DataGridView2_CellDoubleClick", f.DataGridView2, New DataGridViewCellEventArgs(0, 0))
        Assert.Equal("DIARIO CON IMAGEN", f.txtconcepto.Text)
        Assert.Equal(guardada, f.lbl_archivo_relacionado.Text)
        Assert.Equal(New Drawing.Size(6, 6), f.picfoto.Image.Size)
        Manejar(f, "btn_ver_comprobante_Click", f.btn_ver_comprobante, EventArgs.Empty)
        Dim visor = GALLELIX.My.MyProject.Forms.frm_conta_ver_comprobante
        Assert.Same(f.picfoto.Image, visor.picfoto.Image)
        visor.Close()
        f.Close()
    End Sub
End Class
