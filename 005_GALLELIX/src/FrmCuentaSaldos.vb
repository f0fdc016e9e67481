Public Class FrmCuentaSaldos

End Class
