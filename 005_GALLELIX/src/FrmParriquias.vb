''' <summary>
''' Parishes (parroquias) that the customer screen's F1 list offers.
''' </summary>
Public Class FrmParriquias
    Public Sub New()
        MyBase.New("parroquias", "codigo,nombre")
        InitializeComponent()
    End Sub
End Class
