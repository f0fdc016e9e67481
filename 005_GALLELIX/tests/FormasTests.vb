Imports GALLELIX

' Jobs that pass through the forms GALLELIX opens but its first commit lacked (password check,
' bank documents and cheques, opening cash, output choice, product, journal edit),
' after the program's login (Entorno.Menu) against main DB GALLELIX and company DB GALLELIX001.
Public Class FormasTests
    ''' <summary>
    ''' Each test that needs a logged-in session calls this first. The two tests of stand-alone
    ''' dialogs (FrmImprimir and FrmVentaPantallaVuelto) do not call it.
    ''' </summary>
    Private Shared Sub Sesion()
        Entorno.Menu()
    End Sub

    ' Disposes the dialogs' default instances while the display is up (Mono's finalizer at the end
    ' of the run cannot take a dialog off its owner).
    Private Shared Sub Soltar()
        ' Nothing is the only value a My.Forms default-instance property accepts; assigning it
        ' disposes the form, so the next access to the property builds a fresh one.
        GALLELIX.My.MyProject.Forms.FrmUsuarioClave = Nothing
        GALLELIX.My.MyProject.Forms.FrmImprimir = Nothing
        GALLELIX.My.MyProject.Forms.FrmVentaPantallaVuelto = Nothing
        GALLELIX.My.MyProject.Forms.FrmPantallaCuentaCli = Nothing
    End Sub

    <Fact>
    Public Sub CancelarOCerrarLaClaveDejaNO()
        ' CLAVECOMPROBACION is set to "SI" before each ShowDialog, so a "NO" afterwards can only
        ' have been written by the dialog itself.
        Sesion()
        CLAVECOMPROBACION = "SI"
        ' The handler given to Dialogos acts on the dialog that the ShowDialog call below opens:
        ' here it presses Button2.
        Using d As New Dialogos(Dialogos.Con(Sub(f) DirectCast(f, FrmUsuarioClave).Button2.PerformClick()))
            GALLELIX.My.MyProject.Forms.FrmUsuarioClave.ShowDialog()
        End Using
        Assert.Equal("NO", CLAVECOMPROBACION)
        ' The flag is reset so the second case, closing the window with no button at all, is
        ' checked on its own.
        CLAVECOMPROBACION = "SI"
        Using d As New Dialogos(Dialogos.Con(Sub(f) f.Close()))
            GALLELIX.My.MyProject.Forms.FrmUsuarioClave.ShowDialog()
        End Using
        Assert.Equal("NO", CLAVECOMPROBACION)
        ' Disposes the default FrmUsuarioClave so later tests that show it start from a new form.
        Soltar()
    End Sub

    <Fact>
    Public Sub ModificarDocumentoBancarioLoPasaALaPantallaDeIngresoYSeGuardaDeNuevo()
        Sesion()
        ClientesBancosTests.BancoNuevo("BANCO PRUEBA", "BANCO PRUEBA", "1.01.01.02", "111")
        ' Deleting the bank's documents first makes the later count of 0 independent of earlier
        ' runs.
        Empresa("delete from documentos where banco='BANCO PRUEBA'")
        ClientesBancosTests.DocumentoBancario("BANCO PRUEBA", "111", "77", "Credito por intereses", "12.5", True, Date.Today)
        Dim m As New FrmCBDocumentosMant()
        m.Show()
        ' Row 0 is the header, so Range(1, Rows - 1) covers rows 1 to Rows - 1. First throws if no
        ' row names the bank.
        Dim fila = Enumerable.Range(1, m.grilla2.Rows - 1).First(Function(i) m.grilla2.TextMatrix(i, 0) = "BANCO PRUEBA")
        m.grilla2.Row = fila
        ' The click handler is called directly once Row is set. Because every document of this
        ' bank was deleted and one was added, row 1 of grilla1 is that document.
        m.grilla2_click()
        m.grilla1.Row = 1
        ' Yes answers the confirmation that Button3 raises.
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes))
            m.Button3.PerformClick()
        End Using
        Dim c = GALLELIX.My.MyProject.Forms.FrmCBDocumento
        ' Modifying removes the row from documentos and hands its data to the FrmCBDocumento
        ' default instance. Saving that form writes it back with the new value.
        Assert.Equal(0L, CLng(Empresa("select count(*) from documentos where banco='BANCO PRUEBA'")))
        Assert.Equal("111", c.txtnumerocuenta.Text)
        ' option1 matches the credit kind the document was made with, which the query below
        ' selects by debitocredito='CREDITO'.
        Assert.True(c.option1.Checked)
        c.txtvalor.Text = "15"
        Using d As New Dialogos()
            c.Button1.PerformClick()
        End Using
        Assert.Equal(15.0, CDbl(Empresa("select valor from documentos where banco='BANCO PRUEBA' and documentonumero='77' and debitocredito='CREDITO'")))
        c.Close()
        m.Close()
    End Sub

    <Fact>
    Public Sub EmisionDeChequeProponeElSiguienteNumeroYLoRegistra()
        Sesion()
        ClientesBancosTests.BancoNuevo("BANCO CHEQUES", "BANCO CHEQUES", "1.01.01.02", "222")
        Empresa("delete from cheques where banco='BANCO CHEQUES'")
        ' primero is the number of the cheque just issued. With primero = 5, for example, the form
        ' should propose 6, save cheque 6, and then show 7.
        Dim primero = Val(ClientesBancosTests.ChequeEmitido("BANCO CHEQUES", "PROVEEDOR CERO", "5", Date.Today))
        Dim f = GALLELIX.My.MyProject.Forms.FrmCBChequeEmision
        f.CargarBancos()
        ' The loop has no exit, so if several rows match, the last matching row is the one
        ' selected.
        For i = 1 To f.grilla2.Rows - 1
            If f.grilla2.TextMatrix(i, 0) = "BANCO CHEQUES" Then f.grilla2.Row = i
        Next
        ' clickbanco loads the selected bank into the form, including the next cheque number
        ' checked below.
        f.clickbanco()
        Assert.Equal(CStr(primero + 1), f.txtnumcheque.Text)
        f.grilla1.TextMatrix(1, 0) = "PAGO"
        f.grilla1.TextMatrix(1, 2) = "PROVEEDOR UNO"
        f.grilla1.TextMatrix(1, 3) = "120.5"
        f.Show()
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        ' @p0 is bound to primero + 1, which is the number the form proposed and saved.
        Assert.Equal(120.5, CDbl(Empresa("select valor from cheques where banco='BANCO CHEQUES' and chequenumero=@p0 and nombre='PROVEEDOR UNO' and emitido='SI'", primero + 1)))
        ' After saving, the form proposes the following number again.
        Assert.Equal(CStr(primero + 2), f.txtnumcheque.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub IngresoDeCajaDelDiaSePideUnaSolaVez()
        Sesion()
        ' Parámetros › Inicio saves it and ends the program (End): ticked in a child process.
        HerramientasTests.EnHijo(NameOf(CajaDelDiaHijo), GetType(FormasTests))
        ' Removing this user's opening-cash row makes the first call below ask for the amount
        ' again.
        Empresa("delete from caja where tipo='INGDIA' and usuario=@p0", usuario)
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                  DirectCast(f, FrmCajaIngreso).txtvalor.Text = "25"
                                                  DirectCast(f, FrmCajaIngreso).Button1.PerformClick()
                                              End Sub))
            ' registraringresoDiacaja is called on the menu form that Entorno.Menu() returns,
            ' without going through a menu item.
            Entorno.Menu().registraringresoDiacaja()
        End Using
        Assert.Equal(25.0, CDbl(Empresa("select ingreso from caja where tipo='INGDIA' and usuario=@p0 and estado='REGISTRO'", usuario)))
        Using d As New Dialogos()
            Entorno.Menu().registraringresoDiacaja()
            ' With the day's row already saved, the second call shows no dialog at all, so no text
            ' is collected.
            Assert.Empty(d.Textos)
        End Using
        ' Turns the setting written by the child back off, so later logins do not ask for opening
        ' cash.
        SaveSetting("GALLELIX", "DATOSBASICOS", "INGRESARVALORDIACAJA", "0")
    End Sub

    <HerrHijo>
    Public Sub CajaDelDiaHijo()
        ' Runs only in the child process that EnHijo starts, because saving the Inicio tab ends
        ' the process.
        Entorno.Inicio(Sub(f) f.chkingresarvalordia.Checked = True)
    End Sub

    <Fact>
    Public Sub ImprimirDevuelveLaSalidaElegidaY4AlCancelar()
        ' The two answers are used in order, one per ShowDialog. The first chooses option2 and
        ' accepts, which leaves IndicaImpresion at 2; the second cancels, which leaves it at 4.
        Using d As New Dialogos(Dialogos.Con(Sub(f)
                                                  DirectCast(f, FrmImprimir).option2.Checked = True
                                                  DirectCast(f, FrmImprimir).Button1.PerformClick()
                                              End Sub), Dialogos.Boton(DialogResult.Cancel))
            GALLELIX.My.MyProject.Forms.FrmImprimir.ShowDialog()
            Assert.Equal(2, IndicaImpresion)
            GALLELIX.My.MyProject.Forms.FrmImprimir.ShowDialog()
            Assert.Equal(4, IndicaImpresion)
        End Using
        Soltar()
    End Sub

    <Fact>
    Public Sub ProductoNuevoSeGuardaYSeAbreModalTrasAbrirseEnElMenu()
        Sesion()
        Empresa("delete from productos where codigo='PN-1'")
        Dim p = GALLELIX.My.MyProject.Forms.FrmProdNuevo
        ' The default instance is opened as an MDI child of the menu, the way the menu itself
        ' opens it.
        p.MdiParent = Entorno.Menu()
        p.Show()
        p.txtcodigo.Text = "PN-1"
        p.txtdescripcion.Text = "PRODUCTO NUEVO"
        p.txtprecio.Text = "3.5"
        Using d As New Dialogos()
            p.Button1.PerformClick()
        End Using
        ' The saved row is looked up in the session's warehouse (CODIGOBODEGA) with
        ' conosiniva='*'.
        Assert.Equal(3.5, CDbl(Empresa("select precio from productos where codigo='PN-1' and cbodega=@p0 and conosiniva='*'", CODIGOBODEGA)))
        Using d As New Dialogos(Dialogos.Boton(DialogResult.Cancel))
            GALLELIX.My.MyProject.Forms.FrmProdNuevo.txtcodigo.Focus()
            ' The same default instance, still open inside the menu, is now shown modally and
            ' cancelled. The test passes only if this call returns without an exception.
            GALLELIX.My.MyProject.Forms.FrmProdNuevo.ShowDialog()
        End Using
        p.Close()
    End Sub

    <Fact>
    Public Sub ModificarDiarioReescribeSusLineas()
        Sesion()
        Dim venta = VentasTests.FacturaA()
        Dim f = GALLELIX.My.MyProject.Forms.FrmContaAsientoModifica
        ' The sale's journal is found by its reference "CV-" plus the sale number. max picks the
        ' newest journal if there are several.
        f.numerodiario = CLng(Empresa("select max(diario) from transacciones where referencia=@p0", "CV-" & venta))
        f.Show()
        ' The sale's entry: cash 11.20 against sales 10.00 and VAT 1.20.
        Assert.Equal(3, f.g.Rows.Count)
        ' Single throws if the account has no line or more than one, so each edit below reaches
        ' exactly one row.
        Dim linea = Function(cuenta As String) f.g.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = cuenta)
        ' The new amounts still balance: cash 12 against sales 10.80 plus the unchanged VAT 1.20.
        linea("1.01.01.01").Cells(3).Value = "12"
        linea("4.01.01").Cells(3).Value = "-10.8"
        Using d As New Dialogos()
            f.Button1.PerformClick()
        End Using
        Assert.Equal(12.0, CDbl(Empresa("select valor from transacciones where diario=@p0 and cuenta='1.01.01.01'", f.numerodiario)))
        ' The journal still has 3 rows after saving, so its lines were rewritten rather than
        ' appended.
        Assert.Equal(3L, CLng(Empresa("select count(*) from transacciones where diario=@p0", f.numerodiario)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PantallaDeVueltoRestaElTotalDeLoRecibido()
        Dim f = GALLELIX.My.MyProject.Forms.FrmVentaPantallaVuelto
        f.lbltotal.Text = "20"
        Using d As New Dialogos(Dialogos.Con(Sub(v)
                                                  DirectCast(v, FrmVentaPantallaVuelto).txtrecibido.Text = "50"
                                                  v.DialogResult = DialogResult.OK
                                              End Sub))
            f.ShowDialog()
        End Using
        ' 50 received minus the total of 20 gives 30. Format with "0.00" produces it the way the
        ' form shows it, with the culture's decimal separator.
        Assert.Equal(Format(30, "0.00"), f.lblvuelto.Text)
        Soltar()
    End Sub
End Class
