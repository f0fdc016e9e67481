' Builds bank reports for the bank row selected in grilla2. On load it lists the banks. It can
' show emitted cheques, received cheques or bank documents for a date range, build a movement list
' with a running balance, and copy results into a new Excel workbook. Every query reads the
' selected grilla2 row: column 0 is the bank, 1 the account number and 2 the account type, so a
' row must be picked before the query buttons run. The other buttons only store the current
' directory in the application settings and start PrParametros.exe with a report switch. Each
' method that queries opens and closes its own ADODB connection with a client-side cursor.
Imports ADODB
Public Class FrmCBReportes

    ''' <summary>
    ''' Doubles every single quote so a value fits inside a quoted SQL literal: a bank named D'ORO
    ''' becomes D''ORO, which the database reads back as D'ORO. It is applied to each grid value
    ''' joined into the queries below. Dates do not go through it; they are built with Format and
    ''' the sigfech delimiters instead.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the external report program for the report picked in cmbreportes. The current
    ''' directory is written to the EMPRESA/DIRECTACTUAL setting before the program is started. The
    ''' combo text must match one of the seven captions exactly, including case; any other text
    ''' saves the setting but starts nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The captions are tested with separate Ifs rather than ElseIf; because all seven differ,
        ' at most one Shell call runs per click.
        If cmbreportes.Text = "Todos los cheques" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_TCH", vbNormalFocus)
        End If

        If cmbreportes.Text = "Cheques recibidos que no estan acreditados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHRNA", vbNormalFocus)
        End If
        If cmbreportes.Text = "Cheques recibidos que ya estan acreditados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHRSA", vbNormalFocus)
        End If
        If cmbreportes.Text = "Cheques emitidos que no estan debitados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHEND", vbNormalFocus)
        End If
        If cmbreportes.Text = "Cheques emitidos que estan debitados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHESD", vbNormalFocus)
        End If
        If cmbreportes.Text = "Cheques emitidos y no anulados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHENA", vbNormalFocus)
        End If
        If cmbreportes.Text = "Cheques anulados" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CHEAN", vbNormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button1 but with the fixed /CB_HSALD switch, regardless of the combo or the
    ''' grids.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_HSALD", vbNormalFocus)

    End Sub

    ''' <summary>
    ''' Sets both date pickers to today, so an untouched range covers a single day. Fills grilla2
    ''' with every row of bancos1, ordered by bank name. Row 0 stays the header and record n goes to
    ''' grid row n, which is why Rows is RecordCount + 1.
    ''' </summary>
    Private Sub FrmCBReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As ADODB.Recordset
        Dim i As Long
        dtdesde.Value = Now.Date
        dthasta.Value = Now.Date
        Dim CN As New Connection
        ' A client-side cursor is what makes RecordCount a
        ' real count, and the grid below is sized from it. With a server-side forward-only cursor,
        ' RecordCount can be -1, and the loop would not run.
        CN.CursorLocation = CursorLocationEnum.adUseClient
        CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        rs.Open("select * from bancos1 order by banco", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        grilla2.Rows = rs.RecordCount + 1
        ' The column order set here, bank then account number then account type, is the order
        ' every later query reads back through grilla2.Row.
        For i = 1 To rs.RecordCount
            grilla2.set_TextMatrix(i, 0, rs("BANCO").Value)
            grilla2.set_TextMatrix(i, 1, rs("numerocuenta").Value)
            grilla2.set_TextMatrix(i, 2, rs("TIPOCUENTA").Value)
            rs.MoveNext()
        Next
        rs.Close()
        CN.Close()
    End Sub

    ''' <summary>
    ''' Fills one grid for the checked option and shows its total in Label4. Option1 (emitted
    ''' cheques) and option2 (received cheques) use grilla1; option3 (bank documents) uses grilla3.
    ''' All filter by the selected bank and the inclusive dtdesde to dthasta range. With no option
    ''' checked, grilla1 is left cleared and the label stays at $ 0.00. The Excel export runs after
    ''' the Try block and reads the grids, not the recordsets.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Label4.Text = "$ 0.00"
        Dim suma As Double
        Dim i As Long
        ' Clears grilla1 to its header row before any query, so rows from an earlier search do not
        ' remain.
        grilla1.Rows = 1
        Dim rs As ADODB.Recordset
        Dim CN As New Connection
        CN.CursorLocation = CursorLocationEnum.adUseClient
        CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Try

        If option1.Checked = True Then
            grilla3.Visible = False
            grilla1.Visible = True

            rs = New ADODB.Recordset
            ' Access and the other database type need different SQL to order the text column
            ' CHEQUENUMERO as a number: VAL() for Access and CAST(... AS int) otherwise. As plain
            ' text, cheque 10 would sort before 9.
            If TipoBase = "ACCESS" Then

                ' banco is matched against grid column 0 only, so emitted cheques from every
                ' account of that bank are included.
                rs.Open("select * from cheques where emitido='SI' and banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY VAL(CHEQUENUMERO) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                rs.Open("select * from cheques where emitido='SI' and banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY cast(CHEQUENUMERO as int) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If

            grilla1.Rows = rs.RecordCount + 1
            For i = 1 To rs.RecordCount
                grilla1.set_TextMatrix(i, 0, rs("BANCO").Value)
                grilla1.set_TextMatrix(i, 1, rs("numerocuenta").Value)
                grilla1.set_TextMatrix(i, 2, rs("TIPOCUENTA").Value)
                grilla1.set_TextMatrix(i, 3, rs("CONCEPTO").Value)
                grilla1.set_TextMatrix(i, 4, rs("documento").Value)
                grilla1.set_TextMatrix(i, 5, rs("nombre").Value)
                grilla1.set_TextMatrix(i, 6, rs("VALOR").Value)
                grilla1.set_TextMatrix(i, 7, rs("chequenumero").Value)
                grilla1.set_TextMatrix(i, 8, rs("FECHAELABORACION").Value)
                grilla1.set_TextMatrix(i, 9, rs("fechaencheque").Value)
                grilla1.set_TextMatrix(i, 10, rs("debitado").Value)
                ' A Null fechacobro becomes an empty string; the other fields go to the grid as
                ' they come.
                grilla1.set_TextMatrix(i, 11, IIf(IsDBNull(rs("fechacobro").Value) = True, "", rs("fechacobro").Value))
                grilla1.set_TextMatrix(i, 12, Format(rs("fechaencheque").Value, "yyyy/MM/dd"))
                rs.MoveNext()
            Next
            rs.Close()
            ' The sort key is column 12, the yyyy/MM/dd text written in the loop. The sort orders it
            ' as strings ascending, which is chronological for this format. The DESC order of the
            ' query is therefore not what the grid shows.
            grilla1.Col = 12
            grilla1.Sort = MSFlexGridLib.SortSettings.flexSortStringAscending
            CN.Close()
            ' The total is summed from grid column 6 after the sort, with Val reading the leading
            ' number of each cell's text. For example, values 150 and 49.5 give $ 199.50. An empty
            ' result keeps the label at $ 0.00.
            If grilla1.Rows > 1 Then
                For i = 1 To grilla1.Rows - 1
                    suma = Val(grilla1.get_TextMatrix(i, 6)) + suma
                Next
                Label4.Text = "$ " & Format(suma, "0.00")
            End If
        End If
        If option2.Checked = True Then
            grilla3.Visible = False
            grilla1.Visible = True

            rs = New ADODB.Recordset
            If TipoBase = "ACCESS" Then
                ' Received cheques match on bancodestino instead of banco, and only rows with
                ' emitido='NO' are listed.
                rs.Open("select * from chequesrecibidos where emitido='NO' and bancodestino='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "'  and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY VAL(CHEQUENUMERO) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                rs.Open("select * from chequesrecibidos where emitido='NO' and bancodestino='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "'  and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY cast(CHEQUENUMERO as int) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If

            grilla1.Rows = rs.RecordCount + 1
            For i = 1 To rs.RecordCount
                grilla1.set_TextMatrix(i, 0, rs("BANCO").Value)
                grilla1.set_TextMatrix(i, 1, rs("numerocuenta").Value)
                grilla1.set_TextMatrix(i, 2, rs("TIPOCUENTA").Value)
                grilla1.set_TextMatrix(i, 3, rs("CONCEPTO").Value)
                grilla1.set_TextMatrix(i, 4, rs("documento").Value)
                grilla1.set_TextMatrix(i, 5, rs("nombre").Value)
                grilla1.set_TextMatrix(i, 6, rs("VALOR").Value)
                grilla1.set_TextMatrix(i, 7, rs("chequenumero").Value)
                grilla1.set_TextMatrix(i, 8, rs("FECHAELABORACION").Value)
                grilla1.set_TextMatrix(i, 9, rs("fechaencheque").Value)
                grilla1.set_TextMatrix(i, 10, rs("debitado").Value)
                grilla1.set_TextMatrix(i, 11, IIf(IsDBNull(rs("fechacobro").Value) = True, "", rs("fechacobro").Value))
                grilla1.set_TextMatrix(i, 12, Format(rs("fechaencheque").Value, "yyyy/MM/dd"))
                rs.MoveNext()
            Next
            rs.Close()
            grilla1.Col = 12
            grilla1.Sort = MSFlexGridLib.SortSettings.flexSortStringAscending
            CN.Close()
            If grilla1.Rows > 1 Then
                For i = 1 To grilla1.Rows - 1
                    suma = Val(grilla1.get_TextMatrix(i, 6)) + suma
                Next
                Label4.Text = "$ " & Format(suma, "0.00")
            End If
        End If
        ' Documents are filtered by bank, account number and account type together, unlike the
        ' cheque queries, and by fecha rather than fechaencheque.
        If option3.Checked = True Then
            grilla3.Visible = True
            grilla1.Visible = False

            rs = New ADODB.Recordset
            Dim consulta = "select * from documentos where banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and numerocuenta='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 1)) & "' and  tipocuenta='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 2)) & "' and fecha>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " order by fecha desc"
            rs.Open(consulta, CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            grilla3.Rows = rs.RecordCount + 1
            For i = 1 To rs.RecordCount
                grilla3.set_TextMatrix(i, 0, rs("BANCO").Value)
                grilla3.set_TextMatrix(i, 1, rs("numerocuenta").Value)
                grilla3.set_TextMatrix(i, 2, rs("TIPOCUENTA").Value)
                grilla3.set_TextMatrix(i, 3, rs("fecha").Value)
                grilla3.set_TextMatrix(i, 4, rs("hora").Value)
                grilla3.set_TextMatrix(i, 5, rs("CONCEPTO").Value)
                grilla3.set_TextMatrix(i, 6, rs("REFERENCIA").Value)
                grilla3.set_TextMatrix(i, 7, rs("documentonumero").Value)
                grilla3.set_TextMatrix(i, 8, rs("VALOR").Value)
                grilla3.set_TextMatrix(i, 9, rs("debitocredito").Value)
                grilla3.set_TextMatrix(i, 10, rs("docnum").Value)
                ' Column 11 is the yyyy/MM/dd sort key for grilla3, used by the string sort below
                ' in the same way as column 12 of grilla1.
                grilla3.set_TextMatrix(i, 11, Format(rs("fecha").Value, "yyyy/MM/dd"))
                rs.MoveNext()

            Next
            rs.Close()
            CN.Close()
            ' Here the connection closes before the sort, while the cheque branches close it
            ' after. Either order works, because the sort only touches grid text.
            grilla3.Col = 11
            grilla3.Sort = MSFlexGridLib.SortSettings.flexSortStringAscending
            If grilla3.Rows > 1 Then
                For i = 1 To grilla3.Rows - 1
                    ' CREDITO adds and any other value subtracts, so the label shows the net
                    ' movement. For example, credits of 500 and a debit of 120 give $ 380.00.
                    If grilla3.get_TextMatrix(i, 9) = "CREDITO" Then
                        suma = suma + Val(grilla3.get_TextMatrix(i, 8))
                    Else
                        suma = suma - Val(grilla3.get_TextMatrix(i, 8))
                    End If

                Next
                Label4.Text = "$ " & Format(suma, "0.00")
            End If


        End If
        Finally
            ' The branches close CN themselves, so it is closed here only if it is still open:
            ' when no option was checked, or when a query raised before its branch reached Close.
            If CN.State = ObjectStateEnum.adStateOpen Then CN.Close()
        End Try
        ' Options 1 and 2 share ENVIAREXCEL, which tells them apart by option1; option3 uses the
        ' documents layout.
        If option1.Checked = True And CHKEXCEL.Checked = True Then
            ENVIAREXCEL()
        End If
        If option2.Checked = True And CHKEXCEL.Checked = True Then
            ENVIAREXCEL()
        End If
        If option3.Checked = True And CHKEXCEL.Checked = True Then
            ENVIAREXCELDOC()
        End If
    End Sub
    ''' <summary>
    ''' Copies grilla1 into a new Excel workbook through late-bound COM automation, so CreateObject
    ''' needs Excel installed. Row 1 names the selected bank row, row 2 the report kind and period,
    ''' and row 4 holds the headers. Grid row j goes to sheet row j + 4. Columns A to L take grid
    ''' columns 0 to 11; the sort key in column 12 is not copied, and values are written as the
    ''' grid's text.
    ''' </summary>
    Sub ENVIAREXCEL()
        Dim libro As Object
        Dim oExcel As Object = CreateObject("Excel.Application")
        libro = oExcel.Workbooks.Add
        Dim hoja As Object
        hoja = libro.Worksheets(1)
        hoja.Range("B1").Value = "BANCO: " & grilla2.get_TextMatrix(grilla2.Row, 0) & " " & grilla2.get_TextMatrix(grilla2.Row, 1) & " " & grilla2.get_TextMatrix(grilla2.Row, 2)
        If option1.Checked = True Then
            hoja.Range("B2").Value = "CHEQUES EMITIDOS"
        Else
            hoja.Range("B2").Value = "CHEQUES RECIBIDOS"
        End If


        hoja.Range("F2").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value
        hoja.Range("A4").Value = "BANCO "
        hoja.Range("B4").Value = "N.CUENTA"
        hoja.Range("C4").Value = "TIPO "
        hoja.Range("D4").Value = "CONCEPTO"
        hoja.Range("E4").Value = "DOCUM"
        hoja.Range("F4").Value = "NOMBRE"
        hoja.Range("G4").Value = "VALOR"
        hoja.Range("H4").Value = "N.CHEQUE"
        hoja.Range("I4").Value = "FECHA ELAB. "
        hoja.Range("J4").Value = "FECHA CHEQUE. "
        hoja.Range("K4").Value = "DEBITADO"
        hoja.Range("L4").Value = "FECHA COBRO"
        Dim i, j As Long
        i = 4
        For j = 1 To grilla1.Rows - 1
            i = i + 1
            hoja.Range("A" & Val(i)).Value = grilla1.get_TextMatrix(j, 0)
            hoja.Range("B" & Val(i)).Value = grilla1.get_TextMatrix(j, 1)
            hoja.Range("C" & Val(i)).Value = grilla1.get_TextMatrix(j, 2)
            hoja.Range("D" & Val(i)).Value = grilla1.get_TextMatrix(j, 3)
            hoja.Range("E" & Val(i)).Value = grilla1.get_TextMatrix(j, 4)
            hoja.Range("F" & Val(i)).Value = grilla1.get_TextMatrix(j, 5)
            hoja.Range("G" & Val(i)).Value = grilla1.get_TextMatrix(j, 6)
            hoja.Range("H" & Val(i)).Value = grilla1.get_TextMatrix(j, 7)
            hoja.Range("I" & Val(i)).Value = grilla1.get_TextMatrix(j, 8)
            hoja.Range("J" & Val(i)).Value = grilla1.get_TextMatrix(j, 9)
            hoja.Range("K" & Val(i)).Value = grilla1.get_TextMatrix(j, 10)
            hoja.Range("L" & Val(i)).Value = grilla1.get_TextMatrix(j, 11)

        Next

        ' The total goes five rows below the last data row. With three grid rows, i ends at 7 and
        ' the total lands in L12; with no rows, i stays 4 and it lands in L9.
        hoja.Range("L" & Val(i + 5)).Value = "TOTAL " & Label4.Text
        ' Visible and UserControl hand the workbook to the user, so Excel stays running after this
        ' method's references go away.
        oExcel.Visible = True
        oExcel.UserControl = True
        Try
            ' Saves to a fixed path under the C:\ NOMBREINFACO folder; ENVIAREXCELDOC uses the
            ' same file name. A failed save is shown in a message box, and the workbook stays open
            ' unsaved.
            libro.SaveAs("C:\" & NOMBREINFACO & "\DOCUMENTO_B.XLS")
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try



        Exit Sub
    End Sub
    ''' <summary>
    ''' Same layout as ENVIAREXCEL, but for the documents grid grilla3. Columns A to K take grid
    ''' columns 0 to 10, leaving out the yyyy/MM/dd sort key in column 11. The total goes in column
    ''' L, five rows past the last data row, and the save path is the same DOCUMENTO_B.XLS.
    ''' </summary>
    Sub ENVIAREXCELDOC()
        Dim libro As Object
        Dim oExcel As Object = CreateObject("Excel.Application")
        libro = oExcel.Workbooks.Add
        Dim hoja As Object
        hoja = libro.Worksheets(1)
        hoja.Range("B1").Value = "BANCO: " & grilla2.get_TextMatrix(grilla2.Row, 0) & " " & grilla2.get_TextMatrix(grilla2.Row, 1) & " " & grilla2.get_TextMatrix(grilla2.Row, 2)
        hoja.Range("B2").Value = "DOCUMENTOS"
        hoja.Range("F2").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value
        hoja.Range("A4").Value = "BANCO "
        hoja.Range("B4").Value = "N.CUENTA"
        hoja.Range("C4").Value = "TIPO "
        hoja.Range("D4").Value = "FECHA"
        hoja.Range("E4").Value = "HORA"
        hoja.Range("F4").Value = "CONCEPTO"
        hoja.Range("G4").Value = "REFERENCIA"
        hoja.Range("H4").Value = "DOCUMENTO"
        hoja.Range("I4").Value = "VALOR"
        hoja.Range("J4").Value = "TIPO"
        hoja.Range("K4").Value = "#Doc"
        Dim i, j As Long
        i = 4
        For j = 1 To grilla3.Rows - 1
            i = i + 1
            hoja.Range("A" & Val(i)).Value = grilla3.get_TextMatrix(j, 0)
            hoja.Range("B" & Val(i)).Value = grilla3.get_TextMatrix(j, 1)
            hoja.Range("C" & Val(i)).Value = grilla3.get_TextMatrix(j, 2)
            hoja.Range("D" & Val(i)).Value = grilla3.get_TextMatrix(j, 3)
            hoja.Range("E" & Val(i)).Value = grilla3.get_TextMatrix(j, 4)
            hoja.Range("F" & Val(i)).Value = grilla3.get_TextMatrix(j, 5)
            hoja.Range("G" & Val(i)).Value = grilla3.get_TextMatrix(j, 6)
            hoja.Range("H" & Val(i)).Value = grilla3.get_TextMatrix(j, 7)
            hoja.Range("I" & Val(i)).Value = grilla3.get_TextMatrix(j, 8)
            hoja.Range("J" & Val(i)).Value = grilla3.get_TextMatrix(j, 9)
            hoja.Range("K" & Val(i)).Value = grilla3.get_TextMatrix(j, 10)
        Next
        hoja.Range("L" & Val(i + 5)).Value = "TOTAL " & Label4.Text
        oExcel.Visible = True
        oExcel.UserControl = True
        Try
            libro.SaveAs("C:\" & NOMBREINFACO & "\DOCUMENTO_B.XLS")
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try



        Exit Sub
    End Sub

    ''' <summary>
    ''' Same settings-then-Shell pattern as Button1, with the fixed /REPBANCOS switch.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPBANCOS", vbNormalFocus)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rs As ADODB.Recordset
        Dim CN As New Connection
        Dim suma As Double
        Dim CONT As Long
        grilla3.Visible = False
        grilla1.Visible = True
        ' FormatString redefines grilla1 as 16 columns for this view. Columns 12 to 15 are the
        ' balance, the date sort key, the source document and the movement kind.
        grilla1.FormatString = "Banco             |# cuenta     |Tipo             |Concepto                          |#Documento   |nombre                  |Valor           |n.cheque |fecha elabora  | fechacheque |debitado    | fechacobro   |SALDO   |FECHA ORDEN   |TIPO DE DOC          |TIPO MOV             "
        Label4.Text = "$ 0.00"
        grilla1.Rows = 1
        CN.CursorLocation = CursorLocationEnum.adUseClient
        CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        ' This first query only tests whether an opening balance exists: CONT stays 0 when one
        ' does and becomes 1 when not. The date is dtdesde minus one day, so a period starting on
        ' the 10th looks for the balance saved for the 9th, and fechasaldo must match that day
        ' exactly.
        rs.Open("select top 1 * from saldosbancarios where banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechasaldo=" & sigfech & Format(DateAdd(DateInterval.Day, -1, DateValue(CStr(dtdesde.Value))), FORMATF) & sigfech & "", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If rs.EOF = True Then
            CONT = 1
            suma = 0
        End If
        rs.Close()
        If CONT = 0 Then
            rs = New ADODB.Recordset
            ' Reads saldo from the same filter again. If the bank has several rows for that day,
            ' the first one returned is used.
            rs.Open("select * from saldosbancarios where banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechasaldo=" & sigfech & Format(DateAdd(DateInterval.Day, -1, DateValue(CStr(dtdesde.Value))), FORMATF) & sigfech & "", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF And Not rs.BOF Then
                suma = rs("saldo").Value

            End If
            rs.Close()
        End If
        grilla1.Visible = True


        rs = New ADODB.Recordset
        If TipoBase = "ACCESS" Then

            rs.Open("select * from cheques where emitido='SI' and anulado='NO' and banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY VAL(CHEQUENUMERO) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Else
            rs.Open("select * from cheques where emitido='SI' and anulado='NO' and banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY cast(CHEQUENUMERO as int) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If
        ' Rows are appended one at a time while reading, so the grid grows across all three
        ' queries without relying on RecordCount.
        grilla1.Rows = 1
        Do While rs.EOF = False
            grilla1.Rows = grilla1.Rows + 1
            grilla1.set_TextMatrix(grilla1.Rows - 1, 0, rs("BANCO").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 1, rs("numerocuenta").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 2, rs("TIPOCUENTA").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 3, rs("CONCEPTO").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 4, rs("documento").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 5, rs("nombre").Value)
            ' Emitted cheques are stored negated so they lower the running balance; a cheque of
            ' 200 becomes -200.
            grilla1.set_TextMatrix(grilla1.Rows - 1, 6, rs("VALOR").Value * -1)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 7, rs("chequenumero").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 8, rs("FECHAELABORACION").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 9, rs("fechaencheque").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 10, rs("debitado").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 11, IIf(IsDBNull(rs("fechacobro").Value) = True, "", rs("fechacobro").Value))
            grilla1.set_TextMatrix(grilla1.Rows - 1, 13, Format(rs("fechaencheque").Value, "yyyy/MM/dd"))
            ' Column 14 joins TIPODOC and NUMDOC with a space, and column 15 labels the source of
            ' the row.
            grilla1.set_TextMatrix(grilla1.Rows - 1, 14, rs("TIPODOC").Value & " " & rs("NUMDOC").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 15, "CHEQUE EMITIDO")
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New Recordset
        If TipoBase = "ACCESS" Then

            ' Unlike the received-cheque listing in Button3, this query has no emitido filter.
            ' Every received cheque for this bancodestino within the range is included, each with
            ' a positive value.
            rs.Open("select * from ChequesRecibidos where bancodestino='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY VAL(CHEQUENUMERO) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Else
            rs.Open("select * from ChequesRecibidos where bancodestino='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and fechaencheque>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fechaencheque<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " ORDER BY cast(CHEQUENUMERO as int) DESC", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If
        Do While rs.EOF = False
            grilla1.Rows = grilla1.Rows + 1
            grilla1.set_TextMatrix(grilla1.Rows - 1, 0, rs("BANCO").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 1, rs("numerocuenta").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 2, rs("TIPOCUENTA").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 3, rs("CONCEPTO").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 4, rs("documento").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 5, rs("nombre").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 6, rs("VALOR").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 7, rs("chequenumero").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 8, rs("FECHAELABORACION").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 9, rs("fechaencheque").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 10, rs("debitado").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 11, IIf(IsDBNull(rs("fechacobro").Value) = True, "", rs("fechacobro").Value))
            grilla1.set_TextMatrix(grilla1.Rows - 1, 13, Format(rs("fechaencheque").Value, "yyyy/MM/dd"))
            grilla1.set_TextMatrix(grilla1.Rows - 1, 14, rs("TIPODOC").Value & " " & rs("NUMDOC").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 15, "CHEQUE RECIBIDO")
            rs.MoveNext()
        Loop
        rs.Close()


        rs = New ADODB.Recordset
        ' Uses the same filter as the documents option in Button3: bank, account number, account
        ' type and fecha range.
        Dim consulta = "select * from documentos where banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' and numerocuenta='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 1)) & "' and  tipocuenta='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 2)) & "' and fecha>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " order by fecha desc"
        rs.Open(consulta, CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        Do While rs.EOF = False
            grilla1.Rows = grilla1.Rows + 1
            grilla1.set_TextMatrix(grilla1.Rows - 1, 0, rs("BANCO").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 1, rs("numerocuenta").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 2, rs("TIPOCUENTA").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 3, rs("concepto").Value)
            ' Document rows reuse the cheque columns. REFERENCIA goes under #Documento, the name
            ' is left blank, documentonumero goes under n.cheque and fecha fills both date
            ' columns. Column 10 gets debitocredito where cheques show debitado, and column 11
            ' stays empty.
            grilla1.set_TextMatrix(grilla1.Rows - 1, 4, rs("REFERENCIA").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 5, "")
            ' CREDITO keeps the value positive; any other debitocredito value is negated, so it
            ' lowers the balance.
            If rs("debitocredito").Value = "CREDITO" Then
                grilla1.set_TextMatrix(grilla1.Rows - 1, 6, rs("valor").Value)
            Else
                grilla1.set_TextMatrix(grilla1.Rows - 1, 6, rs("valor").Value * -1)
            End If

            grilla1.set_TextMatrix(grilla1.Rows - 1, 7, rs("documentonumero").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 8, rs("fecha").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 9, rs("fecha").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 10, rs("debitocredito").Value)

            grilla1.set_TextMatrix(grilla1.Rows - 1, 13, Format(rs("fecha").Value, "yyyy/MM/dd"))
            grilla1.set_TextMatrix(grilla1.Rows - 1, 14, rs("TIPODOC").Value & " " & rs("NUMDOC").Value)
            grilla1.set_TextMatrix(grilla1.Rows - 1, 15, "DOCUMENTO BANCO")


            rs.MoveNext()

        Loop
        rs.Close()


        CN.Close()
        ' Column 13 holds the cheque or document date as yyyy/MM/dd text. The sort is a string
        ' ascending sort, and zero-padded year-month-day text sorts in date order. This grid order
        ' replaces the ORDER BY of the queries. Column 12 is not used here because this button
        ' puts the balance there.
        grilla1.Col = 13
        grilla1.Sort = MSFlexGridLib.SortSettings.flexSortStringAscending
        ' Running balance: saldo starts at the opening balance and adds each row's signed value in
        ' grid order, so the sort above must come first. An opening balance of 1000, then a cheque
        ' of -200, then a credit of 50 give balances of 800 and 850.
        Dim saldo As Double
        Dim i, j As Long
        saldo = 0
        saldo = suma
        For j = 1 To grilla1.Rows - 1
            saldo = saldo + Val(grilla1.get_TextMatrix(j, 6))
            ' The balance is rounded to two decimals and stored as grid text; the export reads it
            ' back through Val.
            grilla1.set_TextMatrix(j, 12, Math.Round(saldo, 2))
            Select Case grilla1.get_TextMatrix(j, 10)
                Case "CREDITO"
                Case "DEBITO"

            End Select

        Next

        ' Same sheet layout as ENVIAREXCEL, widened to column O. C1 carries the opening balance,
        ' and columns G and M are passed through Val so Excel receives numbers rather than text.
        Dim libro As Object
        Dim oExcel As Object = CreateObject("Excel.Application")
        libro = oExcel.Workbooks.Add
        Dim hoja As Object
        hoja = libro.Worksheets(1)
        hoja.Range("B1").Value = "BANCO: " & grilla2.get_TextMatrix(grilla2.Row, 0) & " " & grilla2.get_TextMatrix(grilla2.Row, 1) & " " & grilla2.get_TextMatrix(grilla2.Row, 2)
        hoja.Range("C1").Value = "SALDO " & suma
        hoja.Range("B2").Value = "MOVIMIENTOS"
        hoja.Range("F2").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value
        hoja.Range("A4").Value = "BANCO "
        hoja.Range("B4").Value = "N.CUENTA"
        hoja.Range("C4").Value = "TIPO "
        hoja.Range("D4").Value = "CONCEPTO"
        hoja.Range("E4").Value = "DOCUM"
        hoja.Range("F4").Value = "NOMBRE"
        hoja.Range("G4").Value = "VALOR"
        hoja.Range("H4").Value = "N.CHEQUE"
        hoja.Range("I4").Value = "FECHA ELAB. "
        hoja.Range("J4").Value = "FECHA CHEQUE. "
        hoja.Range("K4").Value = "DEBITADO"
        hoja.Range("L4").Value = "FECHA COBRO"
        hoja.Range("m4").Value = "SALDO"
        hoja.Range("N4").Value = "TIPO DOC"
        hoja.Range("O4").Value = "TIPO MOV"

        i = 4
        For j = 1 To grilla1.Rows - 1
            i = i + 1
            hoja.Range("A" & Val(i)).Value = grilla1.get_TextMatrix(j, 0)
            hoja.Range("B" & Val(i)).Value = grilla1.get_TextMatrix(j, 1)
            hoja.Range("C" & Val(i)).Value = grilla1.get_TextMatrix(j, 2)
            hoja.Range("D" & Val(i)).Value = grilla1.get_TextMatrix(j, 3)
            hoja.Range("E" & Val(i)).Value = grilla1.get_TextMatrix(j, 4)
            hoja.Range("F" & Val(i)).Value = grilla1.get_TextMatrix(j, 5)
            hoja.Range("G" & Val(i)).Value = Val(grilla1.get_TextMatrix(j, 6))
            hoja.Range("H" & Val(i)).Value = grilla1.get_TextMatrix(j, 7)
            hoja.Range("I" & Val(i)).Value = grilla1.get_TextMatrix(j, 8)
            hoja.Range("J" & Val(i)).Value = grilla1.get_TextMatrix(j, 9)
            hoja.Range("K" & Val(i)).Value = grilla1.get_TextMatrix(j, 10)
            hoja.Range("L" & Val(i)).Value = grilla1.get_TextMatrix(j, 11)

            hoja.Range("M" & Val(i)).Value = Val(grilla1.get_TextMatrix(j, 12))
            hoja.Range("N" & Val(i)).Value = grilla1.get_TextMatrix(j, 14)
            hoja.Range("O" & Val(i)).Value = grilla1.get_TextMatrix(j, 15)

        Next

        ' The final running balance goes five rows below the last data row, rounded to two
        ' decimals. With no movements it equals the opening balance.
        hoja.Range("L" & Val(i + 5)).Value = "TOTAL SALDO " & Math.Round(saldo, 2)
        oExcel.Visible = True
        oExcel.UserControl = True
        Try
            libro.SaveAs("C:\" & NOMBREINFACO & "\TODOS.XLS")
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' A click changes grilla2.Row, which every query reads, and refreshes the balance list for the
    ''' newly selected bank.
    ''' </summary>
    Private Sub grilla2_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.ClickEvent
        listarsaldos()



    End Sub
    ''' <summary>
    ''' Lists every saved balance of the selected bank in GRILLASALDOS, newest fechasaldo first.
    ''' Rows is reset to the header first, so a bank with no balances shows an empty grid rather
    ''' than the previous bank's rows. Record n is written to grid row n, with the date in column 0
    ''' and the balance in column 1.
    ''' </summary>
    Public Sub listarsaldos()
        Dim rs As ADODB.Recordset
        Dim i As Long
        Dim CN As New Connection
        CN.CursorLocation = CursorLocationEnum.adUseClient
        CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        rs.Open("select * from saldosbancarios where banco='" & SqlTexto(grilla2.get_TextMatrix(grilla2.Row, 0)) & "' order by fechasaldo desc", CN, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        GRILLASALDOS.Rows = 1
        If rs.RecordCount > 0 Then
            GRILLASALDOS.Rows = rs.RecordCount + 1
            For i = 1 To rs.RecordCount
                GRILLASALDOS.set_TextMatrix(i, 0, rs("fechasaldo").Value)
                GRILLASALDOS.set_TextMatrix(i, 1, rs("SALDO").Value)
                rs.MoveNext()
            Next
        End If
        rs.Close()
        CN.Close()
    End Sub

    Private Sub grilla2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.Enter

    End Sub
End Class
