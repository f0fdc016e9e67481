''' <summary>
''' Change due after a cash sale: the sale sets lbltotal to the cash amount before ShowDialog; the
''' cashier types what the customer handed over and reads the change.
''' </summary>
Public Class FrmVentaPantallaVuelto

    Private Sub FrmVentaPantallaVuelto_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            txtrecibido.Text = ""
            lblvuelto.Text = ""
            txtrecibido.Focus()
        End If
    End Sub

    Private Sub txtrecibido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrecibido.TextChanged
        If txtrecibido.Text = "" Then
            lblvuelto.Text = ""
        Else
            lblvuelto.Text = Format(Val(txtrecibido.Text) - Val(lbltotal.Text), "0.00")
        End If
    End Sub
End Class
