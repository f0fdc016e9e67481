''' <summary>
''' A bank's balance at a date as its auxiliary book gives it (saldosbancarios): the bank reports
''' start the bank's movements from the balance of the day before. The bank is its code in
''' bancos1, picked with F1; a click on the grid shows a balance.
''' </summary>
Public Class FrmCBLibroAuxReg

    ''' <summary>
    ''' Opens at the top-left corner with today's date, so a new balance defaults to today, and
    ''' fills the grid before any input.
    ''' </summary>
    Private Sub FrmCBLibroAuxReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        CargarSaldos()
    End Sub

    Private Sub CargarSaldos()
        ' Sorting by bank and then by date descending puts each bank's latest balance first in its
        ' group.
        LlenarGrilla(grilla, BaseContable(), "select banco,fechasaldo,saldo from saldosbancarios order by banco,fechasaldo desc", "BANCO              |FECHA          |SALDO              ")
    End Sub

    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        ' Row 0 is the title row, so a click there, or with no row selected, does nothing.
        If grilla.Row < 1 Then Exit Sub
        txtbanco.Text = grilla.TextMatrix(grilla.Row, 0)
        ' The date cell holds the text the query returned, so CDate parses it back into the
        ' picker.
        dtfecha.Value = CDate(grilla.TextMatrix(grilla.Row, 1))
        txtsaldo.Text = grilla.TextMatrix(grilla.Row, 2)
    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtbanco, ListaCuentasBancarias, "BANCO            |  NUMERO DE CUENTA                 ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtbanco.Text) = "" Or Trim(txtsaldo.Text) = "" Then
            MsgBox("Escoja el banco con F1 e ingrese el saldo", MsgBoxStyle.Information, "Saldos")
            Exit Sub
        End If
        ' Bank and date, with the time part cut off, are passed as the key columns and saldo as
        ' the value column; Val reads the amount up to its first non-numeric character, so 1500.50
        ' stays 1500.50 but 1,500 becomes 1.
        Reemplazar(BaseContable(), "saldosbancarios", "banco,fechasaldo", "saldo", Trim(txtbanco.Text), dtfecha.Value.Date, Val(txtsaldo.Text))
        MsgBox("Saldo guardado", MsgBoxStyle.Information, "Saldos")
        CargarSaldos()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(txtbanco.Text) = "" Then Exit Sub
        If MsgBox("Eliminar el saldo de " & txtbanco.Text & " del " & Format(dtfecha.Value, "yyyy/MM/dd"), MsgBoxStyle.YesNo, "Saldos") = MsgBoxResult.No Then Exit Sub
        ' Deletes by the same bank-and-date key the save uses, taken from the text box and picker
        ' rather than from the grid.
        Borrar(BaseContable(), "saldosbancarios", "banco,fechasaldo", Trim(txtbanco.Text), dtfecha.Value.Date)
        CargarSaldos()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
