''' <summary>
''' Cantons (cantones) that the customer screen's F1 list offers.
''' </summary>
Public Class FrmCantones
    Public Sub New()
        MyBase.New("cantones", "codigo,nombre")
        InitializeComponent()
    End Sub
End Class
