Public Class FrmProduccFormulacion

End Class
