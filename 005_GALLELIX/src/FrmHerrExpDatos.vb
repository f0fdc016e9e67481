' Exports every supplier's outstanding balance per purchase document to a new Excel workbook,
' writing one row per document. Suppliers are read in RUC order over one ADO connection. For each
' supplier, three ledger tables are checked in turn: PROVEEDORCUENTA, PROVEEDORCUENTANV and
' PROVEEDORCUENTALC. In each table, COMPRA rows are grouped into documents and each document's
' ABONO payments are subtracted from it. Excel is driven by late binding through CreateObject, so
' Excel must be installed, and the workbook is left open for the user after it is saved.
Imports System.Data.OleDb
Partial Public Class FrmHerrExpDatos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole export synchronously on the UI thread; the sheet is filled cell by cell
    ''' through COM, so the form stays unresponsive until SaveAs returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Holds the total ABONO amount of the document currently being written; it is reset before
        ' each use so one document's payments never carry over to the next.
        Dim saldo As Double

        ' Last sheet row written; starts at 4, the header row, and is incremented before every
        ' write, so the first data row is 5.
        Dim NumRec As Long
        Dim conexionBack1 As ADODB.Connection
        conexionBack1 = New ADODB.Connection
        ' A client-side cursor is used for every recordset opened on this connection, including
        ' the nested per-document queries.
        conexionBack1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexionBack1.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim Xapp, XWB As Object
        Xapp = CreateObject("Excel.Application")
        XWB = Xapp.Workbooks.Add
        XWB.Worksheets(1).Range("A4").Value = "RUC "
        XWB.Worksheets(1).Range("B4").Value = "NOMBRE"
        XWB.Worksheets(1).Range("C4").Value = "DIRECCION"
        XWB.Worksheets(1).Range("D4").Value = "TELEFONO"
        XWB.Worksheets(1).Range("E4").Value = "PROVINCIA"
        XWB.Worksheets(1).Range("F4").Value = "CIUDAD"
        XWB.Worksheets(1).Range("G4").Value = "EMAIL"
        XWB.Worksheets(1).Range("H4").Value = "FECHA"
        XWB.Worksheets(1).Range("I4").Value = "FACTURA"
        XWB.Worksheets(1).Range("J4").Value = "SALDO"

        XWB.Worksheets(1).Columns("A").Select()
        Xapp.selection.NumberFormat = "@"

        XWB.Worksheets(1).Columns("I").Select()
        Xapp.selection.NumberFormat = "@"

        NumRec = 4
        saldo = 0



        Dim rsC As ADODB.Recordset
        rsC = New ADODB.Recordset
        rsC.Open("select * from PROVEEDORES order by RUC", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Outer loop over suppliers; each pass runs the same three table blocks in a fixed order,
        ' so a supplier's rows always appear as plain documents, then NV documents, then LC
        ' documents.
        While Not rsC.EOF

            Dim rs As ADODB.Recordset
            rs = New ADODB.Recordset


            Dim rsECO As ADODB.Recordset


            ' Groups COMPRA movements by INGRESO, documento and FECHA; TOTALFAC is DEBE minus PAGA
            ' summed over those rows. Quotes in the RUC are doubled so they stay inside the SQL
            ' literal.
            rs.Open("select INGRESO,documento,FECHA,SUM(DEBE-PAGA) AS TOTALFAC from PROVEEDORCUENTA WHERE DESCRIPCION='COMPRA' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' GROUP BY INGRESO,documento,FECHA", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' When the supplier has no purchases in this table, a placeholder row is written with
            ' today's date, document "00" and balance 0. A supplier with no purchases in any table
            ' therefore gets three such rows.
            If rs.EOF Then
                NumRec = NumRec + 1

                XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                XWB.Worksheets(1).Range("H" & NumRec).Value = Now.Date
                XWB.Worksheets(1).Range("I" & NumRec).Value = "00"
                XWB.Worksheets(1).Range("J" & NumRec).Value = 0


            End If
            While Not rs.EOF



                rsECO = New ADODB.Recordset
                ' INGRESO is concatenated without quotes, so this query relies on it being
                ' numeric. With no GROUP BY, the aggregate returns one row even when nothing
                ' matches, with TOTALABONO set to NULL.
                rsECO.Open("select SUM(PAGA) AS TOTALABONO from PROVEEDORCUENTA WHERE DESCRIPCION='ABONO' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' AND INGRESO=" & rs.Fields("INGRESO").Value & "", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                ' Because the aggregate always yields a row, this branch runs for every document.
                ' The EOF test only matters if the query returns nothing at all.
                If Not rsECO.EOF Then

                    NumRec = NumRec + 1

                    XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                    XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                    XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                    XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                    XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                    XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                    XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                    XWB.Worksheets(1).Range("H" & NumRec).Value = rs.Fields("FECHA").Value
                    XWB.Worksheets(1).Range("I" & NumRec).Value = rs.Fields("documento").Value

                    saldo = 0
                    ' A NULL sum means the document has no ABONO rows; it is treated as zero paid
                    ' so that the subtraction below stays numeric.
                    If IsDBNull(rsECO.Fields("TOTALABONO").Value) Then
                        saldo = 0
                    Else
                        saldo = rsECO.Fields("TOTALABONO").Value
                    End If
                    ' Balance is invoice total minus payments, rounded to two decimals. For
                    ' example, TOTALFAC 200 with abonos 50 gives 150; with no abonos it gives 200.
                    XWB.Worksheets(1).Range("J" & NumRec).Value = Math.Round(rs.Fields("TOTALFAC").Value - saldo, 2)


                End If

                ' A new payment recordset is created for each document, so each one is closed here
                ' before the next iteration replaces it.
                rsECO.Close()
                rs.MoveNext()
            End While


            ' Closed before the variable is reused for the NV table; the same connection serves
            ' all three tables in sequence.
            rs.Close()


            rs = New ADODB.Recordset


            ' Same grouping as the first block, but against PROVEEDORCUENTANV. Documents from this
            ' table are marked with an NV prefix in column I.
            rs.Open("select INGRESO,documento,FECHA,SUM(DEBE-PAGA) AS TOTALFAC from PROVEEDORCUENTANV WHERE DESCRIPCION='COMPRA' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' GROUP BY INGRESO,documento,FECHA", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF Then
                NumRec = NumRec + 1

                XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                XWB.Worksheets(1).Range("H" & NumRec).Value = Now.Date
                XWB.Worksheets(1).Range("I" & NumRec).Value = "00"
                XWB.Worksheets(1).Range("J" & NumRec).Value = 0


            End If
            While Not rs.EOF



                rsECO = New ADODB.Recordset
                rsECO.Open("select SUM(PAGA) AS TOTALABONO from PROVEEDORCUENTANV WHERE DESCRIPCION='ABONO' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' AND INGRESO=" & rs.Fields("INGRESO").Value & "", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not rsECO.EOF Then

                    NumRec = NumRec + 1

                    XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                    XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                    XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                    XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                    XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                    XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                    XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                    XWB.Worksheets(1).Range("H" & NumRec).Value = rs.Fields("FECHA").Value
                    ' The NV prefix keeps these document numbers distinguishable from
                    ' same-numbered documents in the other two tables.
                    XWB.Worksheets(1).Range("I" & NumRec).Value = "NV" & rs.Fields("documento").Value


                    saldo = 0
                    If IsDBNull(rsECO.Fields("TOTALABONO").Value) Then
                        saldo = 0
                    Else
                        saldo = rsECO.Fields("TOTALABONO").Value
                    End If
                    XWB.Worksheets(1).Range("J" & NumRec).Value = Math.Round(rs.Fields("TOTALFAC").Value - saldo, 2)


                End If

                rsECO.Close()
                rs.MoveNext()
            End While


            rs.Close()

            'AQUI CUENTA POR LIQUIDAR
            rs = New ADODB.Recordset


            ' Third block, against PROVEEDORCUENTALC, following the same placeholder, payment and
            ' balance steps. Its documents are marked with an LC prefix.
            rs.Open("select INGRESO,documento,FECHA,SUM(DEBE-PAGA) AS TOTALFAC from PROVEEDORCUENTALC WHERE DESCRIPCION='COMPRA' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' GROUP BY INGRESO,documento,FECHA", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF Then
                NumRec = NumRec + 1

                XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                XWB.Worksheets(1).Range("H" & NumRec).Value = Now.Date
                XWB.Worksheets(1).Range("I" & NumRec).Value = "00"
                XWB.Worksheets(1).Range("J" & NumRec).Value = 0


            End If
            While Not rs.EOF



                rsECO = New ADODB.Recordset
                rsECO.Open("select SUM(PAGA) AS TOTALABONO from PROVEEDORCUENTALC WHERE DESCRIPCION='ABONO' AND PROVEEDOR='" & Replace(rsC.Fields("RUC").Value & "", "'", "''") & "' AND INGRESO=" & rs.Fields("INGRESO").Value & "", conexionBack1, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not rsECO.EOF Then

                    NumRec = NumRec + 1

                    XWB.Worksheets(1).Range("A" & NumRec).Value = rsC.Fields("RUC").Value
                    XWB.Worksheets(1).Range("B" & NumRec).Value = rsC.Fields("NOMBRE").Value
                    XWB.Worksheets(1).Range("C" & NumRec).Value = rsC.Fields("DIRECCION").Value
                    XWB.Worksheets(1).Range("D" & NumRec).Value = rsC.Fields("TELEFONO").Value
                    XWB.Worksheets(1).Range("E" & NumRec).Value = rsC.Fields("PROVINCIA").Value
                    XWB.Worksheets(1).Range("F" & NumRec).Value = rsC.Fields("CIUDAD").Value
                    XWB.Worksheets(1).Range("G" & NumRec).Value = rsC.Fields("EMAIL").Value
                    XWB.Worksheets(1).Range("H" & NumRec).Value = rs.Fields("FECHA").Value
                    ' The LC prefix marks this table's documents in the Factura column.
                    XWB.Worksheets(1).Range("I" & NumRec).Value = "LC" & rs.Fields("documento").Value

                    'CALCULOS
                    saldo = 0
                    If IsDBNull(rsECO.Fields("TOTALABONO").Value) Then
                        saldo = 0
                    Else
                        saldo = rsECO.Fields("TOTALABONO").Value
                    End If
                    XWB.Worksheets(1).Range("J" & NumRec).Value = Math.Round(rs.Fields("TOTALFAC").Value - saldo, 2)


                End If

                rsECO.Close()

                rs.MoveNext()
            End While


            rs.Close()

            ' Advances to the next supplier only after all three tables' recordsets are closed.
            rsC.MoveNext()


        End While
        rsC.Close()


        ' The connection is closed once all suppliers are processed; the workbook still holds
        ' every written value.
        conexionBack1.Close()


        Xapp.Visible = True
        ' UserControl set to True leaves Excel running under the user's control after the method's
        ' object references go out of scope.
        Xapp.UserControl = True
        ' Saves to a fixed path under the C: drive built from NOMBREINFACO. SaveAs raises a COM
        ' error if that folder does not exist, after the sheet has already been filled and shown.
        XWB.SaveAs("C:\" & NOMBREINFACO & "\SALDOSPROVEEDORESEXPORTA.XLS")

    End Sub

End Class
