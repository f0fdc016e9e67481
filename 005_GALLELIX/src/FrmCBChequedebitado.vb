Public Class FrmCBChequedebitado

End Class
