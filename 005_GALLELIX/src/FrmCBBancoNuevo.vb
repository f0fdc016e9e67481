Public Class FrmCBBancoNuevo

End Class
