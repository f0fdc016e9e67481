''' <summary>
''' Password re-check of the logged-in user before voiding or modifying. The callers read
''' CLAVECOMPROBACION after ShowDialog: "SI" only when the typed password is the user's, "NO" on a
''' wrong password, Cancelar or the close box (each showing starts at "NO").
''' </summary>
Public Class FrmUsuarioClave

    Private Sub FrmUsuarioClave_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The default instance is shown again on every check, so each showing starts refused.
        If Me.Visible Then
            CLAVECOMPROBACION = "NO"
            txtclave.Text = ""
            txtclave.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            cn.Open(NombreCONEXIONUSUARIO)
        End If
        ' Same comparison as the login: user and password upper-cased, the password in its
        ' encrypted form.
        rs.Open(ComandoConParametros(cn, "select usuario from usuarios where " & cadenaucase & "(usuario)=? and " & cadenaucase & "(clave)=?", UCase(usuario), EncriptarClave(UCase(txtclave.Text))))
        Dim aceptada As Boolean = Not rs.EOF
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
End Class
