''' <summary>
''' Declares the FrmProdRepKardex form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProdRepKardex

End Class
