' Maintains supplier records: it creates, shows, updates and deletes rows of the proveedores
' table, and can rename a supplier's identifier across every table that refers to it. A supplier
' is reached by typing its identifier and pressing Enter, by the F1 list, or by double-clicking
' the grid, and PresentarProveedor then loads the row and puts the form into update mode.
' boton_click validates the inputs and then inserts or updates. ActivarNuevo puts the form back
' into create mode. Button1's caption ("Guardar" or "Actualizar") is the mode flag that
' boton_click, txtci1_LostFocus and Button11_Click all read. Deleting, and enabling the delete
' button, both depend on the supplier having no rows in ingresocab, ingresonvcab or ingresonecab.
Imports System.Data.OleDb
Public Class FrmProvNuevo
    ''' <summary>
    ''' Set by the opening code before the form is used. With 0, ActivarNuevo clears the identifier
    ''' box. With 1 or 2, the identifier is kept and a successful insert routes control back to the
    ''' calling form named by crearproveedPantalla. Any other value leaves the identifier in place
    ''' and the form open after saving.
    ''' </summary>
    Public provcrear As Long

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example D'ORO
    ''' becomes D''ORO. Every text value that is concatenated into SQL in this form passes through
    ''' here.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The form is closed and then disposed, so a closed instance is not shown again.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub FrmProvNuevo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a simulated Tab, so pressing Enter moves to the next field.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        ' F12 saves only while Button1 is enabled. PresentarProveedor disables Button1 for
        ' non-administrators, so they cannot save a loaded supplier through the key either.
        If e.KeyCode = Keys.F12 AndAlso Button1.Enabled Then
            boton_click()
        End If

    End Sub

    Private Sub FrmProvNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Outside the "COMPLETA" edition, the accounting-account field and its labels are hidden.
        ' ActivarNuevo still fills that field from the saved default, so boton_click still
        ' validates and stores it.
        If tipoversion <> "COMPLETA" Then
            Label35.Visible = False
            Label36.Visible = False
            txtcuentacontable1.Visible = False
        End If
        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
        CargarProveedores()
        ToolTip.SetToolTip(txtci1, "F1 Busqueda de items, o si no digite el codigo y enter para presentar")
        ToolTip.SetToolTip(Button4, "Ingresar nuevo item")
        ToolTip.SetToolTip(Button3, "Eliminar un item existente")
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")

        ' Calling Focus during Load may not take effect because the form is not yet visible.
        ' Setting ActiveControl makes the identifier box the focused control once the form
        ' appears.
        txtci1.Focus()
        Me.ActiveControl = txtci1
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        boton_click()

    End Sub
    ''' <summary>
    ''' Puts the form into create mode. The "Guardar" caption tells boton_click to insert, and
    ''' Button3 (delete) and Button11 (rename) are disabled until a supplier is loaded.
    ''' txtautorizacion, dtfechacaduca, cmbparterel and CMBTIPOID are not reset here, so they keep
    ''' the values of the previous record.
    ''' </summary>
    Public Sub ActivarNuevo()
        Button3.Enabled = False
        Button11.Enabled = False
        Button11.Visible = False

        Button1.Text = "Guardar"
        Button1.Enabled = True
        txtci1.Enabled = True


            ' The identifier is cleared only when provcrear is 0. Otherwise any value already
            ' placed in the box is kept for the new record.
            If provcrear = 0 Then
                txtci1.Text = ""
            End If
            txtnombre1.Text = ""
            txtdireccion1.Text = ""
            txttelefono1.Text = ""
            txttelefono12.Text = ""
            txtfax1.Text = ""
            txtcelular1.Text = ""
            txtcuentacontable1.Text = ""
            txtestado1.Text = ""
            txtprovincia1.Text = ""
            txtciudad1.Text = ""
            txtemail1.Text = ""
            ' This overrides the blank assigned a few lines above, giving new suppliers the
            ' default account from the user's saved settings, or "" if none is saved.
            txtcuentacontable1.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CPROVLOCCUENTA", "")
            txtRENTA.Text = ""
            TXTIVA.Text = ""
            txtcodret.Text = ""
            txtci1.Focus()
            ' Estado, provincia and ciudad also start from the saved defaults rather than staying
            ' blank.
            txtestado1.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", "")
            txtprovincia1.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", "")
            txtciudad1.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "")


    End Sub

    ''' <summary>
    ''' Reloads the grid with every supplier, sorted by name. VirtualMode is switched off while the
    ''' DataTable is bound and switched back on afterwards. Columns are sized and captioned by
    ''' position, so the select list order matters. Its fifth and sixth columns (notas,
    ''' tipoproveedor) are captioned TELEFONO2 and CELULAR, which matches how PresentarProveedor
    ''' shows notas in txttelefono12 and tipoproveedor in txtcelular1.
    ''' </summary>
    Public Sub CargarProveedores()

        With DataGridView1

            .VirtualMode = False
            .ForeColor = Color.Black

            Dim cn As New OleDbConnection()
            cn.ConnectionString = NombreCONEXION + NombreBD + contraseñabd
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter("select RUC,NOMBRE,DIRECCION,TELEFONO,notas,tipoproveedor from proveedores order by nombre", cn)

            ' The connection is opened only around the Fill. The data stays in the DataTable after
            ' Close.
            cn.Open()
            da.Fill(dt)
            .DataSource = dt
            cn.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 300
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

            .Columns(0).HeaderText = "CI"
            .Columns(1).HeaderText = "NOMBRE"
            .Columns(2).HeaderText = "DIRECCION"
            .Columns(3).HeaderText = "TELEFONO"
            .Columns(4).HeaderText = "TELEFONO2"
            .Columns(5).HeaderText = "CELULAR"

            .VirtualMode = True
        End With
        ' The label shows the grid's row count after binding.
        lblregistros.Text = DataGridView1.RowCount

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    ''' <summary>
    ''' Deletes the loaded supplier, for administrators only, and only after the user confirms. The
    ''' three receipt header tables are checked in turn, and the first one with a row for this
    ''' supplier stops the delete and closes the connection. The same three checks decide whether
    ''' PresentarProveedor enables this button at all.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
            Dim CONEXIONSQL As New ADODB.Connection
            Dim Rs8 As ADODB.Recordset
            CONEXIONSQL.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            CONEXIONSQL.Open(NombreCONEXION + NombreBD + contraseñabd)
            Rs8 = New ADODB.Recordset
            Rs8.Open("select * from ingresocab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rs8.EOF = False Then
                Rs8.Close()
                CONEXIONSQL.Close()
                MsgBox("Existen transacciones con este proveedor, imposible continuar", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
            End If
            Rs8.Close()
            Rs8 = New ADODB.Recordset
            Rs8.Open("select * from ingresonvcab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rs8.EOF = False Then
                Rs8.Close()
                CONEXIONSQL.Close()
                MsgBox("Existen transacciones con este proveedor, imposible continuar", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
            End If
            Rs8.Close()
            Rs8 = New ADODB.Recordset
            Rs8.Open("select * from ingresonecab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Rs8.EOF = False Then
                Rs8.Close()
                CONEXIONSQL.Close()
                MsgBox("Existen transacciones con este proveedor, imposible continuar", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
            End If
            Rs8.Close()
            ' The key comes from txtci1, which PresentarProveedor disables after loading, so it
            ' matches the record that was shown. The audit entry is written only after the delete
            ' has run and the connection is closed.
            CONEXIONSQL.Execute("delete from proveedores where ruc='" & SqlTexto(txtci1.Text) & "'")
            CONEXIONSQL.Close()
            MsgBox("Registro Eliminado", MsgBoxStyle.Information, "Informacion")
            RegistrarAuditoria(txtci1.Text, "ELIMINACION DE PROVEEDOR", "COMPRAS", usuario)
            ActivarNuevo()
        End If
    End Sub

    Private Sub txtci1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtci1.KeyDown
        ' Enter loads the supplier only when the box holds something other than spaces. The
        ' form-level KeyDown also sends a Tab for the same key.
        If e.KeyCode = Keys.Enter Then
            If Trim(txtci1.Text) <> "" Then
                PresentarProveedor()
            End If
        End If
        If e.KeyCode = Keys.F1 Then
            ' PresentarLista returns its choice through the shared CodigoSeleccionado and
            ' DescripcionSeleccionado. An empty code means nothing was picked.
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)

            If CodigoSeleccionado <> "" Then
                txtci1.Text = CodigoSeleccionado
                txtnombre1.Text = DescripcionSeleccionado
                ' The shared selection is cleared right after reading, so a later lookup here or
                ' elsewhere does not pick up this value.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProveedor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the supplier whose ruc equals txtci1. When it is found, the form switches to update
    ''' mode: the identifier box is locked, delete and rename are enabled, and non-administrators
    ''' get both save and delete disabled. When it is not found, the fields and mode are left as
    ''' they were. In either case the three receipt tables are then queried, and delete is disabled
    ''' if any of them references the identifier.
    ''' </summary>
    Public Sub PresentarProveedor()
        Dim CONEXIONSQL As New ADODB.Connection
        Dim Rs As ADODB.Recordset
        CONEXIONSQL.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONEXIONSQL.Open(NombreCONEXION + NombreBD + contraseñabd)
        Rs = New ADODB.Recordset
        Rs.Open("select * from proveedores where ruc='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.EOF = False Then
            Button1.Text = "Actualizar"
            txtci1.Enabled = False
            Button3.Enabled = True
            Button11.Enabled = True
            Button11.Visible = True
            txtci1.Text = Rs.Fields("ruc").Value
            txtnombre1.Text = Rs.Fields("nombre").Value
            txtdireccion1.Text = Rs.Fields("direccion").Value
            txttelefono1.Text = Rs.Fields("telefono").Value
            ' Columns are mapped by the same pairing that boton_click writes back: notas goes to
            ' txttelefono12 and tipoproveedor goes to txtcelular1.
            txttelefono12.Text = Rs.Fields("notas").Value
            txtfax1.Text = Rs.Fields("fax").Value
            txtcelular1.Text = Rs.Fields("tipoproveedor").Value
            txtcuentacontable1.Text = Rs.Fields("proveedorcuenta").Value
            txtestado1.Text = Rs.Fields("estado").Value
            txtprovincia1.Text = Rs.Fields("provincia").Value
            txtciudad1.Text = Rs.Fields("ciudad").Value
            txtemail1.Text = Rs.Fields("email").Value
            txtautorizacion.Text = Rs.Fields("numeroautorizacion").Value
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            txtRENTA.Text = Rs.Fields("IMPRENTA").Value
            TXTIVA.Text = Rs.Fields("IMPIVA").Value
            txtcodret.Text = Rs.Fields("codigoretencion").Value
            ' fechacaduca is stored as text made of a two-digit month, a slash and the year, which
            ' is how boton_click writes it. Prefixing "01/" turns it into a full day/month/year
            ' string for DateValue, and DateValue parses it using the current culture's date
            ' order.
            dtfechacaduca.Value = DateValue("01/" & Rs.Fields("fechacaduca").Value)
            cmbparterel.Text = Rs.Fields("PARTEREL").Value
            CMBTIPOID.Text = Rs.Fields("TIPOID").Value
        End If
        Rs.Close()
        Rs = New ADODB.Recordset
        ' These checks run even when no supplier matched. They can only disable Button3, never
        ' enable it.
        Rs.Open("select * from ingresocab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.EOF = False Then
            Button3.Enabled = False
        End If
        Rs.Close()
        Rs = New ADODB.Recordset
        Rs.Open("select * from ingresonvcab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.EOF = False Then
            Button3.Enabled = False
        End If
        Rs.Close()
        Rs = New ADODB.Recordset
        Rs.Open("select * from ingresonecab where proveedor='" & SqlTexto(txtci1.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.EOF = False Then
            Button3.Enabled = False
        End If
        Rs.Close()
        CONEXIONSQL.Close()
    End Sub

    ''' <summary>
    ''' F1 lists accounts from the accounting database (NombreBDCON). Only the code is kept, and
    ''' both shared selection values are cleared afterwards.
    ''' </summary>
    Private Sub txtcuentacontable1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuentacontable1.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select cuenta,nombrecuenta from cuentas order by cuenta", "CUENTA               |  NOMBRE                                                    ", NombreBDCON, CONTRASEÑABDCON)

            If CodigoSeleccionado <> "" Then
                txtcuentacontable1.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtci1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtci1.KeyPress
        ' Only letters, digits and Backspace can be typed into the identifier. Any other keystroke
        ' is swallowed by setting Handled.
        If Not Char.IsLetter(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In create mode only, the ID type is guessed from the identifier's length: 10 characters
    ''' gives CEDULA, 13 gives RUC, and any other length gives PASAPORTE. For example, a
    ''' 13-character entry selects RUC. In update mode the stored type is left alone.
    ''' </summary>
    Private Sub txtci1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtci1.LostFocus
        If Button1.Text = "Guardar" Then
            Select Case Len(txtci1.Text)
                Case 10
                    CMBTIPOID.Text = "CEDULA"
                Case 13
                    CMBTIPOID.Text = "RUC"
                Case Else
                    CMBTIPOID.Text = "PASAPORTE"
            End Select
        End If
    End Sub

    Private Sub txtci1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtci1.TextChanged

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The grid is reloaded from the database every time the tab changes, so it reflects saves
        ' made on the other tab.
        CargarProveedores()
    End Sub
    ''' <summary>
    ''' Validates, then saves. It inserts when Button1 reads "Guardar" and updates otherwise. The
    ''' identifier is trimmed first, so the length checks and the stored key never include
    ''' surrounding spaces. Each length/type mismatch below only asks for confirmation, and
    ''' answering No aborts the save.
    ''' </summary>
    Sub boton_click()


        txtci1.Text = Trim(txtci1.Text)


        If Len(txtci1.Text) = 10 And CMBTIPOID.Text = "PASAPORTE" Then
            If MsgBox("La longitud del codigo es 10 digitos y se le definira como pasaporte, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        If Len(txtci1.Text) = 13 And CMBTIPOID.Text = "PASAPORTE" Then
            If MsgBox("La longitud del codigo es 13 digitos y se le definira como pasaporte, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        If Len(txtci1.Text) = 10 And CMBTIPOID.Text = "RUC" Then
            If MsgBox("La longitud del codigo es 10 digitos y se le definira como RUC, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        If Len(txtci1.Text) = 13 And CMBTIPOID.Text = "CEDULA" Then
            If MsgBox("La longitud del codigo es 13 digitos y se le va ha definir comp cedula, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' The record cap from numeroregistros and maxregistros applies only when creating. Updates
        ' are never blocked by it.
        If numeroregistros("proveedores") > maxregistros And Button1.Text = "Guardar" Then
            MsgBox(mensajeversionestudiantil)
            Exit Sub
        End If

        ' Any length other than 10 or 13 asks once more before continuing. This includes an empty
        ' identifier, which is rejected later.
        If Len(txtci1.Text) <> 10 And Len(txtci1.Text) <> 13 Then
            If MsgBox("Codigo Cliente no tiene 10 o 13 digitos de RUC, Continuar como tipo cliente PASAPORTE", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The CIRUC setting defaults to 1, which turns these identifier checks on. A zero result
        ' from ValidaCIRuc prompts only for 10- or 13-character identifiers.
        If Val(GetSetting(NOMBREINFACO, "CONFIGURACION", "CIRUC", 1)) = 1 Then
            If ValidaCIRuc(txtci1.Text) = 0 Then
                If Len(txtci1.Text) = 10 Or Len(txtci1.Text) = 13 Then
                    Dim resp As Integer
                    resp = MsgBox("El ruc o cedula estan incorrectos para rucs antiguos, ¿Desea continuar?", MsgBoxStyle.YesNo)
                    If resp = MsgBoxResult.No Then
                        MsgBox("RUC/CI mal ingresado...", MsgBoxStyle.Critical, "Informacion")
                        Exit Sub
                    End If
                End If
            End If
            If (Len(txtci1.Text) = 10 Or Len(txtci1.Text) = 13) And CMBTIPOID.Text <> "PASAPORTE" Then
                ' The second validator receives only the first ten characters, so for a
                ' 13-character RUC only its leading ten are checked. PASAPORTE identifiers skip
                ' this check.
                If Not VerificaCedula2(Mid(txtci1.Text, 1, 10)) Then
                    If MsgBox("El validador 2 detecto que la cedula esta mal digitada revise si esta correcto el dato,continuar ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Informacion") = MsgBoxResult.No Then Exit Sub
                End If
            End If
        End If


        ' The account must pass VerificarCuentaContable with a nonzero result. This runs before
        ' the blank identifier and blank name checks, so an invalid account is reported first.
        If VerificarCuentaContable(txtcuentacontable1.Text) = 0 Then
            MsgBox("Codigo de Cuenta para proveedor no existe", MsgBoxStyle.Critical, "Error")
            txtcuentacontable.Focus()
            Exit Sub
        End If

        If txtci1.Text = "" Then
            MsgBox("Digite la cedula/ruc", MsgBoxStyle.Critical, "Informacion")

            Exit Sub
        End If

        If txtnombre1.Text = "" Then
            MsgBox("Digite el nombre", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If

        ' A blank address or phone is stored as "." instead of an empty value.
        If Trim(txtdireccion1.Text) = "" Then txtdireccion1.Text = "."
        If Trim(txttelefono1.Text) = "" Then txttelefono1.Text = "."

        Dim CONEXIONSQL As New ADODB.Connection
        CONEXIONSQL.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONEXIONSQL.Open(NombreCONEXION + NombreBD + contraseñabd)

        If Button1.Text = "Guardar" Then
            Try
                ' The insert runs inside a transaction. fechacreacion is the current time
                ' formatted with FORMATF and wrapped in sigfech. IMPRENTA and IMPIVA go through
                ' Val, so text that is not numeric is stored as 0.
                CONEXIONSQL.BeginTrans()

                CONEXIONSQL.Execute("insert into proveedores(ruc,nombre,estado,provincia,ciudad,direccion,telefono,fax,notas,tipoproveedor,tipopago,fechacreacion,proveedorcuenta,email,numeroautorizacion,IMPRENTA,IMPIVA,fechacaduca,codigoretencion,TIPOID,parterel) values('" _
                    & SqlTexto(txtci1.Text) & "','" _
                    & SqlTexto(txtnombre1.Text) & "','" _
                    & SqlTexto(txtestado1.Text) & " ','" _
                    & SqlTexto(txtprovincia1.Text) & " ','" _
                    & SqlTexto(txtciudad1.Text) & " ','" _
                    & SqlTexto(txtdireccion1.Text) & " ','" _
                    & SqlTexto(txttelefono1.Text) & " ','" _
                    & SqlTexto(txtfax1.Text) & " ','" _
                    & SqlTexto(txttelefono12.Text) & " ','" _
                    & SqlTexto(txtcelular1.Text) & " ','" & "tipopago'," & sigfech & Format(Date.Now, FORMATF) & sigfech & ",'" _
                    & SqlTexto(txtcuentacontable1.Text) & "','" _
                    & SqlTexto(txtemail1.Text) & "','" _
                    & SqlTexto(txtautorizacion.Text) & " '," _
                    & Val(txtRENTA.Text) & "," _
                    & Val(TXTIVA.Text) & ",'" _
                    & Format(Month(dtfechacaduca.Value), "00") & "/" & Year(dtfechacaduca.Value) & "','" _
                    & SqlTexto(txtcodret.Text) & "','" _
                    & SqlTexto(CMBTIPOID.Text) & "','" _
                    & SqlTexto(cmbparterel.Text) & "')")
                CONEXIONSQL.CommitTrans()
                CONEXIONSQL.Close()
                MsgBox("Registro guardado ", MsgBoxStyle.Information, "Informacion")
                RegistrarAuditoria(txtci1.Text, "CREACION DE PROVEEDOR", "COMPRAS", usuario)
                ' After an insert launched from another screen, mode 1 with COMPRA passes the new
                ' identifier to FrmCompraNuevo1, calls its PresentarProv and closes this form.
                ' GASTO just closes it. Either way the method exits without resetting the form.
                If provcrear = 1 Then
                    If crearproveedPantalla = "COMPRA" Then
                        FrmCompraNuevo1.txtruc.Text = txtci1.Text
                        FrmCompraNuevo1.PresentarProv()
                        Me.Close()
                        Me.Dispose()
                    End If
                    If crearproveedPantalla = "GASTO" Then
                        Me.Close()
                        Me.Dispose()
                    End If
                    Exit Sub
                End If
                ' Mode 2 with ANTICIPOPROV hands the identifier to FrmProvAnticipos in the same
                ' way.
                If provcrear = 2 Then
                    If crearproveedPantalla = "ANTICIPOPROV" Then
                        FrmProvAnticipos.txtruc.Text = txtci1.Text
                        FrmProvAnticipos.PresentarProv()
                        Me.Close()
                        Me.Dispose()
                    End If
                End If
                ActivarNuevo()
            Catch
                ' On any error in the block, the transaction is rolled back and the connection
                ' closed before the message is shown.
                CONEXIONSQL.RollbackTrans()
                CONEXIONSQL.Close()
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try
        Else
            ' The update runs without a transaction and matches on RUC, so it can never change the
            ' identifier itself. Button11 handles renaming. The fields are mapped the same way as
            ' the insert, with the same Val conversions and the same month/year text for
            ' fechacaduca.
            CONEXIONSQL.Execute("update proveedores set parterel='" & SqlTexto(cmbparterel.Text) & "',TIPOID='" & SqlTexto(CMBTIPOID.Text) & "',IMPRENTA=" & Val(txtRENTA.Text) & ",IMPIVA=" & Val(TXTIVA.Text) & ",fechacaduca='" & Format(Month(dtfechacaduca.Value), "00") & "/" & Year(dtfechacaduca.Value) & "',codigoretencion='" & SqlTexto(txtcodret.Text) & "',nombre='" & SqlTexto(txtnombre1.Text) & "',estado='" & SqlTexto(txtestado1.Text) & "',provincia='" & SqlTexto(txtprovincia1.Text) & "',ciudad='" & SqlTexto(txtciudad1.Text) & "',direccion='" & SqlTexto(txtdireccion1.Text) & "',telefono='" & SqlTexto(txttelefono1.Text) & "',fax='" & SqlTexto(txtfax1.Text) & "',notas='" & SqlTexto(txttelefono12.Text) & "',tipoproveedor='" & SqlTexto(txtcelular1.Text) & "',proveedorcuenta='" & SqlTexto(txtcuentacontable1.Text) & "',email='" & SqlTexto(txtemail1.Text) & "',NUMEROAUTORIZACION='" & SqlTexto(txtautorizacion.Text) & "' where RUC='" & SqlTexto(txtci1.Text) & "'")
            CONEXIONSQL.Close()
            MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Informacion")
            RegistrarAuditoria(txtci1.Text, "ACTUALIZACION DE PROVEEDOR", "COMPRAS", usuario)
            ActivarNuevo()

        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The first selected cell's value is taken as the identifier, the supplier is loaded, and
        ' the view switches back to the first tab to show it.
        txtci1.Text = DataGridView1.SelectedCells.Item(0).Value.ToString
        PresentarProveedor()
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Renames a loaded supplier's identifier. It runs only in update mode and only after the user
    ''' confirms. The old identifier must exist, and the new one must be non-blank, different from
    ''' the old one, and unused. Then the rename is applied to proveedores and the dependent tables
    ''' in the operations database, and to two voucher tables in the accounting database.
    ''' enTransaccion tells the Catch block whether rollbacks are needed.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim fact, factno As String
        Dim conexionsql As ADODB.Connection = Nothing
        Dim conexionsqlcon As ADODB.Connection = Nothing
        Dim Rs As ADODB.Recordset
        Dim enTransaccion As Boolean = False
        If Trim(txtci1.Text) = "" Then
            Exit Sub
        End If
        If Button1.Text <> "Actualizar" Then Exit Sub
        Try
            If MsgBox("Desea Modificar RUC/CI del proveedor S/N", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Información") = MsgBoxResult.Yes Then
                ' The old identifier is captured before the InputBox, and every WHERE clause below
                ' uses this copy.
                fact = txtci1.Text

                conexionsql = New ADODB.Connection
                conexionsqlcon = New ADODB.Connection
                conexionsql.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                conexionsql.Open(NombreCONEXION + NombreBD + contraseñabd)
                conexionsqlcon.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                conexionsqlcon.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
                Rs = New ADODB.Recordset
                Rs.Open("select * from proveedores WHERE RUC='" & SqlTexto(fact) & "'", conexionsql, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rs.EOF = True Then
                    MsgBox("RUC/CI no encontrado", MsgBoxStyle.Information, "Información")
                    Rs.Close()
                    conexionsql.Close()
                    conexionsqlcon.Close()
                    Exit Sub
                Else
                    Rs.Close()
                End If

                factno = InputBox("Ingrese el nuevo RUC/CI del proveedor ", "Actualizar RUC/CI")
                If Trim(factno) = "" Then
                    conexionsql.Close()
                    conexionsqlcon.Close()
                    Exit Sub
                End If
                If Trim(factno) = Trim(txtci1.Text) Then
                    MsgBox("Tiene que poner diferente el numero de ruc nuevo, imposible continuar")
                    conexionsql.Close()
                    conexionsqlcon.Close()
                    Exit Sub
                End If

                ' Both transactions are started before the duplicate check, so the check and all
                ' the updates run inside them.
                conexionsql.BeginTrans()
                conexionsqlcon.BeginTrans()
                enTransaccion = True

                Rs = New ADODB.Recordset
                Rs.Open("select * from proveedores WHERE RUC='" & SqlTexto(factno) & "'", conexionsql, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rs.EOF = True Then
                    conexionsql.Execute("update proveedores set ruc='" & SqlTexto(factno) & "' where ruc='" & SqlTexto(fact) & "'")
                Else
                    MsgBox("Ruc existente, imposible continuar")
                    Rs.Close()
                    conexionsql.RollbackTrans()
                    conexionsqlcon.RollbackTrans()
                    conexionsql.Close()
                    conexionsqlcon.Close()
                    Exit Sub
                End If
                Rs.Close()

                ' Account, receipt, purchase, debit-note and retention tables all point to the
                ' supplier, so each one is re-keyed. Most of them use a proveedor column, while
                ' COMPROBANTERETC uses ruc.
                conexionsql.Execute("update proveedorcuenta set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update proveedorcuentanv set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update proveedorcuentane set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update proveedorcuentalc set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update proveedorcuentand set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update PROVEEDORCUENTANDLC set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update PROVEEDORCUENTANDNE set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update PROVEEDORCUENTANDNV set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")

                conexionsql.Execute("update ingresocab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update ingresonvcab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update ingresonecab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update lcompracab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")

                conexionsql.Execute("update notadebitocab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update notadebitonvcab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update notadebitonecab set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update NOTADEBITOLCCAB set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update proveedorcuentanotadebito set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsql.Execute("update COMPROBANTERETC set ruc='" & SqlTexto(factno) & "' where ruc='" & SqlTexto(fact) & "'")

                'contable
                conexionsqlcon.Execute("update comprobanteegrc set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")
                conexionsqlcon.Execute("update comprobantecajac set proveedor='" & SqlTexto(factno) & "' where proveedor='" & SqlTexto(fact) & "'")

                ' The operations database commits first, then the accounting one, and the flag is
                ' cleared only after both commits succeed.
                conexionsql.CommitTrans()
                conexionsqlcon.CommitTrans()
                enTransaccion = False

                conexionsql.Close()
                conexionsqlcon.Close()

                MsgBox("RUC/CI actualizado", MsgBoxStyle.Information, "Información")

                ' Reloading under the new identifier re-runs the receipt checks that decide
                ' whether delete is enabled.
                txtci1.Text = factno

                PresentarProveedor()

            End If
        Catch
            Dim mensaje As String = Err.Description
            If enTransaccion Then
                conexionsql.RollbackTrans()
                conexionsqlcon.RollbackTrans()
            End If
            ' A failure can happen before a connection is created or opened, so each one is closed
            ' only if it exists and is open.
            If conexionsql IsNot Nothing AndAlso conexionsql.State = ADODB.ObjectStateEnum.adStateOpen Then conexionsql.Close()
            If conexionsqlcon IsNot Nothing AndAlso conexionsqlcon.State = ADODB.ObjectStateEnum.adStateOpen Then conexionsqlcon.Close()
            MsgBox("Se produjo un error" & mensaje, MsgBoxStyle.Critical, "titulo")
        End Try
    End Sub

    Private Sub txtcodret_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodret.KeyDown
        If e.KeyCode = Keys.F1 Then

            ' F1 lists retention codes, each shown with its percentage and concept. The CAST and +
            ' concatenation are SQL Server syntax.
            PresentarLista("select codigo,CAST(porcentaje AS NVARCHAR(10)) +'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                                                                                ", NombreBD, contraseñabd)

            If CodigoSeleccionado <> "" Then
                txtcodret.Text = CodigoSeleccionado
                Dim CONEXIONSQL As New ADODB.Connection
                Dim Rs8 As ADODB.Recordset
                CONEXIONSQL.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                CONEXIONSQL.Open(NombreCONEXION + NombreBD + contraseñabd)
                Rs8 = New ADODB.Recordset
                Rs8.Open("select * from TablaRetencionesRenta where codigo='" & SqlTexto(txtcodret.Text) & "'", CONEXIONSQL, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Rs8.EOF = False Then
                    ' The stored percentage is copied into txtRENTA and then compared back through
                    ' Val. Val reads only a period as the decimal point, so when the text shows a
                    ' comma (for example 1,75) Val returns 1, the values differ, and the code is
                    ' cleared.
                    txtRENTA.Text = Rs8.Fields("porcentaje").Value
                    If Val(txtRENTA.Text) <> Rs8.Fields("porcentaje").Value Then
                        MsgBox("porcentaje de Retencion no corresponde a este codigo", MsgBoxStyle.Critical, "Error")
                        txtcodret.Text = ""
                    End If
                End If
                Rs8.Close()
                CONEXIONSQL.Close()
            End If

        End If
    End Sub

    Private Sub txtcodret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodret.TextChanged

    End Sub

    Private Sub txtcuentacontable1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuentacontable1.TextChanged

    End Sub

    Private Sub txtnombre1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre1.KeyPress
        ' The name accepts letters, digits, spaces and Backspace. Punctuation such as '.' or '&'
        ' cannot be typed.
        If Not Char.IsLetter(e.KeyChar) And e.KeyChar <> " " And e.KeyChar <> ChrW(Keys.Back) And Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtnombre1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombre1.TextChanged

    End Sub

    Private Sub CMBCORREOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBCORREOS.SelectedIndexChanged
        ' The selected domain is appended to whatever is already typed, so the user types the
        ' local part first. Choosing again appends again.
        txtemail1.Text = txtemail1.Text & CMBCORREOS.Text
        txtemail1.Focus()
    End Sub

    Private Sub txtemail1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemail1.LostFocus
        ' Email is lowercased whenever the box loses focus.
        txtemail1.Text = LCase(txtemail1.Text)
    End Sub

    Private Sub txtemail1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail1.TextChanged

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Sample values fill only the identity and contact fields. Nothing is stored until Guardar
        ' is pressed, and the usual validation still applies.
        If MsgBox("Cargar Datos ejemplo para demostracion", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            CMBTIPOID.Text = "RUC"
            txtci1.Text = "0100000000001"
            txtnombre1.Text = "PROVEEDOR DEMOSTRACION"
            txtdireccion1.Text = "AV PRINCIPAL 100"
            txttelefono1.Text = "072000000"
            txttelefono12.Text = "072000001"
            txtemail1.Text = "proveedor.demo@correo.example"
        End If
    End Sub
End Class
