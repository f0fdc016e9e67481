Public Class FrmCBChequeacreditado

End Class
