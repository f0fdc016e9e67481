Public Class FrmGoogleRuta

End Class
