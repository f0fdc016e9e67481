' Code behind a credit-note sales form. A button prints the accounting entry for the selected note
' by starting an external parameters program. Another handler recalculates totals when the
' transport value changes. GENERARCLAVEACCESO builds an access key from the form's date and number
' plus stored settings, and moduloonce adds its check digit. Versiestacanceladolafactura reads the
' customer ledger to get the unpaid balance of the invoice being credited.
Imports System.Math

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    ''' <summary>
    ''' The prefix follows the document type in cmbtipodoc, and an unmatched type keeps "NC-". The
    ''' prefix and the first column of the current g4 row pick the entry whose number is passed to
    ''' PrParametros.exe.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim T As String = "NC-"
        Dim num As Long
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                T = "NC-"
            Case "NVENTA"
                T = "NCNV-"
            Case "NENTREGA"
                T = "NCNE-"
        End Select
        num = VerAsientoCompraVenta(T, g4.get_TextMatrix(g4.Row, 0))
        ' The current month's accounting is refreshed and the current directory is saved to the
        ' settings before the external program is launched.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe" & " /REPDIARIOUNO " & num, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txttransporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransporte.TextChanged
        ' Runs on every change to the transport text, so totals track each keystroke.
        Totales()
    End Sub

    ''' <summary>
    ''' Reads the digits from right to left with weights 2 to 7, then returns 11 minus the sum mod
    ''' 11, which is always between 1 and 11. Str gives a leading space. For "12", reversed to "21",
    ''' the sum is 2*2+1*3=7 and 11-7=4, giving " 4". Non-digit characters count as 0 through Val.
    ''' </summary>
    Function moduloonce(ByVal cadena As String) As String

        Dim total As Long
        Dim cadenareves As String
        cadenareves = StrReverse(cadena)
        Dim longitud As Long
        longitud = Len(cadenareves)
        Dim contador As Long
        Dim numerito As String
        Dim numeral As Long
        Dim multiplicandocontador As Long
        multiplicandocontador = 2
        For contador = 1 To longitud
            numerito = Mid(cadenareves, contador, 1)
            numeral = Val(numerito) * multiplicandocontador
            total = total + numeral
            multiplicandocontador = multiplicandocontador + 1
            ' After weight 7 the cycle restarts, so the seventh digit from the right has weight 2
            ' again.
            If multiplicandocontador > 7 Then
                multiplicandocontador = 2
            End If
        Next contador
        Dim residuo As Object, residuodos As Long
        residuo = total Mod 11
        residuodos = 11 - residuo
        moduloonce = Str(residuodos)
    End Function
    ''' <summary>
    ''' The key is the date, type "04", RUC, environment, establishment, emission point, a
    ''' nine-place document number, an eight-character numeric code and emission type "1", followed
    ''' by a check digit.
    ''' </summary>
    Function GENERARCLAVEACCESO() As String
        establecerrucparafactelectronicaensavesetting()
        Dim clave As String
        Dim DIGITOVERIFICADOR As Long
        Dim randomnumber
        Dim RANDOMNUMBERDOS
        Dim CODIGONUMERICO As String
        Dim TIPOAMBIENTE As String
        TIPOAMBIENTE = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        Dim FECHADOCS As String
        ' Day and month are zero-padded to two digits and followed by the year.
        FECHADOCS = Format(dtfecha.Value.Day, "00") & Format(dtfecha.Value.Month, "00") & dtfecha.Value.Year
        Dim numdocumento As Long
        ' Takes the number from the ninth character on, after an eight-character "001-001-" style
        ' prefix.
        numdocumento = Val(Mid(Me.txtnumero.Text, 9, 20))
        Dim establecimiento As String, ptoemision As String
        ' The establishment is characters 1 to 3 of the point-of-sale setting, and the emission
        ' point is characters 5 to 7.
        establecimiento = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-"), 1, 3)
        ptoemision = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANC", "001-001-"), 5, 3)
        Randomize()
        ' Each random value is an integer from 1 to 6, so the numeric code is "000000" followed by
        ' two such digits.
        randomnumber = Int((6 * Rnd()) + 1)
        Randomize()
        RANDOMNUMBERDOS = Int((6 * Rnd()) + 1)

        CODIGONUMERICO = "000000" & randomnumber & RANDOMNUMBERDOS

        clave = FECHADOCS & "04" _
        & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")) & TIPOAMBIENTE _
        & establecimiento & ptoemision _
        & EncerarPuntoemision(numdocumento, 9) & CODIGONUMERICO & "1"

        DIGITOVERIFICADOR = moduloonce(clave)
        ' The check digit must be a single digit, so results of 11 and 10 are mapped to 0 and 1.
        If DIGITOVERIFICADOR = 11 Then DIGITOVERIFICADOR = 0
        If DIGITOVERIFICADOR = 10 Then DIGITOVERIFICADOR = 1
        clave = clave & Trim(DIGITOVERIFICADOR)

        ' A nonzero emission-type setting throws away the key built above. A new key is built from
        ' the date, "04", the contingency key and "2", with a fresh check digit.
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", 0)) <> 0 Then

            clave = FECHADOCS & "04" _
            & Trim(sacarclavecontingencia()) & "2"

            DIGITOVERIFICADOR = moduloonce(clave)
            If DIGITOVERIFICADOR = 11 Then DIGITOVERIFICADOR = 0
            If DIGITOVERIFICADOR = 10 Then DIGITOVERIFICADOR = 1
            clave = clave & Trim(DIGITOVERIFICADOR)
        End If
        GENERARCLAVEACCESO = clave
    End Function

    ''' <summary>
    ''' Returns DEBE minus PAGA minus the sum of ABONO payments, rounded to two decimals, for credit
    ''' invoices matching txtruc and txtnumfactura. With no matching row it returns 0.
    ''' </summary>
    Function Versiestacanceladolafactura() As Double

        Dim rst, rstabonos As ADODB.Recordset
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim saldo, abonostotales As Double
        Dim saldooriginal As Double
        rst = New ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = "SELECT CLIENTE, FECHA, FACTURA,DEBE,PAGA,SALDO From CLIENTECUENTA Where tipopago='CREDITO' and CLIENTE=? AND DESCRIPCION='FACTURA' AND FACTURA=?"
        cmd.Parameters.Append(cmd.CreateParameter("CLIENTE", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtruc.Text) + 1, txtruc.Text))
        cmd.Parameters.Append(cmd.CreateParameter("FACTURA", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtnumfactura.Text) + 1, txtnumfactura.Text))
        rst.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rst.EOF
            saldooriginal = 0
            abonostotales = 0
            saldooriginal = rst.Fields("DEBE").Value - rst.Fields("PAGA").Value
            rstabonos = New ADODB.Recordset
            Dim facturaactual As String = "" & rst.Fields("FACTURA").Value
            Dim cmdabonos As New ADODB.Command
            cmdabonos.ActiveConnection = cn
            cmdabonos.CommandText = "SELECT SUM(PAGA) AS ABONA From CLIENTECUENTA Where CLIENTE=? AND FACTURA=? AND DESCRIPCION='ABONO'"
            cmdabonos.Parameters.Append(cmdabonos.CreateParameter("CLIENTE", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtruc.Text) + 1, txtruc.Text))
            cmdabonos.Parameters.Append(cmdabonos.CreateParameter("FACTURA", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(facturaactual) + 1, facturaactual))
            rstabonos.Open(cmdabonos, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rstabonos.EOF Then
                ' SUM over no payments is NULL, which counts as 0. For example, DEBE 100, PAGA 20
                ' and payments of 30 return 50.
                abonostotales = IIf(IsDBNull(rstabonos.Fields("ABONA").Value), 0, rstabonos.Fields("ABONA").Value)
                saldo = Round(saldooriginal - abonostotales, 2)
                ' When several rows match, the value from the last row is the one returned.
                Versiestacanceladolafactura = Round(saldooriginal - abonostotales, 2)
            End If
            rstabonos.Close()
            rst.MoveNext()
        Loop
        rst.Close()
        cn.Close()

    End Function

End Class
