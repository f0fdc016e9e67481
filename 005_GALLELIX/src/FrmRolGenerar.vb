Public Class FrmRolGenerar

End Class
