''' <summary>
''' Declares the FrmINFACOPasosiniciales form class; its body adds no members or handlers.
''' </summary>
Public Class FrmINFACOPasosiniciales

End Class
