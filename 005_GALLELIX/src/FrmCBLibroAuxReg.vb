Public Class FrmCBLibroAuxReg

End Class
