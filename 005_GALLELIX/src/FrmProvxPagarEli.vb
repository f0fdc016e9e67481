''' <summary>
''' Declares the FrmProvxPagarEli form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProvxPagarEli

End Class
