Public Class FrmParriquias

End Class
