''' <summary>
''' Tax-support codes (tablacodigossustento) that the F1 lists of purchases and purchase notes offer.
''' </summary>
Public Class FrmSRICodSustento
    Public Sub New()
        MyBase.New("tablacodigossustento", "codigo,concepto")
        InitializeComponent()
    End Sub
End Class
