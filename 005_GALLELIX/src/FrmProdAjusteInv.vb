''' <summary>
''' Declares the FrmProdAjusteInv form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProdAjusteInv

End Class
