Public Class FrmCBChequerecibido

End Class
