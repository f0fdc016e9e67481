Imports ADODB
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlocks the payroll account fields and the two payment-month combos. These are the same
    ''' eighteen controls that DesactivarCASILLLEROcuentasROLES disables once the ROL table has
    ''' rows. The password dialog must pass first.
    ''' </summary>
    Private Sub Button33_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        FrmUsuarioClave.ShowDialog()
        ' The password dialog is modal, so CLAVECOMPROBACION is read only after it closes. The
        ' value "NO" leaves every field locked and writes no audit entry.
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If

        ' Hiding the button stops a second unlock. DesactivarCASILLLEROcuentasROLES shows it again
        ' when it relocks the fields.
        Button33.Visible = False
        txtcuentaaportepatronal.Enabled = True
        txtctafreservaporpagar.Enabled = True
        txtctaxiiiporpagar.Enabled = True
        txtctaxivporpagar.Enabled = True
        txtctavacacionporpagar.Enabled = True
        txtctafreserva.Enabled = True
        txtctasueldoporpagar.Enabled = True
        txtctasueldo.Enabled = True
        txtctahorasextras.Enabled = True
        txtctaxiii.Enabled = True
        txtctaxiv.Enabled = True
        txtctacomision.Enabled = True
        txtctavacacion.Enabled = True
        txtctaaporteiess.Enabled = True
        txtctaimpuestorenta.Enabled = True
        txtctaanticipos.Enabled = True
        cmbmespagoxiii.Enabled = True
        cmbmespagoxiv.Enabled = True
        ' The audit row is written only after the controls are enabled, and it records the unlock
        ' against Mdlprincipal.usuario.
        RegistrarAuditoria("", "CONFIGURACION ACTUALIZAR ROLES->ACTIVAR CUENTAS", "HERRAMIENTAS", Mdlprincipal.usuario)
    End Sub

    ''' <summary>
    ''' Same unlock for the fifteen purchase account fields. DesactivarCASILLLEROcuentasCOMPRAS
    ''' disables these once ingresocab holds rows other than opening balances.
    ''' </summary>
    Private Sub Button31_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If

        Button31.Visible = False
        txtice.Enabled = True
        txtanticipoprov.Enabled = True
        txtctacontado.Enabled = True
        txtctacredito.Enabled = True
        txtctadescuento.Enabled = True
        txtctavaliva.Enabled = True
        txtctaretrta.Enabled = True
        txtctaretiva.Enabled = True
        txtctaiva.Enabled = True
        txtctaiva0.Enabled = True
        txtctadevcompra.Enabled = True
        txtctacompranv.Enabled = True
        txtctacomprane.Enabled = True
        txtctacompralc.Enabled = True
        txttransporte.Enabled = True
        RegistrarAuditoria("", "CONFIGURACION ACTUALIZAR COMPRAS->ACTIVAR CUENTAS", "HERRAMIENTAS", Mdlprincipal.usuario)
    End Sub

    ''' <summary>
    ''' Same unlock for the twelve sales account fields locked by DesactivarCASILLLEROcuentasVENTAS.
    ''' The audit text names VENTAS, so the three unlocks can be told apart.
    ''' </summary>
    Private Sub Button32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If
        Button32.Visible = False
        txtanticipo.Enabled = True
        txtctaventas12.Enabled = True
        txtctacontadov.Enabled = True
        txtctacreditov.Enabled = True
        txtctadescuentov.Enabled = True
        txtctavaloriva.Enabled = True
        txtctaventas0.Enabled = True
        txtctaventasnv.Enabled = True
        txtctaventasne.Enabled = True
        txtctadevventa.Enabled = True
        txttransportevtas.Enabled = True
        txtcomisiontarjeta.Enabled = True
        RegistrarAuditoria("", "CONFIGURACION ACTUALIZAR VENTAS->ACTIVAR CUENTAS", "HERRAMIENTAS", Mdlprincipal.usuario)
    End Sub

    ''' <summary>
    ''' There are two gates, checked in order. A user whose TIPOUSUARIO is not ADMINISTRADOR is
    ''' turned away before any password prompt. An administrator must still pass the password dialog
    ''' before FrmHerrAdministrativa opens modally.
    ''' </summary>
    Private Sub Button34_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Acción a realizar no esta permitido por el usuario " + Mdlprincipal.usuario, vbInformation, "Nivel de Seguridad")
            Exit Sub
        Else
            FrmUsuarioClave.ShowDialog()
            If CLAVECOMPROBACION = "NO" Then
                Exit Sub
            End If
            FrmHerrAdministrativa.ShowDialog()
        End If
    End Sub

    Private Sub Button35_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Lets the user pick the backup folder and copies it into txtcarpetarespaldo. Cancel leaves
    ''' the box unchanged.
    ''' </summary>
    Private Sub Button37_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Try
            With FolderBrowserDialog1
                'para restablecer las propiedades a los valores predeterminados
                .Reset()
                'descripción que aparecerá en el formulario
                .Description = " Seleccionar una carpeta "
                'seleccionamos una ruta, en este caso la carpeta Mis Documentos
                .SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
                'no se mostrará el botón "Crear nueva carpeta" 
                .ShowNewFolderButton = False

                Dim DialogResult As DialogResult = .ShowDialog
                If DialogResult = Windows.Forms.DialogResult.OK Then
                    ' GetFiles lists the chosen folder before the path is copied. If listing
                    ' fails, the Catch shows the error and txtcarpetarespaldo keeps its old text.
                    Dim folderName As System.Collections.ObjectModel.ReadOnlyCollection(Of String) =
                    My.Computer.FileSystem.GetFiles(.SelectedPath)
                    txtcarpetarespaldo.Text = .SelectedPath

                End If
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CMBFACTELECTRONICA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBFACTELECTRONICA.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Takes a screenshot of the primary screen and shows it in picCaptura. It then saves it as
    ''' JPEG under C:\ plus NOMBREINFACO plus \imagenes and mails that file. With On Error Resume
    ''' Next, a failing step is passed over and the next one still runs, so the mail call is reached
    ''' even when the save did not succeed.
    ''' </summary>
    Sub GUARDARIMAGENCONFIGURA()
        On Error Resume Next
        Dim g As Graphics = Me.CreateGraphics()
        ' The Graphics object only lends its resolution to the new bitmap, which is why it can be
        ' disposed right away. The size is that of the primary screen, for example 1920 by 1080.
        Dim bmp As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height, g)
        g.Dispose()
        Dim memoryGraphics As Graphics = Graphics.FromImage(bmp)
        ' Copying starts at screen point 0,0 and covers the primary screen's size, so other
        ' monitors are not captured.
        memoryGraphics.CopyFromScreen(0, 0, 0, 0, Screen.PrimaryScreen.Bounds.Size)
        memoryGraphics.Dispose()
        picCaptura.Image = bmp
        ' The file name is fixed, so each call overwrites the previous capture.
        picCaptura.Image.Save("C:\" + NOMBREINFACO + "\imagenes\CONFIGURASISTEMA.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        enviaramailCONFIGURACIONSISTEMA("C:\" + NOMBREINFACO + "\imagenes\CONFIGURASISTEMA.jpg", "CONFIGURACION SISTEMA " + NOMBREINFACO, "soporte@proveedor.example", "", "", "")
    End Sub

    ''' <summary>
    ''' Registers the fields of the purchase-settlement print layout with FrmConfiguraImpresion. The
    ''' per-line columns (quantity, code, description, cost, subtotal) are tagged "recursivo", while
    ''' header fields and totals are tagged "unico".
    ''' </summary>
    Private Sub Button38_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        FrmConfiguraImpresion.lbl_reporte.Text = "Liquidacion de Compra"
        FrmConfiguraImpresion.agregaitem("facturaproveedor", "Factura LC", "unico")
        FrmConfiguraImpresion.agregaitem("fecha", "Fecha", "unico")
        FrmConfiguraImpresion.agregaitem("nombre", "Nombre Cliente", "unico")
        FrmConfiguraImpresion.agregaitem("proveedor", "Ced/Ruc", "unico")
        FrmConfiguraImpresion.agregaitem("telefono", "Telefono", "unico")
        FrmConfiguraImpresion.agregaitem("direccion", "Direccion", "unico")
        FrmConfiguraImpresion.agregaitem("cantidad", "Cantidad", "recursivo")
        FrmConfiguraImpresion.agregaitem("codigo", "Codigo", "recursivo")
        FrmConfiguraImpresion.agregaitem("descripcionp", "Descripcion", "recursivo")
        FrmConfiguraImpresion.agregaitem("costo", "Costo", "recursivo")
        FrmConfiguraImpresion.agregaitem("subtotal", "Subtotal", "recursivo")

        FrmConfiguraImpresion.agregaitem("tsubtotal", "TOTAL", "unico")
        FrmConfiguraImpresion.agregaitem("tvalorsiniva", "SIN IVA", "unico")
        FrmConfiguraImpresion.agregaitem("tvaloriva", "CON IVA", "unico")
        FrmConfiguraImpresion.agregaitem("ttotal", "VALOR TOTAL", "unico")
        ' The layout form opens as a child of mdimenu. presentar_campos is called only after every
        ' field has been added and the form shown.
        FrmConfiguraImpresion.MdiParent = mdimenu
        FrmConfiguraImpresion.Show()
        FrmConfiguraImpresion.presentar_campos()
    End Sub


    Private Sub Button40_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        ' All the work is done by cambiosdeempresaenprogramacion, and this handler only forwards
        ' the click.
        cambiosdeempresaenprogramacion()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfechavencimientocertificado.TextChanged

    End Sub

    Private Sub Button39_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        ' The character analysis form opens non-modally inside mdimenu, so this handler returns at
        ' once.
        FrmAnalizarCaracteres.MdiParent = mdimenu
        FrmAnalizarCaracteres.Show()
    End Sub

    ''' <summary>
    ''' Receives a code left in CodigoSeleccionado by a lookup list and clears it, so the same code
    ''' is not pasted into the next field that gains focus.
    ''' </summary>
    Private Sub txtctaproductosenproceso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaproductosenproceso.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaproductosenproceso.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaproductosenproceso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaproductosenproceso.TextChanged

    End Sub

    ''' <summary>
    ''' Same hand-off from CodigoSeleccionado, cleared after use.
    ''' </summary>
    Private Sub txtctacostomanoobra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacostomanoobra.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacostomanoobra.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctacostomanoobra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctacostomanoobra.TextChanged

    End Sub

    ''' <summary>
    ''' Same hand-off from CodigoSeleccionado, cleared after use.
    ''' </summary>
    Private Sub txtctacostosindirectos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacostosindirectos.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacostosindirectos.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctacostosindirectos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctacostosindirectos.TextChanged

    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        ' Opens the Windows date and time control panel applet. Shell returns at once with the new
        ' process id, so the form does not wait for the applet to close.
        Dim x = Shell("RunDll32.exe shell32.dll,Control_RunDLL timedate.cpl", vbMinimizedFocus)

    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        ' Opens the regional settings applet, and the trailing ",,0" asks for its first tab.
        Dim x = Shell("Rundll32.exe shell32.dll,Control_RunDLL Intl.cpl,,0", vbMinimizedFocus)

    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        ' Opens the printers folder through the shell help shortcut, again without waiting.
        Dim x = Shell("Rundll32 Shell32.dll,SHHelpShortcuts_RunDLL PrintersFolder", vbMinimizedFocus)
    End Sub

    Private Sub txtemail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemail.LostFocus
        txtemail.Text = (LCase(txtemail.Text))
    End Sub

    Private Sub txtemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.TextChanged

    End Sub

    ''' <summary>
    ''' There are two independent prompts. The first fills the company boxes with sample data and
    ''' writes them to the EMPRESAS row and the registry. The second sets a sample authorization
    ''' number on every emission point. Answering No to one does not skip the other.
    ''' </summary>
    Private Sub Button24_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If MsgBox("Desea cargar datos de ejemplo para la Empresa", vbYesNo) = vbYes Then
            txtrucempresa.Text = "0100000000001"
            txtnombreempresa.Text = "EMPRESA EJEMPLO"
            txtnombrecomercial.Text = "EMPRESA EJEMPLO"
            txtpais.Text = "ECUADOR"
            txtprovincia.Text = "AZUAY"
            txtciudad.Text = "CUENCA"
            txtdireccion.Text = "CALLE PRINCIPAL"
            txttelefono.Text = "072000000"
            txtfax.Text = "072000000"
            txtemail.Text = "correoempresa@empresa.example"
            Dim CnContab As New ADODB.Connection
            CnContab.CursorLocation = CursorLocationEnum.adUseClient
            ' For Access installs, EMPRESAS lives in BDEMPRESAS.MDB under the install folder.
            ' Otherwise it is reached through the ODBC DSN in NOMBREODBC.
            If TipoBase = "ACCESS" Then
                CnContab.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
            Else
                CnContab.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
            End If
            ' IIf turns an empty box into a single space. Quotes in the current company name are
            ' doubled for the WHERE, so D'ORO is matched as 'D''ORO'.
            CnContab.Execute("UPDATE EMPRESAS SET RUC='" & IIf(txtrucempresa.Text = "", " ", txtrucempresa.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET ESTADO='" & IIf(txtpais.Text = "", " ", txtpais.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET PROVINCIA='" & IIf(txtprovincia.Text = "", " ", txtprovincia.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET CIUDAD='" & IIf(txtciudad.Text = "", " ", txtciudad.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET DIRECCION='" & IIf(txtdireccion.Text = "", " ", txtdireccion.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET TELEFONO='" & IIf(txttelefono.Text = "", " ", txttelefono.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET FAX='" & IIf(txtfax.Text = "", " ", txtfax.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET EMAIL='" & IIf(txtemail.Text = "", " ", txtemail.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Execute("UPDATE EMPRESAS SET nombrecomercial='" & IIf(txtnombrecomercial.Text = "", " ", txtnombrecomercial.Text) & "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            ' NOMBRE is renamed last because every earlier UPDATE finds the row by the old name in
            ' EMPRESAACTUAL. Renaming first would make the remaining updates match no row.
            CnContab.Execute("UPDATE EMPRESAS SET NOMBRE='" + txtnombreempresa.Text + "' WHERE NOMBRE='" & Replace(EMPRESAACTUAL, "'", "''") & "'")
            CnContab.Close()
            ' The same values are mirrored into the DATOSBASICOS registry section under
            ' NOMBREINFACO, the section where Button13 also stores its settings.
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", txtnombreempresa.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", txtrucempresa.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", txtpais.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", txtprovincia.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", txtciudad.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", txtdireccion.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", txttelefono.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", txtfax.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", txtemail.Text)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL", txtnombrecomercial.Text)

            ' EMPRESAACTUAL switches to the new name only after the database rename, which keeps
            ' it in step with the row's NOMBRE.
            EMPRESAACTUAL = txtnombreempresa.Text
            MsgBox("Datos de ejemplo para la Empresa Actualizado")
        End If

        ' This prompt appears whatever the first answer was. It writes to the company database in
        ' NombreBD rather than to BDEMPRESAS.
        If MsgBox("Desea establecer numero autorizacion para todos documentos 1234567890 como ejemplo para version DEMO", vbYesNo) = vbYes Then
            Dim CnContab As New ADODB.Connection
            CnContab.CursorLocation = CursorLocationEnum.adUseClient
            CnContab.Open(NombreCONEXION + NombreBD + contraseñabd)
            ' With no WHERE clause, every PUNTOEMISION row gets the same authorization number.
            CnContab.Execute("UPDATE PUNTOEMISION SET autorizacion='1234567890'")
            CnContab.Close()
            MsgBox("numero autorizacion para todos documentos 1234567890 Actualizado")
        End If


    End Sub

    ''' <summary>
    ''' Same hand-off from CodigoSeleccionado as the other account fields, cleared after use.
    ''' </summary>
    Private Sub txtpropina_GotFocus(sender As Object, e As EventArgs) Handles txtpropina.GotFocus
        If CodigoSeleccionado <> "" Then
            txtpropina.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtpropina_TextChanged(sender As Object, e As EventArgs) Handles txtpropina.TextChanged

    End Sub
End Class
