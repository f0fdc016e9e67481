Public Class FrmSRICodRenta

End Class
