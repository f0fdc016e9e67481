''' <summary>
''' Opening cash of the day, asked by mdimenu.registraringresoDiacaja when this user has no
''' 'INGDIA' row in Caja for today. Aceptar writes that row; Cancelar writes nothing, so the
''' question comes again next time.
''' </summary>
Public Class FrmCajaIngreso

    Private Sub FrmCajaIngreso_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            txtvalor.Text = ""
            txtvalor.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' RegistrarCaja voids earlier rows of the same referencia and tipo, so the referencia names
        ' this user and day and leaves the other openings alone.
        RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), usuario & " " & Format(Now.Date, "yyyyMMdd"), "INGDIA", Val(txtvalor.Text), 0, "REGISTRO", Val(txtvalor.Text), 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
