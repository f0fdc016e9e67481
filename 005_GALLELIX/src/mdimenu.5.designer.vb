Partial Class mdimenu
    Inherits System.Windows.Forms.Form

End Class
