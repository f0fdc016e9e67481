Public Class FrmClixCobrarTarj

End Class
