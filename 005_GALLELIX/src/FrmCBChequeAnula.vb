Public Class FrmCBChequeAnula

End Class
