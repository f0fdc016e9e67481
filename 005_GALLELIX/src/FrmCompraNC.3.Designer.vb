Partial Class FrmCompraNC
    Inherits System.Windows.Forms.Form

End Class
