''' <summary>
''' Declares the FrmProvxPagar form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProvxPagar

End Class
