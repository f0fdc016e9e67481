''' <summary>
''' An account's name and opening balance (cuentas.nombrecuenta, saldoinicial), which the ledger
''' and balance reports read: F1 lists the accounts, Enter shows the one typed, Guardar changes it.
''' </summary>
Public Class FrmCuentaSaldos

    ''' <summary>
    ''' Puts the form at the top-left corner of the screen.
    ''' </summary>
    Private Sub FrmCuentaSaldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
    End Sub

    Private Sub txtcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        ' F1 first fills txtcuenta from the pick list, then carries on, so the lookup below runs
        ' at once on the chosen account.
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcuenta, "select cuenta,nombrecuenta from cuentas order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
        ' Only F1 and Enter with a non-blank code reach the lookup; any other key, or an empty
        ' code, stops here.
        If (e.KeyCode <> Keys.F1 And e.KeyCode <> Keys.Enter) Or Trim(txtcuenta.Text) = "" Then Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(BaseContable())
        Dim rs As New ADODB.Recordset
        ' The trimmed code is passed as a parameter, so spaces typed around it still match the
        ' row.
        rs.Open(ComandoConParametros(cn, "select nombrecuenta,saldoinicial from cuentas where cuenta=?", Trim(txtcuenta.Text)))
        ' An unknown code leaves the name and balance boxes as they were.
        If rs.EOF Then
            MsgBox("Cuenta no existe", MsgBoxStyle.Information, "Cuentas")
        Else
            ' Appending "" turns a Null field into an empty string before it reaches the text box.
            txtnombre.Text = rs.Fields("nombrecuenta").Value & ""
            txtsaldoinicial.Text = rs.Fields("saldoinicial").Value & ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtcuenta.Text) = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("Escoja la cuenta con F1", MsgBoxStyle.Information, "Cuentas")
            Exit Sub
        End If
        ' Val keeps the leading number of the balance: "12.5x" saves 12.5, and a blank box saves
        ' 0.
        EjecutarEn(BaseContable(), "update cuentas set nombrecuenta=?,saldoinicial=? where cuenta=?", Trim(txtnombre.Text), Val(txtsaldoinicial.Text), Trim(txtcuenta.Text))
        MsgBox("Cuenta actualizada " & txtcuenta.Text, MsgBoxStyle.Information, "Cuentas")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
