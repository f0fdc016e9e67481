''' <summary>
''' Form class with no members, handlers or state in its body.
''' </summary>
Public Class FrmCliSaldoNegativo

End Class
