''' <summary>
''' Shown by FrmContaCompr (Ver Detalle Abonos) with the voucher number and type in
''' numerodedocumentoCompr and tipodedocumentoCompr.
''' </summary>
Public Class FrmDetalleAbonos

    Private Sub FrmDetalleAbonos_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            lbltipo.Text = tipodedocumentoCompr
            lblnumero.Text = numerodedocumentoCompr
        End If
    End Sub
End Class
