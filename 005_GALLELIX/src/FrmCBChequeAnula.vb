''' <summary>
''' Voids issued cheques (cheques.anulado): a voided cheque is left out of the reconciliation and the
''' bank movements.
''' </summary>
Public Class FrmCBChequeAnula
    Public Sub New()
        MyBase.New("anulado", "Anular")
        InitializeComponent()
    End Sub
End Class
