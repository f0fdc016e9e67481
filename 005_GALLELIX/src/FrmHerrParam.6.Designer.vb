Partial Class FrmHerrParam
    Inherits System.Windows.Forms.Form

End Class
