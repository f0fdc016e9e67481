''' <summary>
''' Form class whose body declares no fields, methods or event handlers.
''' </summary>
Public Class FrmVentaModificaSRI

End Class
