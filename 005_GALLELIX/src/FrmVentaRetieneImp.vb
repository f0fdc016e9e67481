''' <summary>
''' Declares the class with no members, fields or event handlers.
''' </summary>
Public Class FrmVentaRetieneImp

End Class
