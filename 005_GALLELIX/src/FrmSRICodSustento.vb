Public Class FrmSRICodSustento

End Class
