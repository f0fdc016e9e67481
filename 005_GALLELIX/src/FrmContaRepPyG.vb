Public Class FrmContaRepPyG

End Class
