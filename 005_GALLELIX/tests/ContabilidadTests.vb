Imports System.Reflection
Imports GALLELIX

' Contabilidad and SRI jobs, from the menu of a real login (Entorno.Menu). Rows of their own:
' accounts 9.6.*, customer/supplier RUC 0999600001.
Public Class ContabilidadTests
    Private Const Ruc As String = "0999600001"

    ' Runs a form's private handler or routine as its event would.
    Private Shared Function Llamar(objeto As Object, nombre As String, ParamArray argumentos() As Object) As Object
        Return objeto.GetType().GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase).Invoke(objeto, argumentos)
    End Function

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

    ' Customer with its receivable account and one open invoice of 100.
    Private Shared Sub DatosCliente()
        Entorno.Menu()
        Entorno.Empresa("delete from cuentas where cuenta like '9.6.%'")
        Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo,tipocuenta,nivel) values('9.6.01','CAJA PRUEBA','M','ACTIVO',3),('9.6.02','CLIENTES PRUEBA','M','ACTIVO',3)")
        Entorno.Empresa("delete from clientes where ruc=@p0", Ruc)
        Entorno.Empresa("insert into clientes(ruc,nombre,direccion,clientecuenta) values(@p0,'CLIENTE CONTA','CALLE 1','9.6.02')", Ruc)
        Entorno.Empresa("delete from clientecuenta where cliente=@p0", Ruc)
        Entorno.Empresa("insert into clientecuenta(cliente,fecha,factura,tipopago,descripcion,documento,debe,paga,saldo) values(@p0,'2024-01-10','001-001-0096001','CREDITO','FACTURA','001-001-0096001',100,0,100)", Ruc)
    End Sub

    Private Shared Sub Asiento(f As FrmContaCompr, ParamArray lineas() As String)
        f.g.Rows = lineas.Length + 1
        For i = 0 To lineas.Length - 1
            Dim c = lineas(i).Split("|"c)
            For j = 0 To c.Length - 1
                f.g.set_TextMatrix(i + 1, j, c(j))
            Next
        Next
    End Sub

    ' J200 + J203: F1 in Facturas lists the open invoice; 40 of it is paid from a receipt
    ' voucher; saving writes header, lines, journal entry, cash record and the ABONO row, and the
    ' invoice is then listed with 60 left.
    <Fact>
    Public Sub J200_J203_comprobante_de_ingreso_abona_la_factura_del_cliente()
        DatosCliente()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.dtfecha.Value = #2/1/2024#
        f.txtruc.Text = Ruc
        f.PresentarDatosCliente()
        f.txtconcepto.Text = "ABONO PRUEBA"
        Dim listados As New List(Of String)
        Dim elegir = Dialogos.Con(Sub(p)
                                      Dim pantalla = DirectCast(p, FrmPantallaCuentaCli)
                                      listados.Add(pantalla.grilla.get_TextMatrix(1, 1) & "=" & pantalla.grilla.get_TextMatrix(1, 3))
                                      pantalla.grilla.Row = 1
                                      For Each tecla In "40"
                                          pantalla.grilla.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pantalla.grilla, {New KeyPressEventArgs(tecla)})
                                      Next
                                      pantalla.grilla.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pantalla.grilla, {EventArgs.Empty})
                                      p.DialogResult = DialogResult.Cancel
                                  End Sub)
        Using d As New Dialogos(elegir)
            Llamar(f, "txtfacturas_KeyDown", f.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal({"001-001-0096001=100"}, listados)
        Assert.Equal("40", f.GrillaCliProv.get_TextMatrix(1, 2))
        Assert.Equal("40.00", f.txtvalorfactura.Text)
        Asiento(f, "9.6.01|CAJA PRUEBA|40||", "9.6.02|CLIENTES PRUEBA||40|")
        f.txtcontado.Text = "40"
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
                                                 listados.Add(DirectCast(p, FrmPantallaCuentaCli).grilla.get_TextMatrix(1, 3))
                                                 p.DialogResult = DialogResult.Cancel
                                             End Sub))
            Llamar(f, "txtfacturas_KeyDown", f.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal("60", listados.Last())
        f.Close()
    End Sub
    ' Two balanced entries of their own: a receipt voucher's (CMP.IN.) and a sale's (CV-).
    Private Shared Sub Diarios(fecha As Date)
        Entorno.Menu()
        Entorno.Empresa("delete from transacciones where diario in (99611,99612)")
        Entorno.Empresa("delete from cuentas where cuenta like '9.6.1%'")
        Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo,tipocuenta,nivel,saldoinicial) values('9.6.11','BANCO DIARIO','M','ACTIVO',3,0),('9.6.12','INGRESO DIARIO','M','ACTIVO',3,0)")
        Dim insertar = "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado) values"
        Entorno.Empresa(insertar & "('9.6.11','BANCO DIARIO',99611,1,'COBRO','CMP.IN.99611','CON',@p1,25,@p0,'REGISTRO'),('9.6.12','INGRESO DIARIO',99611,2,'COBRO','CMP.IN.99611','CON',@p1,-25,@p0,'REGISTRO')", fecha, fecha.Month)
        Entorno.Empresa(insertar & "('9.6.11','BANCO DIARIO',99612,1,'VENTA','CV-001-001-0099612','EGR',@p1,10,@p0,'REGISTRO'),('9.6.12','INGRESO DIARIO',99612,2,'VENTA','CV-001-001-0099612','EGR',@p1,-10,@p0,'REGISTRO')", fecha, fecha.Month)
    End Sub

    Private Shared Function Listados(g As DataGridView) As String
        Return String.Join(" ", g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Cells(0).Value IsNot Nothing).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CDbl(r.Cells(4).Value)))
    End Function

    ' J211-J217: the journal by dates and origin type, by number and by account, and its reports.
    <Fact>
    Public Sub J211_J217_libro_diario_filtra_y_manda_sus_reportes()
        Diarios(#3/5/2024#)
        Dim f = Abrir(Of FrmContaDiarios)(Entorno.Menu().LibroDiarioToolStripMenuItem)
        f.dtdesde.Value = #3/1/2024#
        f.dthasta.Value = #3/31/2024#
        f.cmbtipodoc.Text = "COMPROBANTE INGRESO"
        f.Button4.PerformClick()
        Assert.Contains("99611=25", Listados(f.DataGridView1))
        Assert.DoesNotContain("99612=", Listados(f.DataGridView1))
        f.cmbtipodoc.Text = "TODOS"
        f.Button4.PerformClick()
        Assert.Contains("99612=10", Listados(f.DataGridView1))
        f.txtdesde.Text = "99612"
        Llamar(f, "Button12_Click", f.Button12, EventArgs.Empty)
        Assert.Equal("99612=10", Listados(f.DataGridView1))
        f.txtcodigo.Text = "9.6.12"
        Llamar(f, "Button13_Click", f.Button13, EventArgs.Empty)
        Assert.Equal("99612=10 99611=25", Listados(f.DataGridView1))

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
        Dim desde = Marca()
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        f.CheckBox1.Checked = False
        f.Button5.PerformClick()
        f.CheckBox1.Checked = True
        f.Button5.PerformClick()
        f.Button6.PerformClick()
        For Each orden In {"/REPDIARIOUNO 99611", "/REPDIARIOMES 2024 03", "/REPDIARIOPER 03/01/2024 03/31/2024", "/REPDIARIOEFE", "/REPNOTASAC"}
            Assert.True(EnLog(desde, orden), orden)
        Next
        Assert.Equal("2024-03-31", CDate(GetSetting("GALLELIX", "DIARIOS", "FECHAHASTA")).ToString("yyyy-MM-dd"))
        f.Close()
    End Sub

    ' J221-J224: one account's debits and credits of the year, all accounts' balances, and their
    ' reports.
    <Fact>
    Public Sub J221_J224_saldos_de_cuentas()
        Diarios(Now.Date)
        Dim f = Abrir(Of FrmContaRepSaldos)(Entorno.Menu().SaldosDeCuentasToolStripMenuItem)
        f.txtcuenta.Text = "9.6.11"
        f.Button3.PerformClick()
        Assert.Equal("35.00", f.txtdebe.Text)
        Assert.Equal("35.00", DirectCast(f.Controls.Find("textD" & Now.Month, True)(0), TextBox).Text)
        f.txtcuenta.Text = "9.6.12"
        f.Button3.PerformClick()
        Assert.Equal("0.00", f.txtdebe.Text)
        Assert.Equal("35.00", f.txthaber.Text)
        Llamar(f, "Button5_Click", f.Button5, EventArgs.Empty)
        Assert.Equal(-35.0, CDbl(Entorno.Empresa("select saldoactual from saldoscuentasgeneral where cuenta='9.6.12'")))
        Dim desde = Marca()
        f.Button1.PerformClick()
        Llamar(f, "Button4_Click", f.Button4, EventArgs.Empty)
        Assert.True(EnLog(desde, "/REPSALDOSCUENTA 9.6.12"))
        Assert.True(EnLog(desde, "/REPSALDOSCUENTG"))
        f.Close()
    End Sub
    ' The save's rules: an unbalanced entry, and a new receipt that pays no document, are refused.
    <Fact>
    Public Sub J200_rechaza_asiento_descuadrado_y_comprobante_que_no_abona()
        DatosCliente()
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem33)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        f.txtruc.Text = Ruc
        f.txtconcepto.Text = "SIN ABONO"
        Dim numero = CLng(f.lblnumero.Text)
        Using d As New Dialogos()
            Asiento(f, "9.6.01|CAJA PRUEBA|40||", "9.6.02|CLIENTES PRUEBA||30|")
            f.Button1.PerformClick()
            Asiento(f, "9.6.01|CAJA PRUEBA|40||", "9.6.02|CLIENTES PRUEBA||40|")
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("descuadrado"))
            Assert.Contains(d.Textos, Function(t) t.Contains("No se cancelara ninguna"))
        End Using
        Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from comprobanteingc where documento=@p0", numero)))
        f.Close()
    End Sub

    ' J227: the cash-flow type catalogue; J253: the SRI filing calendar opens in the menu.
    <Fact>
    Public Sub J227_J253_catalogo_de_flujo_y_calendario_sri()
        Entorno.Menu()
        Entorno.Empresa("delete from tipoflujo where cuenta='Z96'")
        Entorno.Empresa("insert into tipoflujo(cuenta,descripcion,tipoie) values('Z96','FLUJO PRUEBA','I')")
        Dim f = Abrir(Of FrmContaTipoFlujo)(Entorno.Menu().ToolStripMenuItem24)
        Dim filas = Enumerable.Range(1, f.grilla.Rows - 1).Select(Function(i) f.grilla.get_TextMatrix(i, 0) & "|" & f.grilla.get_TextMatrix(i, 1) & "|" & f.grilla.get_TextMatrix(i, 2))
        Assert.Contains("Z96|FLUJO PRUEBA|I", filas)
        f.Close()
        Dim c = Abrir(Of FrmSRIFechasdeclaracion)(Entorno.Menu().FechasDeDeclaracionToolStripMenuItem)
        Assert.True(c.Visible)
        Assert.Same(Entorno.Menu(), c.MdiParent)
        c.Close()
    End Sub
    ' J229: each month's balance with the opening balance, on answering Yes.
    <Fact>
    Public Sub J229_movimientos_de_cuentas_por_mes_acumulados()
        Entorno.Menu()
        Entorno.Empresa("delete from cuentas where cuenta='9.6.21'")
        Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo,tipocuenta,nivel,saldoinicial,enero,febrero,marzo,abril,mayo,junio,julio,agosto,septiembre,octubre,noviembre,diciembre) values('9.6.21','MES PRUEBA','M','ACTIVO',3,10,5,2,0,0,0,0,0,0,0,0,0,0)")
        Dim f As FrmCuentasPorMes
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            f = Abrir(Of FrmCuentasPorMes)(Entorno.Menu().MovimientosDeCuentasPorMesToolStripMenuItem)
        End Using
        Dim fila = f.Dgv_listado.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "9.6.21")
        Assert.Equal({"10.00", "15.00", "17.00", "17.00"}, Enumerable.Range(5, 4).Select(Function(c) CStr(fila.Cells(c).Value)))
        f.Close()
    End Sub
    ' ---- Vouchers (FrmContaCompr): type, party, entry, bank, cheque, search, reprint, image ----
    Private Const RucProv As String = "0999600002"

    ' Keys reach the grid stand-in as they would from the keyboard.
    Private Shared Sub Pulsar(c As Control, tecla As Keys)
        c.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(tecla)})
    End Sub
    Private Shared Sub Teclear(c As Control, texto As String)
        For Each t In texto
            c.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(t)})
        Next
    End Sub
    ' FrmListaGrilla (PresentarLista): types the filter and takes the first row with Enter.
    Private Shared Function Elegir(texto As String) As Action(Of Form)
        Return Sub(p)
                   Dim caja = Dialogos.Controles(p).First(Function(c) c.Name = "text1")
                   caja.Text = texto
                   Llamar(p, "text1_KeyDown", caja, New KeyEventArgs(Keys.Enter))
               End Sub
    End Function
    Private Shared Function Fila(f As FrmContaCompr, i As Integer) As String
        Return String.Join("|", Enumerable.Range(0, 4).Select(Function(c) f.g.get_TextMatrix(i, c)))
    End Function
    Private Shared Sub Proveedor()
        Entorno.Empresa("delete from proveedores where ruc=@p0", RucProv)
        Entorno.Empresa("insert into proveedores(ruc,nombre,direccion,proveedorcuenta) values(@p0,'PROVEEDOR CONTA','AV 2','9.6.02')", RucProv)
    End Sub

    ' J201: each voucher type shows its own cheque/bank controls and proposes its next number.
    <Fact>
    Public Sub J201_el_tipo_de_comprobante_adapta_la_pantalla_y_el_numero()
        Entorno.Menu()
        Entorno.Empresa("delete from comprobantecajac where documento in (9,10)")
        Entorno.Empresa("insert into comprobantecajac(documento,fecha,concepto,estadocompr) values(9,'2024-01-01','NUEVE','REGISTRO'),(10,'2024-01-01','DIEZ','REGISTRO')")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        Assert.True(f.txtbanco.Visible)
        Assert.Equal("N.Cheque", f.Label13.Text)
        Assert.Equal(CStr(CLng(Entorno.Empresa("select coalesce(max(documento),0)+1 from comprobanteegrc"))), f.lblnumero.Text)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA"
        Assert.False(f.txtcheque.Visible)
        Assert.False(f.chkdebitocreditobanc.Visible)
        Assert.Equal(CStr(CLng(Entorno.Empresa("select max(documento)+1 from comprobantecajac"))), f.lblnumero.Text)
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Assert.False(f.txtbanco.Visible)
        Assert.DoesNotContain("LCOMPRA", f.cmbtipodoc.Items.Cast(Of String)())
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        Assert.False(f.Button9.Visible)
        Assert.Equal("N.Doc", f.Label13.Text)
        Entorno.Empresa("delete from comprobantecajac where documento in (9,10)")
        f.Close()
    End Sub

    ' J202: F1 in the RUC box lists suppliers for a payment and customers for a receipt.
    <Fact>
    Public Sub J202_F1_elige_el_proveedor_o_el_cliente()
        DatosCliente()
        Proveedor()
        Entorno.Empresa("update clientes set razon='RAZON CONTA' where ruc=@p0", Ruc)
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE EGRESO"
        Using d As New Dialogos(Elegir("PROVEEDOR CONTA"))
            Llamar(f, "txtruc_KeyDown", f.txtruc, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal({RucProv, "PROVEEDOR CONTA", "AV 2"}, {f.txtruc.Text, f.txtnombre.Text, f.txtdireccion.Text})
        f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 Dim lista = DirectCast(p, FrmListaGrillaCli)
                                                 lista.text1.Text = "CLIENTE CONTA"
                                                 Llamar(lista, "text1_KeyDown", lista.text1, New KeyEventArgs(Keys.Enter))
                                             End Sub))
            Llamar(f, "txtruc_KeyDown", f.txtruc, New KeyEventArgs(Keys.F1))
        End Using
        Assert.Equal({Ruc, "CLIENTE CONTA", "CALLE 1"}, {f.txtruc.Text, f.txtnombre.Text, f.txtdireccion.Text})
        Dim guion As New KeyPressEventArgs("-"c)
        Llamar(f, "txtruc_KeyPress", f.txtruc, guion)
        Assert.True(guion.Handled)
        f.Close()
    End Sub

    ' J204: the receipt's entry on screen: cash account debit, customer account credit; without a
    ' customer it is refused.
    <Fact>
    Public Sub J204_genera_el_asiento_en_pantalla_desde_contado_y_cliente()
        DatosCliente()
        Dim anterior = GetSetting("GALLELIX", "DATOSBASICOS", "FCAJACUENTA", "")
        SaveSetting("GALLELIX", "DATOSBASICOS", "FCAJACUENTA", "9.6.01")
        Try
            Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
            f.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
            Using d As New Dialogos()
                Llamar(f, "Button9_Click", f.Button9, EventArgs.Empty)
                Assert.Contains(d.Textos, Function(t) t.Contains("Primero ingrese un cliente"))
            End Using
            f.txtruc.Text = Ruc
            f.txtvalorfactura.Text = "30"
            Llamar(f, "txtcontado_DoubleClick", f.txtcontado, EventArgs.Empty)
            Assert.Equal("30", f.txtcontado.Text)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                Llamar(f, "Button9_Click", f.Button9, EventArgs.Empty)
            End Using
            Assert.Equal(3, f.g.Rows)
            Assert.Equal("9.6.01|CAJA PRUEBA|30|", Fila(f, 1))
            Assert.Equal("9.6.02|CLIENTES PRUEBA||30", Fila(f, 2))
            Assert.Equal("0.00", f.txtdif.Text)
            f.Close()
        Finally
            SaveSetting("GALLELIX", "DATOSBASICOS", "FCAJACUENTA", anterior)
        End Try
    End Sub

    ' J205 + J231: F1 on an account cell opens the chart picker (typing filters to movement
    ' accounts and their summary parent, which can't be taken); typed amounts total; one line
    ' can't carry debit and credit; F1 on the flow column, F5 loads a template.
    <Fact>
    Public Sub J205_J231_edita_el_asiento_con_plan_de_cuentas_flujo_y_plantilla()
        DatosCliente()
        Entorno.Empresa("delete from cuentas where cuenta='9.6'")
        Entorno.Empresa("insert into cuentas(cuenta,nombrecuenta,tipo,tipocuenta,nivel) values('9.6','GRUPO PRUEBA','R','ACTIVO',2)")
        Entorno.Empresa("delete from plantilla where nombre='PLANTILLA 96'")
        Entorno.Empresa("insert into plantilla(nombre,concepto,cuenta,debe,haber) values('PLANTILLA 96','PAGO PLANTILLA','9.6.01',15,0),('PLANTILLA 96','PAGO PLANTILLA','9.6.02',0,15)")
        Entorno.Empresa("delete from tipoflujo where cuenta='Z96'")
        Entorno.Empresa("insert into tipoflujo(cuenta,descripcion,tipoie) values('Z96','FLUJO PRUEBA','I')")
        Dim f = Abrir(Of FrmContaCompr)(Entorno.Menu().ToolStripMenuItem1)
        f.cmbtipocomp.Text = "COMPROBANTE DE DIARIO"
        Dim listado As New List(Of String)
        Dim plan = Dialogos.Con(Sub(p)
                                    Dim lista = DirectCast(p, FrmListaGrillaPlanCuentas)
                                    lista.text1.Text = "CLIENTES PRUEBA"
                                    listado.AddRange(Enumerable.Range(1, lista.g.Rows - 1).Select(Function(i) lista.g.get_TextMatrix(i, 0) & "|" & lista.g.get_TextMatrix(i, 2)))
                                    lista.g.Row = 1
                                    Pulsar(lista.g, Keys.Enter)
                                    lista.g.Row = 2
                                    Pulsar(lista.g, Keys.Enter)
                                End Sub)
        Using d As New Dialogos(plan)
            f.g.Row = 1
            f.g.Col = 0
            Pulsar(f.g, Keys.F1)
            Assert.Contains(d.Textos, Function(t) t.Contains("no es de movimiento"))
        End Using
        Assert.Equal({"9.6|R", "9.6.02|M"}, listado)
        Assert.Equal("9.6.02|CLIENTES PRUEBA||", Fila(f, 1))
        Assert.Equal(2, f.g.Col)
        Teclear(f.g, "15")
        Assert.Equal("15", f.txttotaldebe.Text)
        f.g.Col = 3
        Using d As New Dialogos()
            Teclear(f.g, "5")
            Assert.Contains(d.Textos, Function(t) t.Contains("Imposible realizar"))
        End Using
        Assert.Equal("9.6.02|CLIENTES PRUEBA|15|", Fila(f, 1))
        f.g.Col = 4
        Using d As New Dialogos(Elegir("Z96"))
            Pulsar(f.g, Keys.F1)
        End Using
        Assert.Equal("Z96", f.g.get_TextMatrix(1, 4))
        Using d As New Dialogos(Elegir("PLANTILLA 96"))
            Pulsar(f.g, Keys.F5)
        End Using
        Assert.Equal("PAGO PLANTILLA", f.txtconcepto.Text)
        Assert.Equal({"9.6.01|CAJA PRUEBA|15|0", "9.6.02|CLIENTES PRUEBA|0|15"}, {Fila(f, 1), Fila(f, 2)})
        Assert.Equal("0.00", f.txtdif.Text)
        f.Close()
    End Sub
End Class
