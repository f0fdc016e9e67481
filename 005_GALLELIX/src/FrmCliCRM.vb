''' <summary>
''' A form class that declares no fields, handlers or methods of its own.
''' </summary>
Public Class FrmCliCRM

End Class
