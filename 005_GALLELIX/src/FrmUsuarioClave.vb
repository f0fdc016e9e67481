''' <summary>
''' Password re-check of the logged-in user before voiding or modifying. The callers read
''' CLAVECOMPROBACION after ShowDialog: "SI" only when the typed password is the user's, "NO" on a
''' wrong password, Cancelar or the close box.
''' </summary>
Public Class FrmUsuarioClave
    Private aceptada As Boolean

    Private Sub FrmUsuarioClave_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The default instance is shown again on every check, so each showing starts refused.
        If Me.Visible Then
            aceptada = False
            CLAVECOMPROBACION = "NO"
            txtclave.Text = ""
            txtclave.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        CLAVECOMPROBACION = "NO"
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If
        ' Same comparison as the login: user and password upper-cased, the password in its
        ' encrypted form.
        cmd.ActiveConnection = cn
        cmd.CommandText = "select usuario from usuarios where " & cadenaucase & "(usuario)=? and " & cadenaucase & "(clave)=?"
        cmd.Parameters.Append(cmd.CreateParameter("usuario", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, UCase(usuario)))
        cmd.Parameters.Append(cmd.CreateParameter("clave", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, EncriptarClave(UCase(txtclave.Text))))
        rs.Open(cmd)
        aceptada = Not rs.EOF
        rs.Close()
        cn.Close()
        If aceptada Then
            CLAVECOMPROBACION = "SI"
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("Clave incorrecta", MsgBoxStyle.Critical, "INFORMACION")
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub FrmUsuarioClave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelar and the close box end here without a check.
        If Not aceptada Then
            CLAVECOMPROBACION = "NO"
        End If
    End Sub
End Class
