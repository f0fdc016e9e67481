''' <summary>
''' Issues a cheque of a bank account (table cheques of the accounting database). From the menu the
''' user picks the account in grilla2 and types the cheque in grilla1; FrmContaCompr calls
''' CargarBancos, selects the voucher's bank with grilla2.Row and clickbanco, fills grilla1 row 1
''' and shows the form.
''' </summary>
Public Class FrmCBChequeEmision

    Private Sub FrmCBChequeEmision_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A caller that already chose the account keeps it.
        If grilla2.Rows = 1 Then
            ' Only the header row exists, which means no caller has loaded the accounts. Loading
            ' here in every case would rebuild grilla2 under a selection that FrmContaCompr has
            ' already made.
            CargarBancos()
        End If
    End Sub

    ''' <summary>Fills grilla2 with the bank accounts (bancos1).</summary>
    Public Sub CargarBancos()
        ' Each method of this form opens its own connection from NombreCONEXION, the database name
        ' and the password, and closes it before returning.
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        ' A client-side cursor makes RecordCount hold the real count. A forward-only server cursor
        ' reports -1, and the sizing and loop below would then show no accounts.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs.Open("select * from bancos1 order by banco", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Row 0 is the header, and rows 1 to RecordCount hold the accounts. With zero accounts
        ' only the header is left, and clickbanco then refuses any row.
        grilla2.Rows = rs.RecordCount + 1
        Dim i As Long
        For i = 1 To rs.RecordCount
            grilla2.TextMatrix(i, 0) = rs.Fields("BANCO").Value
            grilla2.TextMatrix(i, 1) = rs.Fields("numerocuenta").Value
            grilla2.TextMatrix(i, 2) = rs.Fields("TIPOCUENTA").Value
            rs.MoveNext()
        Next
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Takes the account of the current grilla2 row and proposes the next cheque number of that
    ''' account (the highest issued plus one).
    ''' </summary>
    Public Sub clickbanco()
        ' This rejects the header row and any Row past the last account, so no labels are taken
        ' from a header click.
        If grilla2.Row < 1 Or grilla2.Row > grilla2.Rows - 1 Then
            Exit Sub
        End If
        lblbanco.Text = grilla2.TextMatrix(grilla2.Row, 0)
        lblnumerocuenta.Text = grilla2.TextMatrix(grilla2.Row, 1)
        lbltipocuenta.Text = grilla2.TextMatrix(grilla2.Row, 2)
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        ' Starting at 0 makes an account with no cheques propose number 1.
        Dim ultimo As Double = 0
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cmd.ActiveConnection = cn
        ' Every cheque of the account is read, voided ones included, and the maximum is found in
        ' code. Val gives numeric order, so "0012" counts as 12. For example, numbers 10, 12 and 9
        ' give ultimo 12, and 13 is proposed.
        cmd.CommandText = "select chequenumero from cheques where banco=? and numerocuenta=?"
        cmd.Parameters.Append(cmd.CreateParameter("banco", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, lblbanco.Text))
        cmd.Parameters.Append(cmd.CreateParameter("numerocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, lblnumerocuenta.Text))
        rs.Open(cmd)
        While Not rs.EOF
            If Val(rs.Fields("chequenumero").Value & "") > ultimo Then
                ultimo = Val(rs.Fields("chequenumero").Value & "")
            End If
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        txtnumcheque.Text = ultimo + 1
        ' The cheque date goes back to today each time an account is picked.
        dtfecha.Value = Now.Date
    End Sub

    Private Sub grilla2_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.ClickEvent
        clickbanco()
    End Sub

    ''' <summary>
    ''' MSFlexGrid has no in-cell editing, so this handler and KeyPress edit grilla1.Text, the
    ''' current cell, by hand.
    ''' </summary>
    Private Sub grilla1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grilla1.KeyDownEvent
        ' Backspace drops the last character, Delete clears the cell.
        If e.keyCode = 8 Then
            If Len(grilla1.Text) > 0 Then
                ' For example, "125" becomes "12". The length check keeps Mid from getting a
                ' length of -1, which it rejects.
                grilla1.Text = Mid(grilla1.Text, 1, Len(grilla1.Text) - 1)
            End If
        ElseIf e.keyCode = 46 Then
            grilla1.Text = ""
        End If
    End Sub

    Private Sub grilla1_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grilla1.KeyPressEvent
        ' Control characters below 32, such as Backspace and Enter, are not appended. Typing works
        ' only in row 1, the single cheque row that Button1 saves.
        If e.keyAscii >= 32 And grilla1.Row = 1 Then
            grilla1.Text = grilla1.Text & Chr(e.keyAscii)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only clickbanco sets lblbanco, so an account must be picked in grilla2 before a cheque
        ' can be saved.
        If lblbanco.Text = "" Then
            MsgBox("Seleccione la cuenta bancaria", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        ' Val of an empty or non-numeric text is 0, so a missing cheque number or amount (row 1,
        ' column 3) stops the save.
        If Val(txtnumcheque.Text) = 0 Or Val(grilla1.TextMatrix(1, 3)) = 0 Then
            MsgBox("Digite el numero y el valor del cheque", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        Dim cn As New ADODB.Connection
        Dim cmd As New ADODB.Command
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cmd.ActiveConnection = cn
        ' The status columns are fixed here: not voided, issued, not credited, not debited. That
        ' puts the new cheque in every FrmCBChequeMarca list. The parameters bind by position, so
        ' the Append calls below must follow the column order up to fechaencheque and then numdoc.
        cmd.CommandText = "insert into CHEQUES (BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documento,nombre,VALOR,Valorenletras,chequenumero,lugar,FECHAELABORACION,fechaencheque,anulado,emitido,acreditado,debitado,depositonumero,TIPODOC,NUMDOC) values(?,?,?,?,?,?,?,?,?,?,?,?,'NO','SI','NO','NO',' ','CHEQUE',?)"
        cmd.Parameters.Append(cmd.CreateParameter("banco", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, lblbanco.Text))
        cmd.Parameters.Append(cmd.CreateParameter("numerocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, lblnumerocuenta.Text))
        cmd.Parameters.Append(cmd.CreateParameter("tipocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, lbltipocuenta.Text))
        cmd.Parameters.Append(cmd.CreateParameter("concepto", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla1.TextMatrix(1, 0)))
        cmd.Parameters.Append(cmd.CreateParameter("documento", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla1.TextMatrix(1, 1)))
        cmd.Parameters.Append(cmd.CreateParameter("nombre", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla1.TextMatrix(1, 2)))
        cmd.Parameters.Append(cmd.CreateParameter("valor", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(grilla1.TextMatrix(1, 3))))
        ' valorenletras stores what Transformar returns for the same amount as valor.
        cmd.Parameters.Append(cmd.CreateParameter("valorenletras", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Transformar(Val(grilla1.TextMatrix(1, 3)))))
        cmd.Parameters.Append(cmd.CreateParameter("chequenumero", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtnumcheque.Text)))
        ' The city is read from the registry under NOMBREINFACO, DATOSBASICOS, CIUDAD, and is
        ' Cuenca when that setting is missing.
        cmd.Parameters.Append(cmd.CreateParameter("lugar", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "Cuenca")))
        ' fechaelaboracion records the day of entry, while fechaencheque takes the date chosen on
        ' the form.
        cmd.Parameters.Append(cmd.CreateParameter("fechaelaboracion", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , Now.Date))
        cmd.Parameters.Append(cmd.CreateParameter("fechaencheque", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , DateValue(dtfecha.Value)))
        cmd.Parameters.Append(cmd.CreateParameter("numdoc", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtnumcheque.Text))
        cmd.Execute()
        cn.Close()
        MsgBox("Cheque registrado", MsgBoxStyle.Information, "Ingreso")
        ' Setting Rows to 1 and then 2 drops the typed row and leaves a blank row 1. clickbanco
        ' then proposes the next number, which now counts the cheque just saved.
        grilla1.Rows = 1
        grilla1.Rows = 2
        clickbanco()
    End Sub
End Class
