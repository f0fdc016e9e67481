Public Class FrmSRITipoPago

End Class
