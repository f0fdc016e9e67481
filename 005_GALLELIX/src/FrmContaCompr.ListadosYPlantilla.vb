' Lists accounting vouchers of the type chosen in cmbtipocomp in three grids: by date range
' (DataGridView1), by document number range (DataGridView2) and by the code in txtcodigo
' (DataGridView3). Each listing maps the combo text to one of four header/detail table pairs,
' joins them on DOCUMENTO and sums DEBE per document. It then fills a DataTable over OleDb and
' shapes the same four columns. The account lookup on F1 and PresentarPlantilla both read the
' shared CodigoSeleccionado, which the lookup clears after use. Every connection string is
' NombreCONEXION & NombreBDCON & CONTRASEÑABDCON.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing


Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists vouchers whose FECHA lies between dtdesde and dthasta, both ends inclusive. Each date
    ''' is formatted with FORMATF and wrapped in sigfech on both sides, so the literal follows the
    ''' database's date syntax.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim sSQL = ""
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' The third column prefixes the status in brackets, so estadocompr "A" with
                ' CONCEPTO "PAGO" shows "[A] PAGO". Grouping on every header field keeps one row
                ' per document, with TOTAL as the sum of its detail DEBE values, newest document
                ' number first.
                sSQL = "SELECT COMPROBANTEINGC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                  "FROM COMPROBANTEINGC,COMPROBANTEINGD " &
                  "WHERE COMPROBANTEINGC.DOCUMENTO=COMPROBANTEINGD.DOCUMENTO " &
                  "AND FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " " &
                  "GROUP BY COMPROBANTEINGC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEINGC.documento DESC"
            Case "COMPROBANTE DE EGRESO"
                sSQL = "SELECT COMPROBANTEEGRC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTEEGRC,COMPROBANTEEGRD " &
                    "WHERE COMPROBANTEEGRC.DOCUMENTO=COMPROBANTEEGRD.DOCUMENTO " &
                    "AND FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " " &
                    "GROUP BY COMPROBANTEEGRC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEEGRC.documento DESC"
            Case "COMPROBANTE DE EGRESO DE CAJA"
                sSQL = "SELECT COMPROBANTECAJAC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTECAJAC,COMPROBANTECAJAD " &
                    "WHERE COMPROBANTECAJAC.DOCUMENTO=COMPROBANTECAJAD.DOCUMENTO " &
                    "AND FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " " &
                    "GROUP BY COMPROBANTECAJAC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTECAJAC.documento DESC"
            Case "COMPROBANTE DE DIARIO"
                sSQL = "SELECT COMPROBANTEDIARIOC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE)AS TOTAL " &
                    "FROM COMPROBANTEDIARIOC,COMPROBANTEDIARIOD " &
                    "WHERE COMPROBANTEDIARIOC.DOCUMENTO=COMPROBANTEDIARIOD.DOCUMENTO " &
                    "AND FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " " &
                    "GROUP BY COMPROBANTEDIARIOC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEDIARIOC.documento DESC"
        End Select
        ' The four Case strings must match the combo text exactly; any other text leaves sSQL
        ' empty and the grid keeps what it showed.
        If sSQL = "" Then
            Exit Sub
        End If
        With DataGridView1
            ' VirtualMode is off while the grid is rebound and set back on at the end of the
            ' block; keep the two settings paired if steps are added in between.
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim Conexion As New System.Data.OleDb.OleDbConnection
            Conexion.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON
            Dim Ds As New DataSet
            Dim Dt As New DataTable
            Dim Da As New System.Data.OleDb.OleDbDataAdapter(sSQL, Conexion)
            ' The connection is closed in Finally, so it is released even when Fill throws; the
            ' exception still reaches the caller and the grid is not rebound.
            Conexion.Open()
            Try
                Da.Fill(Dt)
            Finally
                Conexion.Close()
            End Try
            .DataSource = Dt
            ' Columns are addressed by position, so indexes 0 to 3 must follow the SELECT list
            ' order: document, date, status plus concept, total.
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 300
            .Columns(3).Width = 60
            .Columns(0).HeaderText = "DOCUMENTO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "CONCEPTO"
            .Columns(3).HeaderText = "TOTAL"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .VirtualMode = True
        End With
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Only hides the TabControl; grids and inputs keep their contents.
        TabControl.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Same effect as Button8: the TabControl is hidden and nothing is cleared.
        TabControl.Visible = False
    End Sub

    ''' <summary>
    ''' F1 opens the CUENTAS picker through PresentarLista, passing the query, the column header
    ''' text and the database name and password. A non-empty CodigoSeleccionado means a row was
    ''' chosen.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CUENTA,NOMBRECUENTA from CUENTAS order by CUENTA", "CUENTA                            |  NOMBRE                                                               ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionCUENTA.Text = DescripcionSeleccionado
                ' Both shared selection values are reset to "" so a later lookup or
                ' PresentarPlantilla does not pick up this stale account.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the lines of the template whose nombre equals CodigoSeleccionado into grid g, joined
    ''' to CUENTAS for the account name. CodigoSeleccionado must be set before the call. Single
    ''' quotes are doubled so the name stays one SQL literal: CAJA'S becomes CAJA''S.
    ''' </summary>
    Sub PresentarPlantilla()
        Dim Conector As New ADODB.Connection
        ' A client-side cursor is used, and the recordset is read once, forward only and
        ' read-only.
        Conector.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Conector.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim miRecordset As New ADODB.Recordset
        miRecordset.Open("select p.nombre,p.concepto,p.cuenta,c.nombrecuenta,p.debe,p.haber from plantilla p,cuentas c where p.cuenta=c.cuenta and p.nombre='" & Replace(CodigoSeleccionado, "'", "''") & "'", Conector, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' When the template has lines, the grid is cut back to its single first row before they
        ' are appended. With no lines, the existing rows stay and totales still runs over them.
        If Not miRecordset.EOF Then
            g.Rows = 1
        End If
        While Not miRecordset.EOF
            ' Each record adds one row, and g.Rows - 1 is that new row's index. Columns 0 to 3
            ' receive cuenta, nombrecuenta, debe and haber.
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = miRecordset.Fields("cuenta").Value
            g.TextMatrix(g.Rows - 1, 1) = miRecordset.Fields("nombrecuenta").Value
            g.TextMatrix(g.Rows - 1, 2) = miRecordset.Fields("debe").Value
            g.TextMatrix(g.Rows - 1, 3) = miRecordset.Fields("haber").Value
            miRecordset.MoveNext()
        End While
        ' totales runs only after every template line is in the grid, and before the recordset and
        ' connection close.
        totales()
        miRecordset.Close()
        Conector.Close()
    End Sub

    ''' <summary>
    ''' Stores the typed range through SaveSetting with NOMBREINFACO as the application name,
    ''' section ULTIMONUMEROCONSULTADODESDE or ULTIMONUMEROCONSULTADOHASTA, and key COMPROBANTES.
    ''' This happens before the query runs, so the values are kept even if the listing fails.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        SaveSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADODESDE", "COMPROBANTES", txtdesde.Text)
        SaveSetting(NOMBREINFACO, "ULTIMONUMEROCONSULTADOHASTA", "COMPROBANTES", txthasta.Text)
        Dim sSQL = ""
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' Val turns the text into a number for an inclusive DOCUMENTO range: "15" gives
                ' 15, "12abc" gives 12, and blank or non-numeric text gives 0. So an empty
                ' txthasta limits the listing to documents up to 0.
                sSQL = "SELECT COMPROBANTEINGC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                  "FROM COMPROBANTEINGC,COMPROBANTEINGD " &
                  "WHERE COMPROBANTEINGC.DOCUMENTO=COMPROBANTEINGD.DOCUMENTO " &
                  "AND COMPROBANTEINGC.DOCUMENTO>=" & Val(txtdesde.Text) & " AND COMPROBANTEINGC.DOCUMENTO<=" & Val(txthasta.Text) & " " &
                  "GROUP BY COMPROBANTEINGC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEINGC.documento DESC"
            Case "COMPROBANTE DE EGRESO"
                sSQL = "SELECT COMPROBANTEEGRC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTEEGRC,COMPROBANTEEGRD " &
                    "WHERE COMPROBANTEEGRC.DOCUMENTO=COMPROBANTEEGRD.DOCUMENTO " &
                    "AND COMPROBANTEEGRC.DOCUMENTO>=" & Val(txtdesde.Text) & " AND COMPROBANTEEGRC.DOCUMENTO<=" & Val(txthasta.Text) & " " &
                    "GROUP BY COMPROBANTEEGRC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEEGRC.documento DESC"
            Case "COMPROBANTE DE EGRESO DE CAJA"
                sSQL = "SELECT COMPROBANTECAJAC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTECAJAC,COMPROBANTECAJAD " &
                    "WHERE COMPROBANTECAJAC.DOCUMENTO=COMPROBANTECAJAD.DOCUMENTO " &
                    "AND COMPROBANTECAJAC.DOCUMENTO>=" & Val(txtdesde.Text) & " AND COMPROBANTECAJAC.DOCUMENTO<=" & Val(txthasta.Text) & " " &
                    "GROUP BY COMPROBANTECAJAC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTECAJAC.documento DESC"
            Case "COMPROBANTE DE DIARIO"
                sSQL = "SELECT COMPROBANTEDIARIOC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE)AS TOTAL " &
                    "FROM COMPROBANTEDIARIOC,COMPROBANTEDIARIOD " &
                    "WHERE COMPROBANTEDIARIOC.DOCUMENTO=COMPROBANTEDIARIOD.DOCUMENTO " &
                    "AND COMPROBANTEDIARIOC.DOCUMENTO>=" & Val(txtdesde.Text) & " AND COMPROBANTEDIARIOC.DOCUMENTO<=" & Val(txthasta.Text) & " " &
                    "GROUP BY COMPROBANTEDIARIOC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEDIARIOC.documento DESC"
        End Select
        If sSQL = "" Then
            Exit Sub
        End If
        ' Same binding, connection handling and column layout as the date listing, but into
        ' DataGridView2.
        With DataGridView2
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim Conexion As New System.Data.OleDb.OleDbConnection
            Conexion.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON
            Dim Ds As New DataSet
            Dim Dt As New DataTable
            Dim Da As New System.Data.OleDb.OleDbDataAdapter(sSQL, Conexion)
            Conexion.Open()
            Try
                Da.Fill(Dt)
            Finally
                Conexion.Close()
            End Try
            .DataSource = Dt
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 300
            .Columns(3).Width = 60
            .Columns(0).HeaderText = "DOCUMENTO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "CONCEPTO"
            .Columns(3).HeaderText = "TOTAL"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .VirtualMode = True
        End With
    End Sub

    ''' <summary>
    ''' Lists the selected voucher type filtered on codigo = txtcodigo.Text. Each query has exactly
    ''' one "?" placeholder.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim sSQL = ""
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' Only the codigo filter differs from the other two listings; the grouping and
                ' DEBE total are the same.
                sSQL = "SELECT COMPROBANTEINGC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                  "FROM COMPROBANTEINGC,COMPROBANTEINGD " &
                  "WHERE COMPROBANTEINGC.DOCUMENTO=COMPROBANTEINGD.DOCUMENTO " &
                  "AND codigo=? " &
                  "GROUP BY COMPROBANTEINGC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEINGC.documento DESC"
            Case "COMPROBANTE DE EGRESO"
                sSQL = "SELECT COMPROBANTEEGRC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTEEGRC,COMPROBANTEEGRD " &
                    "WHERE COMPROBANTEEGRC.DOCUMENTO=COMPROBANTEEGRD.DOCUMENTO " &
                   "AND codigo=? " &
                   "GROUP BY COMPROBANTEEGRC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEEGRC.documento DESC"
            Case "COMPROBANTE DE EGRESO DE CAJA"
                sSQL = "SELECT COMPROBANTECAJAC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " &
                    "FROM COMPROBANTECAJAC,COMPROBANTECAJAD " &
                    "WHERE COMPROBANTECAJAC.DOCUMENTO=COMPROBANTECAJAD.DOCUMENTO " &
                   "AND codigo=? " &
                   "GROUP BY COMPROBANTECAJAC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTECAJAC.documento DESC"
            Case "COMPROBANTE DE DIARIO"
                sSQL = "SELECT COMPROBANTEDIARIOC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE)AS TOTAL " &
                    "FROM COMPROBANTEDIARIOC,COMPROBANTEDIARIOD " &
                    "WHERE COMPROBANTEDIARIOC.DOCUMENTO=COMPROBANTEDIARIOD.DOCUMENTO " &
                   "AND codigo=? " &
                   "GROUP BY COMPROBANTEDIARIOC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEDIARIOC.documento DESC"
        End Select
        If sSQL = "" Then
            Exit Sub
        End If
        With DataGridView3
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim Conexion As New System.Data.OleDb.OleDbConnection
            Conexion.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON
            Dim Ds As New DataSet
            Dim Dt As New DataTable
            Dim Da As New System.Data.OleDb.OleDbDataAdapter(sSQL, Conexion)
            ' OleDb binds placeholders by position, not by name, so this single parameter fills
            ' the one "?". The text is passed as a string, and an empty box searches for codigo
            ' equal to an empty string.
            Da.SelectCommand.Parameters.AddWithValue("?", txtcodigo.Text)
            Conexion.Open()
            Try
                Da.Fill(Dt)
            Finally
                Conexion.Close()
            End Try
            .DataSource = Dt
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 300
            .Columns(3).Width = 60
            .Columns(0).HeaderText = "DOCUMENTO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "CONCEPTO"
            .Columns(3).HeaderText = "TOTAL"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' VirtualMode returns to on after the columns are shaped, as in the other two
            ' listings.
            .VirtualMode = True
        End With
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

End Class
