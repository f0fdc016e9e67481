Public Class FrmVentaBloquear

End Class
