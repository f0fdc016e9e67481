Public Class FrmProduccFinaliza

End Class
