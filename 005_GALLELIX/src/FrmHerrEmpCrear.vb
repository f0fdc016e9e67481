Public Class FrmHerrEmpCrear

End Class
