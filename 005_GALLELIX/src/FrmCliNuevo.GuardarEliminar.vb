Partial Public Class FrmCliNuevo
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Runs the whole save in boton_click, which can also be called without a click event.
        boton_click()
    End Sub

    ''' <summary>
    ''' Saves the customer: "Guardar" inserts a new one, "Actualizar" updates the one PresentarCli
    ''' loaded (the RUC/CI is the key and only Button6 changes it).
    ''' </summary>
    Sub boton_click()
        ' Trimmed first, so the length checks, the key lookups and the stored RUC all use the same
        ' text.
        txtci.Text = Trim(txtci.Text)

        ' A 10-character code marked as passport, or a 13-character one marked as cedula, needs
        ' confirmation; answering yes keeps the type that was chosen.
        If Len(txtci.Text) = 10 And CMBTIPOID.Text = "PASAPORTE" Then
            If MsgBox("La longitud del codigo es 10 digitos y se le definira como pasaporte, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        If Len(txtci.Text) = 13 And CMBTIPOID.Text = "CEDULA" Then
            If MsgBox("La longitud del codigo es 13 digitos y se le va ha definir comp cedula, Continuar S/N ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' The record limit applies only to new customers; updates pass even past maxregistros.
        If numeroregistros("clientes") > maxregistros And Button1.Text = "Guardar" Then
            MsgBox(mensajeversionestudiantil)
            Exit Sub
        End If

        ' The CIRUC setting defaults to 1, so the RUC/CI check runs unless it is set to something
        ' else, and never for passports; ValidaCIRuc returning 0 means invalid, and the user may
        ' still go on.
        If Val(GetSetting(NOMBREINFACO, "CONFIGURACION", "CIRUC", 1)) = 1 And CMBTIPOID.Text <> "PASAPORTE" Then
            If ValidaCIRuc(txtci.Text) = 0 Then
                If MsgBox("El ruc o cedula estan incorrectos, ¿Desea continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    MsgBox("RUC/CI mal ingresado...", MsgBoxStyle.Critical, "Informacion")
                    Exit Sub
                End If
            End If
        End If

        ' The receivables account must exist before anything is written; a return of 0 stops the
        ' save.
        If VerificarCuentaContable(txtcuentacontable.Text) = 0 Then
            MsgBox("Codigo de Cuenta para cliente no existe", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        If txtci.Text = "" Then
            MsgBox("Digite la cedula/ruc", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If Trim(txtnombre.Text) = "" Then
            MsgBox("Digite el nombre", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        ' An empty address or phone is stored as a dot rather than as blank text.
        If Trim(txtdireccion.Text) = "" Then txtdireccion.Text = "."
        If Trim(txttelefono.Text) = "" Then txttelefono.Text = "."

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' Client-side cursor; the connection string is built from the company database name and
        ' password.
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' The same 24 columns PresentarCli reads back, in one order for both statements; the
        ' RUC goes last so that it is the key of the update.
        Dim valores() As Object = {txtnombre.Text, txtrazonsocial.Text, txtdireccion.Text, txttelefono.Text, txttelefono2.Text,
            txtfax.Text, txtcelular.Text, txtcuentacontable.Text, txtestado.Text, txtprovincia.Text, txtciudad.Text,
            txtemail.Text, CMBTIPOID.Text, Val(txtcupomaximocredito.Text), Val(txtdescuentoporc.Text), Val(txtRENTA.Text),
            Val(TXTIVA.Text), cmbparterel.Text, Val(txtplazo.Text), TXTCODCANTON.Text, TXTCODPROVINCIA.Text,
            TXTCODPARROQUIA.Text, cmbsexo.Text, cmbestadocivil.Text, txtci.Text}
        Try
            If Button1.Text = "Guardar" Then
                Dim rs As New ADODB.Recordset
                ' Insert path only: an existing RUC stops the save, and the connection is closed
                ' before leaving.
                rs.Open(ComandoConParametros(cn, "select ruc from clientes where ruc=?", txtci.Text))
                Dim existe As Boolean = Not rs.EOF
                rs.Close()
                If existe Then
                    cn.Close()
                    MsgBox("Cliente ya existe", MsgBoxStyle.Critical, "Informacion")
                    Exit Sub
                End If
                ' Twenty-five placeholders match the 25 values in valores by position, so a column
                ' added to one list must go at the same place in the other and in the update.
                ComandoConParametros(cn, "insert into clientes(nombre,razon,direccion,telefono,notas,fax,tipocliente,clientecuenta,estado,provincia,ciudad,email,TIPOID,cupomaximocredito,descuentoporc,IMPRENTA,IMPIVA,PARTEREL,plazocliente,CODCANTON,CODPROVINCIA,CODPARROQUIA,sexo,estadocivil,ruc) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", valores).Execute()
                cn.Close()
                MsgBox("Registro guardado ", MsgBoxStyle.Information, "Informacion")
                RegistrarAuditoria(txtci.Text, "CREACION DE CLIENTE", "VENTAS", usuario)
                ' Opened from a sale to create this customer: go back to the sale.
                If clicrear = 1 Then
                    ' The flag is cleared before closing, so a later, normal opening of this form
                    ' does not close itself after a save.
                    clicrear = 0
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' The last value fills ruc=?, so the row is found by the RUC on screen and its
                ' other 24 columns are overwritten.
                ComandoConParametros(cn, "update clientes set nombre=?,razon=?,direccion=?,telefono=?,notas=?,fax=?,tipocliente=?,clientecuenta=?,estado=?,provincia=?,ciudad=?,email=?,TIPOID=?,cupomaximocredito=?,descuentoporc=?,IMPRENTA=?,IMPIVA=?,PARTEREL=?,plazocliente=?,CODCANTON=?,CODPROVINCIA=?,CODPARROQUIA=?,sexo=?,estadocivil=? where ruc=?", valores).Execute()
                cn.Close()
                MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Informacion")
                RegistrarAuditoria(txtci.Text, "ACTUALIZACION DE CLIENTE", "VENTAS", usuario)
            End If
        Catch ex As Exception
            ' Any failure in the statements or in the audit closes the connection, shows the
            ' message and leaves the form as it was, skipping the refresh below.
            cn.Close()
            MsgBox("Se produjo un error" & ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        ' Reached only after a save that did not exit early: clears the form for a new customer
        ' and reloads the list.
        ActivarNuevo()
        CargarClientes()
    End Sub

    ''' <summary>
    ''' Deletes the customer shown. PresentarCli enables the button only for a customer no sale,
    ''' sales note or delivery note refers to; this checks the user level again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only the ADMINISTRADOR user type may delete, whatever state the button is in.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
            Dim cn As New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            ' Deletes by the RUC in the text box, so it acts on the customer loaded last unless
            ' the box was edited since.
            ComandoConParametros(cn, "delete from clientes where ruc=?", txtci.Text).Execute()
            cn.Close()
            MsgBox("Registro Eliminado", MsgBoxStyle.Information, "Informacion")
            ' The audit row keeps the deleted RUC; then the form is cleared and the list reloaded.
            RegistrarAuditoria(txtci.Text, "ELIMINACION DE CLIENTE", "VENTAS", usuario)
            ActivarNuevo()
            CargarClientes()
        End If
    End Sub
End Class
