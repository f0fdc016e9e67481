''' <summary>
''' Issued cheques the bank has credited (cheques.acreditado), which the reconciliation summary
''' leaves out of the cheques carried in.
''' </summary>
Public Class FrmCBChequeacreditado
    Public Sub New()
        MyBase.New("acreditado", "Acreditar")
        InitializeComponent()
    End Sub
End Class
