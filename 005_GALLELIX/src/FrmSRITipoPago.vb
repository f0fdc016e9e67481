''' <summary>
''' SRI payment forms (tipospagossri) that the F1 lists of sales and purchases offer.
''' </summary>
Public Class FrmSRITipoPago
    Public Sub New()
        MyBase.New("tipospagossri", "codigo,descripcion")
        InitializeComponent()
    End Sub
End Class
