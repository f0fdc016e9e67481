''' <summary>
''' Starts a bank reconciliation: the bank account (F1 lists bancos1), the period and the balance
''' of the bank statement go into FrmCBResumenConciliacion before it is shown, since its Load
''' builds the summary from them.
''' </summary>
Public Class FrmCBBancosConcilia

    Private Sub FrmCBBancosConcilia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtinicio.Value = DateSerial(Now.Year, Now.Month, 1)
        dtfin.Value = DateSerial(Now.Year, Now.Month + 1, 0)
    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtbanco, ListaCuentasBancarias, "BANCO            |  NUMERO DE CUENTA                 ", NombreBDCON, CONTRASEÑABDCON, txtnumcuenta)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtbanco.Text) = "" Or Trim(txtnumcuenta.Text) = "" Then
            MsgBox("Escoja con F1 la cuenta bancaria", MsgBoxStyle.Information, "Conciliacion")
            Exit Sub
        End If
        ' A summary already open is built again for this account and period.
        If FrmCBResumenConciliacion.Visible Then FrmCBResumenConciliacion.Close()
        FrmCBResumenConciliacion.txtbanco.Text = Trim(txtbanco.Text)
        FrmCBResumenConciliacion.txtnumcuenta.Text = Trim(txtnumcuenta.Text)
        FrmCBResumenConciliacion.txtsaldofin.Text = txtsaldofin.Text
        FrmCBResumenConciliacion.dtinicio.Value = dtinicio.Value.Date
        FrmCBResumenConciliacion.dtfin.Value = dtfin.Value.Date
        FrmCBResumenConciliacion.MdiParent = mdimenu
        FrmCBResumenConciliacion.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
