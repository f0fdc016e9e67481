' Reconciles credit-bearing documents against TRANSACCIONES postings and payment tables for the
' account typed in txtcuenta, and lists each mismatch in the grilla grid. Button1_Click checks
' ingresocab, notadebitocab and COMPROBANTEEGRC with PROVEEDORCUENTA. Button2_Click runs the same
' three passes on egresocab, notacreditocab and COMPROBANTEINGC with CLIENTECUENTA. Each handler
' opens one connection and walks a header table row by row, running a lookup query per row. It
' appends a grid row only when the lookup finds nothing or its amount differs. Blocks of ten blank
' rows separate the passes, and a final row carries the column 7 and 8 totals of the first two
' passes.
Imports ADODB

Public Class FrmComparaCreditoProvvsConta

    ''' <summary>
    ''' Grid columns shared by every pass: 0 date, 1 reference or document, 2 document amount, 4
    ''' posted amount or a not-found marker, 5 diario found under any account, 6 nfactura, and 7 and
    ''' 8 the amounts of not-found rows from the first and second pass. In the third pass, column 2
    ''' holds the summed payments and column 3 the voucher VALOR.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New ADODB.Connection, rsinfa As New ADODB.Recordset, RS As New ADODB.Recordset, suma As Double, sumanc As Double, i As Long
        ' The grid stays hidden until every pass has been written. The string converts to the
        ' Boolean False.
        grilla.Visible = "false"
        ' Keeps only header row 0, so data rows start at index 1, which the totals loop relies on.
        grilla.Rows = 1
        ' Every recordset is opened client side, static and optimistic.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the plain concatenation of three values set outside this form.
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' First pass: every ingresocab row that has a nonzero credito and is not marked ELIMINADO.
        rsinfa.Open("SELECT * From ingresocab where credito<>0 and estado<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            ' A new Recordset is created each iteration because an ADO Recordset that is still
            ' open cannot be opened again.
            rs = New ADODB.Recordset
            ' Looks in the chosen account for the posting whose REFERENCIA is 'CC-' plus
            ' REFINGRESO. Quotes in the account text are doubled so they stay inside the SQL
            ' literal.
            rs.Open("SELECT * From TRANSACCIONES where cuenta='" & txtcuenta.Text.Replace("'", "''") & "' and REFERENCIA='CC-" & rsinfa.Fields("REFINGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                ' The posted VALOR can carry either sign, so its absolute value is compared.
                ' Credito 150 against VALOR -150 matches and adds no row. VALOR -120 adds a row
                ' with 150 in column 2 and 120 in column 4. Only the first returned posting is
                ' compared.
                If rsinfa.Fields("CREDITO").Value <> Math.Abs(rs.Fields("VALOR").Value) Then
                    grilla.Rows = grilla.Rows + 1
                    grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFINGRESO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 4) = Math.Abs(rs.Fields("VALOR").Value)
                End If
            Else
                ' No posting in this account. The row gets the marker in column 4 and repeats
                ' credito in column 7 so the totals loop can add up unposted credits.
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFINGRESO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = "no existe"
                grilla.TextMatrix(grilla.Rows - 1, 7) = rsinfa.Fields("credito").Value
                Dim rsf As New ADODB.Recordset
                ' Searches the same reference in any account, to show in column 5 which diario it
                ' was posted under elsewhere. Column 5 stays empty when no such posting exists.
                rsf.Open("SELECT * From TRANSACCIONES where REFERENCIA='CC-" & rsinfa.Fields("REFINGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rsf.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 5) = rsf.Fields("diario").Value
                End If
                rsf.Close()
            End If
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()


        ' Ten empty rows separate the passes. They hold no text, so Val reads them as 0 in the
        ' totals loop.
        grilla.Rows = grilla.Rows + 10
        ' Second pass repeats the first on notadebitocab, matching 'CND-' plus REFINGRESO. Its
        ' unposted credits go to column 8 and the nfactura to column 6.
        rsinfa.Open("SELECT * From notadebitocab where credito<>0 and estado<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            rs = New ADODB.Recordset
            rs.Open("SELECT * From TRANSACCIONES where cuenta='" & txtcuenta.Text.Replace("'", "''") & "' and REFERENCIA='CND-" & rsinfa.Fields("REFINGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                If rsinfa.Fields("CREDITO").Value <> Math.Abs(rs.Fields("VALOR").Value) Then
                    grilla.Rows = grilla.Rows + 1
                    grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFINGRESO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 4) = Math.Abs(rs.Fields("VALOR").Value)
                End If
            Else
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFINGRESO").Value

                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value

                grilla.TextMatrix(grilla.Rows - 1, 4) = "no existe"
                grilla.TextMatrix(grilla.Rows - 1, 8) = rsinfa.Fields("credito").Value
                grilla.TextMatrix(grilla.Rows - 1, 6) = rsinfa.Fields("nfactura").Value
                Dim rsf As New ADODB.Recordset
                rsf.Open("SELECT * From TRANSACCIONES where REFERENCIA='CND-" & rsinfa.Fields("REFINGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rsf.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 5) = rsf.Fields("diario").Value
                End If
                rsf.Close()
            End If
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()

        ' Runs before the third pass, so suma and sumanc cover only the not-found credits of the
        ' first two passes. Val turns empty cells into 0. Example: column 7 values 50 and 30 give
        ' a suma of 80.
        For i = 1 To grilla.Rows - 1
            suma = suma + Val(grilla.TextMatrix(i, 7))
            sumanc = sumanc + Val(grilla.TextMatrix(i, 8))
        Next

        grilla.Rows = grilla.Rows + 10
        Dim rscp As New ADODB.Recordset, cxc As Long

        cxc = 0
        ' Third pass: every COMPROBANTEEGRC voucher not marked ELIMINADO is checked twice, once
        ' against PROVEEDORCUENTA payments and once against its detail lines.
        rsinfa.Open("SELECT * From COMPROBANTEEGRC where ESTADOCOMPR<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            ' Reset per voucher. cxc becomes 1 when the voucher has no ABONO rows, which skips the
            ' sum comparison entirely.
            cxc = 0
            ' Compares characters 8 to 27 of COMPROBANTE with DOCUMENTO. Because rscp is reused,
            ' every Open is paired with a Close before the next Open.
            rscp.Open("SELECT * FROM PROVEEDORCUENTA WHERE DESCRIPCION='ABONO' AND SUBSTRING(COMPROBANTE,8,20)='" & rsinfa.Fields("DOCUMENTO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If rscp.EOF Then
                cxc = 1
            End If
            rscp.Close()
            If cxc = 0 Then
                rscp.Open("SELECT SUM(PAGA) AS TPAGA FROM PROVEEDORCUENTA WHERE DESCRIPCION='ABONO' AND SUBSTRING(COMPROBANTE,8,20)='" & rsinfa.Fields("DOCUMENTO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rscp.EOF Then
                    ' SUM yields Null when no row matches, so Null counts as 0. Both sides are
                    ' rounded to 2 decimals: VALOR 100.004 and TPAGA 100 match, while 100.01
                    ' against 100 adds a row.
                    If Math.Round(rsinfa.Fields("VALOR").Value, 2) <> Math.Round(IIf(IsDBNull(rscp.Fields("TPAGA").Value) = True, 0, rscp.Fields("TPAGA").Value), 2) Then
                        grilla.Rows = grilla.Rows + 1
                        grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                        grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("DOCUMENTO").Value
                        grilla.TextMatrix(grilla.Rows - 1, 2) = IIf(IsDBNull(rscp.Fields("TPAGA").Value) = True, 0, rscp.Fields("TPAGA").Value)
                        grilla.TextMatrix(grilla.Rows - 1, 3) = rsinfa.Fields("VALOR").Value
                    End If
                End If

                rscp.Close()
            End If


            rs = New ADODB.Recordset
            ' DOCUMENTO is appended without quotes, so it must form a numeric literal for the
            ' query to run. A voucher with no detail line for the chosen account is listed with
            ' its VALOR and the NO EXISTE marker, independently of the payment check above.
            rs.Open("SELECT * FROM COMPROBANTEEGRD WHERE rtrim(ltrim(CODIGO))='" & txtcuenta.Text.Replace("'", "''") & "' AND DOCUMENTO=" & Trim(rsinfa.Fields("DOCUMENTO").Value) & "", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("DOCUMENTO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("VALOR").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = "NO EXISTE"
            End If
            rs.Close()
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()
        ' The connection is closed only after all three passes, since every lookup shares it.
        cn.Close()

        ' The totals land in the last of ten appended rows, after nine blank ones.
        grilla.Rows = grilla.Rows + 10
        grilla.TextMatrix(grilla.Rows - 1, 7) = suma
        grilla.TextMatrix(grilla.Rows - 1, 8) = sumanc
        grilla.Visible = "true"
        MsgBox("listo")
    End Sub

    ''' <summary>
    ''' Mirror of Button1_Click for the other side: egresocab with 'CV-' references, notacreditocab
    ''' with 'NC-' references, then COMPROBANTEINGC checked against CLIENTECUENTA payments and
    ''' COMPROBANTEINGD lines. Grid columns, blank separators and the totals row follow the same
    ''' layout.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cn As New ADODB.Connection, rsinfa As New ADODB.Recordset, RS As New ADODB.Recordset, suma As Double, sumanc As Double, i As Long
        grilla.Visible = "false"
        grilla.Rows = 1
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rsinfa.Open("SELECT * From egresocab where credito<>0 and estado<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            rs = New ADODB.Recordset
            ' Keyed on REFEGRESO with the 'CV-' prefix.
            rs.Open("SELECT * From TRANSACCIONES where cuenta='" & txtcuenta.Text.Replace("'", "''") & "' and REFERENCIA='CV-" & rsinfa.Fields("REFEGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                If rsinfa.Fields("CREDITO").Value <> Math.Abs(rs.Fields("VALOR").Value) Then
                    grilla.Rows = grilla.Rows + 1
                    grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFEGRESO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 4) = Math.Abs(rs.Fields("VALOR").Value)
                End If
            Else
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFEGRESO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = "no existe"
                ' Column 7 collects the not-found egresocab credits for suma.
                grilla.TextMatrix(grilla.Rows - 1, 7) = rsinfa.Fields("credito").Value
                Dim rsf As New ADODB.Recordset
                ' The cross-account lookup fills column 5 with the diario of any posting carrying
                ' this reference.
                rsf.Open("SELECT * From TRANSACCIONES where REFERENCIA='CV-" & rsinfa.Fields("REFEGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rsf.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 5) = rsf.Fields("diario").Value
                End If
                rsf.Close()
            End If
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()


        grilla.Rows = grilla.Rows + 10
        ' notacreditocab rows are also read through REFEGRESO and nfactura. Their not-found
        ' credits go to column 8 for sumanc.
        rsinfa.Open("SELECT * From notacreditocab where credito<>0 and estado<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            rs = New ADODB.Recordset
            rs.Open("SELECT * From TRANSACCIONES where cuenta='" & txtcuenta.Text.Replace("'", "''") & "' and REFERENCIA='NC-" & rsinfa.Fields("REFEGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                If rsinfa.Fields("CREDITO").Value <> Math.Abs(rs.Fields("VALOR").Value) Then
                    grilla.Rows = grilla.Rows + 1
                    grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFEGRESO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                    grilla.TextMatrix(grilla.Rows - 1, 4) = Math.Abs(rs.Fields("VALOR").Value)
                End If
            Else
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("REFEGRESO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("CREDITO").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = "no existe"
                grilla.TextMatrix(grilla.Rows - 1, 8) = rsinfa.Fields("credito").Value
                grilla.TextMatrix(grilla.Rows - 1, 6) = rsinfa.Fields("nfactura").Value
                Dim rsf As New ADODB.Recordset
                rsf.Open("SELECT * From TRANSACCIONES where REFERENCIA='NC-" & rsinfa.Fields("REFEGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rsf.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 5) = rsf.Fields("diario").Value
                End If
                rsf.Close()
            End If
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()

        ' Totals are taken here, so the receivables pass below never contributes to them.
        For i = 1 To grilla.Rows - 1
            suma = suma + Val(grilla.TextMatrix(i, 7))
            sumanc = sumanc + Val(grilla.TextMatrix(i, 8))
        Next

        grilla.Rows = grilla.Rows + 10
        Dim rscp As New ADODB.Recordset, cxc As Long
        '' ejecuta cuentas por cobrar

        cxc = 0
        rsinfa.Open("SELECT * From COMPROBANTEINGC where ESTADOCOMPR<>'ELIMINADO'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsinfa.EOF
            cxc = 0
            ' Customer payments in CLIENTECUENTA replace supplier payments. The substring match
            ' and the Open/Close pairing on rscp are unchanged.
            rscp.Open("SELECT * FROM CLIENTECUENTA WHERE DESCRIPCION='ABONO' AND SUBSTRING(COMPROBANTE,8,20)='" & rsinfa.Fields("DOCUMENTO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If rscp.EOF Then
                cxc = 1
            End If
            rscp.Close()
            If cxc = 0 Then
                rscp.Open("SELECT SUM(PAGA) AS TPAGA FROM CLIENTECUENTA WHERE DESCRIPCION='ABONO' AND SUBSTRING(COMPROBANTE,8,20)='" & rsinfa.Fields("DOCUMENTO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rscp.EOF Then
                    ' Same Null-to-zero handling and two-decimal rounding as the supplier check.
                    If Math.Round(rsinfa.Fields("VALOR").Value, 2) <> Math.Round(IIf(IsDBNull(rscp.Fields("TPAGA").Value) = True, 0, rscp.Fields("TPAGA").Value), 2) Then
                        grilla.Rows = grilla.Rows + 1
                        grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                        grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("DOCUMENTO").Value
                        grilla.TextMatrix(grilla.Rows - 1, 2) = IIf(IsDBNull(rscp.Fields("TPAGA").Value) = True, 0, rscp.Fields("TPAGA").Value)
                        grilla.TextMatrix(grilla.Rows - 1, 3) = rsinfa.Fields("VALOR").Value
                    End If
                End If

                rscp.Close()
            End If


            rs = New ADODB.Recordset
            ' COMPROBANTEINGD detail lines are searched for the chosen account, with DOCUMENTO
            ' compared unquoted.
            rs.Open("SELECT * FROM COMPROBANTEINGD WHERE rtrim(ltrim(CODIGO))='" & txtcuenta.Text.Replace("'", "''") & "' AND DOCUMENTO=" & Trim(rsinfa.Fields("DOCUMENTO").Value) & "", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsinfa.Fields("FECHA").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsinfa.Fields("DOCUMENTO").Value
                grilla.TextMatrix(grilla.Rows - 1, 2) = rsinfa.Fields("VALOR").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = "NO EXISTE"
            End If
            rs.Close()
            rsinfa.MoveNext()
        Loop
        rsinfa.Close()
        cn.Close()

        grilla.Rows = grilla.Rows + 10
        ' Totals row: column 7 carries suma and column 8 carries sumanc.
        grilla.TextMatrix(grilla.Rows - 1, 7) = suma
        grilla.TextMatrix(grilla.Rows - 1, 8) = sumanc
        grilla.Visible = "true"
        MsgBox("listo")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtnuevacuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FrmComparaCreditoProvvsConta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
