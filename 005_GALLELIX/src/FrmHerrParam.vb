' Handles the form's key presses: F1 shows a pick list of accounts whose tipo is 'M', and F3 asks
' for a password, checks it against a setting, then records an audit entry, saves the current
' directory and starts a separate program.
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    Private Sub FrmHerrParam_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CUENTA,NOMBRECUENTA from cuentas where tipo='M' order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
        End If

        If e.KeyCode = Keys.F3 Then
            Dim clave As String
            clave = InputBox("digite Clave: ", "123...")

            ' Any text that does not match the setting does nothing, and no message is shown.
            If clave = My.Settings.ClaveConsultas Then
                RegistrarAuditoria("", "PANTALLA CONSULTAS/ACTUALIZACION", "HERRAMIENTAS", usuario)
                ' The directory is written before Shell starts the program. Shell returns at once,
                ' so this form does not wait for the program to finish.
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONSULTAS", vbNormalFocus)

            End If
        End If
    End Sub

End Class
