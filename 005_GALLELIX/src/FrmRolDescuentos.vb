''' <summary>
''' Declares the FrmRolDescuentos form class; its body adds no members or handlers.
''' </summary>
Public Class FrmRolDescuentos

End Class
