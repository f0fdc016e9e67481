Public Class FrmCBChequeDepositadoBanco

End Class
