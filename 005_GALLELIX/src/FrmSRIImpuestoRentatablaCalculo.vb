''' <summary>
''' Declares the FrmSRIImpuestoRentatablaCalculo form class; its body here declares no members.
''' </summary>
Public Class FrmSRIImpuestoRentatablaCalculo

End Class
