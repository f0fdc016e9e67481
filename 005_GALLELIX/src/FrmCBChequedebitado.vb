''' <summary>
''' Issued cheques the bank has debited (cheques.debitado): a debited cheque is no longer outstanding
''' in the reconciliation summary.
''' </summary>
Public Class FrmCBChequedebitado
    Public Sub New()
        MyBase.New("debitado", "Debitar")
        InitializeComponent()
    End Sub
End Class
