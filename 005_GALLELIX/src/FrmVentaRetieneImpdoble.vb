Public Class FrmVentaRetieneImpdoble

End Class
