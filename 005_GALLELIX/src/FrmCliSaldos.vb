''' <summary>
''' A form class that declares nothing inside its body.
''' </summary>
Public Class FrmCliSaldos

End Class
