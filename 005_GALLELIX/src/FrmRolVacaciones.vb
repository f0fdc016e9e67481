''' <summary>
''' Declares the FrmRolVacaciones form class; its body here holds no members.
''' </summary>
Public Class FrmRolVacaciones

End Class
