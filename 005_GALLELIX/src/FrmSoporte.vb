''' <summary>
''' Form class whose body declares no fields, methods or event handlers.
''' </summary>
Public Class FrmSoporte

End Class
