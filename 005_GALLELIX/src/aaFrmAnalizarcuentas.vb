''' <summary>
''' Runs a series of consistency checks over an accounting database and reports each finding as one
''' row of the grid control grilla. Button1_Click first clears the grid, then appends its own
''' findings before calling comprobarenivelesbien and DiariosDescuadrados, which append theirs. Each
''' routine opens its own client-side ADODB connection from the same concatenated connection string,
''' so the only shared state is the grid's growing row count. In most rows column 0 holds an account
''' or reference, column 1 the message and column 2 a journal or date.
''' </summary>
Public Class aaFrmAnalizarcuentas

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The caption shows that work is running; it is set back to "Analizar" both at the end and
        ' in the Catch block.
        Button1.Text = "Espere.."

        ' Keeps only row 0, discarding earlier findings; every later append raises Rows by one and
        ' fills row Rows - 1.
        grilla.Rows = 1

        Dim CN As New ADODB.Connection

        ' Recordsets are buffered on the client.
        CN.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        Dim rs As New ADODB.Recordset

        ' Compares the calendar month of the reference date with the stored periodo, so a
        ' transaction dated in March (month 3) with periodo 2 is listed.
        rs.Open("select * from transacciones where month(fechareferencia)<>periodo", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not rs.EOF
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs!cuenta
            grilla.TextMatrix(grilla.Rows - 1, 1) = "fecha no coincid con periodo"
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs!diario
            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset

        'ANALIZAR CUENTAS NO CONSIDERADAS

        rs.Open("select distinct cuenta from transacciones", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' rs1 and rs2 are reopened for each account in this loop and the next one, and closed
        ' within the same iteration.
        Dim rs1, rs2 As ADODB.Recordset

        While Not rs.EOF
            rs1 = New ADODB.Recordset
            ' Doubling single quotes keeps an apostrophe inside an account code from ending the
            ' SQL literal.
            rs1.Open("select cuenta from cuentas where cuenta='" & Replace(rs!cuenta & "", "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' EOF means the transaction's account has no row in cuentas.
            If rs1.EOF Then

                rs2 = New ADODB.Recordset
                rs2.Open("select * from transacciones where cuenta='" & Replace(rs!cuenta & "", "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' Only the first matching transaction's diario is shown, so each missing account
                ' produces a single row.
                If Not rs2.EOF Then
                    grilla.Rows = grilla.Rows + 1

                    grilla.TextMatrix(grilla.Rows - 1, 0) = rs!cuenta
                    grilla.TextMatrix(grilla.Rows - 1, 1) = "no existe"
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rs2!diario

                End If
                rs2.Close()

            End If
            rs1.Close()
            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset

        rs.Open("select distinct cuenta from transacciones", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not rs.EOF
            rs1 = New ADODB.Recordset
            ' Unlike the previous check, every transaction posted to an account of tipo 'R' gets
            ' its own row.
            rs1.Open("select cuenta from cuentas where cuenta='" & Replace(rs!cuenta & "", "'", "''") & "' and tipo='R'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs1.EOF Then

                rs2 = New ADODB.Recordset
                rs2.Open("select * from transacciones where cuenta='" & Replace(rs!cuenta & "", "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs2.EOF
                    grilla.Rows = grilla.Rows + 1

                    grilla.TextMatrix(grilla.Rows - 1, 0) = rs!cuenta
                    grilla.TextMatrix(grilla.Rows - 1, 1) = "tipo resumen MAL DEFINIDO"
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rs2!diario
                    rs2.MoveNext()
                End While
                rs2.Close()

            End If
            rs1.Close()
            rs.MoveNext()
        End While
        rs.Close()

        'analizar cuentas nivel uno si correctas segun tipo
        'NIVELES
        rs = New ADODB.Recordset

        ' cadenamid supplies the substring function name, giving the first character of each
        ' account. Each distinct pair of that character and TIPOCUENTA becomes a row, so a
        ' first-level digit carrying two types appears twice.
        rs.Open("SELECT DISTINCT " & cadenamid & "(CUENTA, 1, 1) AS CUENTA1, TIPOCUENTA FROM CUENTAS", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF

            grilla.Rows = grilla.Rows + 1

            grilla.TextMatrix(grilla.Rows - 1, 0) = rs!cuenta1
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs!TIPOCUENTA
            rs.MoveNext()
        End While
        rs.Close()

        ' The connection is closed here because both helper routines open their own.
        CN.Close()


        '====
        ' analizar si dentro del plan de cuentas tienen las cuentas existentes niveles no hay agujeros
        '===
        comprobarenivelesbien()

        ' This routine swallows its own errors through On Error Resume Next, so failures inside it
        ' do not reach the Try below.
        DiariosDescuadrados()
        Try
            ' The query below uses SUBSTRING and a correlated NOT EXISTS and only runs when
            ' TipoBase is "SQL".
            If TipoBase = "SQL" Then
                'analizar registros en enc y cv q no esten en ventas
                CN = New ADODB.Connection
                CN.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                CN.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

                rs = New ADODB.Recordset

                ' Lists EGRESOCAB rows that have no transaction whose referencia is "CV-" followed
                ' by REFEGRESO. For example, REFEGRESO 1050 is matched by referencia "CV-1050".
                rs.Open("SELECT     REFEGRESO, FECHA,ESTADO FROM         EGRESOCAB AS cab WHERE     (NOT EXISTS (SELECT     NULL AS Expr1 " & _
                          "                         FROM          TRANSACCIONES AS t  WHERE     substring(referencia,1,3)='CV-' and  (SUBSTRING(REFERENCIA, 4, 20) = cab.REFEGRESO)))", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    ' Rows marked ELIMINADO are expected to have no accounting entry, so they are
                    ' skipped.
                    If rs.Fields("ESTADO").Value <> "ELIMINADO" Then
                        grilla.Rows = grilla.Rows + 1

                        grilla.TextMatrix(grilla.Rows - 1, 0) = rs!REFEGRESO
                        grilla.TextMatrix(grilla.Rows - 1, 1) = "VENTA NO EXISTE EN CONTAB."
                        grilla.TextMatrix(grilla.Rows - 1, 2) = rs!FECHA
                    End If
                    rs.MoveNext()
                End While
                rs.Close()
                CN.Close()
            End If

        Catch w As Exception
            ' rs can still point at a recordset closed earlier, so its state is checked before
            ' closing. The exception is otherwise discarded, and rows already added stay in the
            ' grid.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If CN.State <> ADODB.ObjectStateEnum.adStateClosed Then CN.Close()
            Button1.Text = "Analizar"
        End Try

        Button1.Text = "Analizar"
    End Sub
    ''' <summary>
    ''' Walks every account in descending order and derives its parent by cutting the last
    ''' dot-separated segment. It reports parents that do not exist, and parents of type M that have
    ''' a child of type M.
    ''' </summary>
    Public Sub comprobarenivelesbien()
        Dim i As Long
        Dim mlargo As Object
        Dim mniveldefi As Long
        Dim Mcuenta, mcuentapadre As Object
        Dim cn As New ADODB.Connection
        Dim mtitular As String, mresumen As String
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs0 As New ADODB.Recordset

        rs0.Open("select cuenta,nivel from cuentas order by cuenta desc", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not rs0.EOF

            i = i + 1
            mniveldefi = rs0!nivel
            ' The position of the last dot is found from the reversed string. For "1.1.02", the
            ' reversed string "20.1.1" has its dot at 3, giving 6 - 3 = 3 and parent "1.1". With
            ' no dot InStr returns 0, so the parent equals the account itself.
            mlargo = InStr(1, StrReverse(rs0!cuenta), ".")
            mlargo = Len(rs0!cuenta) - mlargo

            Mcuenta = rs0!cuenta
            mcuentapadre = Mid(Mcuenta, 1, mlargo)

            Dim ss As Object
            Dim rs2 As ADODB.Recordset
            ss = "select * from cuentas where cuenta='" & Replace(mcuentapadre, "'", "''") & "'"
            rs2 = New ADODB.Recordset
            rs2.Open(ss, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' A missing parent is reported once for every child that points to it, so the same
            ' code can appear several times.
            If rs2.EOF Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = mcuentapadre
                grilla.TextMatrix(grilla.Rows - 1, 1) = "FALTA CUENTA"
            End If
            rs2.Close()
            'revisar si es una cuenta titular o no y su correspondiente

            Dim q As ADODB.Recordset
            mtitular = ""
            mresumen = ""

            q = New ADODB.Recordset
            ' TIPO of the account itself; it stays empty if the lookup finds nothing.
            q.Open("select * from cuentas WHERE cuenta='" & Replace(Mcuenta, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not q.EOF Then
                mtitular = q!TIPO

            End If
            q.Close()

            q = New ADODB.Recordset
            ' TIPO of the derived parent; empty when the parent is missing, so the M/M test below
            ' cannot match.
            q.Open("select * from cuentas WHERE cuenta='" & Replace(mcuentapadre, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not q.EOF Then
                mresumen = q!TIPO

            End If
            q.Close()
            'si tipo de cuenta inferior es m y padre tambien esta mal definido, debe ser R
            If mtitular = "M" And mresumen = "M" Then
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = mcuentapadre
                grilla.TextMatrix(grilla.Rows - 1, 1) = "CUENTA " & mcuentapadre & " DEBE SER DE RESUMEN O TITULAR"

            End If

            rs0.MoveNext()

        End While
        rs0.Close()
        cn.Close()

    End Sub
    ''' <summary>
    ''' Rebuilds the table tdiarios with the sum of valor for each diario and fechareferencia, then
    ''' lists the groups whose sum is not zero. On Error Resume Next lets the DROP fail when the
    ''' table does not exist yet.
    ''' </summary>
    Public Sub DiariosDescuadrados()
        On Error Resume Next
        Dim c As New ADODB.Connection
        Dim rs, rs2 As ADODB.Recordset
        Dim canta As Long
        c.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        c.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        c.Execute("drop table tdiarios")
        c.Execute("select diario,fechareferencia,sum(valor) as totales into tdiarios from transacciones group by diario,fechareferencia")
        rs = New ADODB.Recordset
        rs.Open("select * from tdiarios where totales<>0", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' If tdiarios could not be built or read, the recordset never opens and the routine ends
        ' quietly.
        If rs.State <> ADODB.ObjectStateEnum.adStateOpen Then
            c.Close()
            Exit Sub
        End If
        While Not rs.EOF
            ' Rounding to two decimals ignores floating residues such as 0.000001 that the SQL
            ' filter let through.
            If Math.Round(rs!TOTALES, 2) <> 0 Then
                canta = canta + 1
                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("diario").Value & "  " & rs.Fields("fechareferencia").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = "DESCUADRADO"
                rs2 = New ADODB.Recordset
                ' DIARIO is concatenated without quotes, so it is used as a number. The first
                ' transaction of the journal supplies the reference and date shown in columns 3
                ' and 4.
                rs2.Open("select FECHAREFERENCIA,REFERENCIA from TRANSACCIONES where DIARIO=" & rs.Fields("DIARIO").Value, c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rs2.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 3) = rs2.Fields("REFERENCIA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 4) = rs2.Fields("FECHAREFERENCIA").Value
                    grilla.TextMatrix(grilla.Rows - 1, 5) = Math.Round(rs.Fields("TOTALES").Value, 2)
                End If
                rs2.Close()
            End If

            rs.MoveNext()
        End While
        rs.Close()

        rs = New ADODB.Recordset
        ' This total also includes sums that round to zero and were skipped above, so it can
        ' differ slightly from the listed rows.
        rs.Open("select sum(totales) as tot from tdiarios where totales<>0", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            MsgBox("valor del descuadre " & Math.Round(rs.Fields("tot").Value, 2))

        End If
        rs.Close()

        c.Close()
        ' canta counts only the rows actually added to the grid.
        MsgBox(canta & " registros descuadrados")
    End Sub

    Private Sub aaFrmAnalizarcuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
