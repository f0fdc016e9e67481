' Builds and shows this calendar year's account balances from the transacciones table.
' SaldosPorCuenta rebuilds a SaldosCuentas table with twelve month rows for the account typed in
' txtcuenta. SaldosGeneral rebuilds SaldosCuentasGeneral with one row per account of tipo 'M'.
' Both builders drop and recreate their table on every call, so any code that reads a table must
' run after its builder. The button handlers call a builder first and then either fill the form's
' month boxes or grid, or store the current directory and launch PrParametros.exe with a report
' switch. Positive valor amounts count as debe, and negative ones, made absolute, count as haber.
Imports ADODB
Public Class FrmContaRepSaldos
    Private Sub FrmContaRepSaldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds SaldosCuentas for the account in txtcuenta and then shows it. Each row's debe and
    ''' haber go into the D and H text boxes for its month, and every row is added into the two
    ''' totals at the bottom.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Both accumulators are Double locals that start at 0, so the totals cover only the rows
        ' read in this call.
        Dim Acumdebe, acumhaber As Double
        SaldosPorCuenta()
        Dim miconexion As ADODB.Connection
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        ' After SaldosPorCuenta the table holds one row for each month from 1 to 12. Every month
        ' box is therefore overwritten, and none keeps a value from a previously shown account.
        rs.Open("select * FROM SaldosCuentas ORDER BY MES", miconexion)
        While rs.EOF = False
            ' The "0.00" format always shows two decimals, so 1234.5 appears as 1234.50.
            If rs.Fields("mes").Value = 1 Then
                Me.textD1.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 2 Then
                Me.textD2.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 3 Then
                Me.textD3.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 4 Then
                Me.textD4.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 5 Then
                Me.textD5.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 6 Then
                Me.textD6.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 7 Then
                Me.textD7.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 8 Then
                Me.textD8.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 9 Then
                Me.textD9.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 10 Then
                Me.textD10.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 11 Then
                Me.textD11.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 12 Then
                Me.textD12.Text = Format(rs.Fields("TOTALDEBE").Value, "0.00")
            End If
            '******************************************************************************************************
            If rs.Fields("mes").Value = 1 Then
                Me.textH1.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 2 Then
                Me.textH2.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 3 Then
                Me.textH3.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 4 Then
                Me.textH4.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 5 Then
                Me.textH5.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 6 Then
                Me.textH6.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 7 Then
                Me.textH7.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 8 Then
                Me.textH8.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 9 Then
                Me.textH9.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 10 Then
                Me.textH10.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 11 Then
                Me.textH11.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            If rs.Fields("mes").Value = 12 Then
                Me.textH12.Text = Format(rs.Fields("TOTALHABER").Value, "0.00")
            End If
            ' Every row is summed. For example, debe of 500 in March and 250 in May gives txtdebe
            ' 750.00.
            Acumdebe = Acumdebe + rs.Fields("TOTALDEBE").Value
            acumhaber = acumhaber + rs.Fields("TOTALHABER").Value
            rs.MoveNext()
        End While
        rs.Close()
        miconexion.Close()
        Me.txtdebe.Text = Format(Acumdebe, "0.00")
        Me.txthaber.Text = Format(acumhaber, "0.00")
    End Sub

    ''' <summary>
    ''' The order matters because ReporteSaldosPorCuenta reads SaldosCuentas, so the table is
    ''' rebuilt for the current account first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaldosPorCuenta()
        ReporteSaldosPorCuenta()
    End Sub
    ''' <summary>
    ''' Rebuilds SaldosCuentasGeneral with one row per account of tipo 'M'. Each row holds the
    ''' account's saldoinicial plus this year's debe, haber and their difference. Each account costs
    ''' two grouped queries against transacciones, one for positive valor and one for negative
    ''' valor.
    ''' </summary>
    Public Sub SaldosGeneral()
        ' The DROP fails when the table does not exist yet. Resume Next lets that failure pass,
        ' and GoTo 0 right after it restores normal error raising for the remaining statements.
        On Error Resume Next
        Dim miconexion As ADODB.Connection
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        miconexion.Execute("DROP TABLE SaldosCuentasGeneral")
        On Error GoTo 0
        ' SELECT INTO creates the table from CUENTAS. The next statement sets the three computed
        ' columns to 0, so an account with no movement this year ends with zeros.
        miconexion.Execute("SELECT cuenta,nombrecuenta, saldoinicial, 9999999999.99999999999 AS totaldebe,9999999999.99999999999 as totalhaber,9999999999.99999999999 as saldoactual INTO SaldosCuentasGeneral From CUENTAS where tipo='M'")
        miconexion.Execute("update SaldosCuentasGeneral set totaldebe=0,totalhaber=0,saldoactual=0")
        Dim rstotal As ADODB.Recordset
        rstotal = New ADODB.Recordset
        rstotal.Open("select *  FROM SaldosCuentasGeneral", miconexion)
        Dim RSSALDO As ADODB.Recordset
        While rstotal.EOF = False
            RSSALDO = New ADODB.Recordset
            ' The year(fechareferencia) test limits both sums to the current calendar year. If an
            ' account has no positive amounts, the query returns no row and totaldebe stays 0.
            RSSALDO.Open("select cuenta,sum(valor) as totaldebe FROM transacciones where valor>0 and year(fechareferencia)=" & Year(Now.Date) & " and cuenta='" & rstotal.Fields("cuenta").Value & "' group by cuenta", miconexion)
            If RSSALDO.EOF = False Then
                ' Str always writes the number with a '.' decimal separator whatever the system
                ' culture, which keeps the numeric literal valid inside the SQL text.
                miconexion.Execute("update SaldosCuentasGeneral set totaldebe=" & Str(RSSALDO.Fields("totaldebe").Value) & " where cuenta='" & rstotal.Fields("cuenta").Value & "'")
            End If
            RSSALDO.Close()
            RSSALDO = New ADODB.Recordset
            RSSALDO.Open("select cuenta,sum(valor) as totalhaber FROM transacciones where valor<0 and year(fechareferencia)=" & Year(Now.Date) & " and cuenta='" & rstotal.Fields("cuenta").Value & "' group by cuenta", miconexion)
            If RSSALDO.EOF = False Then
                ' Haber sums are negative, so Math.Abs stores them as positive values; for
                ' example, -300 is stored as 300.
                miconexion.Execute("update SaldosCuentasGeneral set totalhaber=" & Str(Math.Abs(RSSALDO.Fields("totalhaber").Value)) & " where cuenta='" & rstotal.Fields("cuenta").Value & "'")
            End If
            RSSALDO.Close()
            rstotal.MoveNext()
        End While
        rstotal.Close()
        ' This runs once after the loop and covers all rows. Debe of 1000 and haber of 300 give
        ' saldoactual 700. saldoinicial is not part of this difference.
        miconexion.Execute("update SaldosCuentasGeneral set saldoactual=totaldebe-totalhaber")
        miconexion.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds SaldosCuentas for the account in txtcuenta with one row per month of the current
    ''' year. Each row holds mes, the Spanish month name in cmes, the positive total in totaldebe
    ''' and the absolute negative total in totalhaber.
    ''' </summary>
    Public Sub SaldosPorCuenta()
        On Error Resume Next
        Dim miconexion As ADODB.Connection
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        miconexion.Execute("DROP TABLE SaldosCuentas")
        On Error GoTo 0
        ' The table is created only from positive amounts, so at first it has rows only for months
        ' with debe. sum(valor) is also copied into totalhaber just to create that column, and the
        ' next statement zeroes it. Doubling the quotes keeps the account code inside the SQL
        ' string.
        miconexion.Execute("SELECT month(fechareferencia) AS mes, '                                   ' AS cmes, sum(valor) AS totaldebe, sum(valor) AS totalhaber INTO SaldosCuentas From transacciones Where CUENTA='" + Me.txtcuenta.Text.Replace("'", "''") + "' AND VALOR > 0 And Year(fechareferencia) = " & Year(Now.Date) & " GROUP BY month(fechareferencia);")
        miconexion.Execute("update SaldosCuentas set totalhaber=0")
        Dim RS As ADODB.Recordset
        Dim I
        ' Any month from 1 to 12 without a row gets one with zeros. This way the haber update
        ' below always finds its month, for example a month whose only movement is -200. The "AA"
        ' placeholder in CMES is replaced later by the month name.
        For I = 1 To 12
            RS = New ADODB.Recordset
            ' A static recordset with optimistic locking is opened here because AddNew and Update
            ' write through it. The other queries use the ADO defaults, which are forward-only and
            ' read-only.
            RS.Open("select *  FROM SALDOSCUENTAS WHERE MES=" & I, miconexion, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            If RS.EOF Then
                RS.AddNew()
                RS.Fields("MES").Value = I
                RS.Fields("CMES").Value = "AA"
                RS.Fields("TOTALDEBE").Value = 0
                RS.Fields("TOTALHABER").Value = 0
                RS.Update()
            End If
        Next
        RS = New ADODB.Recordset
        ' This sums the negative amounts for each month. Both sums yield the same value, and only
        ' TOTALHABER is read.
        RS.Open("select month(fechareferencia) as mes,sum(valor) as totaldebe,SUM(VALOR) as totalhaber from transacciones where CUENTA='" + txtcuenta.Text.Replace("'", "''") + "' AND valor<0 and year(fechareferencia)=" & Year(Now.Date) & " group by month(fechareferencia)", miconexion)
        While RS.EOF = False
            ' For example, a March with +500 and -200 ends with totaldebe 500 and totalhaber 200.
            miconexion.Execute("UPDATE SALDOSCUENTAS SET TOTALHABER=" & Str(Math.Abs(RS.Fields("TOTALHABER").Value)) & " WHERE MES=" & RS.Fields("MES").Value)
            RS.MoveNext()
        End While
        RS.Close()
        miconexion.Close()
        ' A fresh connection writes the month names keyed by MES. They overwrite the "AA"
        ' placeholder and the blank text set when the table was created.
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim cadena As Object = ""
        For I = 1 To 12
            Select Case I
                Case 1
                    cadena = "ENERO"
                Case 2
                    cadena = "FEBRERO"
                Case 3
                    cadena = "MARZO"
                Case 4
                    cadena = "ABRIL"
                Case 5
                    cadena = "MAYO"
                Case 6
                    cadena = "JUNIO"
                Case 7
                    cadena = "JULIO"
                Case 8
                    cadena = "AGOSTO"
                Case 9
                    cadena = "SEPTIEMBRE"
                Case 10
                    cadena = "OCTUBRE"
                Case 11
                    cadena = "NOVIEMBRE"
                Case 12
                    cadena = "DICIEMBRE"
            End Select
            miconexion.Execute("UPDATE SALDOSCUENTAS SET CMES='" & cadena & "' WHERE MES=" & I)
        Next
        miconexion.Close()
    End Sub

    Private Sub txtcuenta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        Dim rs As ADODB.Recordset
        Dim miconexion As ADODB.Connection
        ' F1 is the key shown next to the account box. It opens the list of main
        ' accounts (tipo = 'M').
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select cuenta,nombrecuenta from cuentas where tipo='M' order by cuenta", "CUENTA                     |  NOMBRE DE CUENTA                                  ", NombreBDCON, CONTRASEÑABDCON)
            ' PresentarLista reports the choice through the shared CodigoSeleccionado and
            ' DescripcionSeleccionado. Both are cleared after use, so this test starts from an
            ' empty value the next time F1 is pressed.
            If CodigoSeleccionado <> "" Then
                txtcuenta.Text = CodigoSeleccionado
                txtnombrecuenta.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                miconexion = New ADODB.Connection With {
                    .CursorLocation = CursorLocationEnum.adUseClient
                }
                miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
                rs = New ADODB.Recordset
                ' The chosen account is read again to fill saldo inicial. When the row exists, the
                ' stored nombrecuenta replaces the description taken from the list.
                rs.Open("select * FROM cuentas where cuenta='" + txtcuenta.Text.Replace("'", "''") + "'", miconexion)
                If rs.EOF = False Then
                    Me.txtnombrecuenta.Text = rs.Fields("nombrecuenta").Value
                    Me.TXTSALDOINICIAL.Text = Format(rs.Fields("saldoinicial").Value, "0.00")
                End If
                rs.Close()
                miconexion.Close()
            End If
        End If
    End Sub

    Private Sub txtcuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuenta.TextChanged

    End Sub

    Private Sub roundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles roundButton.Click

    End Sub
    ''' <summary>
    ''' Clips the button to an ellipse. Inflate(-10,-10) followed by Inflate(1,1) shrinks the client
    ''' rectangle by 9 px on each side, so a 100×40 button gets an ellipse at (9,9) sized 82×22. The
    ''' outline is drawn, and the same path becomes the button's Region, so the area outside the
    ''' ellipse is no longer part of the control.
    ''' </summary>
    Private Sub roundButton_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles roundButton.Paint
        Dim roundCorners As Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath
        Dim rectangleAdjust As Rectangle = Me.roundButton.ClientRectangle
        rectangleAdjust.Inflate(-10, -10)
        rectangleAdjust.Inflate(1, 1)
        roundCorners.AddEllipse(rectangleAdjust)
        e.Graphics.DrawPath(Pens.Black, roundCorners)
        Me.roundButton.Region = New System.Drawing.Region(roundCorners)
    End Sub

    ''' <summary>
    ''' SaldosGeneral rebuilds SaldosCuentasGeneral before the general report program is launched.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SaldosGeneral()
        ReporteSaldosGeneral()
    End Sub
    Public Sub ReporteSaldosGeneral()
        Dim miconexion As ADODB.Connection
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        miconexion.Close()
        ' The current directory is stored in the application settings named NOMBREINFACO, under
        ' section EMPRESA and key DIRECTACTUAL. This happens before PrParametros.exe is started
        ' from c:\ plus NOMBREINFACO with the /REPSALDOSCUENTG switch, so the value is already
        ' stored when the process launches.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\" & "PrParametros.exe /REPSALDOSCUENTG", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Reads the debe and haber totals from SaldosCuentas and the account's name and initial
    ''' balance from CUENTAS. It then launches PrParametros.exe with /REPSALDOSCUENTA. SaldosCuentas
    ''' must already be built for this account, which Button1 does by calling SaldosPorCuenta first.
    ''' </summary>
    Public Sub ReporteSaldosPorCuenta()
        Dim miconexion As ADODB.Connection
        Dim RS As ADODB.Recordset
        Dim NOMBRECUENTA
        Dim SALDOINICIAL, TOTALDEBE, TOTALHABER As Double
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        RS = New ADODB.Recordset
        RS.Open("select sum(totaldebe) as tdebe,sum(totalhaber) as thaber FROM SALDOSCUENTAS ", miconexion)
        If RS.EOF = False Then
            TOTALDEBE = RS.Fields("tdebe").Value
            TOTALHABER = RS.Fields("thaber").Value
        End If
        RS.Close()
        RS = New ADODB.Recordset
        RS.Open("select nombrecuenta,saldoinicial FROM CUENTAS where cuenta='" + Me.txtcuenta.Text.Replace("'", "''") + "'", miconexion)
        If RS.EOF = False Then
            NOMBRECUENTA = RS.Fields("nombrecuenta").Value
            SALDOINICIAL = RS.Fields("saldoinicial").Value
        End If
        RS.Close()
        miconexion.Close()
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The account code from txtcuenta follows the switch on the command line.
        Shell("c:\" & NOMBREINFACO & "\" & "PrParametros.exe /REPSALDOSCUENTA " & txtcuenta.Text, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Rebuilds SaldosCuentasGeneral and lists it one record per row. Six columns run from cuenta
    ''' to saldoactual, and the amounts are formatted with two decimals.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SaldosGeneral()
        Dim miconexion As ADODB.Connection
        miconexion = New ADODB.Connection With {
            .CursorLocation = CursorLocationEnum.adUseClient
        }
        miconexion.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        rs.Open("select * FROM SALDOSCUENTASgeneral ", miconexion)
        ' Rows is reset to 2 before filling. Each record is written into row Rows - 1, and Rows
        ' then grows by one before the next record.
        g.Rows = 2
        While rs.EOF = False
            g.set_TextMatrix(g.Rows - 1, 0, rs.Fields("cuenta").Value)
            g.set_TextMatrix(g.Rows - 1, 1, rs.Fields("nombrecuenta").Value)
            g.set_TextMatrix(g.Rows - 1, 2, Format(rs.Fields("saldoinicial").Value, "0.00"))
            g.set_TextMatrix(g.Rows - 1, 3, Format(rs.Fields("totaldebe").Value, "0.00"))
            g.set_TextMatrix(g.Rows - 1, 4, Format(rs.Fields("totalhaber").Value, "0.00"))
            g.set_TextMatrix(g.Rows - 1, 5, Format(rs.Fields("saldoactual").Value, "0.00"))
            g.Rows += 1
            rs.MoveNext()
        End While
        rs.Close()
        miconexion.Close()
    End Sub
End Class
