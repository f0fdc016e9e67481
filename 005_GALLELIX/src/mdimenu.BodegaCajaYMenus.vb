' Holds the main MDI form's startup helpers and menu handlers. CrearBodega seeds the bodegas table
' with two warehouses when it is empty, and otherwise reloads the default warehouse from the
' settings store. registraringresoDiacaja checks the Caja table for today's opening-cash row and
' asks for it if it is absent. Most handlers attach a default form instance as an MDI child and
' show it. Several others write the current directory to the EMPRESA settings section and then
' start PrParametros.exe with a switch, so the Mdlprincipal module fields and the NOMBREINFACO
' settings are the state that all of these share.
Partial Public Class mdimenu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Makes sure a default warehouse exists and is known. On an empty table it inserts codes 1 and
    ''' 99 and saves code 1 as the company's default. Otherwise it restores the saved default,
    ''' falling back to the first row.
    ''' </summary>
    Sub CrearBodega()
        Dim CON As New ADODB.Connection
        ' A client-side cursor keeps the result set on the client, which supports the AddNew,
        ' Update and MoveFirst calls below on this static, optimistic recordset.
        CON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the plain concatenation of three module values, so each one
        ' must carry its own separators.
        CON.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        Dim RECsel As New ADODB.Recordset
        RECsel.Open("select * from bodegas", CON, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' EOF right after opening means the table has no rows at all, so the seeding branch runs
        ' only against an empty bodegas table.
        If RECsel.EOF Then
            RECsel.AddNew()
            Mdlprincipal.CODIGOBODEGA = 1
            Mdlprincipal.DESCRIPCIONBODEGA = "BODEGA PRINCIPAL"
            If Trim(Mdlprincipal.CODIGOBODEGA) = "" Then
                Mdlprincipal.CODIGOBODEGA = "1"
            End If
            If Trim(Mdlprincipal.DESCRIPCIONBODEGA) = "" Then
                Mdlprincipal.DESCRIPCIONBODEGA = "BODEGA PRINCIPAL"
            End If

            ' Mid from position 1 keeps at most the first 20 characters of the code and 50 of the
            ' description, so longer values are cut rather than rejected.
            RECsel.Fields("codigo").Value = Mid(Mdlprincipal.CODIGOBODEGA, 1, 20)
            RECsel.Fields("descripcion").Value = Mid(Mdlprincipal.DESCRIPCIONBODEGA, 1, 50)
            ' A single dot is written for location and responsible person instead of leaving them
            ' empty.
            RECsel.Fields("ubicacion").Value = "."
            RECsel.Fields("responsable").Value = "."
            ' The accounting account comes from DATOSBASICOS/FINVMERCUENTA and becomes an empty
            ' string if that setting was never saved.
            RECsel.Fields("ctacontable").Value = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", "")
            RECsel.Update()


            ' A second row, code 99 GASTOS, is added to the same recordset. Each AddNew is paired
            ' with its own Update, so each row is committed separately.
            RECsel.AddNew()
            RECsel.Fields("codigo").Value = 99
            RECsel.Fields("descripcion").Value = "GASTOS"
            RECsel.Fields("ubicacion").Value = "."
            RECsel.Fields("responsable").Value = "."
            ' Both seeded warehouses receive the same accounting account.
            RECsel.Fields("ctacontable").Value = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", "")
            RECsel.Update()


            ' The section name includes the company, for example "BODEGA" & 3 gives "BODEGA3", so
            ' each company keeps its own default. The Else branch reads these same keys back.
            SaveSetting(Mdlprincipal.NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "CODIGO", Mdlprincipal.CODIGOBODEGA)
            SaveSetting(Mdlprincipal.NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "DESCRIPCION", Mdlprincipal.DESCRIPCIONBODEGA)


        Else
            ' The current module value is passed as the default, so if nothing was saved for this
            ' company the field keeps whatever it already held.
            Mdlprincipal.CODIGOBODEGA = GetSetting(NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "CODIGO", Mdlprincipal.CODIGOBODEGA)
            Mdlprincipal.DESCRIPCIONBODEGA = GetSetting(NOMBREINFACO, "BODEGA" & EMPRESAACTUAL, "DESCRIPCION", Mdlprincipal.DESCRIPCIONBODEGA)
            ' MoveFirst positions on whichever row the unordered query returns first. That row is
            ' the fallback below.
            RECsel.MoveFirst()
            ' The fallback applies only when the saved code is blank, and it then overwrites the
            ' description as well, even if a description had been saved.
            If Trim(Mdlprincipal.CODIGOBODEGA) = "" Then
                Mdlprincipal.CODIGOBODEGA = RECsel.Fields("CODIGO").Value
                Mdlprincipal.DESCRIPCIONBODEGA = RECsel.Fields("DESCRIPCION").Value
            End If

        End If
        ' The recordset is closed before its connection.
        RECsel.Close()
        CON.Close()


    End Sub

    ''' <summary>
    ''' Like most handlers here, this uses the form's default instance, so repeated clicks reuse the
    ''' same form rather than creating a new one.
    ''' </summary>
    Private Sub GestionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionToolStripMenuItem.Click
        FrmHerrUsrNuevo.MdiParent = Me
        FrmHerrUsrNuevo.Show()
    End Sub

    Private Sub CategoriasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriasToolStripMenuItem.Click

        ' The current directory is handed to the external program through the settings store, not
        ' on its command line, so it must be saved before Shell runs.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", Mdlprincipal.DIRECTORIOACTUAL)

        ' The executable is expected in a folder named after NOMBREINFACO at the root of drive C.
        ' /CAT selects what it opens, and Shell returns without waiting for it.
        Shell("c:\" & Mdlprincipal.NOMBREINFACO & "\PrParametros.exe /CAT", AppWinStyle.NormalFocus)
    End Sub

    Private Sub RestriccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any TIPOUSUARIO other than exactly ADMINISTRADOR gets this message and nothing more.
        If Mdlprincipal.TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Funcion no disponible para el usuario " & Mdlprincipal.usuario & " Debe ser usuario del tipo ADMINISTRADOR", MsgBoxStyle.Information, "Nivel de Seguridad")
        Else

        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TraspasosDeBodegaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraspasosDeBodegaToolStripMenuItem.Click
        FrmBodTraspaso.MdiParent = Me
        FrmBodTraspaso.Show()
    End Sub



    Private Sub InformacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformacionToolStripMenuItem.Click

        ' ShowDialog is modal, so the backup form opens only after the user dismisses this notice.
        FrmMensajes.LBLETIQUETA.Text = "INFORMACION"
        FrmMensajes.TXTMENSAJE.Text = "Se recomienda respaldar por lo menos 1 vez a la semana la informacion"
        FrmMensajes.ShowDialog()

        FrmHerrRespaldo.MdiParent = Me
        FrmHerrRespaldo.Show()
    End Sub

    Private Sub CalculadoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculadoraToolStripMenuItem.Click

        ' Starts the system calculator as a separate process by its short name.
        Process.Start("calc")

    End Sub

    Private Sub TarjetasDeCreditoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This handler, for the item ending in "Facturas", opens the purchase credit-note form.
    ''' </summary>
    Private Sub NotasDeCreditoAFacturasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotasDeCreditoAFacturasToolStripMenuItem.Click
        FrmCompraNC.MdiParent = Me
        FrmCompraNC.Show()
    End Sub

    ''' <summary>
    ''' This handler, for the item ending in "Factura", opens the sales credit-note form, so the two
    ''' similar names lead to different modules.
    ''' </summary>
    Private Sub NotasDeCreditoAFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotasDeCreditoAFacturaToolStripMenuItem.Click
        FrmVentaNC.MdiParent = Me
        FrmVentaNC.Show()
    End Sub
    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click
        ' Same pattern as the categories item, but PrParametros.exe is started with /CLI.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", Mdlprincipal.DIRECTORIOACTUAL)

        Shell("c:\" & Mdlprincipal.NOMBREINFACO & "\PrParametros.exe /CLI", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ProveedoresToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProveedoresToolStripMenuItem1.Click
        SaveSetting(Mdlprincipal.NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", Mdlprincipal.DIRECTORIOACTUAL)

        ' The /PROV switch is passed with the same saved directory.
        Shell("c:\" & Mdlprincipal.NOMBREINFACO & "\PrParametros.exe /PROV", AppWinStyle.NormalFocus)
    End Sub

    Private Sub CategoriaEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriaEmpleadosToolStripMenuItem.Click
        FrmRolCateg.MdiParent = Me
        FrmRolCateg.Show()
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        ' Whatever the item's name suggests, this click opens FrmGoogleStreet.
        FrmGoogleStreet.MdiParent = Me
        FrmGoogleStreet.Show()
    End Sub

    Private Sub ReporteListadoBancosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' actualizarcuentanifs runs to completion here before the external report process is
        ' launched.
        Mdlprincipal.actualizarcuentanifs()

        SaveSetting(Mdlprincipal.NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", Mdlprincipal.DIRECTORIOACTUAL)

        ' The accounts report is opened by PrParametros.exe with the /REPCTAS switch.
        Shell("c:\" & Mdlprincipal.NOMBREINFACO & "\PrParametros.exe /REPCTAS", AppWinStyle.NormalFocus)
    End Sub

    Private Sub TraspasoDeInformacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraspasoDeInformacionToolStripMenuItem.Click
        FrmHerrEmpTraspaso.MdiParent = Me
        FrmHerrEmpTraspaso.Show()
    End Sub

    Private Sub RetencionAFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetencionAFacturaToolStripMenuItem.Click
        FrmVentaRetieneImpdoble.MdiParent = Me
        FrmVentaRetieneImpdoble.Show()
    End Sub

    Private Sub ImportarDatosInicialesDeExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDatosInicialesDeExcelToolStripMenuItem.Click
        FrmHerrImpDatos.MdiParent = Me
        FrmHerrImpDatos.Show()
    End Sub

    Private Sub SaldosIncialesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldosIncialesToolStripMenuItem.Click

        FrmCliSaldos.MdiParent = Me
        FrmCliSaldos.Show()
    End Sub

    Private Sub SaldosInicialesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldosInicialesToolStripMenuItem.Click
        FrmProvSaldos.MdiParent = Me
        FrmProvSaldos.Show()
    End Sub

    ''' <summary>
    ''' Asks for the day's opening cash entry at most once per user, directory and date, and only
    ''' when enabled. Val turns the setting into a number, so "1" enables it, while "0", "" and
    ''' non-numeric text all give 0 and skip it.
    ''' </summary>
    Sub registraringresoDiacaja()
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "INGRESARVALORDIACAJA", "0")) = 0 Then
            Exit Sub
        End If
        Dim CON1 As New ADODB.Connection
        CON1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' For Access, the cash database is BDCaja.MDB in UNIDADoRED\NOMBREINFACO, opened with a
        ' Jet password. Otherwise NombreCONEXION alone must be a complete connection string.
        If TipoBase = "ACCESS" Then
            CON1.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDCaja.MDB;Jet OLEDB:Database Password=<CAJA_DB_PASSWORD>;")
        Else
            CON1.Open(NombreCONEXION)
        End If
        Dim REC1 As New ADODB.Recordset
        ' Apostrophes are doubled in the directory and user name, so O'Neil becomes O''Neil inside
        ' the literal. Today's date is formatted with FORMATF and wrapped in sigfech on both
        ' sides.
        REC1.Open("select * from Caja where directorio='" & Replace(DIRECTORIOACTUAL, "'", "''") & "' and fecha=" & sigfech & Format(Now.Date, FORMATF) & sigfech & " and usuario='" & Replace(usuario, "'", "''") & "' and tipo = 'INGDIA'", CON1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' No INGDIA row for today means the opening entry is still missing. The modal dialog
        ' blocks the caller until it is closed.
        If REC1.EOF Then
            FrmCajaIngreso.ShowDialog()
        End If
        REC1.Close()
        CON1.Close()
    End Sub

    Private Sub BloquearSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearSistemaToolStripMenuItem.Click
        ' The lock form is shown modally, so the main form cannot be used while it is open.
        FrmHerrBloq.ShowDialog()
    End Sub

    Private Sub ModificarCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarCuentaToolStripMenuItem.Click
        ' After the modal password dialog closes, a CLAVECOMPROBACION of "NO" stops here, and any
        ' other value opens the balances form.
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then Exit Sub
        FrmCuentaSaldos.MdiParent = Me
        FrmCuentaSaldos.Show()
    End Sub

    Private Sub CargarInventarioInicialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarInventarioInicialToolStripMenuItem.Click
        Dim CON As New ADODB.Connection
        CON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' Opens the kardex database, whose connection string is built by concatenation like the
        ' others.
        CON.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        Dim REC1 As New ADODB.Recordset
        ' Any kardex row whose concepto is not 'Inventario Inicial' counts as a product movement.
        ' Under SQL comparison rules, rows with a NULL concepto do not match and are not counted.
        REC1.Open("select * FROM KARDEX WHERE concepto<> 'Inventario Inicial'", CON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' If even one such row exists, both objects are closed before the method exits, so no
        ' connection is left open on this path.
        If REC1.EOF = False Then

            MsgBox("Existen movimientos en productos, imposible registrar un Inventario Inicial", MsgBoxStyle.Critical, "Información")
            REC1.Close()
            CON.Close()
            Exit Sub
        End If
        ' The connection is released before the modal warning, so none is held while the user
        ' reads it.
        REC1.Close()
        CON.Close()


        FrmMensajes.LBLETIQUETA.Text = "PRECAUCION"
        FrmMensajes.TXTMENSAJE.Text = " Esta opcion es de uso restringido tenga mucho cuidado al modificar esta informacion "
        ' The warning is modal and must be dismissed before the initial-inventory form appears.
        FrmMensajes.ShowDialog()


        FrmProdInvInicial.MdiParent = Me
        FrmProdInvInicial.Show()
    End Sub

    Private Sub EliminarCuentasPorPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCuentasPorPagarToolStripMenuItem.Click
        FrmProvxPagarEli.MdiParent = Me
        FrmProvxPagarEli.Show()
    End Sub

    Private Sub EliminarCuentasPorCobrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCuentasPorCobrarToolStripMenuItem.Click
        FrmClixCobrarEli.MdiParent = Me
        FrmClixCobrarEli.Show()
    End Sub

    Private Sub BancosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BancosToolStripMenuItem1.Click
        ' Opens the bank maintenance form as an MDI child.
        FrmCBBancoNuevo.MdiParent = Me
        FrmCBBancoNuevo.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        FrmContaCompr.MdiParent = Me
        FrmContaCompr.Show()
    End Sub

    Private Sub LibroDiarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroDiarioToolStripMenuItem.Click
        FrmContaDiarios.MdiParent = Me
        FrmContaDiarios.Show()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub VendedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendedoresToolStripMenuItem.Click
        FrmVendNuevo.MdiParent = Me
        FrmVendNuevo.Show()
    End Sub

    Private Sub IngresoDeActivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngresoDeActivosToolStripMenuItem.Click
        FrmContaActivos.MdiParent = Me
        FrmContaActivos.Show()
    End Sub

    Private Sub DepreciacionDeActivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepreciacionDeActivosToolStripMenuItem.Click
        FrmContaActivosDeprecia.MdiParent = Me
        FrmContaActivosDeprecia.Show()
    End Sub

    Private Sub LibroMayorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroMayorToolStripMenuItem.Click
        FrmContaLibroMayorTotal.MdiParent = Me
        FrmContaLibroMayorTotal.Show()
        ' presentar_cuentas is called after Show, so the ledger form has loaded before its
        ' accounts are filled in.
        FrmContaLibroMayorTotal.presentar_cuentas()
    End Sub

    Private Sub CierreDePeriodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CierreDePeriodoToolStripMenuItem.Click
        FrmContaCierrePeriodo.MdiParent = Me
        ' Period closing opens as a non-modal MDI child like the other accounting forms.
        FrmContaCierrePeriodo.Show()
    End Sub

    Private Sub MantenimientoDeEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoDeEmpleadosToolStripMenuItem.Click
        FrmRolEmpNuevo.MdiParent = Me
        FrmRolEmpNuevo.Show()
    End Sub

    Private Sub MarcacionDePersonlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcacionDePersonlToolStripMenuItem.Click
        FrmRolEmpMarca.MdiParent = Me
        FrmRolEmpMarca.Show()
    End Sub

    Private Sub ReportesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportesToolStripMenuItem2.Click
        FrmRolReportes.MdiParent = Me
        FrmRolReportes.Show()
    End Sub

    Private Sub ReportesToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportesToolStripMenuItem3.Click

        SaveSetting(Mdlprincipal.NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", Mdlprincipal.DIRECTORIOACTUAL)
        ' The warehouse reports are produced by PrParametros.exe with /BOD, after the same
        ' directory hand-off.
        Shell("c:\" & Mdlprincipal.NOMBREINFACO & "\PrParametros.exe /BOD", AppWinStyle.NormalFocus)

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        FrmCompraRep.MdiParent = Me
        FrmCompraRep.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        FrmVentaRep.MdiParent = Me
        FrmVentaRep.Show()
    End Sub

    Private Sub ListadoDeCuentasPorCObrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeCuentasPorCObrarToolStripMenuItem.Click

        FrmCliKardex.MdiParent = Me
        FrmCliKardex.Show()
    End Sub

    Private Sub ListadoDeCuentasPorPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeCuentasPorPagarToolStripMenuItem.Click

        FrmProvKardex.MdiParent = Me
        FrmProvKardex.Show()
    End Sub

    Private Sub SaldosDeCuentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldosDeCuentasToolStripMenuItem.Click
        FrmContaRepSaldos.MdiParent = Me
        FrmContaRepSaldos.Show()
    End Sub

    Private Sub EstadoDePerdidasYGananciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadoDePerdidasYGananciasToolStripMenuItem.Click
        FrmContaRepPyG.MdiParent = Me
        FrmContaRepPyG.Show()
    End Sub

    Private Sub BalancesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalancesToolStripMenuItem.Click
        FrmContaRepBalances.MdiParent = Me
        FrmContaRepBalances.Show()
    End Sub

    Private Sub AnalisisVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalisisVerticalToolStripMenuItem.Click
        FrmContaRepAV.MdiParent = Me
        FrmContaRepAV.Show()
    End Sub

    Private Sub IndicesFinancierosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndicesFinancierosToolStripMenuItem.Click
        FrmContaRepIF.MdiParent = Me
        FrmContaRepIF.Show()
    End Sub

    Private Sub ReporteDiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TomaFisicaDeInventariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TomaFisicaDeInventariosToolStripMenuItem.Click
        FrmProdTomaFisica.MdiParent = Me
        FrmProdTomaFisica.Show()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        FrmRolDescuentos.MdiParent = Me
        FrmRolDescuentos.Show()
    End Sub

    Private Sub ListadoDeEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RolDePagosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ActualizacionMasivaDePrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizacionMasivaDePrToolStripMenuItem.Click
        ' Unlike the empty restrictions handler, this check blocks non-administrators from mass
        ' product updates before the form is created.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Usuario no tiene acceso a esta opcion")
            Exit Sub
        End If
        FrmProdActMasiva.MdiParent = Me
        FrmProdActMasiva.Show()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        FrmRolIngreso.MdiParent = Me
        FrmRolIngreso.Show()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Payroll generation is opened without a user-type check, unlike the mass update above.
        FrmRolGenerar.MdiParent = Me
        FrmRolGenerar.Show()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        FrmRolBloquear.MdiParent = Me
        FrmRolBloquear.Show()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        FrmContaActivosRep.MdiParent = Me
        FrmContaActivosRep.Show()
    End Sub

    Private Sub ReportesToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportesToolStripMenuItem4.Click
        ' Bank reports open as an MDI child, like the other report forms.
        FrmCBReportes.MdiParent = Me
        FrmCBReportes.Show()
    End Sub

    Private Sub RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem.Click
        ' Registers balances according to the auxiliary ledger. Its companion viewer is opened by
        ' the next handler.
        FrmCBLibroAuxReg.MdiParent = Me
        FrmCBLibroAuxReg.Show()
    End Sub

    Private Sub LibroAuxiliarDeBancosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroAuxiliarDeBancosToolStripMenuItem.Click
        ' Opens the auxiliary bank ledger form as an MDI child.
        FrmCBLibroAux.MdiParent = Me
        FrmCBLibroAux.Show()
    End Sub
End Class
