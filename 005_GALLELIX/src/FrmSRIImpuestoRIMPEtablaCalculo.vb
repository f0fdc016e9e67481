''' <summary>
''' Declares the FrmSRIImpuestoRIMPEtablaCalculo form class; its body here declares no members.
''' </summary>
Public Class FrmSRIImpuestoRIMPEtablaCalculo

End Class
