''' <summary>
''' Declares the FrmRepartirUtilidades form class; its body adds no members or handlers.
''' </summary>
Public Class FrmRepartirUtilidades

End Class
