''' <summary>
''' A form class whose body defines no state, handlers or methods.
''' </summary>
Public Class FrmCliKardex

End Class
