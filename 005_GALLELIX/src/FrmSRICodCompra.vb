''' <summary>
''' Declares the FrmSRICodCompra form class; its body here holds no members.
''' </summary>
Public Class FrmSRICodCompra

End Class
