''' <summary>
''' Banks (bancos: codigo, banco and the ledger account its movements post to) and their accounts
''' (bancos1: the bank's code, account number and type). The F1 bank lists of sales, purchases,
''' vouchers and supplier advances read bancos; cheques, bank documents, the reconciliation and the
''' bank reports read bancos1. One grid row a bank account; a click shows it.
''' </summary>
Public Class FrmCBBancoNuevo

    ''' <summary>
    ''' Load puts the form at the top-left corner and fills the grid once. Saving and deleting
    ''' refill it later by calling CargarBancos again.
    ''' </summary>
    Private Sub FrmCBBancoNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        CargarBancos()
    End Sub

    ''' <summary>
    ''' Builds one grid row per bank account by matching two databases by hand. Banks come from
    ''' bancos in BaseEmpresa, and their accounts come from bancos1 in BaseContable, where
    ''' bancos1.banco equals bancos.codigo.
    ''' </summary>
    Private Sub CargarBancos()
        Dim cn As ADODB.Connection = ConectarMdl(BaseEmpresa())
        Dim cnc As ADODB.Connection = ConectarMdl(BaseContable())
        Dim rs As New ADODB.Recordset
        Dim rsc As New ADODB.Recordset
        rs.Open("select codigo,banco,cuenta from bancos order by codigo", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        grilla.FormatString = "CODIGO        |BANCO                              |CUENTA CONTABLE   |NUMERO CUENTA   |TIPO                  "
        ' Keeping only the header row drops the rows of an earlier load, so a refresh after a save
        ' or a delete does not duplicate them.
        grilla.Rows = 1
        While Not rs.EOF
            ' The one rsc recordset is reused for every bank. It is opened here and closed before
            ' the next bank, because ADO will not open a recordset that is still open.
            rsc.Open(ComandoConParametros(cnc, "select numerocuenta,tipocuenta from bancos1 where banco=?", rs.Fields("codigo").Value & ""))
            ' Do...Loop Until runs the body at least once, and the bank columns are written before
            ' the EOF check. For example, bank 01 with accounts A and B gives two rows that both
            ' repeat 01, its name and its ledger account. Bank 02 with no accounts gives one row
            ' with blank number and type.
            Do
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rs.Fields("codigo").Value & ""
                grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("banco").Value & ""
                grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("cuenta").Value & ""
                If rsc.EOF Then Exit Do
                grilla.TextMatrix(grilla.Rows - 1, 3) = rsc.Fields("numerocuenta").Value & ""
                grilla.TextMatrix(grilla.Rows - 1, 4) = rsc.Fields("tipocuenta").Value & ""
                rsc.MoveNext()
            Loop Until rsc.EOF
            rsc.Close()
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        cnc.Close()
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so a click on it is ignored. Copying all five columns means a later
    ''' save rewrites this same bank and account.
    ''' </summary>
    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        If grilla.Row < 1 Then Exit Sub
        txtcodigo.Text = grilla.TextMatrix(grilla.Row, 0)
        txtbanco.Text = grilla.TextMatrix(grilla.Row, 1)
        txtcuenta.Text = grilla.TextMatrix(grilla.Row, 2)
        txtnumerocuenta.Text = grilla.TextMatrix(grilla.Row, 3)
        cmbtipocuenta.Text = grilla.TextMatrix(grilla.Row, 4)
    End Sub

    ''' <summary>
    ''' Only F1 is handled here; other keys type into the box as usual.
    ''' </summary>
    Private Sub txtcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcuenta, ListaCuentasMovimiento, "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim codigo As String = Trim(txtcodigo.Text)
        If codigo = "" Or Trim(txtbanco.Text) = "" Or Trim(txtcuenta.Text) = "" Then
            MsgBox("Ingrese el codigo, el banco y su cuenta contable", MsgBoxStyle.Information, "Bancos")
            Exit Sub
        End If
        ' The bank is written even when no account number is given. A bank can therefore exist
        ' without accounts, and CargarBancos shows it as a row with blank number and type.
        Reemplazar(BaseEmpresa(), "bancos", "codigo", "banco,cuenta", codigo, Trim(txtbanco.Text), Trim(txtcuenta.Text))
        If Trim(txtnumerocuenta.Text) <> "" Then
            ' The key columns passed are banco and numerocuenta, with tipocuenta as the only data
            ' column. A changed account number therefore adds a new account instead of renaming
            ' the old one.
            Reemplazar(BaseContable(), "bancos1", "banco,numerocuenta", "tipocuenta", codigo, Trim(txtnumerocuenta.Text), cmbtipocuenta.Text)
        End If
        MsgBox("Banco guardado " & codigo, MsgBoxStyle.Information, "Bancos")
        CargarBancos()
    End Sub

    ''' <summary>Deletes the bank account shown, and the bank with its last account.</summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim codigo As String = Trim(txtcodigo.Text)
        If codigo = "" Then Exit Sub
        If MsgBox("Eliminar " & codigo & " " & txtnumerocuenta.Text, MsgBoxStyle.YesNo, "Bancos") = MsgBoxResult.No Then Exit Sub
        Dim cuentas As String = BaseContable()
        Borrar(cuentas, "bancos1", "banco,numerocuenta", codigo, Trim(txtnumerocuenta.Text))
        If FilaDe(cuentas, "select numerocuenta from bancos1 where banco=?", codigo) Is Nothing Then Borrar(BaseEmpresa(), "bancos", "codigo", codigo)
        ' The fields are cleared through the same handler as the clear button, so the deleted
        ' account no longer shows in the edit boxes.
        Button4_Click(Nothing, Nothing)
        CargarBancos()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Limpiar_Textos(Me)
        ' The account-type combo is also reset by index, so no type is left selected for the next
        ' entry.
        cmbtipocuenta.SelectedIndex = -1
        txtcodigo.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
