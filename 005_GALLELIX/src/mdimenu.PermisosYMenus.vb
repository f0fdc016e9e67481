' Menu handlers for the main MDI window. Most items open a form as an MDI child of this window, a
' few launch executables or documents from a folder on C: named by NOMBREINFACO, and several
' refuse to run when TipoBase is "ACCESS". Per-user menu permissions come from desactivarMenus,
' which walks a menu tree recursively and asks verifica_menu_usuario, with one database query per
' item, whether a row in restricciones_por_usuario exists for that menu and user. RecorrerMenus
' repeats the same walk to append menu names to the clipboard for the listing handler. Globals
' such as TipoBase, usuario, menu_actual and NOMBREINFACO are read throughout and must already
' hold values when these handlers run.
Imports System.Math
Imports System.IO.Path
Imports System.Data.OleDb
Partial Public Class mdimenu
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub ChuequesProtestadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChuequesProtestadosToolStripMenuItem.Click
        ' Forms are reached through their default instances, so repeated clicks show the same open
        ' window instead of creating a second one. Setting MdiParent before Show makes the form
        ' open inside this window.
        FrmCliChequeProtestado.MdiParent = Me : FrmCliChequeProtestado.Show()
    End Sub

    Private Sub ToolStripMenuItem25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        FrmSRIunirempresas.MdiParent = Me : FrmSRIunirempresas.Show()
    End Sub

    Private Sub FechasDeDeclaracionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FechasDeDeclaracionToolStripMenuItem.Click
        FrmSRIFechasdeclaracion.MdiParent = Me : FrmSRIFechasdeclaracion.Show()
    End Sub

    Private Sub ReportesToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportesToolStripMenuItem5.Click
        ' Runs the report generator from the fixed folder "c:\" & NOMBREINFACO, so the path only
        ' resolves when the program is installed there.
        Shell("c:\" & NOMBREINFACO & "\generadorreportes.exe", vbNormalFocus) : Exit Sub
    End Sub

    Private Sub VentanasEnCascadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VentanasEnCascadaToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Dim rutadeacrobat As String
        ' The Acrobat path is read from the registry settings under the NOMBREINFACO application.
        ' An empty string is returned when the value was never saved.
        rutadeacrobat = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ACROBATREADER", "")
        ' With no saved Acrobat path the click does nothing. Otherwise the manual is passed to the
        ' reader as a command-line argument and opens maximized.
        If rutadeacrobat <> "" Then Shell(rutadeacrobat & " " & "c:\" & NOMBREINFACO & "\MANUALINFACO.pdf", vbMaximizedFocus) Else Exit Sub

    End Sub

    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        FrmHerrExpDatos.MdiParent = Me : FrmHerrExpDatos.Show()
    End Sub

    Private Sub ToolStripMenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Dim Ecompras As ADODB.Connection
        Dim Rscompras As ADODB.Recordset
        ' The transfer form opens only for an SQL database. With any other TipoBase the click has
        ' no effect.
        If TipoBase = "SQL" Then
            Ecompras = New ADODB.Connection
            Ecompras.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' Client-side cursor and the MSDataShape provider over the ODBC DSN, using the
            ' globally stored user and password.
            Ecompras.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
            Rscompras = New ADODB.Recordset
            ' Looks for any company other than the current one. Single quotes in the name are
            ' doubled so that the SQL literal stays well formed.
            Rscompras.Open("select nombre from empresas where nombre<>'" & Replace(EMPRESAACTUAL, "'", "''") & "' order by nombre;", Ecompras, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' A transfer needs a second company. With none, the recordset and connection are
            ' closed before leaving so that nothing is left open.
            If Rscompras.EOF = True Then MsgBox("No existe otra empresa para hacer la transferencia, imposible continuar") : Rscompras.Close() : Ecompras.Close() : Exit Sub
            Rscompras.Close() : Ecompras.Close()
            ' The form is opened only after both ADO objects are closed, so the check holds no
            ' connection while the form runs.
            FrmProdTraspasoentrelocal.MdiParent = Me : FrmProdTraspasoentrelocal.Show()
        End If
    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click
        FrmVentaRetieneImp.MdiParent = Me : FrmVentaRetieneImp.Show()
    End Sub

    Private Sub ToolStripMenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem33.Click
        FrmContaCompr.MdiParent = Me : FrmContaCompr.Show()
    End Sub

    Private Sub ToolStripMenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem35.Click
        FrmVisionRapidaEmpresa.MdiParent = Me : FrmVisionRapidaEmpresa.Show()
    End Sub

    Private Sub Formulario104AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Formulario104AToolStripMenuItem.Click
        ' Stores the current directory in the registry settings before launching, so the value is
        ' already in place when the external program starts.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Starts the parameters executable with the /FORM104A switch and does not wait for it to
        ' finish.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /FORM104A", vbNormalFocus)
    End Sub

    Private Sub ToolStripMenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem36.Click
        FrmSRIAnexoSimp3.MdiParent = Me : FrmSRIAnexoSimp3.Show()

    End Sub

    Private Sub ToolStripMenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem37.Click
        FrmVentaModificaSRI.MdiParent = Me : FrmVentaModificaSRI.Show()

    End Sub

    Private Sub ActivarDesactivarProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarDesactivarProductosToolStripMenuItem.Click
        Frm_activar_desactivar_productos.MdiParent = Me : Frm_activar_desactivar_productos.Show()

    End Sub

    Private Sub AnadirAbonoAFactProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Disables each menu item in the collection that the current user has no row for, then
    ''' recurses into sub-drop-downs. Every item is checked against the key "MENU " &amp;
    ''' menu_actual &amp; " SUBMENU " &amp; item text. For example, with menu_actual "VENTAS" and an
    ''' item "Reportes" the key is "MENU VENTAS SUBMENU Reportes". The caller must set menu_actual
    ''' for the top-level menu being processed.
    ''' </summary>
    Private Sub desactivarMenus(ByVal vLocOneItem As ToolStripItemCollection)

        Dim vLocItemSingle As ToolStripItem
        Dim vLocDropDown As ToolStripMenuItem

        Try

            ' Separators and other non-menu items in the collection fail the TypeOf test and are
            ' passed over without a query.
            For Each vLocItemSingle In vLocOneItem
                If TypeOf vLocItemSingle Is ToolStripMenuItem Then
                    ' Items whose text starts with "Excluido" are never checked or disabled, but
                    ' their children are still walked below.
                    If Mid(vLocItemSingle.Text, 1, 8) <> "Excluido" Then
                        ' Text starting with "&" is also left enabled. A leading mnemonic marker
                        ' means such items are never restricted.
                        If Mid(vLocItemSingle.Text, 1, 1) <> "&" Then

                            ' A False result means no permission row matched, and that is the case
                            ' that disables the item.
                            If verifica_menu_usuario("MENU " & menu_actual & " SUBMENU " & vLocItemSingle.Text) = False Then
                                ' The user named "USUARIO" is exempt: for that name items stay
                                ' enabled even with no permission row.
                                If usuario <> "USUARIO" Then vLocItemSingle.Enabled = False
                            End If
                        End If
                    End If
                    ' Recursion happens only for items that sit on a drop-down, so each nested
                    ' level is reached through its parent's DropDownItems.
                    If vLocItemSingle.IsOnDropDown = True Then
                        vLocDropDown = CType(vLocItemSingle, ToolStripMenuItem)
                        If (vLocDropDown.DropDownItems.Count > 0) Then
                            ' Depth is bounded by the menu tree itself. A disabled parent still
                            ' has its children processed.
                            desactivarMenus(vLocDropDown.DropDownItems)
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            ' Any failure, including a database error from verifica_menu_usuario, stops the walk
            ' at that item and shows the message. Items already processed keep their state.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when restricciones_por_usuario holds at least one row for this exact menu
    ''' string and the global usuario. Each call opens and closes its own connection, so a large
    ''' menu tree causes many round trips.
    ''' </summary>
    Function verifica_menu_usuario(ByVal menu_verificar As String) As Boolean
        Dim Eusuarios As New ADODB.Connection
        Eusuarios.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' ACCESS reads a USUARIOS.MDB file built from the drive or network prefix and the program
        ' folder. Any other TipoBase uses the separate user connection string.
        If TipoBase = "ACCESS" Then
            Eusuarios.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\" & "USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            Eusuarios.Open(NombreCONEXIONUSUARIO)
        End If
        Dim Rsusuario As New ADODB.Recordset
        ' The client-side cursor set above gives a static recordset whose RecordCount is known.
        ' Quotes in the menu and user strings are doubled for the SQL literals.
        Rsusuario.Open("select * from restricciones_por_usuario where menu='" & Replace(menu_verificar, "'", "''") & "' and usuario='" & Replace(usuario, "'", "''") & "'", Eusuarios, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Any count above zero grants access. Duplicate rows give the same result as one.
        If Rsusuario.RecordCount > 0 Then
            verifica_menu_usuario = True
        Else
            verifica_menu_usuario = False
        End If
        Rsusuario.Close()
        Eusuarios.Close()
    End Function

    ''' <summary>
    ''' Builds a plain-text list of the visible menus and their sub-items on the clipboard. For
    ''' example, a menu "&amp;Ventas" with items "Facturas" and "Reportes" gives "MENU VENTAS", "sub
    ''' menu Facturas" and "sub menu Reportes", followed by a blank line.
    ''' </summary>
    Private Sub ListarMenusYSubmenusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListarMenusYSubmenusToolStripMenuItem.Click
        Dim msdropdown As ToolStripMenuItem
        Dim nombre_menu As String
        ' The clipboard is the only buffer for the listing, so it is cleared first to keep older
        ' content out of the result.
        Clipboard.Clear()
        Try
            ' The loop variable is typed ToolStripMenuItem. A top-level item of another type
            ' raises a cast exception, which ends the listing at that point through the Catch.
            For Each msdropdown In MenuStrip.Items
                ' Only menus that have children and are visible are listed. Empty or hidden
                ' top-level menus produce no lines.
                If msdropdown.DropDownItems.Count > 0 Then
                    If msdropdown.Visible = True Then
                        nombre_menu = msdropdown.Text
                        nombre_menu = nombre_menu.Replace("&", "")
                        ' The "&" mnemonic markers are removed and the name upper-cased for the
                        ' heading. Each append reads the whole clipboard text and writes it back
                        ' with the new line added.
                        Clipboard.SetText(Clipboard.GetText & "MENU " & UCase(nombre_menu) & vbCrLf)
                        ' Sub-items are written by RecorrerMenus before the blank separator line
                        ' is added.
                        RecorrerMenus(msdropdown.DropDownItems)
                        Clipboard.SetText(Clipboard.GetText & vbCrLf)
                    End If

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This message is shown even when the Catch above ran, so the clipboard may hold only part
        ' of the list.
        MsgBox("Se copio el listado de los menus de este usuario al portapapeles, para pegar ingrese a word o excel y presione control-v")

    End Sub
    ''' <summary>
    ''' Appends one "sub menu" line per menu item to the clipboard and recurses into each item's
    ''' drop-down, following the same walk as desactivarMenus but without permission checks.
    ''' </summary>
    Private Sub RecorrerMenus(ByVal vLocOneItem As ToolStripItemCollection)

        Dim vLocItemSingle As ToolStripItem
        Dim vLocDropDown As ToolStripMenuItem
        Try

            For Each vLocItemSingle In vLocOneItem
                If TypeOf vLocItemSingle Is ToolStripMenuItem Then
                    ' Item text is written as it is, without removing "&". Items starting with
                    ' "Excluido" are left out of the list, yet their children are still visited.
                    If Mid(vLocItemSingle.Text, 1, 8) <> "Excluido" Then Clipboard.SetText(Clipboard.GetText & "sub menu " & vLocItemSingle.Text & vbCrLf)
                    ' The collections passed here are always DropDownItems, so their items are on
                    ' a drop-down and descending applies to any that have children.
                    If vLocItemSingle.IsOnDropDown = True Then
                        vLocDropDown = CType(vLocItemSingle, ToolStripMenuItem)

                        If (vLocDropDown.DropDownItems.Count > 0) Then
                            RecorrerMenus(vLocDropDown.DropDownItems)
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OtorgarPermisoDeAdminitradorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtorgarPermisoDeAdminitradorToolStripMenuItem.Click
        ' Shown modally and without an MDI parent, so the user must close it before returning to
        ' the main window.
        FrmUsuarioDarPermisoAdministrador.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Sets the global TIPOUSUARIO and disables the timer inside the same tick, so one enabling
        ' produces exactly one change.
        TIPOUSUARIO = "SUPERUSUARIO" : Timer1.Enabled = False

    End Sub

    Private Sub BloquearMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearMesToolStripMenuItem.Click
        FrmHerrBloquearMes.MdiParent = Me : FrmHerrBloquearMes.Show()
    End Sub

    Private Sub ToolStripMenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem38.Click
        FrmSRICodCompra.MdiParent = Me : FrmSRICodCompra.Show()
    End Sub

    Private Sub BloquearFacturasParaNoModificarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearFacturasParaNoModificarToolStripMenuItem.Click
        FrmVentaBloquear.MdiParent = Me : FrmVentaBloquear.Show()
    End Sub

    Private Sub ToolStripMenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem39.Click
        ' The option is refused only when TipoBase is "ACCESS". Any other value opens the form.
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        FrmRepartirUtilidades.MdiParent = Me : FrmRepartirUtilidades.Show()
    End Sub

    Private Sub FormulacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormulacionToolStripMenuItem.Click
        FrmProduccFormulacion.MdiParent = Me : FrmProduccFormulacion.Show()

    End Sub

    Private Sub OrdenesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdenesToolStripMenuItem.Click
        FrmProduccOrden.MdiParent = Me : FrmProduccOrden.Show()

    End Sub

    Private Sub FinalizarOrdenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinalizarOrdenToolStripMenuItem.Click
        FrmProduccFinaliza.MdiParent = Me : FrmProduccFinaliza.Show()
    End Sub

    Private Sub ReportesToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportesToolStripMenuItem6.Click
        FrmProduccReportes.MdiParent = Me : FrmProduccReportes.Show()

    End Sub

    Private Sub ToolStripMenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem40.Click
        FrmProduccCalculoCostos.MdiParent = Me : FrmProduccCalculoCostos.Show()
    End Sub

    Private Sub VerificaInformacionDeArchivoSRIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerificaInformacionDeArchivoSRIToolStripMenuItem.Click
        Frm_Verifica_SRI.MdiParent = Me : Frm_Verifica_SRI.Show()

    End Sub

    Private Sub AntiguedadDelInventarioSinRotaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AntiguedadDelInventarioSinRotaciónToolStripMenuItem.Click
        ' Same SQL-only guard: for an ACCESS database the message replaces opening the form.
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        Frm_antiguedad_producto_sin_venta.MdiParent = Me : Frm_antiguedad_producto_sin_venta.Show()
    End Sub

    Private Sub CantonesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CantonesToolStripMenuItem.Click
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        FrmCantones.MdiParent = Me : FrmCantones.Show()
    End Sub

    Private Sub ProvinciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProvinciasToolStripMenuItem.Click
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        FrmProvincias.MdiParent = Me : FrmProvincias.Show()
    End Sub

    Private Sub ParroquiasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParroquiasToolStripMenuItem.Click
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        FrmParriquias.MdiParent = Me : FrmParriquias.Show()
    End Sub

    Private Sub MovimientosDeCuentasPorMesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosDeCuentasPorMesToolStripMenuItem.Click
        FrmCuentasPorMes.MdiParent = Me : FrmCuentasPorMes.Show()

    End Sub

    Private Sub EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem.Click
        If Mdlprincipal.TipoBase = "ACCESS" Then MsgBox("Esta opcion solo esta disponible para la base SQL") : Exit Sub
        Frm_estadisticas_ventas_producto.MdiParent = Me : Frm_estadisticas_ventas_producto.Show()

    End Sub

    Private Sub RutaGoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaGoogleToolStripMenuItem.Click
        FrmGoogleRuta.MdiParent = Me : FrmGoogleRuta.Show()
    End Sub

    Private Sub ManualDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualDelSistemaToolStripMenuItem.Click
        ' Unlike the toolbar label handler, this path uses no stored reader setting and relies on
        ' the system file association instead.
        Dim Stringvariable As String = "C:\" & NOMBREINFACO & "\MANUALINFACO.pdf"
        Dim Myp As New System.Diagnostics.Process
        With Myp
            .StartInfo.FileName = Stringvariable
            ' Shell execution is required so that a PDF path can be "started" with whatever
            ' application is associated with the file type.
            .StartInfo.UseShellExecute = True
            .StartInfo.RedirectStandardOutput = False
            .Start()
            ' Dispose releases only this Process object. The viewer that was started keeps
            ' running.
            .Dispose()
        End With
    End Sub

    Private Sub ToolStripMenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem41.Click
        FrmCuentaactualizacodigo.MdiParent = Me : FrmCuentaactualizacodigo.Show()

    End Sub

    Private Sub ToolStripMenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem42.Click
        FrmOrdenTrabajo.MdiParent = Me : FrmOrdenTrabajo.Show()
    End Sub

    Private Sub SaldosNegativosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldosNegativosToolStripMenuItem.Click
        FrmCliSaldoNegativo.MdiParent = Me : FrmCliSaldoNegativo.Show()
    End Sub

    Private Sub TablaCalculoImpuestoALaRentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablaCalculoImpuestoALaRentaToolStripMenuItem.Click
        FrmSRIImpuestoRentatablaCalculo.MdiParent = Me : FrmSRIImpuestoRentatablaCalculo.Show()
    End Sub

    Private Sub TablaCalculoRIMPEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablaCalculoRIMPEToolStripMenuItem.Click
        FrmSRIImpuestoRIMPEtablaCalculo.MdiParent = Me : FrmSRIImpuestoRIMPEtablaCalculo.Show()
    End Sub

End Class
