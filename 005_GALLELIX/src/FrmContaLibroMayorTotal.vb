''' <summary>
''' Builds two listings of the accounts whose tipo is 'M'. Button3 runs presentar_cuentas, which
''' fills g with each account's opening and current balance and its transaction count for dtdesde's
''' year. Button5 runs presentar_libro_mayor_total, which reads g's rows back and fills g1 with each
''' account's transactions from dtdesde to dthasta and a period balance, so g must be filled first.
''' Button2 and Button4 copy g or g1 to the clipboard as tab-separated text. Each listing opens its
''' own ADODB connection from NombreCONEXION, NombreBDCON and CONTRASEÑABDCON and closes it at the
''' end.
''' </summary>
Public Class FrmContaLibroMayorTotal

    Private Sub FrmContaLibroMayorTotal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The column order matters: presentar_cuentas adds values by position, and
        ' presentar_libro_mayor_total reads cells 0 to 3 as code, name, opening balance and
        ' current balance.
        g.ColumnCount = 5
        g.ColumnHeadersVisible = True
        ' A single style object serves as the header style for both g and g1.
        Dim style As New DataGridViewCellStyle()
        style.BackColor = Color.Beige
        style.Font = New Font("Verdana", 8, FontStyle.Bold)
        g.ColumnHeadersDefaultCellStyle = style
        g.Columns(0).Name = "Cuenta"
        g.Columns(1).Name = "Nombre"
        g.Columns(2).Name = "Saldo Inicial"
        g.Columns(3).Name = "Saldo Actual"
        g.Columns(4).Name = "Transacciones"
        g.AllowUserToAddRows = False
        g.AllowUserToDeleteRows = False

        ' Rows come from presentar_libro_mayor_total by position, and column 4 also holds the
        ' computed total on each "Saldo Periodo:" row.
        g1.ColumnCount = 6
        g1.ColumnHeadersVisible = True
        g1.ColumnHeadersDefaultCellStyle = style
        g1.Columns(0).Name = "Diario/Cuenta"
        g1.Columns(1).Name = "Descripcion /Detalle "
        g1.Columns(2).Name = "Referencia"
        g1.Columns(3).Name = "Origen"
        g1.Columns(4).Name = "Valor"
        g1.Columns(5).Name = "Fecha"
        g1.AllowUserToAddRows = False
        g1.AllowUserToDeleteRows = False
    End Sub
    Public Sub presentar_cuentas()
        Dim rg, numero_transacciones, respuesta As Integer
        Dim rec, rec1 As ADODB.Recordset
        Dim con As ADODB.Connection
        respuesta = MsgBox("Este proceso puede tomar algun tiempo debido a la cantidad de registros ¿desea continuar?", MsgBoxStyle.YesNo)
        ' Button3 is enabled again here so the list can be
        ' requested later.
        If respuesta = MsgBoxResult.No Then
            Button3.Enabled = True
            Exit Sub
        End If

        ' Runs with the year and month of dtdesde before cuentas is read, so the balances below
        ' are read after that call.
        ActualizarLaContabilidad(Year(dtdesde.Value), Month(dtdesde.Value))

        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
        rec = New ADODB.Recordset

        ' The RecordCount-driven loop needs the client-side cursor set on the connection, which
        ' gives a known count.
        rec.Open("SELECT cuenta, nombrecuenta,saldoinicial,saldosfinal from cuentas where tipo='M'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        g.Rows.Clear()
        ' For each account a second query counts its TRANSACCIONES rows in the whole year of
        ' dtdesde, ignoring dthasta; an account with 12 rows dated in that year shows 12.
        For rg = 1 To rec.RecordCount
            rec1 = New ADODB.Recordset
            rec1.Open("SELECT COUNT(numeracion) AS transacciones FROM TRANSACCIONES WHERE CUENTA = '" & Replace(Convert.ToString(rec.Fields("cuenta").Value), "'", "''") & "' and year(fechareferencia)=" & dtdesde.Value.Year, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            numero_transacciones = rec1.Fields("transacciones").Value
            rec1.Close()
            ' Balances are stored as two-decimal text, which the zero filter and
            ' presentar_libro_mayor_total turn back into numbers with Val.
            g.Rows.Add(rec.Fields("cuenta").Value, rec.Fields("nombrecuenta").Value, Format(rec.Fields("saldoinicial").Value, "0.00"), Format(rec.Fields("saldosfinal").Value, "0.00"), numero_transacciones)
            rec.MoveNext()
        Next
        rec.Close()
        con.Close()

        respuesta = MsgBox("Existen cuentas con saldo actual cero ¿desea eliminarlas del listado?", MsgBoxStyle.YesNo)
        If respuesta = MsgBoxResult.Yes Then
            ' Walks backwards so removing a row does not shift the rows still to be checked. A row
            ' is removed only if opening balance, current balance and count are all zero: "0.00",
            ' "0.00", 0 goes, while "0.00", "15.00", 3 stays.
            For rg = g.Rows.Count - 1 To 0 Step -1
                ' Moving CurrentCell makes CurrentRow point at row rg, which the test below reads.
                g.CurrentCell = g.Item(0, rg)

                If Val(g.CurrentRow.Cells(2).Value) = 0 And Val(g.CurrentRow.Cells(3).Value) = 0 And Val(g.CurrentRow.Cells(4).Value) = 0 Then
                    g.Rows.Remove(g.CurrentRow)
                End If
            Next
        End If
        ' Both buttons are enabled whether or not any rows were removed, so the ledger can be
        ' built from this list.
        Button3.Enabled = True
        Button5.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        g.Visible = True
        g1.Visible = False
        presentar_cuentas()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If g.RowCount = 0 Then
            MsgBox("No hay nada en el listado para copiar...")
            Exit Sub
        End If
        Try
            Dim rg, cl As Integer
            Dim texto As String
            texto = ""
            For rg = 0 To g.RowCount - 1
                ' Selecting the first cell of each row makes CurrentRow refer to it for the inner
                ' loop.
                g.CurrentCell = g.Item(0, rg)
                For cl = 0 To g.ColumnCount - 1
                    ' This only shows a message; the cell is still appended below.
                    If IsNothing(g.CurrentRow.Cells(cl).Value) Then
                        MsgBox("Nada")
                    End If
                    ' DBNull cells become a space so the columns stay aligned. Every cell, the
                    ' last one included, is followed by a tab, and each row ends with CRLF.
                    If IsDBNull(g.CurrentRow.Cells(cl).Value) Then
                        texto += " " + vbTab
                    Else
                        texto += Trim(g.CurrentRow.Cells(cl).Value) + vbTab
                    End If
                Next
                texto += vbCrLf
            Next
            Clipboard.Clear()
            Clipboard.SetText(texto)
            MsgBox("Copiado a portapapeles, para obtener la informacion abra excel y presione Ctrl-V o pegar...")
        Catch ex As Exception
            MsgBox("Ocurrio el sigiente error al exportar: " & ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If g1.RowCount = 0 Then
            MsgBox("No hay nada en el listado para copiar...")
            Exit Sub
        End If
        Try
            Dim rg, cl As Integer
            Dim texto As String
            texto = ""
            For rg = 0 To g1.RowCount - 1
                ' Same row-by-row copy as Button2, applied to g1's six columns.
                g1.CurrentCell = g1.Item(0, rg)
                For cl = 0 To g1.ColumnCount - 1
                    If IsNothing(g1.CurrentRow.Cells(cl).Value) Then
                        MsgBox("Nada")
                    End If
                    If IsDBNull(g1.CurrentRow.Cells(cl).Value) Then
                        texto += " " + vbTab
                    Else
                        texto += Trim(g1.CurrentRow.Cells(cl).Value) + vbTab
                    End If
                Next
                texto += vbCrLf
            Next
            Clipboard.Clear()
            Clipboard.SetText(texto)
            MsgBox("Copiado a portapapeles, para obtener la informacion abra excel y presione Ctrl-V o pegar...")
        Catch ex As Exception
            MsgBox("Ocurrio el sigiente error al exportar: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For each row of g it adds to g1 a header row, one row per transaction in the date range, a
    ''' "Saldo Periodo:" total row and a blank separator row.
    ''' </summary>
    Public Sub presentar_libro_mayor_total()
        Dim rg, c As Integer
        Dim rec As ADODB.Recordset
        Dim con As ADODB.Connection
        Dim sv1, sv2 As Double

        g1.Rows.Clear()
        ' g1 stays hidden while rows are added and is shown again after the loop.
        g1.Visible = False
        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)

        For rg = 0 To g.Rows.Count - 1
            g.CurrentCell = g.Item(0, rg)
            sv2 = 0
            ' The header row carries the account code in column 0, and its description cell is
            ' filled from the query below.
            g1.Rows.Add(g.CurrentRow.Cells(0).Value, "", "", "", "", "")
            g1.CurrentCell = g1.Item(0, g1.Rows.Count - 1)
            rec = New ADODB.Recordset
            ' Sums the account's valor from January 1 of dtdesde's year up to, but not including,
            ' dtdesde. Dates are formatted with FORMATF and wrapped in sigfech.
            rec.Open("SELECT sum (valor) as valor_antes " + " FROM TRANSACCIONES WHERE CUENTA = '" + Replace(Trim(g.CurrentRow.Cells(0).Value), "'", "''") + "' and fechareferencia >=" + sigfech + Format(DateValue(CStr(dtdesde.Value.Year) + "/01/01"), FORMATF) + sigfech + " AND FECHAreferencia<" + sigfech + Format(dtdesde.Value, FORMATF) + sigfech, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' SUM over no rows returns NULL, so then the description leaves out the transactions
            ' part. Otherwise, opening "100.00" with a sum of 25 gives "Saldo Inicial:100.00 +
            ' Transacciones:25.00=125.00".
            If Not IsDBNull(rec.Fields("valor_antes").Value) Then
                g1.CurrentRow.Cells(1).Value = g.CurrentRow.Cells(1).Value & " Saldo Inicial:" & g.CurrentRow.Cells(2).Value & " + Transacciones:" & Format(rec.Fields("valor_antes").Value, "0.00") & "=" & Format(Val(g.CurrentRow.Cells(2).Value) + rec.Fields("valor_antes").Value, "0.00") & " Saldo Actual:" & g.CurrentRow.Cells(3).Value
            Else
                g1.CurrentRow.Cells(1).Value = g.CurrentRow.Cells(1).Value & " Saldo Inicial:" & g.CurrentRow.Cells(2).Value & " Saldo Actual:" & g.CurrentRow.Cells(3).Value
            End If
            rec.Close()
            rec = New ADODB.Recordset
            ' Fetches the account's transactions dated from dtdesde through dthasta inclusive, in
            ' date order.
            rec.Open("SELECT DIARIO, DESCRIPCION, REFERENCIA, ORIGEN, VALOR, FECHAREFERENCIA " + "FROM TRANSACCIONES WHERE CUENTA = '" + Replace(Trim(g.CurrentRow.Cells(0).Value), "'", "''") + "' and fechareferencia >=" + sigfech + Format(dtdesde.Value, FORMATF) + sigfech + " AND FECHAreferencia<=" + sigfech + Format(dthasta.Value, FORMATF) + sigfech + "  ORDER BY FECHAREFERENCIA", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            For c = 1 To rec.RecordCount
                g1.Rows.Add(rec.Fields("diario").Value, rec.Fields("descripcion").Value, rec.Fields("referencia").Value, rec.Fields("origen").Value, Format(rec.Fields("valor").Value, "0.00"), rec.Fields("fechareferencia").Value)
                ' sv2, reset for each account, adds up the raw amounts rather than the formatted
                ' text.
                sv2 = sv2 + rec.Fields("valor").Value
                rec.MoveNext()
            Next
            rec.Close()
            g1.Rows.Add("", "", "", "Saldo Periodo:", "", "")
            g1.CurrentCell = g1.Item(0, g1.Rows.Count - 1)
            rec = New ADODB.Recordset
            ' Runs the same pre-period sum again to get sv1 for the total row.
            rec.Open("SELECT sum (valor) as valor_antes " + " FROM TRANSACCIONES WHERE CUENTA = '" + Replace(Trim(g.CurrentRow.Cells(0).Value), "'", "''") + "' and fechareferencia >=" + sigfech + Format(DateValue(CStr(dtdesde.Value.Year) + "/01/01"), FORMATF) + sigfech + " AND FECHAreferencia<" + sigfech + Format(dtdesde.Value, FORMATF) + sigfech, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not IsDBNull(rec.Fields("valor_antes").Value) Then
                sv1 = rec.Fields("valor_antes").Value
                ' The label covers January 1 through the day before dtdesde.
                g1.CurrentRow.Cells(1).Value = "Valor transacciones periodo 01/01/" + CStr(dtdesde.Value.Year) + " hasta " + Format(DateAdd(DateInterval.Day, -1, dtdesde.Value), "dd/MM/yyyy") + " Valor:" + Format(rec.Fields("valor_antes").Value, "0.00")
            Else
                sv1 = 0
            End If
            ' The period balance is opening balance plus the earlier sum plus the in-range sum;
            ' 100 + 25 + 40 gives "165.00".
            g1.CurrentRow.Cells(4).Value = Format(sv2 + sv1 + Val(g.CurrentRow.Cells(2).Value), "0.00")
            rec.Close()
            ' A blank row separates this account from the next.
            g1.Rows.Add("", "", "", "", "", "")
            g1.CurrentCell = g1.Item(0, g1.Rows.Count - 1)
        Next
        g1.Visible = True
        con.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Shows g1 instead of g, and the ledger is then rebuilt from g's current rows.
        g.Visible = False
        g1.Visible = True
        presentar_libro_mayor_total()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes only this form.
        Me.Close()
    End Sub
End Class
