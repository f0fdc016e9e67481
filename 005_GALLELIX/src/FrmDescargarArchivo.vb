''' <summary>
''' Form class that declares no members of its own in this code.
''' </summary>
Public Class FrmDescargarArchivo

End Class
