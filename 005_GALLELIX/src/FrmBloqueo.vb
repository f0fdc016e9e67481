Public Class FrmBloqueo

End Class
