''' <summary>
''' A form class whose body declares no fields, handlers or methods.
''' </summary>
Public Class FrmCajaCierreEliminar

End Class
