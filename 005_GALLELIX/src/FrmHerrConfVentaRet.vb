''' <summary>
''' FrmHerrConfCompraRet for sales: tables ventacuentaretrenta and ventacuentaretiva, the accounts
''' GuardarVenta posts the customer's withholdings to.
''' </summary>
Public Class FrmHerrConfVentaRet
    Public Sub New()
        prefijo = "venta"
        InitializeComponent()
    End Sub
End Class
