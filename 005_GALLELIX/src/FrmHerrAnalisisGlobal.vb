''' <summary>
''' Form class declaring no members of its own in this code.
''' </summary>
Public Class FrmHerrAnalisisGlobal

End Class
