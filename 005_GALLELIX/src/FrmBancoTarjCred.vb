Public Class FrmBancoTarjCred

End Class
