''' <summary>
''' Declares the FrmHerrRestaurarbase form class; its body adds no members or handlers.
''' </summary>
Public Class FrmHerrRestaurarbase

End Class
