Public Class FrmCliAnticipos

End Class
