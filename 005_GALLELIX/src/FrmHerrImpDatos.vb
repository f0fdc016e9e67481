Public Class FrmHerrImpDatos

End Class
