''' <summary>
''' Open documents of a client or supplier. The callers (sale, purchase, voucher) fill grilla —
''' 0 fecha, 1 documento, 2 factura del proveedor (width 0 for clients), 3 and 4 saldo, 5 origen
''' (FACTURA, NVENTA, NENTREGA, NDEBITO, LCOMPRA) — set the title and call ShowDialog.
''' </summary>
Public Class FrmPantallaCuentaCli
    ''' <summary>
    ''' The voucher's payment grid (FrmContaCompr.GrillaCliProv) while FrmContaCompr lists the
    ''' documents to pay; Nothing when a sale or purchase only shows them.
    ''' </summary>
    Public Abonos As AxMSFlexGridLib.AxMSFlexGrid

    ''' <summary>Typing in a row sets its VALOR (column 4), what the voucher pays of it.</summary>
    Private Sub grilla_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grilla.KeyPressEvent
        If Abonos Is Nothing Or grilla.Row < 1 Then Exit Sub
        Dim valor As String = grilla.get_TextMatrix(grilla.Row, 4)
        ' The first key replaces the balance proposed in the column.
        If valor = grilla.get_TextMatrix(grilla.Row, 3) Then valor = ""
        Select Case e.keyAscii
            Case 8
                If valor <> "" Then valor = Mid(valor, 1, Len(valor) - 1)
            Case 46, 48 To 57
                valor = valor & Chr(e.keyAscii)
            Case Else
                Exit Sub
        End Select
        grilla.set_TextMatrix(grilla.Row, 4, valor)
    End Sub

    Private Sub grilla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grilla.KeyDownEvent
        If e.keyCode = Keys.Return Then PasarAbono()
    End Sub

    Private Sub grilla_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DblClick
        PasarAbono()
    End Sub

    ''' <summary>
    ''' Double-click or Enter on a document: it goes to the voucher with its VALOR as the amount
    ''' paid (0 documento, 1 saldo, 2 abono, 3 factura del proveedor, 4 origen); picking it again
    ''' replaces the amount.
    ''' </summary>
    Private Sub PasarAbono()
        If Abonos Is Nothing Or grilla.Row < 1 Then Exit Sub
        Dim documento As String = grilla.get_TextMatrix(grilla.Row, 1)
        Dim origen As String = grilla.get_TextMatrix(grilla.Row, 5)
        If Trim(documento) = "" Then Exit Sub
        Dim fila As Integer = 0
        For i As Integer = 1 To Abonos.Rows - 1
            If Abonos.get_TextMatrix(i, 0) = documento And Abonos.get_TextMatrix(i, 4) = origen Then fila = i : Exit For
        Next
        If fila = 0 Then
            For i As Integer = 1 To Abonos.Rows - 1
                If Trim(Abonos.get_TextMatrix(i, 0)) = "" Then fila = i : Exit For
            Next
        End If
        If fila = 0 Then
            Abonos.Rows = Abonos.Rows + 1
            fila = Abonos.Rows - 1
        End If
        Abonos.set_TextMatrix(fila, 0, documento)
        Abonos.set_TextMatrix(fila, 1, grilla.get_TextMatrix(grilla.Row, 3))
        Abonos.set_TextMatrix(fila, 2, grilla.get_TextMatrix(grilla.Row, 4))
        Abonos.set_TextMatrix(fila, 3, grilla.get_TextMatrix(grilla.Row, 2))
        Abonos.set_TextMatrix(fila, 4, origen)
    End Sub
End Class
