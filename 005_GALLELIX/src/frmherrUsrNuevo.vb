''' <summary>
''' Manages application user accounts in the USUARIOS table: it creates users, changes passwords,
''' deletes users, sets per-module permission flags and stores per-user menu restrictions. Each
''' database step in this form opens its own ADODB connection and closes it when done. The
''' connection is an Access file path when TipoBase is "ACCESS", otherwise the NombreCONEXIONUSUARIO
''' string. ActivarNuevo puts the form in new-user mode and PresentarUsr switches it to edit mode
''' for the name in txtusuario, so Button1 inserts or updates depending on whether that name exists.
''' The restriction panel is filled by walking the main window's menu tree and saved as one row per
''' checked item in restricciones_por_usuario.
''' </summary>
Public Class FrmHerrUsrNuevo

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Every query below that embeds typed text passes it through here.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Positions the form, then resets it to new-user mode before filling the user grid, so both
    ''' the edit controls and the list start from a known state.
    ''' </summary>
    Private Sub FrmHerrUsrNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Outside the "COMPLETA" edition the reconciliation, payroll and accounting checkboxes are
        ' hidden and cleared.
        If tipoversion <> "COMPLETA" Then
            chkconciliacion.Visible = False
            chkpersonal.Visible = False
            chkcontabilidad.Visible = False
            chkconciliacion.Checked = False
            chkpersonal.Checked = False
            chkcontabilidad.Checked = False

        End If

        Me.Top = 1
        Me.Left = 1
        ActivarNuevo()
        CargarUsuarios()

        Me.ActiveControl = Me.txtusuario
    End Sub

    ''' <summary>
    ''' Saves the user named in txtusuario: an existing name gets a new password and adjustments
    ''' flag, and an unknown name is inserted as a new user with every permission flag set to 1.
    ''' Only a signed-in "ADMINISTRADOR" may do either.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Acción a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If

        ' The length test runs before the blank test and counts spaces. "ab" is rejected with a
        ' message, while "   " passes here and is then caught by the Trim check below, which only
        ' moves focus.
        If Len(txtclave.Text) < 3 Then
            MsgBox("La clave debe tener como minimo 3 caracteres", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        If Trim(txtusuario.Text) = "" Then
            txtusuario.Focus()
            Exit Sub
        End If

        If Trim(txtclave.Text) = "" Then
            txtclave.Focus()
            Exit Sub
        End If
        ' Both sides are trimmed for the comparison, but the untrimmed txtclave text is what gets
        ' encrypted and stored below.
        If Trim(txtclave.Text) <> Trim(txtconfirmaclave.Text) Then
            MsgBox("No coincide la clave", MsgBoxStyle.Information, "Información")
            txtconfirmaclave.Focus()
            Exit Sub
        End If
        ' Untyped flag: 0 means no role option was checked, so the role falls back to "USUARIO"
        ' further down.
        Dim vloctipousuario
        vloctipousuario = 0

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The Access file is USUARIOS.MDB under UNIDADoRED and NOMBREINFACO, with
        ' CONTRASEÑABDUSUARIO appended to the connection string; other back ends use the prepared
        ' NombreCONEXIONUSUARIO string. The same choice is repeated in every method that touches
        ' the database.
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If

        Dim RegistrosUsuarios As New ADODB.Recordset
        ' A client-side static, optimistic recordset is used because this branch may edit the row
        ' or add one and then call Update.
        RegistrosUsuarios.Open("select * from usuarios where usuario='" & TextoSQL(txtusuario.Text) & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The user exists, so this branch is a password change.
        If RegistrosUsuarios.EOF = False Then
            ' When a password is already stored, the encrypted old password typed in
            ' txtclaveanterior must equal it. A blank stored password skips this check.
            If Trim(RegistrosUsuarios.Fields("clave").Value) <> "" Then
                If EncriptarClave(txtclaveanterior.Text) <> RegistrosUsuarios.Fields("clave").Value Then
                    RegistrosUsuarios.Close()
                    cn.Close()
                    MsgBox("Clave no coincide con la del usuario", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
            End If

            ' Only the adjustments flag and the password are written on update; module flags are
            ' saved separately by Button5.
            RegistrosUsuarios.Fields("ajustes").Value = chk_ajustes.Checked
            RegistrosUsuarios.Fields("clave").Value = EncriptarClave(txtclave.Text)
            RegistrosUsuarios.Update()
            RegistrosUsuarios.Close()
            cn.Close()
            MsgBox("Clave Actualizada", MsgBoxStyle.Information, "Información")

            ' Resetting clears the password fields and returns to new-user mode, so the next save
            ' starts fresh.
            ActivarNuevo()


        Else
            'si no estan los datos este boton agrega el registro si es nuevo
            RegistrosUsuarios.AddNew()
            RegistrosUsuarios.Fields("usuario").Value = txtusuario.Text
            RegistrosUsuarios.Fields("clave").Value = EncriptarClave(txtclave.Text)
            ' The three options are tested in turn, so if more than one were checked the last one
            ' tested (USUARIO) would win.
            If OptAdmin.Checked = True Then
                RegistrosUsuarios.Fields("tipo").Value = "ADMINISTRADOR"
                vloctipousuario = 1
            End If

            If OptSuperUsr.Checked = True Then

                RegistrosUsuarios.Fields("tipo").Value = "SUPERUSUARIO"
                vloctipousuario = 1
            End If
            If OptUsr.Checked = True Then

                RegistrosUsuarios.Fields("tipo").Value = "USUARIO"
                vloctipousuario = 1

            End If

            If vloctipousuario = 0 Then
                RegistrosUsuarios.Fields("tipo").Value = "USUARIO"
            End If


            ' Only the date part of the current time is stored as the creation date.
            RegistrosUsuarios.Fields("FECHACREACION").Value = Now.Date

            ' A new user starts with every module, report and action permission set to 1 and an
            ' all-day access window from 0:00 to 23:59. Restrictions are narrowed afterwards
            ' through Button5 or the menu panel.
            RegistrosUsuarios.Fields("PRODUCTOS").Value = 1
            RegistrosUsuarios.Fields("COMPRAS").Value = 1
            RegistrosUsuarios.Fields("VENTAS").Value = 1
            RegistrosUsuarios.Fields("NOTAVENTAS").Value = 1
            RegistrosUsuarios.Fields("NOTACREDITO").Value = 1
            RegistrosUsuarios.Fields("BODEGAS").Value = 1
            RegistrosUsuarios.Fields("CUENTAS").Value = 1
            RegistrosUsuarios.Fields("TRANSACCIONES").Value = 1
            RegistrosUsuarios.Fields("COMPROBANTES").Value = 1
            RegistrosUsuarios.Fields("HERRAMIENTAS").Value = 1
            RegistrosUsuarios.Fields("PROVEEDORES").Value = 1
            RegistrosUsuarios.Fields("CLIENTES").Value = 1

            RegistrosUsuarios.Fields("MODULOINV").Value = 1
            RegistrosUsuarios.Fields("MODULOVEN").Value = 1
            RegistrosUsuarios.Fields("MODULOBOD").Value = 1
            RegistrosUsuarios.Fields("MODULOCON").Value = 1

            RegistrosUsuarios.Fields("horainicio").Value = "0:00"
            RegistrosUsuarios.Fields("horafin").Value = "23:59"


            RegistrosUsuarios.Fields("REPINV").Value = 1
            RegistrosUsuarios.Fields("REPVEN").Value = 1
            RegistrosUsuarios.Fields("REPCON").Value = 1

            RegistrosUsuarios.Fields("respaldarinformacion").Value = 1

            RegistrosUsuarios.Fields("gastos").Value = 1
            RegistrosUsuarios.Fields("caja").Value = 1
            RegistrosUsuarios.Fields("bancos").Value = 1
            RegistrosUsuarios.Fields("sri").Value = 1
            RegistrosUsuarios.Fields("conciliacion").Value = 1
            RegistrosUsuarios.Fields("roles").Value = 1


            RegistrosUsuarios.Update()
            RegistrosUsuarios.Close()
            cn.Close()
            MsgBox("Usuario nuevo Creado", MsgBoxStyle.Information, "Información")
            ' The audit entry is written after the connection is closed and names the new user,
            ' the action, the area and the signed-in user who did it.
            RegistrarAuditoria(txtusuario.Text, "CREAR USUARIO", "HERRAMIENTAS", usuario)
            ActivarNuevo()
            txtusuario.Text = ""
            txtclave.Text = ""
            txtconfirmaclave.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' F1 opens the user lookup list. A choice comes back through the shared CodigoSeleccionado
    ''' value.
    ''' </summary>
    Private Sub txtusuario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusuario.KeyDown
        If e.KeyCode = Keys.F1 Then
            If TipoBase = "ACCESS" Then
                PresentarLista("select usuario,tipo from usuarios order by usuario", "USUARIO                     |  TIPO                                  ", NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;", CONTRASEÑABDUSUARIO)

            Else
                PresentarLista("select usuario,tipo from usuarios order by usuario", "USUARIO                     |  TIPO                                  ", NombreCONEXIONUSUARIO, CONTRASEÑABDUSUARIO)
            End If


            ' The shared selection values are cleared right after use so a later lookup that is
            ' cancelled is not mistaken for a new choice.
            If CodigoSeleccionado <> "" Then
                txtusuario.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                ' Loads the chosen user and switches the form to edit mode.
                PresentarUsr()
            End If

        End If

    End Sub

    Private Sub txtusuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtusuario.TextChanged

    End Sub

    ''' <summary>
    ''' Reads the user named in txtusuario. If found, it locks the name and role options, relabels
    ''' Button1 "Actualizar", shows the old-password field and copies the stored module flags into
    ''' the checkboxes. If not found, it leaves the form in new-user layout.
    ''' </summary>
    Public Sub PresentarUsr()

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If


        ' These controls are reset first so a name that is not found leaves the form in new-user
        ' layout.
        lblclaveant.Visible = False
        txtclaveanterior.Visible = False
        OptAdmin.Enabled = True
        OptSuperUsr.Enabled = True
        OptUsr.Enabled = True


        Dim RegistrosUsuarios As New ADODB.Recordset

        ' A forward-only, read-only cursor is enough because this method only reads one row.
        RegistrosUsuarios.Open("select * from usuarios where usuario='" & TextoSQL(txtusuario.Text) & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If RegistrosUsuarios.EOF = False Then
            GroupBox1.Visible = True
            Button1.Text = "Actualizar"

            lblclaveant.Visible = True
            txtclaveanterior.Visible = True

            txtusuario.Enabled = False
            Button3.Enabled = True
            OptAdmin.Enabled = False
            OptSuperUsr.Enabled = False
            OptUsr.Enabled = False

            ' Replaces the typed text with the stored name, and the name box is disabled above so
            ' it cannot change during the edit.
            txtusuario.Text = RegistrosUsuarios.Fields("usuario").Value


            ' Non-administrators can view a user but get neither the delete nor the save button.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            ' chk_ajustes is not filled here, so it keeps the state set by ActivarNuevo or by the
            ' operator.
            chkinventarios.Checked = RegistrosUsuarios.Fields("moduloinv").Value
            chkcompras.Checked = RegistrosUsuarios.Fields("compras").Value
            chkventas.Checked = RegistrosUsuarios.Fields("ventas").Value
            chkcaja.Checked = RegistrosUsuarios.Fields("caja").Value
            chkbancos.Checked = RegistrosUsuarios.Fields("bancos").Value
            chksri.Checked = RegistrosUsuarios.Fields("sri").Value
            chkconciliacion.Checked = RegistrosUsuarios.Fields("conciliacion").Value
            chkcontabilidad.Checked = RegistrosUsuarios.Fields("modulocon").Value

            chkpersonal.Checked = RegistrosUsuarios.Fields("roles").Value
            chkherram.Checked = RegistrosUsuarios.Fields("herramientas").Value

        End If
        RegistrosUsuarios.Close()
        cn.Close()

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    ''' <summary>
    ''' Returns the form to new-user mode: it hides the restrictions group, checks the module boxes,
    ''' sets the grid headers, disables delete, relabels Button1 "Guardar" and clears the name and
    ''' password fields.
    ''' </summary>
    Public Sub ActivarNuevo()

        GroupBox1.Visible = False
        chkinventarios.Checked = True
        chkcompras.Checked = True
        chkventas.Checked = True
        chkcaja.Checked = True
        chkbancos.Checked = True
        chksri.Checked = True
        chkconciliacion.Checked = True
        chkcontabilidad.Checked = True
        chkpersonal.Checked = True
        G.FormatString = "USUARIO               |TIPO                         "
        Button3.Enabled = False
        Button1.Text = "Guardar"
        txtusuario.Enabled = True
        txtusuario.Text = ""
        txtclaveanterior.Text = ""
        txtclave.Text = ""
        txtconfirmaclave.Text = ""


        lblclaveant.Visible = False
        txtclaveanterior.Visible = False
        OptAdmin.Enabled = True
        OptSuperUsr.Enabled = True
        OptUsr.Enabled = True


        ' A non-administrator cannot pick the administrator role, and SUPERUSUARIO becomes the
        ' preselected role.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then

            OptAdmin.Enabled = False
            OptSuperUsr.Checked = True
        End If

        ' Zero converts to False, so the adjustments flag starts unchecked for each new entry.
        chk_ajustes.Checked = 0


    End Sub

    ''' <summary>
    ''' Deletes the user named in txtusuario after three gates: the signed-in role must be
    ''' "ADMINISTRADOR", the FrmUsuarioClave dialog must not leave CLAVECOMPROBACION as "NO", and
    ''' the operator must answer Yes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Acción a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub

        End If

        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then Exit Sub

        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then

            Dim cn As New ADODB.Connection


            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            If TipoBase = "ACCESS" Then
                cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

            Else
                cn.Open(NombreCONEXIONUSUARIO)
            End If

            ' Rows are removed by exact user name and the command returns no recordset. Rows in
            ' restricciones_por_usuario for that user are not touched here.
            cn.Execute("delete from usuarios where usuario='" & TextoSQL(txtusuario.Text) & "'")
            cn.Close()
            MsgBox("Registro Eliminado", MsgBoxStyle.Information, "Informacion")
            RegistrarAuditoria(txtusuario.Text, "USUARIO ELIMINADO", "HERRAMIENTAS", usuario)
            ActivarNuevo()
        End If

    End Sub

    ''' <summary>
    ''' Refills the grid from every row of USUARIOS, one row per user with name and role.
    ''' </summary>
    Public Sub CargarUsuarios()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If


        ' The grid is hidden while it fills. Rows = 1 keeps only the header row, so data starts at
        ' index 1.
        G.Visible = False
        G.Rows = 1
        Dim reg As New ADODB.Recordset
        reg.Open("select * from USUARIOS", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While reg.EOF = False
            G.Rows = G.Rows + 1
            G.TextMatrix(G.Rows - 1, 0) = reg.Fields("usuario").Value
            G.TextMatrix(G.Rows - 1, 1) = reg.Fields("tipo").Value
            reg.MoveNext()
        Loop
        reg.Close()
        cn.Close()
        ' The header row is not counted: three users give Rows = 4 and a label of 3.
        lblregistros.Text = G.Rows - 1
        G.Visible = True
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' Switching tabs reloads the grid so it reflects any users added or deleted on the other tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        CargarUsuarios()
    End Sub

    Private Sub G_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles G.Enter

    End Sub

    ''' <summary>
    ''' Writes the module checkboxes and the adjustments flag to the existing user's row. If the
    ''' name is not found, nothing is written and no message appears.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        If Trim(txtusuario.Text) = "" Then
            txtusuario.Focus()
            Exit Sub
        End If
        Dim vloctipousuario
        vloctipousuario = 0

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If

        Dim RegistrosUsuarios As New ADODB.Recordset
        RegistrosUsuarios.Open("select * from usuarios where usuario='" & TextoSQL(txtusuario.Text) & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Each flag is stored through Val of the checkbox's Checked value.
        If RegistrosUsuarios.EOF = False Then
            'actualiza restricciones


            RegistrosUsuarios.Fields("MODULOINV").Value = Val(chkinventarios.Checked)

            RegistrosUsuarios.Fields("COMPRAS").Value = Val(chkcompras.Checked)
            RegistrosUsuarios.Fields("VENTAS").Value = Val(chkventas.Checked)
            RegistrosUsuarios.Fields("caja").Value = Val(chkcaja.Checked)
            RegistrosUsuarios.Fields("bancos").Value = Val(chkbancos.Checked)
            RegistrosUsuarios.Fields("sri").Value = Val(chksri.Checked)
            RegistrosUsuarios.Fields("conciliacion").Value = Val(chkconciliacion.Checked)
            RegistrosUsuarios.Fields("MODULOCON").Value = Val(chkcontabilidad.Checked)

            RegistrosUsuarios.Fields("roles").Value = Val(chkpersonal.Checked)
            RegistrosUsuarios.Fields("herramientas").Value = Val(chkherram.Checked)

            RegistrosUsuarios.Fields("ajustes").Value = Val(chk_ajustes.Checked)

            RegistrosUsuarios.Update()
            MsgBox("Restricciones Actualizado", MsgBoxStyle.Information, "Información")
        End If

        RegistrosUsuarios.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Walks a menu collection depth-first and adds one line per menu item to chk_list_menus, in
    ''' the form "MENU &lt;menu_actual&gt; SUBMENU &lt;text&gt;". Button6 sets menu_actual to the
    ''' top-level menu before calling this. For example, the item "Facturas" under "&amp;Ventas"
    ''' becomes "MENU VENTAS SUBMENU Facturas".
    ''' </summary>
    Private Sub RecorrerMenus(ByVal vLocOneItem As ToolStripItemCollection)

        Try

            For Each vLocOneMenu As ToolStripItem In vLocOneItem
                ' Items that are not ToolStripMenuItem, such as separators, are skipped.
                If TypeOf vLocOneMenu Is ToolStripMenuItem Then
                    ' Text starting with "Excluido" or "&" is left out of the list, but the item's
                    ' children are still visited below.
                    If Mid$(vLocOneMenu.Text, 1, 8) <> "Excluido" Then
                        If Mid$(vLocOneMenu.Text, 1, 1) <> "&" Then _
                        chk_list_menus.Items.Add("MENU " & menu_actual & " SUBMENU " & vLocOneMenu.Text)
                    End If

                    ' Nested levels keep the same menu_actual prefix, because only Button6 changes
                    ' it.
                    If vLocOneMenu.IsOnDropDown Then

                        Dim vLocSubOneMenu As ToolStripMenuItem = vLocOneMenu
                        If vLocSubOneMenu.DropDownItems.Count > 0 Then
                            RecorrerMenus(vLocSubOneMenu.DropDownItems)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' An error ends the walk of this collection and is shown to the operator; items
            ' already added stay in the list.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the menu-restriction panel for the user in txtusuario. It rebuilds the list of menu
    ''' entries from the main window's menu bar, then checks each entry already stored for that
    ''' user.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The account named exactly "USUARIO" cannot be restricted.
        If txtusuario.Text = "USUARIO" Then
            MsgBox("El usuario USUARIO no puede ser restringido en ningún menú...")
            Exit Sub
        End If

        lbl_usuario.Text = txtusuario.Text
        chk_list_menus.Items.Clear()

        Try
            ' Only visible top-level menus that have drop-down items contribute entries. Their
            ' text is upper-cased and stripped of "&" to form the prefix.
            For Each vLocOneMenu As ToolStripMenuItem In mdimenu.MenuStrip.Items
                If vLocOneMenu.DropDownItems.Count > 0 Then
                    If vLocOneMenu.Visible Then
                        menu_actual = UCase(vLocOneMenu.Text)
                        menu_actual = menu_actual.Replace("&", "")
                        RecorrerMenus(vLocOneMenu.DropDownItems)

                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try



        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If

        Dim reg As New ADODB.Recordset
        reg.Open("select menu from restricciones_por_usuario where usuario='" & TextoSQL(txtusuario.Text) & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        ' RecordCount is usable because the cursor is client-side and static. Each stored menu
        ' text is trimmed and matched exactly against the rebuilt list; stored entries with no
        ' match are ignored.
        For X = 1 To reg.RecordCount
            Dim indiceMenu As Integer = chk_list_menus.FindStringExact(Trim(reg.Fields("menu").Value))
            If indiceMenu >= 0 Then
                chk_list_menus.SetItemChecked(indiceMenu, True)
            End If

            reg.MoveNext()
        Next

        reg.Close()
        cn.Close()

        Panel1.Visible = True

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
    End Sub

    Private Sub chk_list_menus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_list_menus.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Replaces the user's restrictions: all existing rows for the user are deleted, then one row
    ''' is inserted per checked entry with the current time, the signed-in administrator and the
    ''' menu text. With nothing checked, the user ends up with no restriction rows.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click


        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If

        Dim reg As New ADODB.Recordset
        ' Opening a recordset on a DELETE statement simply runs it; no rows are returned.
        reg.Open("delete from restricciones_por_usuario where usuario='" & TextoSQL(txtusuario.Text) & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        If chk_list_menus.CheckedItems.Count <> 0 Then
            Dim cadena_menus As String = ""
            For i = 0 To chk_list_menus.CheckedItems.Count - 1
                ' Now is concatenated as text, so the stored date follows the machine's date
                ' format.
                cn.Execute("insert into restricciones_por_usuario(fecha,administrador,usuario,menu) values('" & Now & "','" & TextoSQL(usuario) & "','" & TextoSQL(txtusuario.Text) & "','" & TextoSQL(chk_list_menus.CheckedItems(i).ToString) & "')")

            Next
        End If

        cn.Close()
        MsgBox("Se aplicaron correctamente los privilegios al usuario " & lbl_usuario.Text)

        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Checks every entry in the list; saving is still done only by Button7 or Button11.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        For x = 0 To chk_list_menus.Items.Count - 1
            chk_list_menus.SetItemChecked(x, True)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every entry in the list; saving is still done only by Button7 or Button11.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        For x = 0 To chk_list_menus.Items.Count - 1
            chk_list_menus.SetItemChecked(x, False)
        Next
    End Sub

    Private Sub OptUsr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptUsr.CheckedChanged

    End Sub

    ''' <summary>
    ''' Copies the currently checked menu list to a different user picked from a lookup. That user's
    ''' existing restriction rows are replaced in the same delete-then-insert way as Button7.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        ' This lookup gets NombreBD and contraseñabd, unlike the F1 lookup, which uses the users
        ' database settings.
        PresentarLista_usuarios("select usuario,tipo from usuarios order by usuario", "Usuario                     |  TIPO                                                    ", NombreBD, contraseñabd)

        Dim usuario_consulta = ""
        Dim descripcion_consulta = ""

        If CodigoSeleccionado <> "" Then
            usuario_consulta = CodigoSeleccionado
            descripcion_consulta = DescripcionSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If

        ' A cancelled lookup leaves CodigoSeleccionado empty, so the copy stops here before any
        ' rows are deleted.
        If usuario_consulta = "" Then
            MsgBox("Elija un usuario")
            Exit Sub
        End If

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)

        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If

        Dim reg As New ADODB.Recordset
        reg.Open("delete from restricciones_por_usuario where usuario='" & TextoSQL(usuario_consulta) & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        If chk_list_menus.CheckedItems.Count <> 0 Then
            Dim cadena_menus As String = ""
            For i = 0 To chk_list_menus.CheckedItems.Count - 1
                cn.Execute("insert into restricciones_por_usuario(fecha,administrador,usuario,menu) values('" & Now & "','" & TextoSQL(usuario) & "','" & TextoSQL(usuario_consulta) & "','" & TextoSQL(chk_list_menus.CheckedItems(i).ToString) & "')")

            Next
        End If

        cn.Close()
        ' lbl_usuario is not changed, so the panel header still names the user it was opened for.
        MsgBox("Se aplicaron correctamente los privilegios al usuario " & usuario_consulta)

        Panel1.Visible = False
    End Sub
End Class
