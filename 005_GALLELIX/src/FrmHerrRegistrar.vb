''' <summary>
''' Form whose Load handler is empty, so loading does no setup work.
''' </summary>
Public Class FrmHerrRegistrar

    Private Sub FrmHerrRegistrar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
