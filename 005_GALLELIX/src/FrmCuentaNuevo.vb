Public Class FrmCuentaNuevo

End Class
