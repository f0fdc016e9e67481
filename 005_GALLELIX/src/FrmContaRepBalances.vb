Public Class FrmContaRepBalances

End Class
