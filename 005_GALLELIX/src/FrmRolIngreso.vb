''' <summary>
''' Declares the FrmRolIngreso form class; its body here holds no members.
''' </summary>
Public Class FrmRolIngreso

End Class
