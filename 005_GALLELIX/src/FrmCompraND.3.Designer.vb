Partial Class FrmCompraND
    Inherits System.Windows.Forms.Form

End Class
