Partial Public Class FrmCompraNuevo1
    ' Leaving the third part of the supplier's document number runs the duplicate check, which
    ' nothing called.
    Private Sub txtnum3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnum3.Leave
        ValidarFacturaRepetida()
    End Sub
End Class
