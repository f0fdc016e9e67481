Imports System.Reflection
Imports GALLELIX

' Customers (FrmCliNuevo, bounced cheques, customer debit notes, the customer picker), banks
' (bank documents, bank reports, reconciliation) and cash (closing, cash reports), each opened
' from the menu the program shows after login (Entorno.Menu) against company DB GALLELIX001.
Public Class ClientesBancosTests
    ''' <summary>
    ''' Ruc and Ruc2 are the two ten-digit test customers. A third ID, 1707070726, is created by the
    ''' save and RUC-change tests and removed again by Clientes.
    ''' </summary>
    Private Const Ruc As String = "1707070700"
    Private Const Ruc2 As String = "1707070718"

    ''' <summary>
    ''' Deletes the three test IDs and recreates the first two. Every test that calls this starts
    ''' with exactly two customers, no third one, and no customer deleted by an earlier run.
    ''' </summary>
    Private Shared Sub Clientes()
        Entorno.Empresa("delete from clientes where ruc in (@p0,@p1,'1707070726')", Ruc, Ruc2)
        Entorno.NuevoCliente(Ruc, "ZZCLI UNO")
        Entorno.NuevoCliente(Ruc2, "ZZCLI DOS")
    End Sub

    <Fact>
    Public Sub Cliente_se_lista_se_busca_por_ruc_y_se_limpia()
        ' Entorno.Menu() gives the main menu after login. TIPOUSUARIO is set right after it, so
        ' the forms opened below see an administrator.
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        ' Giving Ruc2 a sale makes it the customer that cannot be deleted, while Ruc stays without
        ' sales.
        VentasTests.FacturaA(Ruc2)
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            ' The customer list is bound to a DataTable, and the cast assumes that binding.
            Dim tabla = DirectCast(f.DataGridView1.DataSource, DataTable)
            Assert.Contains(tabla.Rows.Cast(Of DataRow)(), Function(r) CStr(r("ruc")) = Ruc)
            f.txtci.Text = Ruc
            ' Enter on the ID box loads the customer: the save button turns to Actualizar and the
            ' delete button is enabled.
            Tecla(f.txtci, Keys.Enter)
            Assert.Equal("ZZCLI UNO", f.txtnombre.Text)
            Assert.Equal("Actualizar", f.Button1.Text)
            Assert.True(f.Button3.Enabled)
            ' Button4 clears the form back to new-customer mode, with an empty ID and Guardar on
            ' the save button.
            f.Button4.PerformClick()
            Assert.Equal("", f.txtci.Text)
            Assert.Equal("Guardar", f.Button1.Text)
            ' A customer with a sale can't be deleted.
            f.txtci.Text = Ruc2
            Tecla(f.txtci, Keys.Enter)
            Assert.Equal("ZZCLI DOS", f.txtnombre.Text)
            ' A customer with a sale is loaded with the delete button disabled.
            Assert.False(f.Button3.Enabled)
        Finally
            f.Close()
        End Try
    End Sub
    ' F12 saves a new customer, and an update after the customer is shown.
    <Fact>
    Public Sub Cliente_nuevo_y_actualizado_se_guardan_con_F12()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            ' A ten-digit ID is stored with tipoid CEDULA, as the assertion below checks.
            f.txtci.Text = "1707070726"
            f.txtnombre.Text = "ZZCLI TRES"
            f.txtcuentacontable.Text = "1.01.02.01"
            ' Dialogos records the text of every message box shown inside the Using block. With no
            ' buttons given, the messages are just dismissed.
            Using d As New Dialogos()
                Tecla(f, Keys.F12)
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro guardado"))
            End Using
            Assert.Equal("ZZCLI TRES", Entorno.Empresa("select nombre from clientes where ruc='1707070726'"))
            Assert.Equal("CEDULA", Entorno.Empresa("select tipoid from clientes where ruc='1707070726'"))
            ' Loading an existing customer before F12 makes the same key update that customer
            ' instead of inserting a new one.
            f.txtci.Text = Ruc
            Tecla(f.txtci, Keys.Enter)
            f.txtdireccion.Text = "CUENCA"
            Using d As New Dialogos()
                Tecla(f, Keys.F12)
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
            End Using
            Assert.Equal("CUENCA", Entorno.Empresa("select direccion from clientes where ruc=@p0", Ruc))
            ' An account that isn't in the chart stops the save.
            f.txtci.Text = Ruc
            Tecla(f.txtci, Keys.Enter)
            f.txtcuentacontable.Text = "9.9.9"
            Using d As New Dialogos()
                Tecla(f, Keys.F12)
                Assert.Contains(d.Textos, Function(t) t.Contains("no existe"))
            End Using
            Assert.Equal("1.01.02.01", Entorno.Empresa("select clientecuenta from clientes where ruc=@p0", Ruc))
        Finally
            f.Close()
        End Try
    End Sub

    ' A wrong cedula is refused when the user does not go on, an existing
    ' RUC is not saved twice, and a customer with no sales can be deleted.
    <Fact>
    Public Sub Cliente_con_cedula_errada_o_repetido_no_se_guarda_y_sin_ventas_se_elimina()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        ' 1707070701 is removed first, so the zero count below can only come from the refused save
        ' and not from an earlier run.
        Entorno.Empresa("delete from clientes where ruc='1707070701'")
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            f.txtci.Text = "1707070701"
            f.txtnombre.Text = "ZZCLI MAL"
            f.txtcuentacontable.Text = "1.01.02.01"
            ' Answering No to the wrong-ID question must abandon the save.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("RUC/CI mal ingresado"))
            End Using
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from clientes where ruc='1707070701'")))
            ' An ID already on file is refused with "Cliente ya existe", and the stored name stays
            ' unchanged.
            f.txtci.Text = Ruc
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Cliente ya existe"))
            End Using
            Assert.Equal("ZZCLI UNO", Entorno.Empresa("select nombre from clientes where ruc=@p0", Ruc))
            ' Ruc was recreated by Clientes without sales, so after loading it the delete button
            ' works, and Yes confirms the deletion.
            Tecla(f.txtci, Keys.Enter)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Eliminado"))
            End Using
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from clientes where ruc=@p0", Ruc)))
        Finally
            f.Close()
        End Try
    End Sub

    ' The new RUC/CI replaces the old one in the customer and in its sales.
    <Fact>
    Public Sub Cambiar_ruc_lo_cambia_tambien_en_sus_ventas()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        Dim venta = VentasTests.FacturaA(Ruc2)
        ' Stale rows for both IDs are cleared, so the count of one below comes only from the row
        ' inserted next.
        Entorno.Empresa("delete from comprobanteventac where cliente in (@p0,'1707070726')", Ruc2)
        ' No screen of the program writes comprobanteventac.
        Entorno.Empresa("insert into comprobanteventac(cliente) values(@p0)", Ruc2)
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            f.txtci.Text = Ruc2
            Tecla(f.txtci, Keys.Enter)
            ' The handlers answer the dialogs in order: Yes to the question, then the new ID typed
            ' into the input prompt.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Escribir("1707070726"))
                f.Button6.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("RUC/CI actualizado"))
            End Using
            Assert.Equal("ZZCLI DOS", Entorno.Empresa("select nombre from clientes where ruc='1707070726'"))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from clientes where ruc=@p0", Ruc2)))
            ' The sale created above must now carry the new ID in its header, and the form must
            ' show that ID too.
            Assert.Equal("1707070726", Entorno.Empresa("select cliente from egresocab where refegreso=@p0", venta))
            Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from comprobanteventac where cliente='1707070726'")))
            Assert.Equal("1707070726", f.txtci.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' The ID type follows the length, a RUC of a customer kept by cedula is warned of,
    ' symbols can't be typed, the e-mail domain is appended and the e-mail lower-cased.
    <Fact>
    Public Sub Ayudas_de_ingreso_del_cliente()
        Dim m = Entorno.Menu()
        Clientes()
        ' A 13-digit customer is stored, so its ten-digit form 1707070734 exists only as a RUC.
        ' Ruc exists as a cédula, so its RUC form Ruc&"001" triggers the opposite warning.
        Entorno.NuevoCliente("1707070734001", "ZZCLI RUC")
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            ' Thirteen characters switch the type combo to RUC, ten switch it to CEDULA, and a
            ' four-character value with letters switches it to PASAPORTE.
            f.txtci.Text = Ruc & "001"
            Assert.Equal("RUC", f.CMBTIPOID.Text)
            Using d As New Dialogos()
                ' OnLostFocus is protected, so it is reached through reflection. This raises the
                ' LostFocus handlers of the box without moving the focus.
                GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtci, {EventArgs.Empty})
                Assert.Contains(d.Textos, Function(t) t.Contains("registrado con Cedula"))
            End Using
            f.txtci.Text = "1707070734"
            Assert.Equal("CEDULA", f.CMBTIPOID.Text)
            Using d As New Dialogos()
                GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtci, {EventArgs.Empty})
                Assert.Contains(d.Textos, Function(t) t.Contains("registrado con RUC"))
            End Using
            f.txtci.Text = "AB12"
            Assert.Equal("PASAPORTE", f.CMBTIPOID.Text)
            Dim tecla As New KeyPressEventArgs("-"c)
            ' Handled set to true shows that the form's KeyPress handler rejected the symbol, so
            ' it would not be typed.
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtci, {tecla})
            Assert.True(tecla.Handled)
            tecla = New KeyPressEventArgs("*"c)
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtnombre, {tecla})
            Assert.True(tecla.Handled)
            ' The local part, combined with the domain picked in the combo, must come back joined
            ' and lower-cased after the box loses focus.
            f.txtemail.Text = "Ventas"
            f.CMBCORREOS.SelectedItem = "@gmail.com"
            GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtemail, {EventArgs.Empty})
            Assert.Equal("ventas@gmail.com", f.txtemail.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' F1 picks the province code (one added in SRI › Provincias) from the list; the demo
    ' button fills a customer.
    <Fact>
    Public Sub Provincia_se_elige_con_F1_y_datos_de_ejemplo()
        Dim m = Entorno.Menu()
        ' The ZZ province is deleted first, so the Insert below adds it anew. The two input
        ' prompts receive the code and then the name.
        Entorno.Empresa("delete from provincias where codigo='ZZ'")
        m.ProvinciasToolStripMenuItem.PerformClick()
        Using d As New Dialogos(Dialogos.Escribir("ZZ"), Dialogos.Escribir("ZZPROVINCIA"))
            Tecla(GALLELIX.My.MyProject.Forms.FrmProvincias.GRILLA, Keys.Insert)
        End Using
        GALLELIX.My.MyProject.Forms.FrmProvincias.Close()
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Dim corchete = 0
        Try
            ' Dialogos.Con runs this callback against the list form while it is shown. The
            ' callback records the row count for a "[" filter, clears the filter, selects the ZZ
            ' row and confirms it with Enter.
            Using d As New Dialogos(Dialogos.Con(Sub(l)
                                                     Dim g = DirectCast(l, FrmListaGrilla)
                                                     ' a typed [ is searched as it is: no row holds it
                                                     g.text1.Text = "[" : corchete = g.g1.Rows : g.text1.Text = ""
                                                     For i = 1 To g.g1.Rows - 1
                                                         If g.g1.TextMatrix(i, 0) = "ZZ" Then g.g1.Row = i
                                                     Next
                                                     Tecla(g, Keys.Enter)
                                                 End Sub))
                Tecla(f.TXTCODPROVINCIA, Keys.F1)
            End Using
            Assert.Equal("ZZ", f.TXTCODPROVINCIA.Text)
            ' A count of 1 means only the grid's header row was left, so "[" matched no province.
            Assert.Equal(1, corchete)
            ' Yes accepts the question before the sample customer is filled in.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button7.PerformClick()
            End Using
            Assert.Equal("PEREZ JUAN", f.txtnombre.Text)
            Assert.Equal("CEDULA", f.CMBTIPOID.Text)
        Finally
            f.Close()
        End Try
    End Sub
    Private Shared Sub Bancos()
        BancoNuevo("ZZB", "ZZBANCO", "1.01.01.02", "999")
    End Sub

    ' Bancos › Bancos: a bank, the ledger account it posts to and one current account of it,
    ' saved with Guardar.
    Friend Shared Sub BancoNuevo(codigo As String, banco As String, cuenta As String, numero As String)
        ' Each helper opens its form from the menu again, so it does not depend on forms left open
        ' by earlier steps.
        Entorno.Menu().BancosToolStripMenuItem1.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBBancoNuevo
        f.txtcodigo.Text = codigo
        f.txtbanco.Text = banco
        f.txtcuenta.Text = cuenta
        f.txtnumerocuenta.Text = numero
        f.cmbtipocuenta.Text = "CORRIENTE"
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Banco guardado " & codigo))
        End Using
        f.Close()
    End Sub

    ' Bancos › Tarjetas de credito: a card with its issuer's RUC and ledger account, no commission.
    Friend Shared Sub TarjetaNueva(nombre As String, ruc As String, cuenta As String)
        Entorno.Menu().ToolStripMenuItem20.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmBancoTarjCred
        f.txtnombre.Text = nombre
        f.txtruc.Text = ruc
        f.txtcuenta.Text = cuenta
        Using d As New Dialogos()
            f.Button1.PerformClick()
            Assert.Contains(d.Textos, Function(t) t.Contains("Tarjeta guardada " & nombre))
        End Using
        f.Close()
    End Sub

    ' Bancos › Emisión de cheques: the bank's account clicked, the cheque's date, concept, name and
    ' value in the grid, Registrar. Returns the number it took.
    Friend Shared Function ChequeEmitido(banco As String, nombre As String, valor As String, fecha As Date) As String
        ' Picks the grid row whose first column is the bank code; First throws if the bank is
        ' missing. The private click handler is then run through Manejar, which fills in the next
        ' cheque number, and that number is read before Registrar is pressed.
        Entorno.Menu().EmisionDeChequesToolStripMenuItem.PerformClick()
        Dim e = GALLELIX.My.MyProject.Forms.FrmCBChequeEmision
        e.grilla2.Row = Enumerable.Range(1, e.grilla2.Rows - 1).First(Function(i) e.grilla2.get_TextMatrix(i, 0) = banco)
        Manejar(e, "grilla2_ClickEvent", e.grilla2, EventArgs.Empty)
        Dim numero = e.txtnumcheque.Text
        e.dtfecha.Value = fecha
        ' Row 1 of the cheque grid takes the concept in column 0, the payee in column 2 and the
        ' value in column 3.
        e.grilla1.set_TextMatrix(1, 0, "PAGO") : e.grilla1.set_TextMatrix(1, 2, nombre) : e.grilla1.set_TextMatrix(1, 3, valor)
        Using d As New Dialogos()
            e.Button1.PerformClick()
        End Using
        e.Close()
        Return numero
    End Function

    ' Bancos › Ingresar documentos débito/crédito: bank, account, number, concept, value, date,
    ' credit or debit, Ingresar.
    Friend Shared Sub DocumentoBancario(banco As String, cuenta As String, numero As String, concepto As String, valor As String, credito As Boolean, fecha As Date)
        Entorno.Menu().IngresarDocumentosDebitocreditoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBDocumento
        f.txtbanco.Text = banco : f.txtnumerocuenta.Text = cuenta : f.txttipocuenta.Text = "CORRIENTE" : f.txtdocumentonumero.Text = numero
        f.cmbconcepto.Text = concepto : f.txtvalor.Text = valor : f.dtfecha.Value = fecha : f.txtreferencia.Text = "R"
        ' Both option buttons are set, so exactly one of credit or debit is checked whatever state
        ' the form opened in.
        f.option1.Checked = credito : f.option2.Checked = Not credito
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        f.Close()
    End Sub

    ' Ingresar cheques recibidos (PEDRO's cheque 1818 of PICHINCHA), then Cheques depositados:
    ' deposited in the bank's account.
    Private Shared Sub ChequeDepositado(banco As String, valor As String)
        Entorno.Menu().IngresarChequesRecibidosToolStripMenuItem.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmCBChequerecibido
        ' Cheque 1818 is fixed, which lets the deposit screen below find it by number and lets the
        ' report tests delete it by that number.
        r.txtbanco.Text = "PICHINCHA" : r.txtnumerocuenta.Text = "77" : r.txtchequenumero.Text = "1818"
        r.txtnombre.Text = "PEDRO" : r.txtconcepto.Text = "COBRO" : r.txtdocumento.Text = "F18" : r.txtvalor.Text = valor
        Using d As New Dialogos()
            r.Button1.PerformClick()
        End Using
        r.Close()
        Entorno.Menu().ToolStripMenuItem21.PerformClick()
        Dim p = GALLELIX.My.MyProject.Forms.FrmCBChequeDepositadoBanco
        ' Elegir answers the F1 list by picking the given code.
        Using d As New Dialogos(Elegir(banco))
            Tecla(p.txtbanco, Keys.F1)
        End Using
        ' The cheque row is located by its number in column 2.
        p.grilla.Row = Enumerable.Range(1, p.grilla.Rows - 1).First(Function(i) p.grilla.get_TextMatrix(i, 2) = "1818")
        p.Button1.PerformClick()
        ' After the deposit, the cheque must be gone from the list of cheques still to deposit.
        Assert.DoesNotContain("1818", Enumerable.Range(1, p.grilla.Rows - 1).Select(Function(i) p.grilla.get_TextMatrix(i, 2)))
        p.Close()
    End Sub

    ' Registrar saldos según libro auxiliar: the bank's balance on a day.
    Private Shared Sub SaldoDelLibro(banco As String, fecha As Date, saldo As String)
        Entorno.Menu().RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem.PerformClick()
        Dim s = GALLELIX.My.MyProject.Forms.FrmCBLibroAuxReg
        ' The bank is chosen from the F1 list before the date and balance are set.
        Using d As New Dialogos(Elegir(banco))
            Tecla(s.txtbanco, Keys.F1)
        End Using
        s.dtfecha.Value = fecha
        s.txtsaldo.Text = saldo
        Using d As New Dialogos()
            s.Button1.PerformClick()
        End Using
        s.Close()
    End Sub

    ' A bounced cheque is registered with its receivable,
    ' bank debit and balanced journal entry, listed, opened, its entry shown, then voided.
    <Fact>
    Public Sub Cheque_protestado_se_registra_lista_y_anula()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        Bancos()
        ' Earlier runs' PR rows are removed from all four tables. With chequesprotestados empty,
        ' the form proposes PR0000001, as asserted below.
        Entorno.Empresa("delete from transacciones where referencia like 'PR%'")
        Entorno.Empresa("delete from documentos where tipodoc='PROT'")
        Entorno.Empresa("delete from clientecuentane where factura like 'PR%'")
        Entorno.Empresa("delete from chequesprotestados")
        m.ChuequesProtestadosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliChequeProtestado
        Try
            Assert.Equal("PR0000001", f.txtnumero.Text)
            f.txtruc.Text = Ruc
            Tecla(f.txtruc, Keys.Enter)
            Assert.Equal("ZZCLI UNO", f.txtnombre.Text)
            Using d As New Dialogos(Elegir("ZZB"))
                Tecla(f.TXTBANCODESTINO, Keys.F1)
            End Using
            Assert.Equal("ZZB", f.TXTBANCODESTINO.Text)
            f.txtvalor.Text = "100"
            f.txtvalorprotesto.Text = "5"
            ' Grid row 1 takes the customer's ledger account and row 2 the bank's account, both
            ' filled once the value is typed.
            Assert.Equal("1.01.02.01", f.GRILLA.TextMatrix(1, 0))
            Assert.Equal("1.01.01.02", f.GRILLA.TextMatrix(2, 0))
            f.txtdocumento.Text = "CH-55"
            f.txtconcepto.Text = "FONDOS"
            f.txtbanco.Text = "PICHINCHA"
            ' The entry is expected to take the next DIARIO number, one more than the value stored
            ' before saving.
            Dim diario = CLng(Entorno.Empresa("select numero from numeracion where documento='DIARIO'")) + 1
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Guardado"))
            End Using
            Assert.Equal(100.0, CDbl(Entorno.Empresa("select valor from chequesprotestados where numero='PR0000001' and cliente=@p0", Ruc)))
            ' The receivable is the cheque plus the protest charge: 100 + 5 = 105. The bank gets a
            ' DEBITO document of 105 on account 999.
            Assert.Equal(105.0, CDbl(Entorno.Empresa("select saldo from clientecuentane where factura='PR0000001' and cliente=@p0", Ruc)))
            Assert.Equal("999", Entorno.Empresa("select numerocuenta from documentos where tipodoc='PROT' and numdoc='PR0000001' and valor=105 and debitocredito='DEBITO'"))
            ' The entry has two lines whose values sum to 0, so its debits equal its credits.
            Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia='PR0000001' and diario=@p0", diario)))
            Assert.Equal(2L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia='PR0000001'")))
            ' After saving, the form moves on to the next number.
            Assert.Equal("PR0000002", f.txtnumero.Text)

            ' Button5 and Button10 list the saved cheques. The double-click handler is invoked
            ' through Manejar with row 0, which reloads the cheque into the form.
            f.Button5.PerformClick()
            f.Button10.PerformClick()
            Assert.Equal("PR0000001", CStr(f.DataGridView1.Rows(0).Cells(0).Value))
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
            Manejar(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(0, 0))
            Assert.Equal("CH-55", f.txtdocumento.Text)
            Assert.True(f.Button3.Enabled)
            ' Largo() gives the current length of the program-call log. Llamada reads what was
            ' logged after that point, so only calls made by this click are checked.
            Dim antes = Largo()
            f.Button16.PerformClick()
            Assert.Contains("/REPDIARIOUNO " & diario, Llamada(antes, "PrParametros"))
            ' The second tab searches by a number range. PR0000001 to PR0000009 must find only the
            ' one cheque.
            f.TabControl.SelectedTab = f.TabPage2
            f.txtdesde.Text = "PR0000001" : f.txthasta.Text = "PR0000009"
            f.Button12.PerformClick()
            Assert.Equal(1, DirectCast(f.DataGridView2.DataSource, DataTable).Rows.Count)

            ' The password dialog is answered with an empty key, then Yes confirms the void.
            Using d As New Dialogos(Dialogos.Con(Sub(c)
                                                     DirectCast(c, FrmUsuarioClave).txtclave.Text = ""
                                                     DirectCast(c, FrmUsuarioClave).Button1.PerformClick()
                                                 End Sub), Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("eliminado"))
            End Using
            ' Voiding keeps the cheque row marked ELIMINADO, but removes its entry lines, bank
            ' document and receivable.
            Assert.Equal("ELIMINADO", Entorno.Empresa("select estado from chequesprotestados where numero='PR0000001'"))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia='PR0000001'")))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from documentos where numdoc='PR0000001'")))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from clientecuentane where factura='PR0000001'")))
        Finally
            f.Close()
        End Try
    End Sub

    ' A bounced cheque paid by a receipt voucher (Comprobantes, F1 in Facturas, its whole
    ' balance) says so when it is opened.
    <Fact>
    Public Sub Cheque_protestado_abonado_avisa_al_abrirse()
        Dim m = Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        Bancos()
        m.ChuequesProtestadosToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliChequeProtestado
        ' The proposed number is kept so the voucher's invoice list and the reopening below can
        ' find this cheque.
        Dim numero = f.txtnumero.Text
        f.txtruc.Text = Ruc
        Tecla(f.txtruc, Keys.Enter)
        Using d As New Dialogos(Elegir("ZZB"))
            Tecla(f.TXTBANCODESTINO, Keys.F1)
        End Using
        f.txtvalor.Text = "10" : f.txtdocumento.Text = "D1" : f.txtconcepto.Text = "X" : f.txtbanco.Text = "B"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        f.Close()
        ' The voucher form is not a default instance, so it is taken from the open forms.
        m.ToolStripMenuItem1.PerformClick()
        Dim c = Application.OpenForms.OfType(Of FrmContaCompr)().First()
        c.cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        c.txtruc.Text = Ruc
        c.PresentarDatosCliente()
        c.txtconcepto.Text = "ABONO CHEQUE"
        ' The callback selects the row whose column 1 is the cheque number, double-clicks it to
        ' take the whole balance, then sets Cancel to close the list.
        Using d As New Dialogos(Dialogos.Con(Sub(p)
                                                 Dim g = DirectCast(p, FrmPantallaCuentaCli).grilla
                                                 g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(r) g.get_TextMatrix(r, 1) = numero)
                                                 g.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {EventArgs.Empty})
                                                 p.DialogResult = DialogResult.Cancel
                                             End Sub))
            Manejar(c, "txtfacturas_KeyDown", c.txtfacturas, New KeyEventArgs(Keys.F1))
        End Using
        ' Llenar fills the grid lines as account|name|debit|credit: cash debited 10 and the
        ' customers account credited 10, balancing the 10 received in cash.
        Llenar(c.g, {"1.01.01.01|CAJA|10|", "1.01.02.01|CLIENTES||10"})
        c.txtcontado.Text = "10"
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            c.Button1.PerformClick()
        End Using
        c.Close()
        m.ChuequesProtestadosToolStripMenuItem.PerformClick()
        f = GALLELIX.My.MyProject.Forms.FrmCliChequeProtestado
        Try
            Using d As New Dialogos()
                ' Reopening a paid cheque shows "Abonado" and disables both the save and the void
                ' buttons, while its data is still shown.
                f.PresentarCHEQUEPROTESTADO(numero)
                Assert.Contains(d.Textos, Function(t) t.Contains("Abonado"))
            End Using
            Assert.Equal("X", f.txtconcepto.Text)
            Assert.False(f.Button1.Enabled)
            Assert.False(f.Button3.Enabled)
        Finally
            f.Close()
        End Try
    End Sub
    ' FrmNDCliente has no caller in the program: opened as
    ' itself. A customer debit note takes the next number, the customer and account from F1,
    ' is saved with its receivable and balanced entry and printed, found by date, customer and
    ' number, reprinted, updated and voided.
    <Fact>
    Public Sub Nota_de_debito_de_cliente_se_guarda_busca_actualiza_y_anula()
        Entorno.Menu()
        TIPOUSUARIO = "ADMINISTRADOR"
        Clientes()
        Bancos()
        Entorno.Empresa("delete from notadebitocliente where ruc=@p0", Ruc)
        Entorno.Empresa("delete from clientecuentanotadebito where cliente=@p0", Ruc)
        ' FrmNDCliente is created with New rather than taken from a default instance, and closed
        ' in Finally.
        Dim f As New FrmNDCliente()
        f.Show()
        Try
            ' The number expected is the stored NDCLIENTE counter plus one. Lines with that
            ' reference are cleared first, so the two-line count below comes only from this save.
            Dim n = CLng(Entorno.Empresa("select numero from numeracion where documento='NDCLIENTE'")) + 1
            Assert.Equal(CStr(n), f.txtnumero.Text)
            Entorno.Empresa("delete from transacciones where referencia=@p0", "ND-CLI-" & n)
            Using d As New Dialogos(Elegir(Ruc))
                Tecla(f.txtruc, Keys.F1)
            End Using
            Assert.Equal("ZZCLI UNO", f.txtnombre.Text)
            Assert.Equal(".", f.txtdir.Text)
            Using d As New Dialogos(Elegir("1.01.01.02"))
                Tecla(f.txtcuenta, Keys.F1)
            End Using
            Assert.Equal("1.01.01.02", f.txtcuenta.Text)
            f.txtconcepto.Text = "INTERESES"
            f.txtvalor.Text = "40"
            Dim antes = Largo()
            ' OK dismisses the first message and Yes accepts printing, which logs the /IMPNDCLI
            ' call for the same number.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.OK), Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Guardado"))
            End Using
            Assert.Contains("/IMPNDCLI " & n, Llamada(antes, "PrParametros"))
            Assert.Equal(40.0, CDbl(Entorno.Empresa("select valor from notadebitocliente where numero=@p0 and ruc=@p1", n, Ruc)))
            Assert.Equal(40.0, CDbl(Entorno.Empresa("select saldo from clientecuentanotadebito where factura=@p0 and cliente=@p1", CStr(n), Ruc)))
            ' After saving, the counter equals the note's number, and the form proposes the next
            ' one.
            Assert.Equal(CDbl(n), CDbl(Entorno.Empresa("select numero from numeracion where documento='NDCLIENTE'")))
            Assert.Equal(2L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "ND-CLI-" & n)))
            ' Two entry lines summing to 0 show the note's entry is balanced.
            Assert.Equal(0.0, CDbl(Entorno.Empresa("select sum(valor) from transacciones where referencia=@p0", "ND-CLI-" & n)))
            Assert.Equal(CStr(n + 1), f.txtnumero.Text)

            ' The note is found three ways: by customer on the second tab, by a number range on
            ' the third, and in the full list on the first.
            f.Button5.PerformClick()
            f.TabControl.SelectedTab = f.TabPage2
            Using d As New Dialogos(Elegir(Ruc))
                Tecla(f.txtproveedor, Keys.F1)
            End Using
            f.Button11.PerformClick()
            Assert.Equal(1, DirectCast(f.DataGridView2.DataSource, DataTable).Rows.Count)
            f.TabControl.SelectedTab = f.TabPage3
            f.txtdesde.Text = CStr(n) : f.txthasta.Text = CStr(n)
            f.Button12.PerformClick()
            Assert.Equal(1, DirectCast(f.DataGridView3.DataSource, DataTable).Rows.Count)
            f.TabControl.SelectedTab = f.TabPage1
            f.Button10.PerformClick()
            ' The list row is picked by its number in cell 0, so other notes in the list do not
            ' matter.
            Dim fila = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells(0).Value) = n)
            f.DataGridView1.CurrentCell = fila.Cells(0)
            antes = Largo()
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button16.PerformClick()
            End Using
            Assert.Contains("/IMPNDCLI " & n, Llamada(antes, "PrParametros"))
            Manejar(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(0, fila.Index))
            Assert.Equal("Actualizar", f.Button1.Text)
            Assert.Equal("INTERESES", f.txtconcepto.Text)
            ' The update must keep a single receivable row and change the entry to 55. The largest
            ' line value is the positive side of the entry.
            f.txtvalor.Text = "55"
            Using d As New Dialogos()
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Registro Actualizado"))
            End Using
            Assert.Equal(55.0, CDbl(Entorno.Empresa("select valor from notadebitocliente where numero=@p0", n)))
            Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from clientecuentanotadebito where factura=@p0", CStr(n))))
            Assert.Equal(55.0, CDbl(Entorno.Empresa("select max(valor) from transacciones where referencia=@p0", "ND-CLI-" & n)))

            f.DataGridView1.CurrentCell = fila.Cells(0)
            Manejar(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(0, fila.Index))
            Using d As New Dialogos(Dialogos.Con(Sub(c)
                                                     DirectCast(c, FrmUsuarioClave).txtclave.Text = ""
                                                     DirectCast(c, FrmUsuarioClave).Button1.PerformClick()
                                                 End Sub), Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("eliminado"))
            End Using
            ' Voiding keeps the note marked ELIMINADO and removes its receivable and entry lines.
            Assert.Equal("ELIMINADO", Entorno.Empresa("select estado from notadebitocliente where numero=@p0", n))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from clientecuentanotadebito where factura=@p0", CStr(n))))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from transacciones where referencia=@p0", "ND-CLI-" & n)))
        Finally
            f.Close()
        End Try
    End Sub
    ' The customer picker finds by name pieces in order ("zzcli dos" as %zzcli%dos%) and
    ' hands the RUC back to the customer form; Esc returns nothing.
    <Fact>
    Public Sub Lista_de_clientes_busca_por_partes_del_nombre()
        Dim m = Entorno.Menu()
        Clientes()
        m.ManteinimientoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCliNuevo
        Try
            Dim filas As Integer = -1
            ' The callback types "zzcli dos" and records the row count the filter leaves, then
            ' confirms with Enter, which hands the RUC back to the customer form.
            Using d As New Dialogos(Dialogos.Con(Sub(l)
                                                     Dim g = DirectCast(l, FrmListaGrillaCli)
                                                     g.text1.Text = "zzcli dos"
                                                     filas = DirectCast(g.DataGridView1.DataSource, DataTable).Rows.Count
                                                     Tecla(g.text1, Keys.Enter)
                                                 End Sub))
                Tecla(f.txtci, Keys.F1)
            End Using
            Assert.Equal(1, filas)
            Assert.Equal(Ruc2, f.txtci.Text)
            Assert.Equal("ZZCLI DOS", f.txtnombre.Text)
            f.Button4.PerformClick()
            ' Escape closes the list without a choice, so the ID box stays empty.
            Using d As New Dialogos(Dialogos.Con(Sub(l) Tecla(l, Keys.Escape)))
                Tecla(f.txtci, Keys.F1)
            End Using
            Assert.Equal("", f.txtci.Text)
        Finally
            f.Close()
        End Try
    End Sub
    ' The bank's documents are listed newest first; a document is deleted only when
    ' the question is answered yes.
    <Fact>
    Public Sub Documentos_del_banco_se_listan_y_eliminan()
        Dim m = Entorno.Menu()
        Bancos()
        Entorno.Empresa("delete from documentos where banco='ZZB'")
        ' The two documents differ in date, concept and side: a debit of 10 and a later credit of
        ' 20.
        DocumentoBancario("ZZB", "999", "1", "VIEJO", "10", False, #1/5/2020#)
        DocumentoBancario("ZZB", "999", "2", "NUEVO", "20", True, #2/5/2020#)
        m.MantenimientoDocumentosDebitocreditoToolStripMenuItem.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBDocumentosMant
        Try
            For i = 1 To f.grilla2.Rows - 1
                If f.grilla2.TextMatrix(i, 0) = "ZZB" Then f.grilla2.Row = i
            Next
            f.Button1.PerformClick()
            ' Three rows are the header plus two documents, with the later one first.
            Assert.Equal(3, f.grilla1.Rows)
            Assert.Equal("NUEVO", f.grilla1.TextMatrix(1, 5))
            Assert.Equal("VIEJO", f.grilla1.TextMatrix(2, 5))
            f.grilla1.Row = 2
            ' Answering No must leave both documents in the table.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.No))
                f.Button2.PerformClick()
            End Using
            Assert.Equal(2L, CLng(Entorno.Empresa("select count(*) from documentos where banco='ZZB'")))
            f.grilla1.Row = 2
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                ' With Yes, the older document in row 2 is deleted, and the grid shrinks to the
                ' header plus the newer one.
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Se elimino"))
            End Using
            Assert.Equal("NUEVO", Entorno.Empresa("select concepto from documentos where banco='ZZB'"))
            Assert.Equal(2, f.grilla1.Rows)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates ZZB, opens the bank reports and selects its row in the bank grid. When no row
    ''' matches, the grid's current row stays as it was.
    ''' </summary>
    Private Shared Function Reportes() As FrmCBReportes
        Dim m = Entorno.Menu()
        Bancos()
        m.ReportesToolStripMenuItem4.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBReportes
        For i = 1 To f.grilla2.Rows - 1
            If f.grilla2.TextMatrix(i, 0) = "ZZB" Then f.grilla2.Row = i
        Next
        Return f
    End Function

    ' Issued cheques, received cheques and documents of the bank between the dates
    ' with their total (documents: credits add, debits subtract), cheques sent to Excel; a click
    ' on the bank lists its recorded balances. Each made in its screen: cheques issued in Emisión
    ' de cheques, a cheque entered in Ingresar cheques recibidos and deposited in the bank's
    ' account, documents in Ingresar documentos, balances of the auxiliary book registered.
    <Fact>
    Public Sub Reporte_entre_fechas_de_cheques_y_documentos_del_banco()
        Entorno.Menu()
        Bancos()
        Entorno.Empresa("delete from cheques where banco='ZZB'")
        Entorno.Empresa("delete from chequesrecibidos where bancodestino='ZZB' or chequenumero='1818'")
        Entorno.Empresa("delete from documentos where banco='ZZB'")
        Entorno.Empresa("delete from saldosbancarios where banco='ZZB'")
        ' Today's cheques of 10 and 20.5 give the $ 30.50 total. The third cheque is dated years
        ' back, falls outside the range and is not counted, so the grid has the header plus two
        ' rows.
        ChequeEmitido("ZZB", "JUAN", "10", Date.Today)
        ChequeEmitido("ZZB", "ANA", "20.5", Date.Today)
        ChequeEmitido("ZZB", "OTRO", "99", #1/1/2001#)
        ChequeDepositado("ZZB", "7")
        DocumentoBancario("ZZB", "999", "1", "INT", "50", True, Date.Today)
        ' A credit of 50 and a debit of 20 give the document total 50 - 20 = 30.
        DocumentoBancario("ZZB", "999", "2", "COM", "20", False, Date.Today)
        SaldoDelLibro("ZZB", #3/1/2020#, "500")
        SaldoDelLibro("ZZB", #4/1/2020#, "650")
        Dim f = Reportes()
        Try
            ' The old sheet is deleted first, so the text read afterwards comes from this run.
            ' File.Delete does not fail when the file is missing.
            File.Delete("C:\GALLELIX\DOCUMENTO_B.XLS")
            f.option1.Checked = True
            f.CHKEXCEL.Checked = True
            f.Button3.PerformClick()
            Assert.Equal(3, f.grilla1.Rows)
            Assert.Equal("$ 30.50", f.Label4.Text)
            Assert.Contains("ANA", File.ReadAllText("C:\GALLELIX\DOCUMENTO_B.XLS"))
            f.CHKEXCEL.Checked = False
            f.option2.Checked = True
            f.Button3.PerformClick()
            Assert.Equal("PEDRO", f.grilla1.TextMatrix(1, 5))
            Assert.Equal("$ 7.00", f.Label4.Text)
            f.option3.Checked = True
            f.Button3.PerformClick()
            Assert.Equal(3, f.grilla3.Rows)
            Assert.Equal("$ 30.00", f.Label4.Text)
            Manejar(f, "grilla2_ClickEvent", f.grilla2, EventArgs.Empty)
            ' The balances grid lists the header plus two balances, the later 650 first. After the
            ' rows are deleted, only the header is left.
            Assert.Equal(3, f.GRILLASALDOS.Rows)
            Assert.Equal("650", f.GRILLASALDOS.TextMatrix(1, 1))
            Entorno.Empresa("delete from saldosbancarios where banco='ZZB'")
            Manejar(f, "grilla2_ClickEvent", f.grilla2, EventArgs.Empty)
            Assert.Equal(1, f.GRILLASALDOS.Rows)
        Finally
            f.Close()
        End Try
    End Sub

    ' All movements of the bank from the balance of the day before, as a running balance,
    ' to Excel.
    <Fact>
    Public Sub Todos_los_movimientos_del_banco_a_excel_con_saldo()
        Dim f = Reportes()
        Try
            Entorno.Empresa("delete from cheques where banco='ZZB'")
            Entorno.Empresa("delete from chequesrecibidos where bancodestino='ZZB'")
            Entorno.Empresa("delete from documentos where banco='ZZB'")
            Entorno.Empresa("delete from saldosbancarios where banco='ZZB'")
            ' The opening balance is recorded for the day before today, so it becomes the starting
            ' balance of today's movements.
            SaldoDelLibro("ZZB", Date.Today.AddDays(-1), "1000")
            ChequeEmitido("ZZB", "JUAN", "200", Date.Today)
            Dim anulado = ChequeEmitido("ZZB", "ANULADO", "300", Date.Today)
            ' Bancos › Anular cheques emitidos.
            Entorno.Menu().AnularChequesEmitidosToolStripMenuItem.PerformClick()
            Dim a = GALLELIX.My.MyProject.Forms.FrmCBChequeAnula
            ' The cheque to void is matched by both bank code and number.
            a.grilla.Row = Enumerable.Range(1, a.grilla.Rows - 1).First(Function(i) a.grilla.get_TextMatrix(i, 0) = "ZZB" AndAlso a.grilla.get_TextMatrix(i, 2) = anulado)
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                a.Button1.PerformClick()
            End Using
            a.Close()
            DocumentoBancario("ZZB", "999", "1", "INT", "50", True, Date.Today)
            File.Delete("C:\GALLELIX\TODOS.XLS")
            f.Button6.PerformClick()
            Dim hoja = File.ReadAllText("C:\GALLELIX\TODOS.XLS")
            Assert.Contains("SALDO 1000", hoja)
            ' 1000 - 200 for the live cheque + 50 for the credit = 850. The voided 300 cheque is
            ' absent from both the total and the sheet.
            Assert.Contains("TOTAL SALDO 850", hoja)
            Assert.DoesNotContain("ANULADO", hoja)
        Finally
            f.Close()
        End Try
    End Sub

    ' The bank reports are the outside program's, started with their switch
    ' (the cheque report's button is hidden on the form: run through its handler).
    <Fact>
    Public Sub Reportes_bancarios_llaman_al_programa_de_reportes()
        Dim f = Reportes()
        Try
            Dim antes = Largo()
            f.cmbreportes.Text = "Cheques anulados"
            ' Button1 is hidden on the form, so its click handler is invoked directly.
            Manejar(f, "Button1_Click", f.Button1, EventArgs.Empty)
            Assert.Contains("/CB_CHEAN", Llamada(antes, "PrParametros"))
            antes = Largo()
            f.Button2.PerformClick()
            Assert.Contains("/CB_HSALD", Llamada(antes, "PrParametros"))
            antes = Largo()
            f.Button5.PerformClick()
            Dim l = Llamada(antes, "PrParametros")
            Assert.Contains("/REPBANCOS", l)
            ' The report call carries the current company directory as DIRECTACTUAL=001.
            Assert.Contains("DIRECTACTUAL=001", l)
        Finally
            f.Close()
        End Try
    End Sub
    ' The reconciliation summary of a bank account for a period (picked in
    ' Conciliación with the statement balance) takes the outstanding cheques, is edited in the grid, recalculated, saved to the
    ' history when it balances and printed by the outside program.
    <Fact>
    Public Sub Conciliacion_se_recalcula_guarda_e_imprime()
        Dim m = Entorno.Menu()
        Bancos()
        Entorno.Empresa("delete from cheques where banco='ZZB'")
        ' Both cheques are issued and not debited by the end of the month, so they add up to the
        ' 280 outstanding. The inserted unissued 15 shows separately in row 6.
        ChequeEmitido("ZZB", "VIEJO", "80", #1/10/2020#)
        ChequeEmitido("ZZB", "NUEVO", "200", #2/10/2020#)
        ' No screen of the program writes a cheque not issued.
        Entorno.Empresa("insert into cheques(banco,numerocuenta,chequenumero,nombre,valor,fechaencheque,emitido,anulado,debitado,acreditado) values('ZZB','999','7','SIN EMITIR',15,'2020-02-11','NO','NO','NO','NO')")
        m.ToolStripMenuItem22.PerformClick()
        Dim cuenta = GALLELIX.My.MyProject.Forms.FrmCBBancosConcilia
        Using d As New Dialogos(Elegir("ZZB"))
            Tecla(cuenta.txtbanco, Keys.F1)
        End Using
        Assert.Equal("999", cuenta.txtnumcuenta.Text)
        cuenta.txtsaldofin.Text = "1000"
        cuenta.dtinicio.Value = #2/1/2020# : cuenta.dtfin.Value = #2/29/2020#
        cuenta.Button1.PerformClick()
        cuenta.Close()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBResumenConciliacion
        Try
            Assert.Equal("1000", f.grilla1.TextMatrix(1, 1))
            Assert.Equal("15", f.grilla1.TextMatrix(6, 1))
            Assert.Equal("280", f.grilla1.TextMatrix(7, 1))
            ' A difference that is not exact in binary still matches: 1000 - 999.9.
            f.grilla1.Row = 2 : f.grilla1.Col = 1
            For Each c In "999.9"
                Manejar(f, "grilla_KeyPressEvent", f.grilla1, New AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent(AscW(c)))
            Next
            Using d As New Dialogos()
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Se conciliaron"))
            End Using
            ' Delete clears the cell and typed keys go into it.
            f.grilla1.Row = 2 : f.grilla1.Col = 1
            ' Key code 46 is Delete, which clears the cell. In the typed "5,0", the comma is
            ' dropped, leaving 50.
            Manejar(f, "grilla_KeyDownEvent", f.grilla1, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(46, 0))
            For Each c In "5,0"
                Manejar(f, "grilla_KeyPressEvent", f.grilla1, New AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent(AscW(c)))
            Next
            Assert.Equal("50", f.grilla1.TextMatrix(2, 1))
            Using d As New Dialogos()
                f.Button2.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Se conciliaron"))
            End Using
            Assert.Equal("1215", f.grilla1.TextMatrix(5, 1))
            ' Row 8 is read with Val, which accepts the cell's number formatting.
            Assert.Equal(950.0, Val(f.grilla1.TextMatrix(8, 1)))
            Using d As New Dialogos()
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Se guardo"))
            End Using
            ' The saved history has 8 rows for the period start, one for each data row of the
            ' grid.
            Assert.Equal(8L, CLng(Entorno.Empresa("select count(*) from conciliacionresumenhistorico where fecha='2020-02-01'")))
            Assert.Equal(1215.0, CDbl(Entorno.Empresa("select valor from conciliacionresumenhistorico where descripcion='SALDO SEGUN LIBROS'")))
            Dim antes = Largo()
            f.Button4.PerformClick()
            Dim l = Llamada(antes, "PrParametros")
            ' The print call carries the period's start and end dates and the bank code, in that
            ' order.
            Assert.Contains("/CB_RESUMCONCIL " & DateValue(#2/1/2020#) & " " & DateValue(#2/29/2020#) & " ZZB", l)
            antes = Largo()
            f.Button1.PerformClick()
            Assert.Contains("/CB_RESUMCONCI1 ", Llamada(antes, "PrParametros"))
            ' Insert adds a blank row.
            Manejar(f, "grilla_KeyDownEvent", f.grilla1, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(45, 0))
            Assert.Equal(10, f.grilla1.Rows)
        Finally
            f.Close()
        End Try
    End Sub
    Private Shared Function Cierre() As FrmCajaCierre
        Entorno.Menu().CierreDeCajaToolStripMenuItem.PerformClick()
        Return GALLELIX.My.MyProject.Forms.FrmCajaCierre
    End Function

    ' Closes the cash of the day, counted valor, in a process of its own (the closing ends the
    ' program): the child test Cierre_de_caja_hijo, started by HerramientasTests.EnHijo. With
    ' cuadra, a «No cuadra» prompt is answered No, so the day is closed only if the count matches.
    Private Shared Sub CerrarCaja(fecha As Date, valor As String, Optional cuadra As Boolean = False)
        ' The day, amount and optional cuadra flag travel as yyyy-MM-dd|valor|cuadra in the
        ' environment variable the child reads as HERR_DATO.
        HerramientasTests.EnHijo(NameOf(Cierre_de_caja_hijo), GetType(ClientesBancosTests), Format(fecha, "yyyy-MM-dd") & "|" & valor & If(cuadra, "|cuadra", ""))
    End Sub

    ' Cash closing refusals: no amount, a day already closed (a sale's day of 11.20 closed in CerrarCaja
    ' with 11.2 counted, which matches: the cash amounts keep their cents exactly) and a
    ' negative balance (a sale of 11.20, a purchase's 42.96 paid in cash by a voucher) close
    ' nothing; an unbalanced count (a sale of 44.80 more) is closed only if the user goes on.
    <Fact>
    Public Sub Cierre_de_caja_se_rechaza_sin_valor_ya_cerrado_o_en_negativo()
        ' The form stays open in this process while CerrarCaja runs the closing in the child
        ' process.
        Dim f = Cierre()
        Try
            Entorno.Empresa("delete from cierredia where fecha between '2001-01-16' and '2001-01-17'")
            Entorno.Empresa("delete from caja where fecha between '2001-01-16' and '2001-01-17'")
            VentasTests.FacturaA(fecha:=#1/16/2001#)
            ' The first day is closed first, so it can later be refused as already closed.
            CerrarCaja(#1/16/2001#, "11.2", cuadra:=True)
            VentasTests.FacturaA(fecha:=#1/17/2001#)
            Entorno.Empresa("delete from ingresocab where facturaproveedor='001-001-002541'")
            ' A cash payment of 42.96 against the day's 11.20 sale leaves 11.20 - 42.96 = -31.76,
            ' the negative balance refused below.
            ComprasTests.Pagar(ComprasTests.CompraGuardada("002541", #1/17/2001#, 30, costo:="20"), #1/17/2001#)
            f.txtvalor.Text = ""
            ' Yes accepts the first confirmation, so the blank amount reaches the value check.
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Ingrese un valor"))
            End Using
            f.txtvalor.Text = "5"
            f.dtfecha.Value = #1/16/2001#
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Ya se ha cerrado"))
            End Using
            f.dtfecha.Value = #1/17/2001#
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("Saldo Negativo"))
            End Using
            ' A four-unit sale adds 44.80: 11.20 + 44.80 - 42.96 = 13.04, which does not match the
            ' 5 counted. No then abandons the closing.
            VentasTests.FacturaA(fecha:=#1/17/2001#, cantidad:="4")
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(DialogResult.No))
                f.Button1.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("No cuadra"))
            End Using
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from cierredia where fecha='2001-01-17'")))
            Assert.Equal(0L, CLng(Entorno.Empresa("select count(*) from caja where fecha='2001-01-17' and estado='CERRADO'")))
        Finally
            f.Close()
        End Try
    End Sub

    ' Closing the cash ends the program (End), so it runs in a process of its own
    ' (CerrarCaja). The day's cash: a sale of 100.80, a purchase's 42.96 paid in cash by a voucher
    ' and a voided sale; 57.84 counted balances, with no «No cuadra» prompt. Another directory's
    ' entry of that day stays open.
    <Fact>
    Public Sub Cierre_de_caja_cierra_el_dia_imprime_dos_copias_y_termina()
        Entorno.Empresa("delete from cierredia where fecha='2001-01-15'")
        Entorno.Empresa("delete from caja where fecha='2001-01-15'")
        ' Nine units give 100.80, the purchase pays 42.96 in cash and the voided sale adds
        ' nothing: 100.80 - 42.96 = 57.84, exactly the count.
        VentasTests.FacturaA(fecha:=#1/15/2001#, cantidad:="9")
        Entorno.Empresa("delete from ingresocab where facturaproveedor='001-001-002540'")
        ComprasTests.Pagar(ComprasTests.CompraGuardada("002540", #1/15/2001#, 30, costo:="20"), #1/15/2001#)
        VentasTests.Anular(VentasTests.FacturaA(fecha:=#1/15/2001#))
        ' An entry of another directory, which only the shared Access cash file holds: no screen
        ' writes one into this company's database.
        Entorno.Empresa("insert into caja (directorio, usuario, fecha, tipo, ingreso, estado) values ('002', 'USUARIO', '2001-01-15', 'INGDIA', 0, 'REGISTRO')")
        Dim antes = Largo()
        CerrarCaja(#1/15/2001#, "57.84", cuadra:=True)
        ' The other directory's row keeps REGISTRO, so the closing touched only directory 001.
        Assert.Equal("REGISTRO", Entorno.Empresa("select estado from caja where fecha='2001-01-15' and directorio='002'"))
        Assert.Equal(57.84, Math.Round(CDbl(Entorno.Empresa("select totalingresos-totalegresos from cierredia where fecha='2001-01-15' and usuario='USUARIO' and directorio='001'")), 2))
        Assert.Equal(57.84, Math.Round(CDbl(Entorno.Empresa("select totalcontadodinero from cierredia where fecha='2001-01-15'")), 2))
        Assert.Equal(3L, CLng(Entorno.Empresa("select count(*) from caja where fecha='2001-01-15' and estado='CERRADO'")))
        Assert.Equal(1L, CLng(Entorno.Empresa("select count(*) from caja where fecha='2001-01-15' and estado='ELIMINADO'")))
        Dim copias = 0
        ' The log is polled for up to 20000 ms. Splitting the text logged since antes on
        ' "/CIERRECAJ " gives one more piece than there are calls, so two calls mean two printed
        ' copies.
        Dialogos.Esperar(Function()
                             copias = File.ReadAllText("programas.log").Substring(CInt(antes)).Split({"/CIERRECAJ "}, StringSplitOptions.None).Length - 1
                             Return copias >= 2
                         End Function, 20000)
        Assert.Equal(2, copias)
        Entorno.Empresa("delete from cierredia where fecha='2001-01-15'")
    End Sub

    <HerrHijo>
    Public Sub Cierre_de_caja_hijo()
        Dim dia = Environment.GetEnvironmentVariable("HERR_DATO")
        Dim f = Cierre()
        f.dtfecha.Value = Date.ParseExact(dia.Split("|"c)(0), "yyyy-MM-dd", Nothing)
        f.txtvalor.Text = dia.Split("|"c)(1)
        ' Yes confirms the closing. With the cuadra flag the second answer is No to a mismatch
        ' question; otherwise it is OK.
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Boton(If(dia.EndsWith("|cuadra"), DialogResult.No, DialogResult.OK)))
            f.Button1.PerformClick()
        End Using
        ' This line is reached only if the closing returned instead of ending the process, so the
        ' child then reports a failure.
        Assert.True(False, "el cierre no termino el programa")
    End Sub

    ' «Rev.» adds to the cash, once, the sales of the day that have no cash row (one saved
    ' «Para facturar», which registers none); not a sale with its row, nor a voided one.
    <Fact>
    Public Sub Revision_agrega_a_la_caja_las_ventas_que_faltan()
        Entorno.Empresa("delete from egresocab where fecha='2001-01-18'")
        Entorno.Empresa("delete from caja where fecha='2001-01-18'")
        ' Of the three sales, only the one saved «Para facturar» and not voided lacks a cash row,
        ' so it is the only one Rev. adds.
        Dim falta = VentasTests.FacturaA(fecha:=#1/18/2001#, paraFacturar:=True)
        VentasTests.FacturaA(fecha:=#1/18/2001#)
        VentasTests.Anular(VentasTests.FacturaA(fecha:=#1/18/2001#, paraFacturar:=True))
        Dim f = Cierre()
        Try
            f.dtfecha.Value = #1/18/2001#
            Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("venta " & falta & " con valor 11.2"))
                Assert.Contains(d.Textos, Function(t) t.Contains("Listo"))
            End Using
            Assert.Equal(11.2, Math.Round(CDbl(Entorno.Empresa("select ingreso from caja where referencia=@p0 and tipo='VENTA' and usuario=@p1 and directorio='001'", falta, usuario)), 2))
            ' Two cash rows remain for the day: the normal sale's row and the one Rev. added.
            Assert.Equal(2L, CLng(Entorno.Empresa("select count(*) from caja where fecha='2001-01-18'")))
        Finally
            f.Close()
        End Try
    End Sub

    ' The sales-vs-cash sheet (the form's cash report is FueraTests') is made only for a closed day; the
    ' closing's totals and the cash row's income keep their cents (11.2, not 11.1999998...).
    <Fact>
    Public Sub Ventas_contra_caja_solo_de_un_dia_cerrado()
        Entorno.Menu().ReporteDiaToolStripMenuItem1.PerformClick()
        Dim f = GALLELIX.My.MyProject.Forms.FrmCajaRep
        Try
            Entorno.Empresa("delete from cierredia where fecha='2001-01-19'")
            Entorno.Empresa("delete from egresocab where fecha='2001-01-19'")
            Entorno.Empresa("delete from caja where fecha='2001-01-19'")
            f.dtfecha.Value = #1/19/2001#
            ' With no closing for the day yet, the report refuses with "no esta cerrado".
            Using d As New Dialogos()
                f.Button3.PerformClick()
                Assert.Contains(d.Textos, Function(t) t.Contains("no esta cerrado"))
            End Using
            Dim venta = VentasTests.FacturaA(fecha:=#1/19/2001#)
            ' four more cash invoices saved «Para facturar», which register no cash row: the invoice
            ' list is the longer one
            Dim ultima = ""
            For i = 1 To 4
                ultima = VentasTests.FacturaA(fecha:=#1/19/2001#, paraFacturar:=True)
            Next
            ' Only the first sale has a cash row, so 11.2 matches and no mismatch question is
            ' expected.
            CerrarCaja(#1/19/2001#, "11.2")
            File.Delete("C:\GALLELIX\REPORTEDIAVENTASVSCAJA.XLS")
            f.Button3.PerformClick()
            Dim hoja = File.ReadAllText("C:\GALLELIX\REPORTEDIAVENTASVSCAJA.XLS")
            Assert.Contains(venta, hoja)
            Assert.Contains(ultima, hoja)
            ' The amount must appear as exactly 11.2, with no binary-rounded 11.19999 anywhere in
            ' the sheet.
            Assert.Contains(">11.2<", hoja)
            Assert.DoesNotContain(">11.19999", hoja)
            ' the customer is written "'" & code: Excel's text mark, not part of the cell
            Assert.Contains("<Data ss:Type=""String"">" & CStr(Entorno.Empresa("select cliente from egresocab where refegreso=@p0", venta)) & "</Data>", hoja)
        Finally
            f.Close()
        End Try
    End Sub

    ' A bank and its account made in Bancos › Bancos issue a cheque; the
    ' reconciliation opened from Conciliación for that account and month counts it outstanding
    ' until it is marked debited in Ingresar cheques debitados.
    <Fact>
    Public Sub Cheque_debitado_deja_de_estar_pendiente_en_la_conciliacion()
        Dim m = Entorno.Menu()
        m.BancosToolStripMenuItem1.PerformClick()
        Dim b = GALLELIX.My.MyProject.Forms.FrmCBBancoNuevo
        b.txtcodigo.Text = "ZB18" : b.txtbanco.Text = "BANCO DIECIOCHO" : b.txtnumerocuenta.Text = "1818" : b.cmbtipocuenta.Text = "CORRIENTE"
        ' The ledger account is picked from the F1 list rather than typed.
        Using d As New Dialogos(Elegir("1.01.01.02"))
            Tecla(b.txtcuenta, Keys.F1)
        End Using
        Using d As New Dialogos()
            b.Button1.PerformClick()
        End Using
        ' The bank grid must show code, name, account, number and type in its first five columns.
        Assert.Contains("ZB18|BANCO DIECIOCHO|1.01.01.02|1818|CORRIENTE", Enumerable.Range(1, b.grilla.Rows - 1).Select(Function(i) String.Join("|", Enumerable.Range(0, 5).Select(Function(k) b.grilla.get_TextMatrix(i, k)))))
        b.Close()

        ChequeEmitido("ZB18", "JUAN", "80", Date.Today)

        m.ToolStripMenuItem22.PerformClick()
        Dim c = GALLELIX.My.MyProject.Forms.FrmCBBancosConcilia
        Using d As New Dialogos(Elegir("ZB18"))
            Tecla(c.txtbanco, Keys.F1)
        End Using
        c.txtsaldofin.Text = "500"
        ' The conciliation keeps the form's default dates. With a statement balance of 500, the 80
        ' cheque shows in row 7 as outstanding.
        c.Button1.PerformClick()
        Assert.Equal({"500", "80"}, {GALLELIX.My.MyProject.Forms.FrmCBResumenConciliacion.grilla1.get_TextMatrix(1, 1), GALLELIX.My.MyProject.Forms.FrmCBResumenConciliacion.grilla1.get_TextMatrix(7, 1)})

        m.IngresarChequesDebitadosToolStripMenuItem.PerformClick()
        Dim d18 = GALLELIX.My.MyProject.Forms.FrmCBChequedebitado
        ' The first ZB18 row in the list of cheques still to debit is marked debited.
        d18.grilla.Row = Enumerable.Range(1, d18.grilla.Rows - 1).First(Function(i) d18.grilla.get_TextMatrix(i, 0) = "ZB18")
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            d18.Button1.PerformClick()
        End Using
        Assert.DoesNotContain("ZB18", Enumerable.Range(1, d18.grilla.Rows - 1).Select(Function(i) d18.grilla.get_TextMatrix(i, 0)))
        d18.Close()

        ' Re-running the same conciliation form must now show 0 outstanding in row 7.
        c.Button1.PerformClick()
        Dim r = GALLELIX.My.MyProject.Forms.FrmCBResumenConciliacion
        Assert.Equal("0", r.grilla1.get_TextMatrix(7, 1))
        r.Close()
        c.Close()
    End Sub
End Class
