Public Class FrmVendNuevo

End Class
