Public Class FrmContaCierrePeriodo

End Class
