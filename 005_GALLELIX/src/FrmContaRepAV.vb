' Builds a percentage report over the account balances for the months up to the chosen date. The
' click handler first builds a column-sum expression from month names, then refreshes the
' accounting for each month. It recreates RINDICES as a copy of CUENTAS and rolls its figures up
' per month and account type. It then adds a porcentaje column holding each detail account's share
' of its type's level-1 total, snapshots the result into rindices1, and launches an external
' report program. EliminarTabla must run before the SELECT INTO, which creates RINDICES.
Imports System.Data.SqlClient
Imports ADODB
Imports System.Math
Public Class FrmContaRepAV
    ''' <summary>
    ''' Pins the form to the top-left corner of the screen when it loads.
    ''' </summary>
    Private Sub FrmContaRepAV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
    End Sub

    ''' <summary>
    ''' salida becomes an SQL expression adding month columns; with a March date and no accumulation
    ''' it ends as MARZO, while accumulated it ends as saldoinicial+ENERO+FEBRERO+MARZO.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mes As Long
        Dim meses As Object
        Dim salida As Object = ""
        Dim i As Long
        ' Accumulated mode starts at January and also adds the opening-balance column.
        If chkacumulado.Checked = True Then
            salida = "saldoinicial+"
            mes = 1
        Else
            mes = Month(dtfecha.Value)
        End If
        meses = Month(dtfecha.Value)
        ' mes never exceeds the month of dtfecha, so this loop runs at least once and salida is
        ' never empty before trimming.
        For i = mes To Month(dtfecha.Value)
            ' The string cases are compared against the Long i after conversion; each month name
            ' must match a column of RINDICES.
            Select Case i
                Case "1"
                    salida = salida & "ENERO+"
                Case "2"
                    salida = salida & "FEBRERO+"
                Case "3"
                    salida = salida & "MARZO+"
                Case "4"
                    salida = salida & "ABRIL+"
                Case "5"
                    salida = salida & "MAYO+"
                Case "6"
                    salida = salida & "JUNIO+"
                Case "7"
                    salida = salida & "JULIO+"
                Case "8"
                    salida = salida & "AGOSTO+"
                Case "9"
                    salida = salida & "SEPTIEMBRE+"
                Case "10"
                    salida = salida & "OCTUBRE+"
                Case "11"
                    salida = salida & "NOVIEMBRE+"
                Case "12"
                    salida = salida & "DICIEMBRE+"
            End Select
        Next
        ' Drops the trailing plus sign left by the last appended column.
        salida = Mid(salida, 1, Len(salida) - 1)

        ' ActualizarLaContabilidad runs once per month in the range, before the account table is
        ' copied.
        For i = mes To Month(dtfecha.Value)
            ActualizarLaContabilidad(Year(dtfecha.Value), i)
        Next

        ' Both work tables must be gone before the SELECT INTO statements, because those
        ' statements create the tables.
        EliminarTabla()
        Dim con As New ADODB.Connection

        con.CursorLocation = CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ' Creates RINDICES as a fresh copy of CUENTAS, so the later roll-ups and percentage writes
        ' work on the copy.
        con.Execute("SELECT * INTO RINDICES FROM CUENTAS")
        con.Close()
        ' Each account type is rolled up month by month over the rows with tipo R; these passes
        ' must finish before the level-1 totals are read.
        For i = mes To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo='R' and tipocuenta='ACTIVO' ")
        Next
        For i = mes To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo='R' and tipocuenta='PASIVO' ")
        Next
        For i = mes To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo='R' and tipocuenta='CAPITAL' ")
        Next
        For i = mes To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo='R' and tipocuenta='VENTAS' ")
        Next
        For i = mes To Month(dtfecha.Value)
            PasarDatosANivelSuperiorPORMESIndices(i, "where tipo='R' and tipocuenta='GASTOS' ")
        Next
        Dim rsrindices As ADODB.Recordset

        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ' Access needs the COLUMN keyword and the double type; other engines take FLOAT without
        ' it.
        If TipoBase = "ACCESS" Then
            con.Execute("alter table RINDICES add column porcentaje double")
        Else
            con.Execute("alter table RINDICES add porcentaje FLOAT")
        End If

        Dim totalventas As Double
        Dim totalactivo As Double
        Dim totalpasivo As Double
        Dim totalcapital As Double
        Dim totalgastos As Double

        rsrindices = New ADODB.Recordset
        ' Reads the summed selected months of the level-1 ACTIVO row; with no such row the total
        ' stays 0.
        rsrindices.Open("select " & salida & " as total from RINDICES where nivel=1 and tipocuenta='ACTIVO'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsrindices.EOF = False Then
            totalactivo = rsrindices.Fields("total").Value
        End If
        rsrindices.Close()
        ' A zero total skips the percentage pass, which avoids dividing by zero and leaves
        ' porcentaje null for these rows.
        If totalactivo <> 0 Then
            rsrindices = New ADODB.Recordset
            ' A static, optimistic client cursor lets the porcentaje value be written back row by
            ' row for the detail rows (tipo M, nivel above 1).
            rsrindices.Open("select cuenta,nombrecuenta," & salida & " as tot,porcentaje from RINDICES where nivel>1 and tipo='M' and tipocuenta='ACTIVO' ORDER BY CUENTA", con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rsrindices.EOF = False
                ' Share of the type total, rounded to two decimals; for example, tot 2500 against
                ' a total of 10000 gives 25.
                rsrindices.Fields("porcentaje").Value = Math.Round((rsrindices.Fields("tot").Value * 100) / totalactivo, 2)
                rsrindices.MoveNext()
            End While
            rsrindices.Close()
        End If

        rsrindices = New ADODB.Recordset
        ' Same total-then-percentage pattern for PASIVO.
        rsrindices.Open("select " & salida & " as total from RINDICES where nivel=1 and tipocuenta='PASIVO'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsrindices.EOF = False Then
            totalpasivo = rsrindices.Fields("total").Value
        End If
        rsrindices.Close()
        If totalpasivo <> 0 Then
            rsrindices = New ADODB.Recordset
            rsrindices.Open("select cuenta,nombrecuenta," & salida & " as tot,porcentaje from RINDICES where nivel>1 and tipo='M' and tipocuenta='PASIVO' ORDER BY CUENTA", con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rsrindices.EOF = False
                rsrindices.Fields("porcentaje").Value = Math.Round((rsrindices.Fields("tot").Value * 100) / totalpasivo, 2)
                rsrindices.MoveNext()
            End While
            rsrindices.Close()
        End If

        rsrindices = New ADODB.Recordset
        ' Same pattern for CAPITAL.
        rsrindices.Open("select " & salida & " as total from RINDICES where nivel=1 and tipocuenta='CAPITAL'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsrindices.EOF = False Then
            totalcapital = rsrindices.Fields("total").Value
        End If
        rsrindices.Close()
        If totalcapital <> 0 Then
            rsrindices = New ADODB.Recordset
            rsrindices.Open("select cuenta,nombrecuenta," & salida & " as tot,porcentaje from RINDICES where nivel>1 and tipo='M' and tipocuenta='CAPITAL' ORDER BY CUENTA", con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rsrindices.EOF = False
                rsrindices.Fields("porcentaje").Value = Math.Round((rsrindices.Fields("tot").Value * 100) / totalcapital, 2)
                rsrindices.MoveNext()
            End While
            rsrindices.Close()
        End If

        rsrindices = New ADODB.Recordset
        ' Same pattern for VENTAS.
        rsrindices.Open("select " & salida & " as total from RINDICES where nivel=1 and tipocuenta='VENTAS'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsrindices.EOF = False Then
            totalventas = rsrindices.Fields("total").Value
        End If
        rsrindices.Close()
        If totalventas <> 0 Then
            rsrindices = New ADODB.Recordset
            rsrindices.Open("select cuenta,nombrecuenta," & salida & " as tot,porcentaje from RINDICES where nivel>1 and tipo='M' and tipocuenta='VENTAS' ORDER BY CUENTA", con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rsrindices.EOF = False
                rsrindices.Fields("porcentaje").Value = Math.Round((rsrindices.Fields("tot").Value * 100) / totalventas, 2)
                rsrindices.MoveNext()
            End While
            rsrindices.Close()
        End If

        rsrindices = New ADODB.Recordset
        ' Same pattern for GASTOS.
        rsrindices.Open("select " & salida & " as total from RINDICES where nivel=1 and tipocuenta='GASTOS'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rsrindices.EOF = False Then
            totalgastos = rsrindices.Fields("total").Value
        End If
        rsrindices.Close()
        If totalgastos <> 0 Then
            rsrindices = New ADODB.Recordset
            rsrindices.Open("select cuenta,nombrecuenta," & salida & " as tot,porcentaje from RINDICES where nivel>1 and tipo='M' and tipocuenta='GASTOS' ORDER BY CUENTA", con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rsrindices.EOF = False
                rsrindices.Fields("porcentaje").Value = Math.Round((rsrindices.Fields("tot").Value * 100) / totalgastos, 2)
                rsrindices.MoveNext()
            End While
            rsrindices.Close()
        End If

        ' Freezes the summed month expression into a single meses column, next to porcentaje, in
        ' the new table rindices1.
        con.Execute("select cuenta,nombrecuenta,tipo,tipocuenta,nivel," & salida & " as meses,porcentaje into rindices1 from rindices")
        con.Close()

        ' Stores DIRECTORIOACTUAL in the application's saved settings under EMPRESA before the
        ' external program starts.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Runs PrParametros.exe from C:\ plus NOMBREINFACO, passing the /REPCONTAAF switch and the
        ' combo box text; Shell returns without waiting for the program.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCONTAAF " + ComboBox1.Text, AppWinStyle.NormalFocus)

        Exit Sub
    End Sub
    ''' <summary>
    ''' Drops the RINDICES and RINDICES1 work tables so they can be rebuilt.
    ''' </summary>
    Public Sub EliminarTabla()
        Dim con As New ADODB.Connection
        Dim objMissing As Object
        con.CursorLocation = CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' A missing table makes DROP fail; resuming lets the second drop and the Close still run.
        On Error Resume Next
        con.Execute("DROP TABLE RINDICES" _
        , objMissing, ADODB.CommandTypeEnum.adCmdText)
        con.Execute("DROP TABLE RINDICES1" _
              , objMissing, ADODB.CommandTypeEnum.adCmdText)

        con.Close()
    End Sub
End Class
