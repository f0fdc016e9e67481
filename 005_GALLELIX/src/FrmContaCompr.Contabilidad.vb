Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 in Facturas: the open documents of the customer or supplier are listed in
    ''' FrmPantallaCuentaCli; the ones picked there come back in GrillaCliProv (0 documento,
    ''' 1 saldo, 2 abono, 3 factura del proveedor, 4 origen) and their total in txtvalorfactura.
    ''' </summary>
    Private Sub ElegirAbonos()
        If GrillaCliProv.Cols < 5 Then GrillaCliProv.Cols = 5
        FrmPantallaCuentaCli.Abonos = GrillaCliProv
        FrmPantallaCuentaCli.ShowDialog()
        FrmPantallaCuentaCli.Abonos = Nothing
        Dim total As Double = 0
        For i As Long = 1 To GrillaCliProv.Rows - 1
            total = total + Val(GrillaCliProv.TextMatrix(i, 2))
        Next
        txtvalorfactura.Text = IIf(total = 0, "", Format(total, "0.00"))
    End Sub

    ''' <summary>The account table of each kind of document, for a customer or for a supplier.</summary>
    Private Function TablaCuentaAbono(ByVal cliente As Boolean, ByVal origen As String) As String
        If cliente Then
            Select Case origen
                Case "NVENTA" : Return "clientenotacuenta"
                Case "NENTREGA" : Return "clientecuentane"
                Case "NDEBITO" : Return "clientecuentanotadebito"
                Case Else : Return "clientecuenta"
            End Select
        End If
        Select Case origen
            Case "NVENTA" : Return "proveedorcuentanv"
            Case "NENTREGA" : Return "proveedorcuentane"
            Case "LCOMPRA" : Return "proveedorcuentalc"
            Case "NDEBITO" : Return "proveedorcuentanotadebito"
            Case Else : Return "proveedorcuenta"
        End Select
    End Function

    ''' <summary>
    ''' The payments of a voucher are kept under comprobante = the 7-character cash type and
    ''' the number ("C.ING. 12", "C.EGR. 12", "C.EGR.C12", "DIARIO 12"), so that
    ''' SUBSTRING(COMPROBANTE,8,20) gives the voucher number back.
    ''' </summary>
    Private Function ReferenciaAbono(ByVal numero As Long) As String
        Dim tipo As String = "DIARIO "
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO" : tipo = "C.ING. "
            Case "COMPROBANTE DE EGRESO" : tipo = "C.EGR. "
            Case "COMPROBANTE DE EGRESO DE CAJA" : tipo = "C.EGR.C"
        End Select
        Return tipo & numero
    End Function

    Private Function AbonaCliente() As Boolean
        Return cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Or (cmbtipocomp.Text = "COMPROBANTE DE DIARIO" And optcli.Checked)
    End Function

    ''' <summary>
    ''' Writes an ABONO row (debe = paga = the amount) in the account of each document paid by the
    ''' voucher, or the payment of an expense in gastospagos: the open-document balance is the
    ''' document's debit less every PAGA of its rows.
    ''' </summary>
    Private Sub RegistrarAbonos(ByVal cn As ADODB.Connection, ByVal numero As Long)
        Dim cliente As Boolean = AbonaCliente()
        Dim comprobante As String = ReferenciaAbono(numero)
        Dim tipopago As String = IIf(Val(txtcheque.Text) <> 0, "CHEQUE", "CONTADO")
        For i As Long = 1 To GrillaCliProv.Rows - 1
            Dim documento As String = Trim(GrillaCliProv.TextMatrix(i, 0))
            Dim abono As Double = Val(GrillaCliProv.TextMatrix(i, 2))
            If documento <> "" And abono <> 0 Then
                Dim origen As String = GrillaCliProv.TextMatrix(i, 4)
                If origen = "" Then origen = cmbtipodoc.Text
                If Not cliente And origen = "GASTO" Then
                    ComandoConParametros(cn, "insert into gastospagos(numero,valor) values(?,?)", Val(documento), abono).Execute()
                Else
                    ComandoConParametros(cn, "insert into " & TablaCuentaAbono(cliente, origen) & "(" & IIf(cliente, "cliente,factura", "proveedor,ingreso") & ",fecha,tipopago,descripcion,documento,comprobante,fechacreacion,debe,paga,saldo,numcheque,banco) values(?,?,?,?,?,?,?,?,?,?,?,?,?)",
                        txtruc.Text, IIf(cliente, documento, Val(documento)), DateValue(dtfecha.Value), tipopago, "ABONO", GrillaCliProv.TextMatrix(i, 3), comprobante, Now, abono, abono, 0, txtnumcheque.Text, txtbanco.Text).Execute()
                End If
            End If
        Next
    End Sub

    ''' <summary>A voided voucher no longer pays its documents.</summary>
    Private Sub BorrarAbonos(ByVal numero As Long)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim cliente As Boolean = AbonaCliente()
        For Each origen As String In {"FACTURA", "NVENTA", "NENTREGA", "NDEBITO", "LCOMPRA"}
            ComandoConParametros(cn, "delete from " & TablaCuentaAbono(cliente, origen) & " where descripcion='ABONO' and comprobante=?", ReferenciaAbono(numero)).Execute()
        Next
        cn.Close()
    End Sub
End Class
