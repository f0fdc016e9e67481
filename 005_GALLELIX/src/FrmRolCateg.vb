Public Class FrmRolCateg

End Class
