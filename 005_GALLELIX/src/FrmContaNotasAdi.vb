Public Class FrmContaNotasAdi

End Class
