Public Class FrmCantones

End Class
