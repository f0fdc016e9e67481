''' <summary>
''' Income-tax withholding codes (tablaretencionesrenta) that the F1 lists of purchases, purchase notes
''' and suppliers offer, with their percentage.
''' </summary>
Public Class FrmSRICodRenta
    Public Sub New()
        MyBase.New("tablaretencionesrenta", "codigo,concepto,porcentaje")
        InitializeComponent()
    End Sub
End Class
