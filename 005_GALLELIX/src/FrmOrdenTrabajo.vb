''' <summary>
''' Declares the FrmOrdenTrabajo form class; its body adds no members or handlers.
''' </summary>
Public Class FrmOrdenTrabajo

End Class
