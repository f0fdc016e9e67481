''' <summary>
''' Declares the FrmProduccCalculoCostos form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProduccCalculoCostos

End Class
