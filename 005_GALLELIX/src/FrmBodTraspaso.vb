Public Class FrmBodTraspaso

End Class
