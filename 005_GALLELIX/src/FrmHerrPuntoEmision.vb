Public Class FrmHerrPuntoEmision

End Class
