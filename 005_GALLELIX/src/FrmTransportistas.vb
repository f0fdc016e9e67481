Public Class FrmTransportistas

End Class
