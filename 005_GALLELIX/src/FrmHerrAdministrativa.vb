''' <summary>
''' Form class with no members of its own declared in this code.
''' </summary>
Public Class FrmHerrAdministrativa

End Class
