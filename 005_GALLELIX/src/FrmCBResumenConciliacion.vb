' Shows a bank reconciliation summary for one bank account in a flex grid and lets the user check,
' save and print it. On load, row labels and default values come from the conciliacionresumen
' table, then three cheque sums and the typed final balance overwrite fixed rows 1, 4, 6 and 7.
' Button2 recomputes rows 4, 5 and 8 from the grid and enables Button3 when rows 4 and 8 agree.
' Button3 rewrites the history table from the grid and enables Button4, which launches the
' external print program. The grid key handlers provide copy, paste, row insertion and cell
' editing.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmCBResumenConciliacion
    ''' <summary>
    ''' Scratch values for the Backspace handling in the grid key handler; as Object they rely on
    ''' late binding under Option Strict Off.
    ''' </summary>
    Private longitud, variable As Object
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Later code addresses rows 1 to 8 by position, so conciliacionresumen must yield at least
    ''' eight records or the fixed-row writes here and in Button2 fail.
    ''' </summary>
    Private Sub FrmCBResumenConciliacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim rsModulos As ADODB.Recordset
        Dim cnnProcesos As New ADODB.Connection
        ' A client-side cursor makes RecordCount return the real row count, which sizes the grid
        ' and bounds the fill loop; row 0 stays as the header.
        cnnProcesos.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnnProcesos.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rsModulos = New ADODB.Recordset
        rsModulos.Open("select * from conciliacionresumen ORDER BY orden", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        grilla1.Rows = rsModulos.RecordCount + 1

        Dim i As Long
        For i = 1 To rsModulos.RecordCount

            grilla1.set_TextMatrix(i, 0, rsModulos.Fields("DESCRIPCION").Value)
            grilla1.set_TextMatrix(i, 1, rsModulos.Fields("VALOR").Value)
            rsModulos.MoveNext()
        Next
        grilla1.Row = 5
        grilla1.Col = 0
        grilla1.CellBackColor = Color.Green
        grilla1.Row = 5
        grilla1.Col = 1
        grilla1.CellBackColor = Color.Green
        rsModulos = New ADODB.Recordset
        ' VAR2 sums this account's cheques dated before the period start that are not annulled,
        ' debited or credited. Quotes typed into the text boxes are doubled so they stay inside
        ' the SQL literal, and a NULL sum (no matching rows) becomes 0.
        rsModulos.Open("select sum(valor) as valor1 from cheques where banco='" & Replace(txtbanco.Text, "'", "''") & "' and numerocuenta='" & Replace(txtnumcuenta.Text, "'", "''") & "' and fechaencheque < " & sigfech & Format(dtinicio.Value, FORMATF) & sigfech & " AND ANULADO='NO' AND DEBITADO='NO' AND ACREDITADO='NO'", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim VAR2 As Double
        VAR2 = IIf(IsDBNull(rsModulos.Fields("VALOR1").Value), 0, rsModulos.Fields("VALOR1").Value)
        rsModulos.Close()

        rsModulos = New ADODB.Recordset
        ' Equal start and end dates switch from the inclusive date range to the whole calendar
        ' month of dtinicio.
        If dtinicio.Value <> dtfin.Value Then
            rsModulos.Open("SELECT sum(Valor)AS VALOR1 FROM Cheques  where banco='" & Replace(txtbanco.Text, "'", "''") & "' and numerocuenta='" & Replace(txtnumcuenta.Text, "'", "''") & "' and  emitido='SI' AND  ANULADO='NO' AND DEBITADO='NO'   and fechaENCHEQUE>=" & sigfech & Format(dtinicio.Value, FORMATF) & sigfech & " and fechaencheque<= " & sigfech & Format(dtfin.Value, FORMATF) & sigfech & "", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Else
            rsModulos.Open("SELECT sum(Valor)AS VALOR1 FROM Cheques  where banco='" & Replace(txtbanco.Text, "'", "''") & "' and numerocuenta='" & Replace(txtnumcuenta.Text, "'", "''") & "' and emitido='SI' AND  ANULADO='NO' AND DEBITADO='NO' and  year(fechaencheque)=" & Year(dtinicio.Value) & "  and month(fechaencheque)=" & Month(dtinicio.Value), cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        End If
        Dim VAR1 As Double
        If IsDBNull(rsModulos.Fields("VALOR1").Value) Then
            VAR1 = 0
        Else
            VAR1 = Val(rsModulos.Fields("VALOR1").Value)
        End If
        rsModulos = New ADODB.Recordset
        ' VAR3 has no date filter, so every unissued, uncredited cheque on record for the account
        ' counts regardless of the period.
        rsModulos.Open("SELECT sum(Valor)AS VALOR2 FROM Cheques where banco='" & Replace(txtbanco.Text, "'", "''") & "' and numerocuenta='" & Replace(txtnumcuenta.Text, "'", "''") & "' and emitido='NO' AND ACREDITADO='NO'", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim VAR3 As Double
        If IsDBNull(rsModulos.Fields("VALOR2").Value) Then
            VAR3 = 0
        Else
            VAR3 = Val(rsModulos.Fields("VALOR2").Value)
        End If
        rsModulos.Close()
        cnnProcesos.Close()
        ' Val reads only the leading numeric part, so a blank or non-numeric balance box gives 0.
        ' These writes replace whatever the table supplied for rows 1, 4, 6 and 7.
        grilla1.set_TextMatrix(1, 1, Math.Round(Val(txtsaldofin.Text), 2))
        grilla1.set_TextMatrix(4, 1, Math.Round(Val(txtsaldofin.Text), 2))
        grilla1.set_TextMatrix(6, 1, Math.Round(Val(VAR3), 2))
        grilla1.set_TextMatrix(7, 1, Math.Round(Val(VAR1 + VAR2), 2))
        For i = 1 To grilla1.Rows - 1
            grilla1.Col = 1
            grilla1.Row = i

        Next
        grilla1.Row = 1
    End Sub

    ''' <summary>
    ''' Arguments are joined by spaces without quoting, so a bank name containing spaces reaches
    ''' PrParametros.exe as several arguments.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_RESUMCONCI1 " & DateValue(dtinicio.Value) & " " & DateValue(dtfin.Value) & " " & txtbanco.Text, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Works from the grid text, so user edits feed in: rows 1, 2, 3 = 500, 40, 15 give row 4 =
    ''' 475; with row 7 = 60 and row 6 = 25, row 5 = 475 + 60 - 25 = 510.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        grilla1.set_TextMatrix(4, 1, Math.Round(Val(grilla1.get_TextMatrix(1, 1)) - Val(grilla1.get_TextMatrix(2, 1)) + Val(grilla1.get_TextMatrix(3, 1)), 2))
        grilla1.set_TextMatrix(5, 1, Math.Round(Val(grilla1.get_TextMatrix(4, 1)) + Val(grilla1.get_TextMatrix(7, 1)) - Val(grilla1.get_TextMatrix(6, 1)), 2))
        grilla1.set_TextMatrix(8, 1, Math.Round(Val(grilla1.get_TextMatrix(4, 1)), 2))

        grilla1.set_TextMatrix(4, 1, Math.Round(Val(grilla1.get_TextMatrix(1, 1)) - Val(grilla1.get_TextMatrix(2, 1)) + Val(grilla1.get_TextMatrix(3, 1)), 2))
        ' Row 8 reverses row 5's adjustments: 1070 + 80 - 200 = 950, so it equals row 4.
        grilla1.set_TextMatrix(8, 1, Format(Val(grilla1.get_TextMatrix(5, 1)) + Val(grilla1.get_TextMatrix(6, 1)) - Val(grilla1.get_TextMatrix(7, 1)), "0.00"))
        ' Row 8 matches row 4 except where two-decimal rounding separates them. A mismatch does
        ' not disable Button3 if an earlier match enabled it.
        If Val(grilla1.get_TextMatrix(4, 1)) = Val(grilla1.get_TextMatrix(8, 1)) Then
            Button3.Enabled = True
            MsgBox("Se conciliaron los saldos en el libro como en banco puede grabar e imprimir el resultado...")
        Else
            MsgBox("Los saldos no coinciden por favor revise los valores...", MsgBoxStyle.Critical, "Errores en los saldos")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Compared as numbers, as Recalcular does (row 8 is written as "0.00" text, row 4 is not).
        If Val(grilla1.get_TextMatrix(4, 1)) <> Val(grilla1.get_TextMatrix(8, 1)) Then
            MsgBox("No concuerdan el valor del auxiliar de libro y el saldo actual de la cuenta por favor revise e intente nuevamente...", MsgBoxStyle.Critical, "Conciliando...")
            Exit Sub
        End If
        Button4.Enabled = True
        Dim rsModulos As ADODB.Recordset
        Dim cnnProcesos As New ADODB.Connection
        cnnProcesos.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnnProcesos.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rsModulos = New ADODB.Recordset
        ' Recordset.Open runs the DELETE as a command and empties the whole table, so it holds
        ' only the latest saved reconciliation, whatever the bank or dates.
        rsModulos.Open("delete FROM ConciliacionResumenHistorico", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim i As Long
        ' Each insert reopens an updatable static cursor for AddNew and closes it; every row gets
        ' dtinicio's date, and VALOR receives the cell text as is.
        For i = 1 To grilla1.Rows - 1
            rsModulos = New ADODB.Recordset
            rsModulos.Open("select TOP 1 * FROM ConciliacionResumenHistorico", cnnProcesos, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            rsModulos.AddNew()
            rsModulos.Fields("fecha").Value = DateValue(dtinicio.Value)
            rsModulos.Fields("DESCRIPCION").Value = grilla1.get_TextMatrix(i, 0)
            rsModulos.Fields("VALOR").Value = grilla1.get_TextMatrix(i, 1)
            rsModulos.Update()
            rsModulos.Close()
        Next
        MsgBox("Se guardo el detalle de esta conciliacion por favor imprima el comprobante", MsgBoxStyle.Information, "Conciliacion...")
    End Sub

    ''' <summary>
    ''' Unlike the load queries, these filter on bank alone, covering every account at that bank,
    ''' and always use the date range without the same-day month switch.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim rsModulos As ADODB.Recordset
        Dim cnnProcesos As New ADODB.Connection
        cnnProcesos.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnnProcesos.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim MENSAJE
        Dim i As Long
        MENSAJE = ""
        rsModulos = New ADODB.Recordset
        rsModulos.Open("select * from cheques where fechaencheque < " & sigfech & Format(dtinicio.Value, FORMATF) & sigfech & " AND ANULADO='NO' AND DEBITADO='NO' AND ACREDITADO='NO' and banco='" & Replace(txtbanco.Text, "'", "''") & "'", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsModulos.RecordCount > 0 Then
            For i = 1 To rsModulos.RecordCount
                MENSAJE = MENSAJE & "Cheque num " & rsModulos.Fields("chequenumero").Value & " para el " & rsModulos.Fields("fechaencheque").Value & " de   $" & rsModulos.Fields("VALOR").Value & " para " & rsModulos.Fields("nombre").Value & vbCrLf
                rsModulos.MoveNext()
            Next
        End If
        rsModulos.Close()
        rsModulos = New ADODB.Recordset
        rsModulos.Open("SELECT * FROM Cheques where emitido='SI' AND ANULADO='NO' AND DEBITADO='NO' and  fechaencheque>=" & sigfech & Format(dtinicio.Value, FORMATF) & sigfech & " and  fechaencheque<=" & sigfech & Format(dtfin.Value, FORMATF) & sigfech & " and banco='" & Replace(txtbanco.Text, "'", "''") & "'", cnnProcesos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If rsModulos.RecordCount > 0 Then
            For i = 1 To rsModulos.RecordCount
                MENSAJE = MENSAJE & "Cheque num " & rsModulos.Fields("chequenumero").Value & " para el " & rsModulos.Fields("fechaencheque").Value & " de   $" & rsModulos.Fields("VALOR").Value & " para " & rsModulos.Fields("nombre").Value & vbCrLf
                rsModulos.MoveNext()
            Next
        End If
        rsModulos.Close()
        cnnProcesos.Close()
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_RESUMCONCIL " & DateValue(dtinicio.Value) & " " & DateValue(dtfin.Value) & " " & txtbanco.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub grilla_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla1.Enter
    End Sub

    ''' <summary>
    ''' Shift value 2 is the Ctrl mask and is compared exactly, so copy and paste act only when Ctrl
    ''' is held without Shift or Alt. Insert adds an empty row above the current one.
    ''' </summary>
    Private Sub grilla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grilla1.KeyDownEvent
        If e.keyCode = 67 And e.shift = 2 Then
            If grilla1.Text <> "" Then
                Clipboard.SetText(grilla1.Text)
            End If
        ElseIf e.keyCode = 86 And e.shift = 2 Then
            grilla1.Text = Clipboard.GetText()
        ElseIf e.keyCode = 45 Then
            grilla1.AddItem("", grilla1.Row)
        ElseIf e.keyCode = 113 Then
            Dim Retorna
            Retorna = InputBox("Edite el contenido de la celda...", "Modo edición", grilla1.Text)
            ' An empty or cancelled input box returns "", leaving the cell unchanged; clearing is
            ' done with Delete.
            If Retorna <> "" Then
                grilla1.Text = Trim(Retorna)
            End If
            grilla1.Focus()
        ElseIf e.keyCode = 46 Then
            grilla1.Text = ""
        End If
        ' Drops the last character; an empty cell beeps instead of passing Mid a negative length,
        ' which it rejects.
        If e.keyCode = 8 Then
            longitud = Len(grilla1.Text) - 1
            If longitud < 0 Then
                Beep()
            Else
                variable = Mid(grilla1.Text, 1, (longitud))
                grilla1.Text = variable
            End If
        End If
    End Sub
 
    Private Sub grilla_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grilla1.KeyPressEvent
        ' Other keys in columns 0 and 1 are appended to the cell. Codes 8, 3 and 22 (Backspace,
        ' Ctrl+C, Ctrl+V) are skipped because KeyDown already handles those keys.
        If e.keyAscii = 44 Then
            'no permita ingersar comas
        ElseIf e.keyAscii = 27 Then
            'esc si presiono esa tecla
            Exit Sub
        ElseIf e.keyAscii = 13 Then
            'si presiona enter mueva a la grila
            grilla1.Row = grilla1.Rows - 1
            grilla1.Col = 0
        ElseIf grilla1.Col = 0 Or grilla1.Col = 1 Then
            If e.keyAscii <> 8 And e.keyAscii <> 3 And e.keyAscii <> 22 And e.keyAscii <> 27 Then
                grilla1.Text = grilla1.Text & Chr(e.keyAscii)
            End If
        End If
    End Sub

   
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
