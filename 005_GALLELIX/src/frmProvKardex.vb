''' <summary>
''' Lets a user pick a supplier and a date range, then either hands report parameters to the
''' external PrParametros.exe or builds an in-form payment-punctuality grid. Each report button
''' writes its options with SaveSetting under the NOMBREINFACO key and then starts PrParametros.exe
''' with a switch and arguments. The settings are written first so the other program can read them
''' when it starts. Button11 scans fully paid documents in four account tables and compares each
''' last payment date with the due date. It then filters rows by the chosen dates, sorts by days
''' late and computes a late percentage. If CHKEXCEL is checked, enviarexcel copies the finished
''' grid to a new workbook.
''' </summary>
Public Class FrmProvKardex
    Private Sub FrmProvKardex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormatString sets the header row of the flex grid, and in MSFlexGrid the padded width of
        ' each caption also sets the starting column width. Button11 relies on this order: column
        ' 1 is the date, 4 the value, 8 the days late and 9 the notes.
        GRILLA.FormatString = "FACTURA              |FECHA          |CLIENTE                  |NOMBRE                                                             |VALOR FACT.   |PLAZO   |PAGAR HASTA       | FECHA ULTIMO PAGO    | DIAS MORA |NOTAS                                                                          "
        Me.Top = 1
        Me.Left = 1
        ' Both pickers start on today, so Button11 run without changing them keeps only documents
        ' dated today.
        dtdesde.Value = Now.Date
        dthasta.Value = Now.Date
        ' Month names are added in calendar order and must match, letter for letter, the Case
        ' labels in cmbmes_SelectedIndexChanged, which turns the text back into a month number.
        cmbmes.Items.Add("ENERO")
        cmbmes.Items.Add("FEBRERO")
        cmbmes.Items.Add("MARZO")
        cmbmes.Items.Add("ABRIL")
        cmbmes.Items.Add("MAYO")
        cmbmes.Items.Add("JUNIO")
        cmbmes.Items.Add("JULIO")
        cmbmes.Items.Add("AGOSTO")
        cmbmes.Items.Add("SEPTIEMBRE")
        cmbmes.Items.Add("OCTUBRE")
        cmbmes.Items.Add("NOVIEMBRE")
        cmbmes.Items.Add("DICIEMBRE")
    End Sub
    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the shared lookup list of suppliers ordered by name. The chosen RUC and
            ' name come back through the shared CodigoSeleccionado and DescripcionSeleccionado
            ' values, which are read right after the call.
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE DE PROVEEDOR                                    ", NombreBD, contraseñabd)
            Me.txtruc.Text = CodigoSeleccionado
            Me.txtnombre.Text = DescripcionSeleccionado
            ' The shared selection values are cleared so a later lookup on another form does not
            ' pick up this supplier by mistake.
            CodigoSeleccionado = "" : DescripcionSeleccionado = ""
        End If
    End Sub
    Private Sub txtruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtruc.TextChanged
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The company directory, the end date and the overdue-only flag are saved before Shell
        ' because PrParametros.exe runs as a separate process and can only see what is already
        ' stored. The supplier RUC is the only command-line argument after the switch.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "FECHA", "HASTA", DateValue(dthasta.Value))
        SaveSetting(NOMBREINFACO, "PORPAGAR", "SOLO_VENCIDAS", chk_solo_vencidas.Checked)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCXPAG " & "" & Me.txtruc.Text & "", AppWinStyle.NormalFocus)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The supplier's balance is brought up to date before the kardex report only when a RUC
        ' was typed. With a blank box the report is launched for all suppliers with no refresh.
        If Trim(txtruc.Text) <> "" Then ActualizarSaldoKardexProveedor(txtruc.Text)

        SaveSetting(NOMBREINFACO, "REPKARDEXCLI", "NUMEROFACTURA", txtnfact.Text)
        SaveSetting(NOMBREINFACO, "REPKARDEXCLI", "SOLOABONOS", Val(chkabonos.Checked))
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The arguments are passed in this order: start date, end date, the first three characters
        ' of the document-type text and the RUC, separated by spaces. The invoice filter and the
        ' payments-only flag travel through the REPKARDEXCLI settings instead.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPPRVKAR " & dtdesde.Value & " " & dthasta.Value & " " & Mid(Me.cmbtipodoc.Text, 1, 3) & " " & Me.txtruc.Text & "", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Only the start date and the full document-type text are passed. No supplier or end date
        ' is sent for this report.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMVEN " & dtdesde.Value & " " & cmbtipodoc.Text, AppWinStyle.NormalFocus)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "FECHA", "HASTA", DateValue(dthasta.Value))
        ' This is the same call as Button2 under the /REPCXPA1 switch, except that the
        ' overdue-only flag is not written. The other program will find whatever value was last
        ' stored for it.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCXPA1 " & "" & Me.txtruc.Text & "", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' This matches Button3 under /REPCOMVE1. Note that the switch and the first argument are
        ' joined here with a separately added space.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMVE1" & " " & dtdesde.Value & " " & cmbtipodoc.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub cmbmes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmes.SelectedIndexChanged
        Dim AnioHasta As Long
        Dim HastaMes As Long
        Dim FechaDesde, FechaHasta As Date
        Dim MES As Long

        ' The selected month name becomes its number, so ENERO gives 1 and DICIEMBRE gives 12.
        ' Only the twelve names loaded at form load are recognised.
        Select Case cmbmes.Text
            Case "ENERO" : MES = 1
            Case "FEBRERO" : MES = 2
            Case "MARZO" : MES = 3
            Case "ABRIL" : MES = 4
            Case "MAYO" : MES = 5
            Case "JUNIO" : MES = 6
            Case "JULIO" : MES = 7
            Case "AGOSTO" : MES = 8
            Case "SEPTIEMBRE" : MES = 9
            Case "OCTUBRE" : MES = 10
            Case "NOVIEMBRE" : MES = 11
            Case "DICIEMBRE" : MES = 12
        End Select
        ' The start is built as a day-first string for the first of the month in the current year.
        ' For example, MARZO gives 01/03 of this year.
        FechaDesde = DateValue("01" & "/" & Format(MES, "00") & "/" & Year(Now))
        ' The end is found by taking the first day of the next month and stepping back one day.
        ' December has to roll over to January of the following year.
        If MES = 12 Then
            HastaMes = 1 : AnioHasta = Now.Year + 1
        Else
            HastaMes = MES + 1 : AnioHasta = Now.Year
        End If
        FechaHasta = DateValue("01" & "/" & Format(HastaMes, "00") & "/" & AnioHasta)
        ' For example, FEBRERO gives 01/03 minus one day, which is 28 or 29 February depending on
        ' the year. DICIEMBRE gives 01/01 of next year minus one day, which is 31/12 of this year.
        FechaHasta = DateAdd(DateInterval.Day, -1, FechaHasta)
        dtdesde.Value = FechaDesde : dthasta.Value = FechaHasta
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The advances flag is stored under ANTICIPOSPRO before launching, and the date range goes
        ' on the command line.
        SaveSetting(NOMBREINFACO, "ANTICIPOSPRO", "VALOR", Val(chkanticipos.Checked))
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPPROANTIC " & dtdesde.Value & " " & dthasta.Value & "", AppWinStyle.NormalFocus)
    End Sub
    Private Sub chkanticipos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkanticipos.CheckedChanged
    End Sub

   
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim cn As ADODB.Connection
        Dim DIAS As Long
        Dim rs, RS1, RS2 As ADODB.Recordset
        Dim FECHAPLAZO As Date
        Dim I As Long
        Dim CREDITO As Double
        Dim OPCION As String
        ' The grid is hidden while it fills, to avoid repainting each row. Rows = 1 drops every
        ' earlier result but keeps the fixed header row.
        GRILLA.Visible = False : GRILLA.Rows = 1
        ' OPCION stays empty when no RUC is given, so every query below covers all suppliers.
        ' Single quotes in the RUC are doubled so they stay inside the SQL literal.
        If Trim(txtruc.Text) <> "" Then OPCION = " AND proveedor='" & Replace(Me.txtruc.Text, "'", "''") & "'"
        cn = New ADODB.Connection
        With cn
            ' A client-side cursor location is set before Open, so recordsets opened on this
            ' connection use client cursors.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open(NombreCONEXION & NombreBD & contraseñabd)
        End With
        rs = New ADODB.Recordset
        ' Each row is one document of one supplier, with the total of all its ABONO payments.
        ' Documents with no payments at all never appear here, so they can never reach the grid.
        rs.Open("select PROVEEDOR,INGRESO,SUM(PAGA) AS TOTALABONA from proveedorcuenta where descripcion='ABONO' " & OPCION & " GROUP BY PROVEEDOR,INGRESO", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            RS1 = New ADODB.Recordset
            ' This fetches the COMPRA entry of the same document, joined to its purchase header
            ' and the supplier's name. If no such entry exists, the document is skipped.
            RS1.Open("select cab.tsubtotalconiva,cab.tsubtotalsiniva,cab.tvaloriva,cab.retencionimpuesto,cab.retencioniva,CLI.NOMBRE,CAB.PLAZO,CTA.FECHA,CTA.PROVEEDOR,DEBE-PAGA AS CREDITO1,CAB.CREDITO from proveedores CLI,proveedorcuenta CTA,INGRESOCAB CAB where CLI.RUC=CAB.PROVEEDOR AND CTA.INGRESO=CAB.REFINGRESO AND CTA.descripcion='COMPRA' AND CTA.INGRESO='" & rs.Fields("INGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS1.EOF = False Then
                ' When the header has no CREDITO value, the balance of the COMPRA row (DEBE-PAGA)
                ' is used. The header's CREDITO is already net of the withholdings (the purchase is
                ' saved only when contado, credito, cheque and anticipo add up to the total less
                ' them), so it is taken as it is, as for the other document types below.
                If IsDBNull(RS1.Fields("CREDITO").Value) = True Then
                    CREDITO = RS1.Fields("CREDITO1").Value
                Else
                    CREDITO = RS1.Fields("CREDITO").Value
                End If

                ' Only documents whose payments exactly settle the credit are listed, after
                ' rounding both sides to cents. For example, a credit of 150.004 and payments of
                ' 150.00 both round to 150.00 and are listed. A document paid 149.99 or 150.01 is
                ' left out.
                If Math.Round(CREDITO, 2) - Math.Round(rs.Fields("TOTALABONA").Value, 2) = 0 Then
                    RS2 = New ADODB.Recordset
                    ' The newest ABONO date for the document is its final payment date, and
                    ' punctuality is measured against it.
                    RS2.Open("select top 1 FECHA from proveedorcuenta WHERE descripcion='ABONO' AND INGRESO=" & rs.Fields("INGRESO").Value & " ORDER BY FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If RS2.EOF = False Then
                        GRILLA.Rows = GRILLA.Rows + 1
                        ' The FAC- prefix marks rows from this first table set. The three later
                        ' loops use NV-, NE- and LC- so the document types can be told apart in
                        ' the grid.
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 0, "FAC-" & rs.Fields("INGRESO").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 1, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 2, rs.Fields("PROVEEDOR").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 3, RS1.Fields("NOMBRE").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 4, CREDITO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 5, RS1.Fields("PLAZO").Value)
                        ' The due date is the COMPRA date plus PLAZO days. For example, 01/03 with
                        ' PLAZO 30 gives 31/03.
                        FECHAPLAZO = DateAdd(DateInterval.Day, RS1.Fields("PLAZO").Value, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 6, FECHAPLAZO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 7, RS2.Fields("FECHA").Value)
                        ' DIAS counts the days from the due date to the last payment. With a due
                        ' date of 31/03, a last payment on 05/04 gives 5 (late) and one on 25/03
                        ' gives -6 (early).
                        DIAS = DateDiff("d", FECHAPLAZO, RS2.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 8, DIAS)

                        If DIAS > 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "FACTURA ATRASADA NO CANCELADA A TIEMPO ")
                            ' CellForeColor acts on the current cell, so Row and Col are moved
                            ' first. Days and notes are painted red when late, green when early,
                            ' and left uncoloured when paid exactly on the due date.
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Red
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Red
                        End If
                        If DIAS < 0 Then
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "FACTURA CANCELADA ANTES DE TIEMPO")
                        End If
                        If DIAS = 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "FACTURA CANCELADA EN TIEMPO DEFINIDO")
                        End If
                    End If
                    RS2.Close()
                End If
            End If
            RS1.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' The same steps are repeated for the NV account and header tables, differing only in the
        ' table names, the NV- prefix and the note wording.
        rs.Open("select PROVEEDOR,INGRESO,SUM(PAGA) AS TOTALABONA from proveedorcuentaNV where descripcion='ABONO' " & OPCION & " GROUP BY PROVEEDOR,INGRESO", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            RS1 = New ADODB.Recordset
            RS1.Open("select CLI.NOMBRE,CAB.PLAZO,CTA.FECHA,CTA.PROVEEDOR,DEBE-PAGA AS CREDITO1,CAB.CREDITO from proveedores CLI,proveedorcuentaNV CTA,INGRESONVCAB CAB where CLI.RUC=CAB.PROVEEDOR AND CTA.INGRESO=CAB.REFINGRESO AND CTA.descripcion='COMPRA' AND CTA.INGRESO='" & rs.Fields("INGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS1.EOF = False Then
                If IsDBNull(RS1.Fields("CREDITO").Value) = True Then
                    CREDITO = RS1.Fields("CREDITO1").Value
                Else
                    CREDITO = RS1.Fields("CREDITO").Value
                End If
                If Math.Round(CREDITO, 2) - Math.Round(rs.Fields("TOTALABONA").Value, 2) = 0 Then
                    RS2 = New ADODB.Recordset
                    RS2.Open("select top 1 FECHA from proveedorcuentaNV WHERE descripcion='ABONO' AND INGRESO=" & rs.Fields("INGRESO").Value & " ORDER BY FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If RS2.EOF = False Then
                        GRILLA.Rows = GRILLA.Rows + 1
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 0, "NV-" & rs.Fields("INGRESO").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 1, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 2, rs.Fields("PROVEEDOR").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 3, RS1.Fields("NOMBRE").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 4, CREDITO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 5, RS1.Fields("PLAZO").Value)
                        FECHAPLAZO = DateAdd(DateInterval.Day, RS1.Fields("PLAZO").Value, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 6, FECHAPLAZO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 7, RS2.Fields("FECHA").Value)
                        DIAS = DateDiff("d", FECHAPLAZO, RS2.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 8, DIAS)
                        If DIAS > 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NVENTA ATRASADA NO CANCELADA A TIEMPO ")
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Red
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Red
                        End If
                        If DIAS < 0 Then
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NVENTA CANCELADA ANTES DE TIEMPO")
                        End If
                        If DIAS = 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NVENTA CANCELADA EN TIEMPO DEFINIDO")
                        End If
                    End If
                    RS2.Close()
                End If
            End If
            RS1.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' The same steps are repeated again for the NE tables, with the NE- prefix.
        rs.Open("select PROVEEDOR,INGRESO,SUM(PAGA) AS TOTALABONA from proveedorcuentane where descripcion='ABONO' " & OPCION & " GROUP BY PROVEEDOR,INGRESO", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            RS1 = New ADODB.Recordset
            RS1.Open("select CLI.NOMBRE,CAB.PLAZO,CTA.FECHA,CTA.PROVEEDOR,DEBE-PAGA AS CREDITO1,CAB.CREDITO from proveedores CLI,proveedorcuentane CTA,INGRESONECAB CAB where CLI.RUC=CAB.PROVEEDOR AND CTA.INGRESO=CAB.REFINGRESO AND CTA.descripcion='COMPRA' AND CTA.INGRESO='" & rs.Fields("INGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS1.EOF = False Then
                If IsDBNull(RS1.Fields("CREDITO").Value) = True Then
                    CREDITO = RS1.Fields("CREDITO1").Value
                Else
                    CREDITO = RS1.Fields("CREDITO").Value
                End If
                If Math.Round(CREDITO, 2) - Math.Round(rs.Fields("TOTALABONA").Value, 2) = 0 Then
                    RS2 = New ADODB.Recordset
                    RS2.Open("select top 1 FECHA from proveedorcuentane WHERE descripcion='ABONO' AND INGRESO=" & rs.Fields("INGRESO").Value & " ORDER BY FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If RS2.EOF = False Then
                        GRILLA.Rows = GRILLA.Rows + 1
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 0, "NE-" & rs.Fields("INGRESO").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 1, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 2, rs.Fields("PROVEEDOR").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 3, RS1.Fields("NOMBRE").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 4, CREDITO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 5, RS1.Fields("PLAZO").Value)
                        FECHAPLAZO = DateAdd(DateInterval.Day, RS1.Fields("PLAZO").Value, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 6, FECHAPLAZO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 7, RS2.Fields("FECHA").Value)
                        DIAS = DateDiff("d", FECHAPLAZO, RS2.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 8, DIAS)
                        If DIAS > 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NENTREGA ATRASADA NO CANCELADA A TIEMPO ")
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Red
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Red
                        End If
                        If DIAS < 0 Then
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NENTREGA CANCELADA ANTES DE TIEMPO")
                        End If
                        If DIAS = 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "NENTREGA CANCELADA EN TIEMPO DEFINIDO")
                        End If
                    End If
                    RS2.Close()
                End If
            End If
            RS1.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' This is the last repeat, for the LC account table with the LCOMPRACAB header and the LC-
        ' prefix.
        rs.Open("select PROVEEDOR,INGRESO,SUM(PAGA) AS TOTALABONA from proveedorcuentalc where descripcion='ABONO' " & OPCION & " GROUP BY PROVEEDOR,INGRESO", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            RS1 = New ADODB.Recordset
            RS1.Open("select CLI.NOMBRE,CAB.PLAZO,CTA.FECHA,CTA.PROVEEDOR,DEBE-PAGA AS CREDITO1,CAB.CREDITO from proveedores CLI,proveedorcuentalc CTA,LCOMPRACAB CAB where CLI.RUC=CAB.PROVEEDOR AND CTA.INGRESO=CAB.REFINGRESO AND CTA.descripcion='COMPRA' AND CTA.INGRESO='" & rs.Fields("INGRESO").Value & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS1.EOF = False Then
                If IsDBNull(RS1.Fields("CREDITO").Value) = True Then
                    CREDITO = RS1.Fields("CREDITO1").Value
                Else
                    CREDITO = RS1.Fields("CREDITO").Value
                End If
                If Math.Round(CREDITO, 2) - Math.Round(rs.Fields("TOTALABONA").Value, 2) = 0 Then
                    RS2 = New ADODB.Recordset
                    RS2.Open("select top 1 FECHA from proveedorcuentalc WHERE descripcion='ABONO' AND INGRESO=" & rs.Fields("INGRESO").Value & " ORDER BY FECHA DESC", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If RS2.EOF = False Then
                        GRILLA.Rows = GRILLA.Rows + 1
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 0, "LC-" & rs.Fields("INGRESO").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 1, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 2, rs.Fields("PROVEEDOR").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 3, RS1.Fields("NOMBRE").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 4, CREDITO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 5, RS1.Fields("PLAZO").Value)
                        FECHAPLAZO = DateAdd(DateInterval.Day, RS1.Fields("PLAZO").Value, RS1.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 6, FECHAPLAZO)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 7, RS2.Fields("FECHA").Value)
                        DIAS = DateDiff("d", FECHAPLAZO, RS2.Fields("FECHA").Value)
                        GRILLA.set_TextMatrix(GRILLA.Rows - 1, 8, DIAS)
                        If DIAS > 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "LCOMPRA ATRASADA NO CANCELADA A TIEMPO ")
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Red
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Red
                        End If
                        If DIAS < 0 Then
                            GRILLA.Row = GRILLA.Rows - 1
                            GRILLA.Col = 8
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.Col = 9
                            GRILLA.CellForeColor = Color.Green
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "LCOMPRA CANCELADA ANTES DE TIEMPO")
                        End If
                        If DIAS = 0 Then
                            GRILLA.set_TextMatrix(GRILLA.Rows - 1, 9, "LCOMPRA CANCELADA EN TIEMPO DEFINIDO")
                        End If
                    End If
                    RS2.Close()
                End If
            End If
            RS1.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        ' The connection is closed only after all four loops, since every recordset above shares
        ' it.
        cn.Close()
        'MODIFICAR LA GRILLA
        For I = GRILLA.Rows - 1 To 1 Step -1
            ' The date filter runs after the grid is filled and checks column 1, the COMPRA date,
            ' not the payment date. The loop walks from the bottom up so that RemoveItem does not
            ' shift rows that are still to be checked.
            If DateValue(GRILLA.get_TextMatrix(I, 1)) >= DateValue(dtdesde.Value) And DateValue(GRILLA.get_TextMatrix(I, 1)) <= DateValue(dthasta.Value) Then
            Else
                ' MSFlexGrid will not remove its only non-fixed row, so when one data row is left
                ' the grid is cut back to the header instead.
                If GRILLA.Rows = 2 Then
                    GRILLA.Rows = 1
                Else
                    GRILLA.RemoveItem(I)
                End If
            End If
        Next I

        ' Sort orders rows by the selected column, which is column 8 (days late). Early payments
        ' come first, the latest ones come last, and the header row is not moved.
        GRILLA.Col = 8
        GRILLA.Sort = MSFlexGridLib.SortSettings.flexSortNumericAscending

        Dim DIASMENORES0, DIASMAYOR0 As Long
        'CALCULO EL PORCENTAJE
        For I = 1 To GRILLA.Rows - 1
            ' Rows with more than zero days are counted as late. Rows paid on or before the due
            ' date, including exactly zero, go into the other count.
            If Val(GRILLA.get_TextMatrix(I, 8)) > 0 Then DIASMAYOR0 = DIASMAYOR0 + 1 Else DIASMENORES0 = DIASMENORES0 + 1
        Next I

        Dim PORCENTAJEATRASADOS As Double
        ' With no rows the percentage stays 0 and no division happens. For example, 3 late out of
        ' 8 gives 37.5.
        If DIASMAYOR0 + DIASMENORES0 > 0 Then PORCENTAJEATRASADOS = (DIASMAYOR0 * 100) / (DIASMAYOR0 + DIASMENORES0)
        LBLPORCENTAJEATRASO.Text = Math.Round(PORCENTAJEATRASADOS, 2)
        ' The export runs only after the label is set, because enviarexcel writes the label's
        ' value into its summary lines.
        If CHKEXCEL.Checked = True Then enviarexcel()

        GRILLA.Visible = True
    End Sub



    Sub enviarexcel()
        Dim xlsAplicacion As Object
        ' Excel is reached through late binding with CreateObject, so no Excel reference is needed
        ' to build this. An error is raised if Excel is not installed.
        xlsAplicacion = CreateObject("Excel.Application")
        Dim xlslibro As Object
        xlslibro = xlsAplicacion.Workbooks.Add
        With xlslibro.Worksheets(1)
            .Range("B1").Value = EMPRESAACTUAL
            .Range("B2").Value = "ANALISIS DE CARTERA CANCELADA PROVEEDORES"
            .Range("H2").Value = "PERIODO DEL: " & dtdesde.Value & " AL " & dthasta.Value
            .Range("A4").Value = "FACTURA "
            .Range("B4").Value = "FECHA"
            .Range("C4").Value = "PROVEEDOR "
            .Range("D4").Value = "NOMBRE"
            .Range("E4").Value = "VALOR FACT."
            .Range("F4").Value = "PLAZO"
            .Range("G4").Value = "PAGAR HASTA"
            .Range("H4").Value = "FECHA ULTIMO PAGO"
            .Range("I4").Value = "DIAS MORA"
            .Range("J4").Value = "OBSERVACIONES"
            Dim I As Long
            Dim x As Long
            ' Row 4 holds the headings, so each grid row I, starting at 1, is written to sheet row
            ' I + 4.
            x = 4
            For I = 1 To GRILLA.Rows - 1
                x = x + 1

                .Range("A" & x).Value = GRILLA.get_TextMatrix(I, 0)
                .Range("B" & x).Value = GRILLA.get_TextMatrix(I, 1)
                ' The underscore keeps the supplier code as text, so Excel does not turn a numeric
                ' RUC into a number and lose its leading zeros.
                .Range("C" & x).Value = "_" & GRILLA.get_TextMatrix(I, 2)
                .Range("D" & x).Value = GRILLA.get_TextMatrix(I, 3)
                ' Val makes the invoice value a real number in Excel, so it can be summed, while
                ' the other cells keep the grid's text.
                .Range("E" & x).Value = Val(GRILLA.get_TextMatrix(I, 4))
                .Range("F" & x).Value = GRILLA.get_TextMatrix(I, 5)
                .Range("G" & x).Value = GRILLA.get_TextMatrix(I, 6)
                .Range("H" & x).Value = GRILLA.get_TextMatrix(I, 7)
                .Range("I" & x).Value = GRILLA.get_TextMatrix(I, 8)
                .Range("J" & x).Value = GRILLA.get_TextMatrix(I, 9)
            Next I
            ' The summary goes five and six rows below the last data row. With 8 rows, x ends at
            ' 12 and the lines land in A17 and A18. With an empty grid they land in A9 and A10.
            .Range("A" & x + 5).Value = "EL " & LBLPORCENTAJEATRASO.Text & "% DE PROVEEDORES SE LES PAGA RETRASADOS DE LA FECHA DEFINIDA"
            .Range("A" & x + 6).Value = "EL RESTANTE EL " & 100 - LBLPORCENTAJEATRASO.Text & "% DE PROVEEDORES SE PAGA A TIEMPO"


        End With
        xlsAplicacion.Visible = True

        ' UserControl set to True leaves Excel open under the user's control after this method
        ' ends, instead of closing with the released object.
        xlsAplicacion.UserControl = True

        ' The workbook is saved to a fixed file name under the NOMBREINFACO folder, so each export
        ' replaces the one before.
        xlslibro.SaveAs("C:\" & NOMBREINFACO & "\CARTERAPAGADA.XLS")

    End Sub

End Class
