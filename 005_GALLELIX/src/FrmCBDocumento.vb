''' <summary>
''' Entry of a bank debit/credit document (table documentos of the accounting database). Opened
''' from the menu, or by FrmCBDocumentosMant (Modificar), which shows it and then fills the fields
''' with the document it has just deleted, to be saved again.
''' </summary>
Public Class FrmCBDocumento

    Private Sub FrmCBDocumento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs inside Show(), before a caller fills the fields.
        dtfecha.Value = Now.Date
        ' TimeString gives the current time as text, which is stored in the hora column.
        txthora.Text = TimeString
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' These are compared with "" untrimmed, so a field holding only spaces passes. The
        ' document number and the reference may be left empty.
        If txtbanco.Text = "" Or txtnumerocuenta.Text = "" Or txttipocuenta.Text = "" Or txtvalor.Text = "" Or cmbconcepto.Text = "" Then
            MsgBox("Ingrese los valores en todos los campos principales", MsgBoxStyle.Information, "Ingresando")
            Exit Sub
        End If
        Dim cn As New ADODB.Connection
        Dim cmd As New ADODB.Command
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cmd.ActiveConnection = cn
        ' The parameters bind by position, so the Append calls below must keep the order of this
        ' column list.
        cmd.CommandText = "insert into documentos(BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documentonumero,VALOR,fecha,hora,REFERENCIA,debitocredito) values(?,?,?,?,?,?,?,?,?,?)"
        cmd.Parameters.Append(cmd.CreateParameter("banco", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtbanco.Text))
        cmd.Parameters.Append(cmd.CreateParameter("numerocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtnumerocuenta.Text))
        cmd.Parameters.Append(cmd.CreateParameter("tipocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txttipocuenta.Text))
        cmd.Parameters.Append(cmd.CreateParameter("concepto", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, cmbconcepto.Text))
        cmd.Parameters.Append(cmd.CreateParameter("documentonumero", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtdocumentonumero.Text))
        ' Val reads the leading number with a dot as the decimal separator. For example, "150.75"
        ' gives 150.75.
        cmd.Parameters.Append(cmd.CreateParameter("valor", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtvalor.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("fecha", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , DateValue(dtfecha.Value)))
        cmd.Parameters.Append(cmd.CreateParameter("hora", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txthora.Text))
        cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtreferencia.Text))
        ' CREDITO is recorded only when option1 is checked; any other state, including no option
        ' checked, records DEBITO.
        cmd.Parameters.Append(cmd.CreateParameter("debitocredito", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, IIf(option1.Checked, "CREDITO", "DEBITO")))
        cmd.Execute()
        cn.Close()
        MsgBox("Se ingreso el documento numero: " & txtdocumentonumero.Text & " por " & cmbconcepto.Text & " por el valor de " & txtvalor.Text, MsgBoxStyle.Information, "Ingresando")
        ' The account stays, so further documents of the same account can follow.
        dtfecha.Value = Now.Date
        ' The time is refreshed so that the next document of the same account gets its own entry
        ' time.
        txthora.Text = TimeString
        txtdocumentonumero.Text = ""
        cmbconcepto.Text = ""
        txtreferencia.Text = ""
        txtvalor.Text = ""
    End Sub
End Class
