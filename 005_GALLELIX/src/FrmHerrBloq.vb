''' <summary>
''' Form class; this code gives it no members of its own.
''' </summary>
Public Class FrmHerrBloq

End Class
