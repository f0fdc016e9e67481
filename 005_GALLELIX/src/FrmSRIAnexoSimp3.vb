''' <summary>
''' Declares the FrmSRIAnexoSimp3 form class; its body here holds no members.
''' </summary>
Public Class FrmSRIAnexoSimp3

End Class
