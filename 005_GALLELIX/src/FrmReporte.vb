''' <summary>
''' Declares the FrmReporte form class; its body adds no members or handlers.
''' </summary>
Public Class FrmReporte

End Class
