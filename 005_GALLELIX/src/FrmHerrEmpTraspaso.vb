Public Class FrmHerrEmpTraspaso

End Class
