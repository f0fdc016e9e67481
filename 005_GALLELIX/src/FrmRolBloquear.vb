''' <summary>
''' Declares the FrmRolBloquear form class; its body adds no members or handlers.
''' </summary>
Public Class FrmRolBloquear

End Class
