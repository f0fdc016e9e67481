''' <summary>
''' Declares the FrmProdActMasiva form class; its body adds no members or handlers.
''' </summary>
Public Class FrmProdActMasiva

End Class
