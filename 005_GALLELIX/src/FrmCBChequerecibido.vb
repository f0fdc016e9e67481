''' <summary>
''' Received cheques (chequesrecibidos), entered not issued (emitido NO) and not yet deposited; the
''' bank reports list them under the bank they are deposited in (FrmCBChequeDepositadoBanco). A
''' cheque is known by its bank, account and number; a click on the grid shows it.
''' </summary>
Public Class FrmCBChequerecibido

    Private Sub FrmCBChequerecibido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        CargarCheques()
    End Sub

    Private Sub CargarCheques()
        ' The newest cheques come first. The click handler depends on this column order: columns 0
        ' to 6 match its text boxes and column 7 is the date.
        LlenarGrilla(grilla, BaseContable(), "select banco,numerocuenta,chequenumero,nombre,concepto,documento,valor,fechaencheque,bancodestino from chequesrecibidos order by fechaencheque desc", "BANCO           |CUENTA        |CHEQUE    |GIRADOR                    |CONCEPTO                |DOCUMENTO   |VALOR       |FECHA        |DEPOSITADO EN ")
    End Sub

    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        If grilla.Row < 1 Then Exit Sub
        ' The boxes follow the first seven columns of the select. bancodestino (column 8) is not
        ' copied, so a save never changes the deposit.
        Dim cajas() As TextBox = {txtbanco, txtnumerocuenta, txtchequenumero, txtnombre, txtconcepto, txtdocumento, txtvalor}
        For c As Integer = 0 To 6
            cajas(c).Text = grilla.TextMatrix(grilla.Row, c)
        Next
        dtfechacheque.Value = CDate(grilla.TextMatrix(grilla.Row, 7))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The account number is not required, and an empty one is still part of the three-part
        ' key.
        If Trim(txtbanco.Text) = "" Or Trim(txtchequenumero.Text) = "" Or Val(txtvalor.Text) = 0 Then
            MsgBox("Ingrese el banco, el numero y el valor del cheque", MsgBoxStyle.Information, "Cheques")
            Exit Sub
        End If
        Dim cn As ADODB.Connection = ConectarMdl(BaseContable())
        Dim rs As New ADODB.Recordset
        ' The cheque is looked up by bank, account and number. The static, optimistic cursor lets
        ' this recordset take AddNew and Update. Editing any of the three key boxes therefore
        ' saves a new cheque instead of changing the old one.
        rs.Open(ComandoConParametros(cn, "select * from chequesrecibidos where banco=? and numerocuenta=? and chequenumero=?", Trim(txtbanco.Text), Trim(txtnumerocuenta.Text), Trim(txtchequenumero.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("banco").Value = Trim(txtbanco.Text)
            rs.Fields("numerocuenta").Value = Trim(txtnumerocuenta.Text)
            rs.Fields("chequenumero").Value = Trim(txtchequenumero.Text)
            rs.Fields("fechaelaboracion").Value = Now.Date
            ' New rows are received cheques (emitido NO). An empty bancodestino is what
            ' FrmCBChequeDepositadoBanco lists as not yet deposited.
            rs.Fields("emitido").Value = "NO"
            rs.Fields("debitado").Value = "NO"
            rs.Fields("bancodestino").Value = ""
            rs.Fields("tipocuenta").Value = ""
            rs.Fields("tipodoc").Value = ""
            rs.Fields("numdoc").Value = ""
        End If
        ' For a cheque that already exists, only these descriptive fields are overwritten; its
        ' key, status and deposit fields stay as they were.
        rs.Fields("nombre").Value = Trim(txtnombre.Text)
        rs.Fields("concepto").Value = Trim(txtconcepto.Text)
        rs.Fields("documento").Value = Trim(txtdocumento.Text)
        rs.Fields("valor").Value = Val(txtvalor.Text)
        rs.Fields("fechaencheque").Value = dtfechacheque.Value.Date
        rs.Update()
        rs.Close()
        cn.Close()
        MsgBox("Cheque guardado " & txtchequenumero.Text, MsgBoxStyle.Information, "Cheques")
        CargarCheques()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(txtchequenumero.Text) = "" Then Exit Sub
        If MsgBox("Eliminar el cheque " & txtchequenumero.Text & " de " & txtbanco.Text, MsgBoxStyle.YesNo, "Cheques") = MsgBoxResult.No Then Exit Sub
        ' The delete uses the key as it stands in the boxes. If those were edited after the click,
        ' it targets that key rather than the row shown.
        Borrar(BaseContable(), "chequesrecibidos", "banco,numerocuenta,chequenumero", Trim(txtbanco.Text), Trim(txtnumerocuenta.Text), Trim(txtchequenumero.Text))
        Limpiar_Textos(Me)
        CargarCheques()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Limpiar_Textos(Me)
        ' The date is reset separately from the text boxes, so a new cheque starts dated today.
        dtfechacheque.Value = Now.Date
        txtbanco.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
