''' <summary>
''' A form class with an empty body and no handlers.
''' </summary>
Public Class FrmClixCobrarEli

End Class
