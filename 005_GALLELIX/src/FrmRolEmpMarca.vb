Public Class FrmRolEmpMarca

End Class
