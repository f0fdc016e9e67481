''' <summary>
''' Deposits received cheques: the bank account picked with F1 (its code, as bancos1 keeps it)
''' becomes the cheque's bancodestino, under which the bank reports list it; the date is its
''' fechacobro. The grid lists the received cheques not yet deposited.
''' </summary>
Public Class FrmCBChequeDepositadoBanco

    Private Sub FrmCBChequeDepositadoBanco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        CargarCheques()
    End Sub

    Private Sub CargarCheques()
        LlenarGrilla(grilla, BaseContable(), "select banco,numerocuenta,chequenumero,nombre,valor,fechaencheque from chequesrecibidos where bancodestino='' or bancodestino is null order by fechaencheque", "BANCO           |CUENTA        |CHEQUE    |GIRADOR                         |VALOR       |FECHA        ")
        If grilla.Rows > 1 Then grilla.Row = 1
    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtbanco, ListaCuentasBancarias, "BANCO            |  NUMERO DE CUENTA                 ", NombreBDCON, CONTRASEÑABDCON, lblnumerocuenta)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtbanco.Text) = "" Then
            MsgBox("Escoja con F1 el banco del deposito", MsgBoxStyle.Information, "Cheques")
            Exit Sub
        End If
        If grilla.Row < 1 Or grilla.Row > grilla.Rows - 1 Then Exit Sub
        EjecutarEn(BaseContable(), "update chequesrecibidos set bancodestino=?,fechacobro=? where banco=? and numerocuenta=? and chequenumero=?", Trim(txtbanco.Text), dtfecha.Value.Date, grilla.TextMatrix(grilla.Row, 0), grilla.TextMatrix(grilla.Row, 1), grilla.TextMatrix(grilla.Row, 2))
        CargarCheques()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
