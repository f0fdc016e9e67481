Public Class FrmContaNotasAdiRep

End Class
