' Builds a spreadsheet of sales for the chosen date range by driving Excel through late-bound COM
' and writing a title, a header row, and then one row per sale. Sale headers are read with their
' client data over one ADODB connection. For each sale, two parameterized queries on clientecuenta
' return the invoiced and paid amounts, and their difference fills the balance columns. The
' connection is opened before the loop and closed in a Finally block. After that, Excel is shown
' to the user and the workbook is saved to disk.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' Days since the due date: zero or more once the sale is due, negative while it is still
        ' current.
        Dim dias As Long
        Dim contxls As Long
        Dim rs As Recordset
        Dim rs2 As Recordset
        Dim cmd As ADODB.Command
        Dim tipoid As String
        Dim abono As Double
        Dim debe As Double
        Dim cn As ADODB.Connection
        Dim f1 As Date
        ' Se declara una variable objeto para controlar Excel
        ' El objeto Excel Application Controla todo el libro
        Dim oExcel As Object
        ' Un libro contiene varias hojas o WroksSheet
        Dim oSheets As Object
        ' Un libro se crea usando el objeto WorkBook
        Dim oBook As Object
        ' Creamos el objeto Excel Application
        oExcel = CreateObject("Excel.Application")
        ' Adds a new workbook to the Excel instance, and Worksheets(1) below takes its first
        ' sheet.
        oBook = oExcel.Workbooks.Add
        ' Asignamos el libro 1 y la primera hoja de cálculo a una variable
        ' de tipo Sheets

        oSheets = oBook.Worksheets(1)

        oSheets.Range("B1").Value = "VENTAS : "
        oSheets.Range("C1").Value = ""
        oSheets.Range("B2").Value = ""
        ' This overwrites the empty value just written to C1 with the period label built from both
        ' date pickers.
        oSheets.Range("C1").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value

        ' Row 2 holds the column headers. Data starts at row 3 because contxls begins at 2 and is
        ' incremented before each write.
        oSheets.Range("A2").Value = "CODIGO ENTIDAD"
        oSheets.Range("B2").Value = "FECHA DATOS"
        oSheets.Range("C2").Value = "TIPO ID"
        oSheets.Range("D2").Value = "ID SUJETO"
        oSheets.Range("E2").Value = "NOMBRES"
        oSheets.Range("F2").Value = "CLASE SUJETO"
        oSheets.Range("G2").Value = "PROVINCIA"
        oSheets.Range("H2").Value = "CANTON"
        oSheets.Range("I2").Value = "PARROQUIA"
        oSheets.Range("J2").Value = "SEXO"
        oSheets.Range("K2").Value = "ESTADO CIVIL"
        oSheets.Range("L2").Value = "ORIGEN ING"
        oSheets.Range("M2").Value = "NUMERO OPERAC"
        oSheets.Range("N2").Value = "VALOR DE OPER."
        oSheets.Range("O2").Value = "SALDO OPERACION"
        oSheets.Range("P2").Value = "FECHA CONCESION"
        oSheets.Range("Q2").Value = "FECHA VENCIM"
        oSheets.Range("R2").Value = "FECHA QUE ES EXIGIBLE"
        oSheets.Range("S2").Value = "PLAZO OPERAC."
        oSheets.Range("T2").Value = "PERIODICID PAGO"
        oSheets.Range("U2").Value = "DIA DE MOROSIDAD"
        oSheets.Range("V2").Value = "MONTO MOROSIDAD"
        oSheets.Range("W2").Value = "MONTO INTERES EN MORA"
        oSheets.Range("X2").Value = "VALOR POR VENCER 1 A 30 DIAS"
        oSheets.Range("Y2").Value = "VALOR POR VENCER 31 A 90 DIAS"
        oSheets.Range("Z2").Value = "VALOR POR VENCER 91 A 180 DIAS"
        oSheets.Range("AA2").Value = "VALOR POR VENCER 181 A 360 DIAS"
        oSheets.Range("AB2").Value = "VALOR POR VENCER MAYOR A 360 DIAS"
        oSheets.Range("AC2").Value = "VALOR VENCIDO 1 A 30 DIAS"
        oSheets.Range("AD2").Value = "VALOR VENCIDO 31 A 90 DIAS"
        oSheets.Range("AE2").Value = "VALOR VENCIDO 91 A 180 DIAS"
        oSheets.Range("AF2").Value = "VALOR VENCIDO 181 A 360 DIAS"
        oSheets.Range("AG2").Value = "VALOR VENCIDO MAYOR A 360 DIAS"
        oSheets.Range("AH2").Value = "VALOR EN DEMANDA JUDICIAL"
        oSheets.Range("AI2").Value = "CARTERA CASTIGADA"
        oSheets.Range("AJ2").Value = "CUOTA DE CREDITO"
        oSheets.Range("AK2").Value = "FECHA DE CANCELACION"
        oSheets.Range("AL2").Value = "FORMA DE CANCELACION"

        ' Selecting the column must come before formatting the selection. The "@" text format
        ' keeps leading zeros in IDs and codes, so a value such as "0912345678" stays ten
        ' characters instead of becoming a number.
        oSheets.Columns("D").Select()
        oExcel.selection.NumberFormat = "@"

        oSheets.Columns("G").Select()
        oExcel.selection.NumberFormat = "@"

        oSheets.Columns("H").Select()
        oExcel.selection.NumberFormat = "@"

        oSheets.Columns("I").Select()
        oExcel.selection.NumberFormat = "@"

        oSheets.Columns("M").Select()
        oExcel.selection.NumberFormat = "@"

        cn = New ADODB.Connection
        ' The recordsets below open forward-only and read-only.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the concatenation of three module-level values.
        cn.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        Try
        contxls = 2
        Dim clienti As String
        clienti = ""
        tipoid = ""

        rs = New ADODB.RecordsetClass
        ' Both date bounds are inclusive, and each is wrapped in the sigfech delimiter. The inner
        ' join on cab.CLIENTE=cli.ruc leaves out sales that have no matching client, and rows
        ' marked ELIMINADO are skipped.
        rs.Open("select cab.*,cli.nombre,cli.telefono,cli.direccion,cli.codprovincia,cli.codcanton,cli.codparroquia" & _
            ",cli.sexo,cli.estadocivil" & _
            " from egresocab CAB,CLIENTES cli" & _
            " where cab.CLIENTE=cli.ruc" & _
            " and cab.estado<>'ELIMINADO'" & _
            " and fecha>=" & Mdlprincipal.sigfech & Format(dtdesde.Value, Mdlprincipal.FORMATF) & Mdlprincipal.sigfech & _
            " and fecha<=" & Mdlprincipal.sigfech & Format(dthasta.Value, Mdlprincipal.FORMATF) & Mdlprincipal.sigfech & _
            "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF
            debe = 0
            abono = 0
            ' A fresh Command is created for each query because parameters are appended to it, so
            ' reusing one would pile up extra parameters.
            cmd = New ADODB.Command
            cmd.ActiveConnection = cn
            ' Invoiced amount minus payments on FACTURA ledger rows for this sale's refegreso.
            cmd.CommandText = "select sum(debe-paga) as valor from clientecuenta" & _
                " where factura=?" & _
                " and descripcion='FACTURA'"
            cmd.Parameters.Append(cmd.CreateParameter("factura", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, rs.Fields("refegreso").Value))
            rs2 = New ADODB.RecordsetClass
            rs2.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                ' SUM returns NULL when no rows match, which is mapped to 0 here.
                debe = IIf(IsDBNull(rs2.Fields("valor").Value), 0, rs2.Fields("valor").Value)
            End If
            rs2.Close()
            cmd = New ADODB.Command
            cmd.ActiveConnection = cn
            ' Total paid on ABONO ledger rows for the same invoice reference.
            cmd.CommandText = "select sum(paga) as abono from clientecuenta" & _
                " where factura=?" & _
                " and descripcion='ABONO'"
            cmd.Parameters.Append(cmd.CreateParameter("factura", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, rs.Fields("refegreso").Value))
            rs2 = New ADODB.RecordsetClass
            rs2.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                abono = IIf(IsDBNull(rs2.Fields("abono").Value), 0, rs2.Fields("abono").Value)
            End If
            rs2.Close()
            ' The row number advances before any cell of this sale is written.
            contxls = contxls + 1
            oSheets.Range("A" & contxls).Value = txtcodigoentidad.Text
            ' The FECHA DATOS column always receives the end date of the period, not the sale
            ' date.
            oSheets.Range("B" & contxls).Value = dthasta.Value
            tipoid = ""
            clienti = ""
            ' The code is classified by length only: 10 characters gives C/N, 13 gives R/J, and
            ' any other length leaves both columns empty.
            If Len(rs.Fields("CLIENTE").Value) = 10 Then
                tipoid = "C"
                clienti = "N"
            End If
            If Len(rs.Fields("CLIENTE").Value) = 13 Then
                tipoid = "R"
                clienti = "J"
            End If

            oSheets.Range("C" & contxls).Value = tipoid
            oSheets.Range("D" & contxls).Value = rs.Fields("CLIENTE").Value
            oSheets.Range("E" & contxls).Value = rs.Fields("NOMBRE").Value
            oSheets.Range("F" & contxls).Value = clienti

            oSheets.Range("G" & contxls).Value = rs.Fields("CODPROVINCIA").Value
            oSheets.Range("H" & contxls).Value = rs.Fields("CODCANTON").Value
            oSheets.Range("I" & contxls).Value = rs.Fields("CODPARROQUIA").Value
            oSheets.Range("J" & contxls).Value = rs.Fields("SEXO").Value
            oSheets.Range("K" & contxls).Value = rs.Fields("ESTADOCIVIL").Value
            oSheets.Range("L" & contxls).Value = "V"
            ' Mid is 1-based, so this keeps up to 20 characters starting at position 9. For
            ' example, "001-001-000123" becomes "000123".
            oSheets.Range("M" & contxls).Value = Mid(rs.Fields("refegreso").Value, 9, 20)
            ' Sale value is the cash part plus the credit part.
            oSheets.Range("N" & contxls).Value = rs.Fields("contado").Value + rs.Fields("credito").Value

            ' Outstanding balance: with debe 100 and abono 40, this column gets 60.
            oSheets.Range("O" & contxls).Value = debe - abono
            oSheets.Range("P" & contxls).Value = rs.Fields("fecha").Value

            ' Due date is the sale date plus plazo days, and the same value is written to both Q
            ' and R.
            oSheets.Range("Q" & contxls).Value = DateAdd(DateInterval.Day, rs.Fields("plazo").Value, CDate(rs.Fields("fecha").Value))
            oSheets.Range("R" & contxls).Value = DateAdd(DateInterval.Day, rs.Fields("plazo").Value, CDate(rs.Fields("fecha").Value))
            oSheets.Range("S" & contxls).Value = rs.Fields("plazo").Value

            f1 = DateAdd(DateInterval.Day, rs.Fields("plazo").Value, CDate(rs.Fields("fecha").Value))

            ' Counts days from the due date to today. A sale due 10 days ago gives 10, and one due
            ' in 5 days gives -5.
            dias = DateDiff(DateInterval.Day, f1, Now().Date)
            oSheets.Range("U" & contxls).Value = dias
            ' The delinquent amount column repeats the outstanding balance, whatever the day
            ' count.
            oSheets.Range("V" & contxls).Value = debe - abono
            ' Without MoveNext the loop would never reach EOF.
            rs.MoveNext()
        End While
        Finally
            ' Closes whichever recordsets are still open, then the connection, even if a write
            ' fails. An exception still propagates afterwards, which skips showing and saving the
            ' workbook.
            If Not rs2 Is Nothing AndAlso rs2.State <> ADODB.ObjectStateEnum.adStateClosed Then rs2.Close()
            If Not rs Is Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            cn.Close()
        End Try

        ' Mostramos el libro Excel
        oExcel.Visible = True
        ' Handing control to the user keeps Excel open after this method ends.
        oExcel.UserControl = True
        ' Excel raises an error if the folder under C:\ named by NOMBREINFACO does not exist.
        oBook.SaveAs("C:\" & Mdlprincipal.NOMBREINFACO & "\VENTASlistado.XLS")
    End Sub
End Class
