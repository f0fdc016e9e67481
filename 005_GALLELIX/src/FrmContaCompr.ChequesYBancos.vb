' Event handlers for the voucher form's cheque and bank fields, which send a cheque to
' FrmCBChequeEmision and record a bank debit or credit in the documentos table. As the user types,
' the concept, cheque value and cheque number are copied into the tab's fields (cmbconcepto1,
' txtvalor1, txtDocumentoNumero1). CheckBox1 opens the tab only after checks that depend on the
' voucher type. Clicking an account row in grilla2, filled by Cargarcuentasbancos, loads that
' account's bank fields. Button17 then inserts the row and resets the tab. The handlers share
' these text boxes as state, so the order in which they run decides which value ends up in each
' field.
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    'Compras 
    Private Sub dtfecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfecha.ValueChanged


    End Sub
    ''' <summary>
    ''' Pressing Enter sends a Tab keystroke, so focus moves to the next control in tab order. The
    ''' same pattern repeats in the KeyDown handlers below.
    ''' </summary>
    Private Sub txtnombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombre.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtnombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombre.TextChanged

    End Sub
    Private Sub txtdireccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdireccion.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtdireccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdireccion.TextChanged


    End Sub
    Private Sub txtconcepto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconcepto.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
    ''' <summary>
    ''' Copies the concept into the tab's concept box for income, expense and cash-expense vouchers.
    ''' A journal voucher (COMPROBANTE DE DIARIO) is not copied, so the user types its concept
    ''' separately.
    ''' </summary>
    Private Sub txtconcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtconcepto.TextChanged
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                cmbconcepto1.Text = txtconcepto.Text
            Case "COMPROBANTE DE EGRESO"
                cmbconcepto1.Text = txtconcepto.Text
            Case "COMPROBANTE DE EGRESO DE CAJA"
                cmbconcepto1.Text = txtconcepto.Text
        End Select

    End Sub

    Private Sub txtvalorfactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvalorfactura.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtvalorfactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvalorfactura.TextChanged

    End Sub
    Private Sub txtcontado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontado.Click

    End Sub
    ''' <summary>
    ''' A double-click fills the cash amount with the invoice total, but only when an invoice value
    ''' exists and the cash amount is still zero. Val returns 0 for blank or non-numeric text, so an
    ''' empty box counts as zero and gets filled.
    ''' </summary>
    Private Sub txtcontado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcontado.DoubleClick
        If Val(txtvalorfactura.Text) <> 0 And Val(txtcontado.Text) = 0 Then
            txtcontado.Text = txtvalorfactura.Text
        End If

    End Sub
    Private Sub txtcontado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontado.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub txtcontado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontado.TextChanged


    End Sub
    Private Sub txtcheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcheque.Click


    End Sub
    ''' <summary>
    ''' Works like the cash double-click: the cheque amount takes the invoice total only when the
    ''' invoice is non-zero and the cheque amount is zero.
    ''' </summary>
    Private Sub txtcheque_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcheque.DoubleClick
        If Val(txtvalorfactura.Text) <> 0 And Val(txtcheque.Text) = 0 Then
            txtcheque.Text = txtvalorfactura.Text
        End If

    End Sub
    Private Sub txtcheque_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcheque.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If


    End Sub


    ''' <summary>
    ''' Copies the cheque value into the tab's value box. For income and expense vouchers this
    ''' happens only while the bank debit/credit option is checked; for journal vouchers it always
    ''' happens. Cash-expense vouchers are not copied.
    ''' </summary>
    Private Sub txtcheque_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcheque.TextChanged
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                If chkdebitocreditobanc.Checked = True Then
                    txtvalor1.Text = txtcheque.Text
                End If
            Case "COMPROBANTE DE EGRESO"
                If chkdebitocreditobanc.Checked = True Then
                    txtvalor1.Text = txtcheque.Text
                End If
            Case "COMPROBANTE DE DIARIO"
                txtvalor1.Text = txtcheque.Text
        End Select

    End Sub

    Private Sub txtnumcheque_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumcheque.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If


    End Sub
    ''' <summary>
    ''' Accepts letters, digits and Backspace. Any other key, such as a space, hyphen or period, is
    ''' marked Handled and never reaches the box.
    ''' </summary>
    Private Sub txtnumcheque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumcheque.KeyPress
        If Char.IsLetter(e.KeyChar) = False Then
            If e.KeyChar <> ControlChars.Back Then
                If Char.IsNumber(e.KeyChar) = False Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' The cheque number becomes the document number that Button17 stores in documentos.
    ''' </summary>
    Private Sub txtnumcheque_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumcheque.TextChanged
        txtDocumentoNumero1.Text = txtnumcheque.Text

    End Sub

    Function NumeroAsientoComprobante(ByVal referencia As String) As Long

    End Function
    ''' <summary>
    ''' Sends the current expense voucher to the cheque issue form. The bank code is resolved to a
    ''' bank name, which must match a row in that form's bank grid.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        ' CUENTA starts at 0 and becomes 1 only when a bank row matches, so it works as a found
        ' flag.
        Dim CONTA As ADODB.Connection
        Dim PROVE, RUC
        Dim CUENTA As Long
        Dim REGISTROC As ADODB.Recordset
        Dim NOMB
        Dim K
        ' Only expense and cash-expense vouchers can issue cheques. Each missing required field
        ' below stops the handler and moves focus to that field.
        If cmbtipocomp.Text <> "COMPROBANTE DE EGRESO" And cmbtipocomp.Text <> "COMPROBANTE DE EGRESO DE CAJA" Then
            MsgBox("Seleccione un comprobante de egreso", MsgBoxStyle.Information, "Informacion")

            Exit Sub
        End If
        If Trim(txtconcepto.Text) = "" Then
            MsgBox("Digite el concepto del comprobante", MsgBoxStyle.Information, "Informacion")
            txtconcepto.Focus()
            Exit Sub
        End If
        If Trim(txtruc.Text) = "" Then
            MsgBox("Digite el ruc de proveedor", MsgBoxStyle.Information, "Informacion")
            txtruc.Focus()
            Exit Sub
        End If
        If Trim(txtcheque.Text) = "" Then
            MsgBox("Digite el valor del cheque", MsgBoxStyle.Information, "Informacion")
            txtcheque.Focus()
            Exit Sub
        End If
        If Trim(txtnumcheque.Text) = "" Then
            MsgBox("Digite el numero del cheque", MsgBoxStyle.Information, "Informacion")
            txtnumcheque.Focus()
            Exit Sub
        End If
        If Trim(txtbanco.Text) = "" Then
            MsgBox("Digite el banco ", MsgBoxStyle.Information, "Informacion")
            txtbanco.Focus()
            Exit Sub
        End If
        CONTA = New ADODB.Connection

        CONTA.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONTA.Open(NombreCONEXION & NombreBD & contraseñabd)
        REGISTROC = New ADODB.Recordset
        ' Single quotes are doubled so a code like O'B stays inside the SQL string literal. If no
        ' row exists, NOMB stays empty and no grid row can match a real bank name.
        REGISTROC.Open("select * from bancos where codigo='" & Replace(txtbanco.Text, "'", "''") & "'", CONTA, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        NOMB = ""
        If REGISTROC.EOF = False Then
            NOMB = REGISTROC.Fields("banco").Value
        End If
        REGISTROC.Close()
        CONTA.Close()
        'busca e inserta los bancos

        PROVE = ""
        ' FrmCBChequeEmision.CargarBancos runs before its grilla2 rows are read, and the match
        ' below compares against column 0 of that grid.
        FrmCBChequeEmision.CargarBancos()

        ' Each row whose name equals NOMB is selected and clickbanco is called on it. If several
        ' rows match, every one is clicked in turn and the last one stays selected.
        For K = 1 To FrmCBChequeEmision.grilla2.Rows - 1
            If NOMB = FrmCBChequeEmision.grilla2.TextMatrix(K, 0) Then
                CUENTA = 1
                FrmCBChequeEmision.grilla2.Row = K
                FrmCBChequeEmision.clickbanco()

            End If
        Next


        If CUENTA = 0 Then
            MsgBox("Banco no encontrado, Se tiene que crear exactamente igual el nombre del banco en el modulo bancos, y " & vbCrLf & "al momento de registrar los bancos en la conciliacion", MsgBoxStyle.Critical, "Error")
            FrmCBChequeEmision.grilla2.Visible = False

        Else

            'proveedor
            For K = 1 To GrillaCliProv.Rows - 1
                ' Joins the non-empty supplier names from column 0 with "/ ". For example, A and B
                ' give "A/ B/ ", and the Mid call then drops the trailing two characters to give
                ' "A/ B".
                If GrillaCliProv.TextMatrix(K, 0) <> "" Then
                    PROVE = PROVE & GrillaCliProv.TextMatrix(K, 0) & "/ "
                End If
            Next
            If PROVE <> "" Then
                PROVE = Mid(PROVE, 1, Len(PROVE) - 2)
            End If

            ' Row 1 of the issue form's grilla1 takes the concept, the suppliers, the payee name
            ' and the cheque amount, in that order, before the form is shown.
            FrmCBChequeEmision.grilla1.TextMatrix(1, 0) = txtconcepto.Text
            FrmCBChequeEmision.grilla1.TextMatrix(1, 1) = PROVE
            FrmCBChequeEmision.grilla1.TextMatrix(1, 2) = txtnombre.Text
            FrmCBChequeEmision.grilla1.TextMatrix(1, 3) = txtcheque.Text

            FrmCBChequeEmision.Show()
        End If

    End Sub
    ''' <summary>
    ''' Shows the bank entry tab. Unchecking always hides it. Checking first requires the bank
    ''' debit/credit option, unless the voucher is a journal voucher.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = False Then
            TabControl1.Visible = False
            Exit Sub
        End If

        If cmbtipocomp.Text <> "COMPROBANTE DE DIARIO" Then
            If chkdebitocreditobanc.Checked = False Then
                MsgBox("Marque la Opcion Debito/Credito Bancario para poder usar esta opcion")
                Exit Sub
            End If
        End If

        txtvalor1.Text = txtcheque.Text
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' The reference is a voucher-type prefix plus the numeric value of lblnumero. For
                ' example, an expense voucher numbered 0015 gives CMP.EG.15, because Val drops the
                ' leading zeros.
                txtreferencia1.Text = "CMP.IN." & Val(lblnumero.Text)
            Case "COMPROBANTE DE EGRESO"
                txtreferencia1.Text = "CMP.EG." & Val(lblnumero.Text)
            Case "COMPROBANTE DE EGRESO DE CAJA"
                txtreferencia1.Text = "CMP.CA." & Val(lblnumero.Text)
            Case "COMPROBANTE DE DIARIO"
                txtreferencia1.Text = "CMP.DI." & Val(lblnumero.Text)

                ' A journal voucher must already have a bank, a document number and a non-zero
                ' amount. Each failure hides the tab and stops.
                If txtbanco.Text = "" Then
                    MsgBox("Tiene que seleccionar el banco antes de ingresar a esta opcion")
                    TabControl1.Visible = False

                    Exit Sub
                End If
                If txtnumcheque.Text = "" Then
                    MsgBox("Tiene que digitar el numero de documento antes de ingresar a esta opcion")
                    TabControl1.Visible = False

                    Exit Sub
                End If
                If Val(txtcheque.Text) = 0 Then
                    MsgBox("Tiene que digitar el valor del banco antes de ingresar a esta opcion")
                    TabControl1.Visible = False

                    Exit Sub
                End If

        End Select


        ' When checked, the tab is shown only after every check above has passed.
        If CheckBox1.Checked = False Then
            TabControl1.Visible = False
        Else
            TabControl1.Visible = True
            ' Focus goes to the account grid because picking a row there is the next step.
            grilla2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills grilla2 from bancos1, sorted by bank name. Row 0 is left for headers, so 5 records
    ''' give 6 rows.
    ''' </summary>
    Sub Cargarcuentasbancos()

        Dim reg As ADODB.Recordset
        Dim conn As New ADODB.Connection
        ' RecordCount is used for the grid size and the loop bound. It needs a client-side cursor
        ' to return the real count rather than -1.
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' An Access database is opened through the Jet provider, and other database types use
        ' NombreCONEXION alone. The other handlers here always append NombreBDCON and
        ' CONTRASEÑABDCON to it.
        If TipoBase = "ACCESS" Then
            conn.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & NombreBDCON & CONTRASEÑABDCON)
        Else
            conn.Open(NombreCONEXION)
        End If


        reg = New ADODB.Recordset
        reg.Open("select * from bancos1 order by banco", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        grilla2.Rows = reg.RecordCount + 1
        Dim f As Long
        For f = 1 To reg.RecordCount
            grilla2.TextMatrix(f, 0) = reg.Fields("BANCO").Value
            grilla2.TextMatrix(f, 1) = reg.Fields("numerocuenta").Value
            grilla2.TextMatrix(f, 2) = reg.Fields("TIPOCUENTA").Value
            reg.MoveNext()
        Next

        reg.Close()
        conn.Close()


    End Sub
    'opcion2
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim TIPOBANCO As String
        ' Bank, account number, account type, value and concept must all be non-empty. The
        ' document number, time and reference may be blank.
        If txtbanco1.Text = "" Or txtnumerocuenta1.Text = "" Or txttipocuenta1.Text = "" Or txtvalor1.Text = "" Or cmbconcepto1.Text = "" Then
            MsgBox("Ingrese los valores en todos los campos principales", MsgBoxStyle.Information, "Ingresando")
            Exit Sub
        End If

        Dim conta As New ADODB.Connection
        Dim A As Object

        conta.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Exactly one direction is stored: DEBITO when optdebito is checked, and CREDITO in every
        ' other case.
        If optdebito.Checked = True Then
            TIPOBANCO = "DEBITO"
        Else
            TIPOBANCO = "CREDITO"
        End If


        ' Text fields are quote-doubled. The value is inserted unquoted through Val, so 150.5 is
        ' stored as 150.5 and blank text as 0. The date is wrapped in sigfech on both sides and
        ' formatted with FORMATF.
        conta.Execute("insert into documentos(BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documentonumero,VALOR,fecha,hora,REFERENCIA,debitocredito) values('" & Replace(txtbanco1.Text, "'", "''") & "','" & Replace(txtnumerocuenta1.Text, "'", "''") & "','" & Replace(txttipocuenta1.Text, "'", "''") & "','" & Replace(cmbconcepto1.Text, "'", "''") & "','" & Replace(txtDocumentoNumero1.Text, "'", "''") & "'," & Val(txtvalor1.Text) & "," & sigfech & Format$(dtfecha.Value, FORMATF) & sigfech & ",'" & Replace(txthora1.Text, "'", "''") & "','" & Replace(txtreferencia1.Text, "'", "''") & "','" & TIPOBANCO & "')", A)
        conta.Close()
        MsgBox("Se ingreso el documento numero: " & txtDocumentoNumero1.Text & " por " & cmbconcepto1.Text & " por el valor de " & txtvalor1.Text, MsgBoxStyle.Information, "Ingresando")
        lblregistrado.Text = "Registrado en conciliacion"

        ' Resets the date to today and the time to the current clock. Then it clears the document
        ' number, concept, reference and value, so a second entry starts empty.
        dtfecha.Value = Now.Date
        txthora1.Text = TimeString
        txtDocumentoNumero1.Text = ""
        cmbconcepto1.Text = ""
        txtreferencia1.Text = ""
        txtvalor1.Text = ""
        TabControl1.Visible = False
        ' Unchecking raises CheckBox1_CheckedChanged, which only hides the tab and leaves the
        ' reset above as it is.
        CheckBox1.Checked = False

    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub
    ''' <summary>
    ''' Selecting an account row first clears the tab's document fields. It then loads the bank,
    ''' account number and type from the bancos1 row that matches all three grid columns.
    ''' </summary>
    Private Sub grilla2_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.ClickEvent
        dtfecha.Value = Now.Date
        txthora1.Text = TimeString
        txtDocumentoNumero1.Text = ""
        cmbconcepto1.Text = ""
        txtreferencia1.Text = ""
        txtvalor1.Text = ""

        Dim conta As New ADODB.Connection
        conta.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        conta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)


        Dim REGISTRO As New ADODB.Recordset

        ' The grid row's three values are quote-doubled before being placed in the query. The
        ' three fields read below come from whichever row the query returns first.
        REGISTRO.Open("select * from bancos1  where banco='" & Replace(grilla2.TextMatrix(grilla2.Row, 0), "'", "''") & "'  and numerocuenta='" & Replace(grilla2.TextMatrix(grilla2.Row, 1), "'", "''") & "'  and tipocuenta='" & Replace(grilla2.TextMatrix(grilla2.Row, 2), "'", "''") & "'", conta, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        txtbanco1.Text = REGISTRO.Fields("BANCO").Value
        txtnumerocuenta1.Text = REGISTRO.Fields("numerocuenta").Value
        txttipocuenta1.Text = REGISTRO.Fields("TIPOCUENTA").Value


        REGISTRO.Close()
        conta.Close()
        ' The document number and value are refilled from the cheque fields. The reference takes
        ' the concept text, which replaces any CMP reference set when the tab was opened.
        txtDocumentoNumero1.Text = txtnumcheque.Text
        txtvalor1.Text = txtcheque.Text
        txtreferencia1.Text = txtconcepto.Text


        cmbconcepto1.Focus()

    End Sub
    Private Sub grilla2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.Enter


    End Sub
End Class
