Public Class FrmHerrConfCompraRet

End Class
