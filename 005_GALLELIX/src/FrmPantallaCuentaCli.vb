''' <summary>
''' Open documents of a client or supplier. The callers (sale, purchase, voucher) fill grilla —
''' 0 fecha, 1 documento, 2 factura del proveedor (width 0 for clients), 3 and 4 saldo, 5 origen
''' (FACTURA, NVENTA, NENTREGA, NDEBITO, LCOMPRA) — set the title and call ShowDialog.
''' </summary>
Public Class FrmPantallaCuentaCli

End Class
