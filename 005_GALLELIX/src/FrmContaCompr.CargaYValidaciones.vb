' Sets up and checks a voucher-entry form whose grid g holds account lines with debit and credit
' columns. On load it sets the grid header, default voucher and document types, today's date, the
' saved consultation range and the month list. F12 and Button1 both go to Boton_click. totales
' keeps the debit, credit and difference boxes in step with g. AdvertenciaDeudaCliente and
' VerSiExisteCodigo return 1 to let an operation go on and 0 to stop it. NumeroComprobante fills
' lblnumero with the next document number for the selected voucher type, using its own database
' connection.
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form's KeyDown only sees keys typed in child controls when KeyPreview is enabled on the
    ''' form.
    ''' </summary>
    Private Sub FrmContaCompr_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            Boton_click()
        End If
    End Sub

    Private Sub FrmContaCompr_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The button turns green when a network path for physical vouchers is stored in the
        ' application settings, and gray when none is stored.
        If (GetSetting(NOMBREINFACO, "PATHRED", "COMPROBANTES_FISICOS") = "") Then
            btn_configurar_red.BackColor = Color.Gray
        Else
            btn_configurar_red.BackColor = Color.LightGreen
        End If

        ' In the student version the date picker is locked, so the date set below is always today.
        If versionestudiantil = 1 Then
            dtfecha.Enabled = False
        End If
        Cargarcuentasbancos()
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        ' Column indices used elsewhere: 0 code, 1 description, 2 debit, 3 credit, 4 cash-flow
        ' type.
        g.FormatString = "CODIGO              |DESCRIPCION                                                                         |DEBE            |HABER        |TIPO DE FLUJO "
        Me.cmbtipodoc.Text = "FACTURA"
        cmbtipocomp.Text = "COMPROBANTE DE INGRESO"
        Me.NuevoCompr()
        ' Restores the last consulted voucher range saved under these setting keys.
        Me.txtdesde.Text = GetSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADODESDE", "COMPROBANTES")
        Me.txthasta.Text = GetSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADOHASTA", "COMPROBANTES")
        cmbmes.Items.AddRange({"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If MsgBox("Desea Salir de esta pantalla", vbYesNo) = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Boton_click()
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so the loop starts at 1. Val turns blank or non-numeric cells into 0.
    ''' Example: debits 100.5 and 0 with credits 0 and 100.5 give a difference of 0.00. Debit 150
    ''' and credit 100 give -50.00, because the difference is credit minus debit.
    ''' </summary>
    Sub totales()
        Dim debe As Double, haber As Double
        Dim i As Double

        debe = 0
        haber = 0
        For i = 1 To g.Rows - 1
            debe = debe + Val(g.TextMatrix(i, 2))
            haber = haber + Val(g.TextMatrix(i, 3))
        Next
        Dim decimales = GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIGITOS DECIMALES", 2)
        txttotaldebe.Text = Math.Round(debe, 2)
        txttotalhaber.Text = Math.Round(haber, 2)
        txtdif.Text = Format(Val(txttotalhaber.Text) - Val(txttotaldebe.Text), "0.00")
    End Sub

    ''' <summary>
    ''' Journal vouchers skip the check and always return 1. GrillaCliProv columns are 0 invoice, 1
    ''' balance and 2 payment. The payments are summed and listed in a confirmation message.
    ''' Answering No returns 0 at once. When Button1 does not read "Actualizar", a zero total also
    ''' returns 0. Payments that cancel out, such as 50 and -50, total zero and are treated as no
    ''' payment.
    ''' </summary>
    Function AdvertenciaDeudaCliente() As Long
        If cmbtipocomp.Text = "COMPROBANTE DE DIARIO" Then
            Return 1
        End If
        AdvertenciaDeudaCliente = 0
        Dim saldo, mensaje
        Dim i
        saldo = 0
        mensaje = "   SE CANCELARAN ABONOS DE: " & vbCr
        For i = 1 To GrillaCliProv.Rows - 1
            saldo = saldo + Val(GrillaCliProv.TextMatrix(i, 2))
            mensaje = mensaje & " FACTURA ->" + GrillaCliProv.TextMatrix(i, 0) + " SALDO " + GrillaCliProv.TextMatrix(i, 1) + " ABONA-> " & GrillaCliProv.TextMatrix(i, 2) & vbCr
        Next
        mensaje = mensaje & vbCrLf & vbCrLf & "         DESEA CONTINUAR"

        If saldo <> 0 Then
            If MsgBox(mensaje, vbInformation + vbYesNo, "INFORMACION") = vbYes Then
                AdvertenciaDeudaCliente = 1
            Else
                AdvertenciaDeudaCliente = 0
                Exit Function
            End If
        End If
        AdvertenciaDeudaCliente = 1
        If Not (Button1.Text = "Actualizar") Then
            If saldo = 0 Then
                MsgBox("No se cancelara ninguna, deuda de cliente o proveedor," &
                       "imposible continuar", vbInformation + vbOKOnly, "ADVERTENCIA")
                AdvertenciaDeudaCliente = 0
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns 1 at the first invalid code, after selecting that row and focusing the grid. If
    ''' every code passes, it returns the default 0. A code containing an apostrophe is rejected
    ''' before any query runs.
    ''' </summary>
    Function VerSiExisteCodigo() As Long
        Dim i As Long
        Dim rrr As ADODB.Recordset
        Dim cnn As New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        For i = 1 To g.Rows - 1
            If InStr(1, g.TextMatrix(i, 0), "'") <> 0 Then
                VerSiExisteCodigo = 1
                MsgBox("Cuenta no existe->" & g.TextMatrix(i, 0), vbInformation + vbOKOnly, "INFORMACION")
                cnn.Close()
                g.Row = i
                g.Focus()
                Exit Function
            End If
            ' Blank codes are skipped and not looked up.
            If Not (Trim(g.TextMatrix(i, 0)) = "") Then
                Dim cmdCuenta As New ADODB.Command
                cmdCuenta.ActiveConnection = cnn
                cmdCuenta.CommandType = ADODB.CommandTypeEnum.adCmdText
                cmdCuenta.CommandText = "select cuenta from cuentas where cuenta=?"
                ' The parameter size is kept at least 1, since a zero size is not accepted for
                ' variable-length ADO parameters.
                cmdCuenta.Parameters.Append(cmdCuenta.CreateParameter("cuenta", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(g.TextMatrix(i, 0))), g.TextMatrix(i, 0)))
                rrr = New ADODB.Recordset
                rrr.Open(cmdCuenta, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rrr.EOF = True Then
                    VerSiExisteCodigo = 1
                    MsgBox("Cuenta no existe->" & g.TextMatrix(i, 0), vbInformation + vbOKOnly, "INFORMACION")
                    rrr.Close()
                    cnn.Close()
                    g.Row = i
                    g.Focus()
                    Exit Function
                End If
                rrr.Close()
            End If
        Next
        cnn.Close()
    End Function

    ''' <summary>
    ''' Each voucher type reads its own header table. An empty type only moves focus to the combo
    ''' box and leaves lblnumero unchanged.
    ''' </summary>
    Sub NumeroComprobante()

        Dim consulta, consulta2
        Dim rr As ADODB.Recordset
        Dim cn As ADODB.Connection
        consulta = ""
        consulta2 = ""

        If cmbtipocomp.Text = "" Then
            cmbtipocomp.Focus()
            Exit Sub
        End If
        ' sw stays 0 unless the table is found empty.
        Dim sw As Long
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                consulta = "select top 1 * from COMPROBANTEINGC"
                consulta2 = "select max(DOCUMENTO) as maximo from COMPROBANTEINGC"
            Case "COMPROBANTE DE EGRESO"
                consulta = "select top 1 * from comprobanteegrc"
                consulta2 = "select max(DOCUMENTO) as maximo from comprobanteegrc"
            Case "COMPROBANTE DE EGRESO DE CAJA"
                consulta = "select top 1 * from comprobantecajac"
                consulta2 = "select max(DOCUMENTO) as maximo from comprobantecajac"
            Case "COMPROBANTE DE DIARIO"
                consulta = "select top 1 * from comprobantediarioc"
                consulta2 = "select max(DOCUMENTO) as maximo from comprobantediarioc"
        End Select

        cn = New ADODB.Connection

        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rr = New ADODB.Recordset

        rr.Open(consulta, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' An empty table starts numbering at 1 without running the MAX query.
        If rr.EOF = True Then
            sw = 1
            lblnumero.Text = 1
        End If
        rr.Close()
        If sw = 0 Then

            rr = New ADODB.Recordset
            rr.Open(consulta2, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rr.EOF = False Then
                ' The next number is the largest DOCUMENTO plus 1, so a maximum of 57 gives 58. A
                ' NULL maximum gives 1.
                lblnumero.Text = If(IsDBNull(rr.Fields("maximo").Value), 1, rr.Fields("maximo").Value + 1)
            Else
                lblnumero.Text = 1
            End If
            rr.Close()
        End If
        cn.Close()
    End Sub

End Class
