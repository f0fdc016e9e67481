''' <summary>
''' Declares the FrmProduccReportes form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProduccReportes

End Class
