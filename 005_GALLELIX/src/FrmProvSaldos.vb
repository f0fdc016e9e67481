''' <summary>
''' Declares the FrmProvSaldos form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProvSaldos

End Class
