Public Class FrmHerrBloquearMes

End Class
