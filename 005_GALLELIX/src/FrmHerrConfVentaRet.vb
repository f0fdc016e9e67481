Public Class FrmHerrConfVentaRet

End Class
