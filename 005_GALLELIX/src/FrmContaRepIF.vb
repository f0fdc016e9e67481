''' <summary>
''' Builds a report of financial indices from the accounting data and passes it to an external
''' report program. Button1 clears the work tables and refreshes each month's accounting. It then
''' copies CUENTAS into RINDICES, rolls balances up by account type, and writes summed balances into
''' the columns of each formula table. Each table's FORMULA is evaluated into its total, and the
''' totals are gathered into repindices. PrParametros.exe then runs with the index name typed in
''' txtif.
''' </summary>
Public Class FrmContaRepIF

    Private Sub FrmContaRepIF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner each time it loads.
        Me.Top = 1
        Me.Left = 1
       
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim conn As ADODB.Connection
        Dim rs, rs2, rs3, rs4 As ADODB.Recordset
        Dim campos, rango
        Dim rango1, i As Long
        ' RINDICES is made by SELECT INTO and repindices by CREATE TABLE, so copies left from an
        ' earlier run must go first.
        EliminarTabla()
        campos = ""
        ' Cumulative mode adds the opening balance and starts from January. For a March date it
        ' builds "saldoinicial+ENERO+FEBRERO+MARZO+", and without the check it builds only
        ' "MARZO+".
        If chkacumulado.Checked = True Then
            campos = "saldoinicial+"
            rango1 = 1
        Else
            rango1 = Month(dtfecha.Value)
        End If
        rango = Month(dtfecha.Value)
        ' Each month in range adds its column name followed by "+", which gives an SQL sum
        ' expression.
        For i = rango1 To Month(dtfecha.Value)
            Select Case i
                Case "1"
                    campos = campos & "ENERO+"
                Case "2"
                    campos = campos & "FEBRERO+"
                Case "3"
                    campos = campos & "MARZO+"
                Case "4"
                    campos = campos & "ABRIL+"
                Case "5"
                    campos = campos & "MAYO+"
                Case "6"
                    campos = campos & "JUNIO+"
                Case "7"
                    campos = campos & "JULIO+"
                Case "8"
                    campos = campos & "AGOSTO+"
                Case "9"
                    campos = campos & "SEPTIEMBRE+"
                Case "10"
                    campos = campos & "OCTUBRE+"
                Case "11"
                    campos = campos & "NOVIEMBRE+"
                Case "12"
                    campos = campos & "DICIEMBRE+"
            End Select
        Next
        ' Drops the trailing "+". The string is never empty here, because rango1 is at most the
        ' chosen month, so the loop adds at least one name.
        campos = Mid(campos, 1, Len(campos) - 1)

        ' Accounting is refreshed for every month that the sum will read.
        For i = rango1 To Month(dtfecha.Value)
            ActualizarLaContabilidad(Year(dtfecha.Value), i)
        Next

        conn = New ADODB.Connection()
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        conn.Execute("SELECT * INTO RINDICES FROM CUENTAS")
        conn.Close()
        For i = rango1 To Month(dtfecha.Value)
            ' Each of the five account types is rolled up for every month in range, always in this
            ' fixed order, limited to rows with tipo R.
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo=" & "'" & "R" & "'" & " and tipocuenta=" & "'" & "ACTIVO" & "' ")
        Next

        For i = rango1 To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo=" & "'" & "R" & "'" & " and tipocuenta=" & "'" & "PASIVO" & "' ")
        Next
        For i = rango1 To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo=" & "'" & "R" & "'" & " and tipocuenta=" & "'" & "CAPITAL" & "' ")
        Next
        For i = rango1 To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo=" & "'" & "R" & "'" & " and tipocuenta=" & "'" & "VENTAS" & "' ")
        Next
        For i = rango1 To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo=" & "'" & "R" & "'" & " and tipocuenta=" & "'" & "GASTOS" & "' ")
        Next
        conn = New ADODB.Connection()
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        i = 0

        rs = New ADODB.Recordset()
        rs.Open("select * from formulaIndices", conn)

        ' Each formulaIndices row names a table in its tabla column. From the third column on,
        ' that table's columns carry account names.
        Do While rs.EOF = False

            rs2 = New ADODB.Recordset
            rs2.Open("select * from " & rs.Fields("tabla").Value, conn)

            For i = 2 To rs2.Fields.Count - 1
                rs3 = New ADODB.Recordset()
                ' Quotes in the column name are doubled for the filter. If no RINDICES account
                ' matches, the column keeps its old value.
                rs3.Open("select " & campos & " as tot from rindices where nombrecuenta='" & Replace(rs2.Fields(CInt(i)).Name, "'", "''") & "'", conn)
                If Not rs3.EOF Then
                    ' The UPDATE has no WHERE clause, so every row of the table receives the sum.
                    EjecutarMdl(conn, "update " & rs.Fields("tabla").Value & " set [" & rs2.Fields(CInt(i)).Name & "]=?", rs3.Fields("tot").Value)
                End If
                rs3.Close()
            Next

            rs4 = New ADODB.Recordset()
            ' FORMULA holds an SQL expression over the table's own columns. Its result is stored
            ' in total.
            rs4.Open("select " & rs2.Fields("FORMULA").Value & " AS TFORMULA from " & rs.Fields("tabla").Value, conn)
            If Not rs4.EOF Then
                EjecutarMdl(conn, "UPDATE " & rs.Fields("tabla").Value & " SET total=?", rs4.Fields("TFORMULA").Value)

            End If
            rs4.Close()


            rs2.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        ' Column types follow the database: Access uses text and double, other databases use
        ' VARCHAR and FLOAT.
        If TipoBase = "ACCESS" Then
            conn.Execute("create table  repindices (nombre text(100), concepto text(250), formula text(250), total double)")
        Else
            conn.Execute("create table  repindices (nombre VARCHAR(100), concepto VARCHAR(250), formula VARCHAR(250), total FLOAT)")
        End If
        rs = New ADODB.Recordset()
        rs.Open("select * from formulaIndices", conn)
        Do While rs.EOF = False
            rs2 = New ADODB.Recordset
            rs2.Open("select * from " & rs.Fields("tabla").Value, conn)
            If Not rs2.EOF Then
                ' Adds one report row per index, using the total of the table's first row.
                ' Appending "" turns Null fields into empty strings. Tables with no rows are
                ' skipped.
                EjecutarMdl(conn, "insert into repindices(nombre,concepto,formula,total)values(?,?,?,?)", rs.Fields("nombre").Value & "", rs.Fields("concepto").Value & "", rs.Fields("formula").Value & "", rs2.Fields("total").Value)

            End If
            rs.MoveNext()
        Loop
        conn.Close()
        ' Saves the current directory in the application's registry settings before the report
        ' program starts.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        ' Shell returns at once without waiting for the report program to finish.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCONTAIF " & txtif.Text, AppWinStyle.NormalFocus)


    End Sub
    Private Sub txtif_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtif.KeyDown
        ' F1 opens a lookup list of the indices. The choice comes back through the shared
        ' CodigoSeleccionado, which is then cleared so a later lookup does not reuse it.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select nombre,concepto from formulaindices order by nombre", "NOMBRE             |  CONCEPTO                                                          ", NombreBDCON, CONTRASEÑABDCON)
            Me.txtif.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
    End Sub

    Private Sub txtif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtif.TextChanged

    End Sub
    Public Sub EliminarTabla()
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Errors are ignored so a missing table does not stop the other drop.
        On Error Resume Next
        cn.Execute("DROP TABLE RINDICES")
        cn.Execute("drop table repindices")
        cn.Close()
    End Sub
End Class
