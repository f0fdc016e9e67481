' Lists debit-note headers into grids, reopens a chosen note, saves or updates it, and opens a
' journal-entry report for a selected note. Button11 fills g2 with the notes of one supplier, and
' Button12 fills g3 with a range of reference numbers. Double-clicking g1, g2 or g3 copies the
' row's reference into txtnumero and passes it to PresentarND. Buttons 22, 15, 16 and 18 take the
' selected reference from g1, g2, g3 or g4, look up its entry with VerAsientoCompraVenta, refresh
' the current month's accounting and start an external program with that entry. Boton_click checks
' the form's fields, then calls NumeroND and GuardarND.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ADODB
Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills g2 with the header rows of every note whose supplier equals txtproveedor, joined to
    ''' PROVEEDORES on RUC, with the highest reference first.
    ''' </summary>
    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim TABLACAB, TABLADET As String
        TABLACAB = "notadebitoNDcab"
        TABLADET = "notadebitoNDdet"
        ' Only "FACTURA" is matched, and it picks the same table names as the defaults, so any
        ' other text in cmbtipodoc queries the same tables.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                TABLACAB = "notadebitoNDcab"
                TABLADET = "notadebitoNDdet"
        End Select

        With g2
            ' Setting Rows to 1 keeps only the header row, which clears the previous results
            ' before the grid is filled again.
            .Rows = 1
            Dim cnn As New ADODB.Connection
            cnn.CursorLocation = CursorLocationEnum.adUseClient
            cnn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs_NOTASCREDITOSCAB As New Recordset
            Try
            ' Single quotes in the supplier code are doubled, so AB'C is sent as 'AB''C'. The join
            ' to PROVEEDORES leaves out any header whose supplier has no RUC row there.
            rs_NOTASCREDITOSCAB.Open("SELECT cab.NUMERORETENCION,cab.refingreso, DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & TABLACAB & " cab,PROVEEDORES p Where cab.PROVEEDOR=p.RUC and cab.proveedor='" & Replace(txtproveedor.Text, "'", "''") & "' ORDER BY cab.REFINGRESO DESC; ", cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' FormatString defines 16 columns. The TextMatrix indices 0 to 15 below must follow
            ' this order.
            .FormatString = "REF  |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION"
            ' The grid is hidden while rows are added and shown again only after the loop ends.
            .Visible = False
            While rs_NOTASCREDITOSCAB.EOF = False
                ' Each record adds one row and writes into index Rows-1. For the first record Rows
                ' goes from 1 to 2, so the data lands in row 1, under the header.
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = rs_NOTASCREDITOSCAB.Fields("refingreso").Value
                .TextMatrix(.Rows - 1, 1) = rs_NOTASCREDITOSCAB.Fields("descripcion").Value
                ' The stored date goes through DateValue and is then shown as day/month/year with
                ' leading zeros.
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(rs_NOTASCREDITOSCAB.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = rs_NOTASCREDITOSCAB.Fields("estado").Value
                .TextMatrix(.Rows - 1, 4) = rs_NOTASCREDITOSCAB.Fields("FACTURAPROVEEDOR").Value
                .TextMatrix(.Rows - 1, 5) = rs_NOTASCREDITOSCAB.Fields("PROVEEDOR").Value
                .TextMatrix(.Rows - 1, 6) = rs_NOTASCREDITOSCAB.Fields("NOMBRE").Value
                ' Amount columns are shown with two decimals, so 12.5 appears as "12.50".
                .TextMatrix(.Rows - 1, 7) = Format(rs_NOTASCREDITOSCAB.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(rs_NOTASCREDITOSCAB.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(rs_NOTASCREDITOSCAB.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(rs_NOTASCREDITOSCAB.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(rs_NOTASCREDITOSCAB.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(rs_NOTASCREDITOSCAB.Fields("TTOTAL").Value, "0.00")
                ' The retention columns 13 to 15 are copied without formatting.
                .TextMatrix(.Rows - 1, 13) = rs_NOTASCREDITOSCAB.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = rs_NOTASCREDITOSCAB.Fields("RETENCIONIVA").Value
                .TextMatrix(.Rows - 1, 15) = rs_NOTASCREDITOSCAB.Fields("NUMERORETENCION").Value
                rs_NOTASCREDITOSCAB.MoveNext()
            End While
            .Visible = True
            Finally
            ' The recordset is closed only if it is open, which also covers an Open that failed.
            ' The connection is closed in every case.
            If rs_NOTASCREDITOSCAB.State <> ObjectStateEnum.adStateClosed Then rs_NOTASCREDITOSCAB.Close()
            cnn.Close()
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Works like Button11 but fills g3, filtering on an inclusive range of refingreso values from
    ''' txtdesde to txthasta.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim TABLACAB, TABLADET As String
        TABLACAB = "notadebitoNDcab"
        TABLADET = "notadebitoNDdet"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                TABLACAB = "notadebitoNDcab"
                TABLADET = "notadebitoNDdet"
        End Select
        With g3
            .Rows = 1
            Dim cnn As New ADODB.Connection
            cnn.CursorLocation = CursorLocationEnum.adUseClient
            cnn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim rs_NOTASCREDITOSCAB As New Recordset
            Try
            ' Val turns the boxes into numbers, and text that is not numeric becomes 0. With desde
            ' 10 and hasta 25, references 10 through 25 are listed. An empty hasta gives 0, so
            ' only references at or below 0 match.
            rs_NOTASCREDITOSCAB.Open("SELECT cab.NUMERORETENCION,cab.refingreso, DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " & TABLACAB & " cab,PROVEEDORES p Where cab.PROVEEDOR=p.RUC and cab.refingreso>=" & Val(txtdesde.Text) & " and cab.refingreso<=" & Val(txthasta.Text) & " ORDER BY cab.REFINGRESO DESC; ", cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            .FormatString = "REF  |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION"
            .Visible = False
            While rs_NOTASCREDITOSCAB.EOF = False
                .Rows = .Rows + 1
                .TextMatrix(.Rows - 1, 0) = rs_NOTASCREDITOSCAB.Fields("refingreso").Value
                .TextMatrix(.Rows - 1, 1) = rs_NOTASCREDITOSCAB.Fields("descripcion").Value
                .TextMatrix(.Rows - 1, 2) = Format(DateValue(rs_NOTASCREDITOSCAB.Fields("fecha").Value), "dd/MM/yyyy")
                .TextMatrix(.Rows - 1, 3) = rs_NOTASCREDITOSCAB.Fields("estado").Value
                .TextMatrix(.Rows - 1, 4) = rs_NOTASCREDITOSCAB.Fields("FACTURAPROVEEDOR").Value
                .TextMatrix(.Rows - 1, 5) = rs_NOTASCREDITOSCAB.Fields("PROVEEDOR").Value
                .TextMatrix(.Rows - 1, 6) = rs_NOTASCREDITOSCAB.Fields("NOMBRE").Value
                .TextMatrix(.Rows - 1, 7) = Format(rs_NOTASCREDITOSCAB.Fields("TSUBTOTALSINIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 8) = Format(rs_NOTASCREDITOSCAB.Fields("TSUBTOTALCONIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 9) = Format(rs_NOTASCREDITOSCAB.Fields("TRANSPORTE").Value, "0.00")
                .TextMatrix(.Rows - 1, 10) = Format(rs_NOTASCREDITOSCAB.Fields("IVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 11) = Format(rs_NOTASCREDITOSCAB.Fields("TVALORIVA").Value, "0.00")
                .TextMatrix(.Rows - 1, 12) = Format(rs_NOTASCREDITOSCAB.Fields("TTOTAL").Value, "0.00")
                .TextMatrix(.Rows - 1, 13) = rs_NOTASCREDITOSCAB.Fields("RETENCIONIMPUESTO").Value
                .TextMatrix(.Rows - 1, 14) = rs_NOTASCREDITOSCAB.Fields("RETENCIONIVA").Value
                .TextMatrix(.Rows - 1, 15) = rs_NOTASCREDITOSCAB.Fields("NUMERORETENCION").Value
                rs_NOTASCREDITOSCAB.MoveNext()
            End While
            .Visible = True
            Finally
            If rs_NOTASCREDITOSCAB.State <> ObjectStateEnum.adStateClosed Then rs_NOTASCREDITOSCAB.Close()
            cnn.Close()
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Buttons 8, 7 and 6 each just hide the TabControl.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub

    ''' <summary>
    ''' Copies column 0 (the reference) of the current g1 row into txtnumero, then calls PresentarND
    ''' with it as a Long. CLng raises an error if that cell's text is not numeric.
    ''' </summary>
    Private Sub g1_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.DblClick
        txtnumero.Text = g1.TextMatrix(g1.Row, 0)
        PresentarND(CLng(txtnumero.Text))
    End Sub

    Private Sub g1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.Enter

    End Sub

    ''' <summary>
    ''' Same as the g1 handler, but reads the current row of g2.
    ''' </summary>
    Private Sub g2_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.DblClick
        txtnumero.Text = g2.TextMatrix(g2.Row, 0)
        PresentarND(CLng(txtnumero.Text))
    End Sub

    Private Sub g2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.Enter

    End Sub

    ''' <summary>
    ''' Same as the g1 handler, but reads the current row of g3.
    ''' </summary>
    Private Sub g3_DblClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles g3.DblClick
        txtnumero.Text = g3.TextMatrix(g3.Row, 0)
        PresentarND(CLng(txtnumero.Text))
    End Sub

    Private Sub g3_Enter_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g3.Enter

    End Sub

    Private Sub g4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g4.Enter

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

    End Sub

    Private Sub lblfechafactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfechafactura.TextChanged

    End Sub

    ''' <summary>
    ''' The checks run in order and the first failure shows a message and exits. The authorization
    ''' must be nonzero, and txtconcepto must have hyphens at positions 4 and 8 (Mid is 1-based), as
    ''' in 001-002-0000123. NumeroND runs before either save.
    ''' </summary>
    Public Sub Boton_click()
        If Val(txtautoriza.Text) = 0 Then MsgBox("Ingrese numero de autorizacion") : Exit Sub
        If Mid(txtconcepto.Text, 4, 1) <> "-" Then MsgBox("Ingrese numero de documento con formato 000-000-0000000") : Exit Sub
        If Mid(txtconcepto.Text, 8, 1) <> "-" Then MsgBox("Ingrese numero de documento con formato 000-000-0000000") : Exit Sub
        NumeroND()
        ' A "Guardar" caption on Button1 means a new note, saved with GuardarND(0). Any other
        ' caption asks for confirmation and saves with GuardarND(1).
        If Button1.Text = "Guardar" Then
            GuardarND(0)
        Else
            ' The prompt shows Val of txtnumero, so a non-numeric number appears as 0.
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), vbYesNo, "Proceso") = vbYes Then
                GuardarND(1)
            End If

        End If

    End Sub

    Private Sub txtnumret_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnumret.TextChanged

    End Sub

    ''' <summary>
    ''' Checking check1 puts "UNID" and "1" into columns 8 and 9 of row 1 of grid g. Unchecking
    ''' blanks both cells.
    ''' </summary>
    Private Sub check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged
        If check1.CheckState = CheckState.Checked Then

            g.TextMatrix(1, 8) = "UNID"
            g.TextMatrix(1, 9) = "1"

        Else
            g.TextMatrix(1, 8) = ""
            g.TextMatrix(1, 9) = ""
        End If
    End Sub

    ''' <summary>
    ''' The series is "CND1-" both by default and for "FACTURA". VerAsientoCompraVenta returns the
    ''' entry number for that series and the reference in the current g1 row.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        Dim asientos As Long
        Dim serie As String = "CND1-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                serie = "CND1-"

        End Select
        asientos = VerAsientoCompraVenta(serie, g1.TextMatrix(g1.Row, 0))
        ' Accounting is refreshed for the current year and month from the system clock, not for
        ' the note's own date.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        ' SaveSetting writes DIRECTORIOACTUAL under application NOMBREINFACO, section EMPRESA, key
        ' DIRECTACTUAL.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Starts PrParametros.exe from c:\NOMBREINFACO with /REPDIARIOUNO and the entry number.
        ' Shell returns without waiting for it to finish.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asientos, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Same sequence as Button22, taking the reference from the current row of g2.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        Dim asientos As Long
        Dim serie As String = "CND1-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                serie = "CND1-"

        End Select
        asientos = VerAsientoCompraVenta(serie, g2.TextMatrix(g2.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asientos, AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Same sequence as Button22, taking the reference from the current row of g3.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        Dim asientos As Long
        Dim serie As String = "CND1-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                serie = "CND1-"

        End Select
        asientos = VerAsientoCompraVenta(serie, g3.TextMatrix(g3.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asientos, AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Same sequence as Button22, taking the reference from the current row of g4.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Dim asientos As Long
        Dim serie As String = "CND1-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                serie = "CND1-"

        End Select
        asientos = VerAsientoCompraVenta(serie, g4.TextMatrix(g4.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asientos, AppWinStyle.NormalFocus)
    End Sub


    ''' <summary>
    ''' F1 opens PresentarLista over all suppliers, ordered by name. The pick comes back in the
    ''' shared CodigoSeleccionado and DescripcionSeleccionado.
    ''' </summary>
    Private Sub txtproveedor_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            ' An empty code means nothing was picked, so the boxes stay as they were. After
            ' copying, both shared values are cleared so the next lookup does not reuse this pick.
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    Private Sub lbltotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltotal.TextChanged

    End Sub

    Private Sub txtcodsust_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodsust.TextChanged

    End Sub
End Class
