Public Class FrmBodEstablece

End Class
