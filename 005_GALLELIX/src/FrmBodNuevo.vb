Public Class FrmBodNuevo

End Class
