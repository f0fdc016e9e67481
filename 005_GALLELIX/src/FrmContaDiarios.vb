''' <summary>
''' Lists accounting journal entries from the transacciones table, one grid row per entry with a
''' total, and launches external reports about them. Each of the three loaders (by date range, by
''' entry-number range, by account) first calls SeleccionAsientosContables to rebuild the shared
''' SELECCIONASIENTO filter from the document-type combo. It appends that filter to its WHERE
''' clause, fills a DataTable over OleDb and binds it to DataGridView1 with fixed headers. Report
''' buttons call ActualizarLaContabilidad, store the current directory (and sometimes dates) with
''' SaveSetting, then start PrParametros.exe with a switch. The month combo sets the date pickers to
''' that month's first and last day, and the first selected grid cell supplies the entry number for
''' printing, editing and adjusting.
''' </summary>
Public Class FrmContaDiarios
    ''' <summary>
    ''' Untyped field holding an SQL fragment that starts with " and ", or is empty, and is appended
    ''' after each query's WHERE conditions; it is rewritten by SeleccionAsientosContables just
    ''' before every query is built.
    ''' </summary>
    Dim SELECCIONASIENTO
    Private Sub FrmContaDiarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1

        ' Both pickers start on today, so the PresentarDiarios call below shows only today's
        ' entries when the form opens.
        dtdesde.Value = Now.Date
        dthasta.Value = Now.Date

        ToolTip.SetToolTip(DataGridView1, "Listado de asientos contables")
        ToolTip.SetToolTip(Button5, "Opcion para buscar un documento y poder procesar,editar en pantalla o eliminar")

        ToolTip.SetToolTip(cmbtipodoc, "Tiene que escoger el tipo de documento contable para filtrar la informacion de diarios a visualizar o sino escojer todos")

        ' The grid is loaded before the month names are added, so filling cmbmes here does not
        ' depend on the grid; the names are added in calendar order so their text matches the
        ' cases in cmbmes_SelectedIndexChanged.
        PresentarDiarios()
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

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Reloads the grid by the date range in dtdesde and dthasta, applying the current
        ' document-type filter.
        PresentarDiarios()
    End Sub

    ''' <summary>
    ''' Maps the document-type combo text to a prefix test on REFERENCIA or ORIGEN, using the
    ''' function whose name is held in cadenamid with start 1 and a length equal to the prefix
    ''' length. For example "VENTA CON FACTURA" gives " and " &amp; cadenamid &amp;
    ''' "(referencia,1,3)='CV-'", where 3 is the length of 'CV-'. Text not listed in any case leaves
    ''' the previous value of SELECCIONASIENTO in place.
    ''' </summary>
    Sub SeleccionAsientosContables()
        Dim varivalor As String = cmbtipodoc.Text
        Select Case varivalor
            Case "TODOS"
                SELECCIONASIENTO = ""
            Case ""
                SELECCIONASIENTO = ""
            Case "COMPRA CON FACTURA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,3)='CC-'"
            Case "COMPRA CON NVENTA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CCNV-'"
            Case "COMPRA CON NENTREGA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CCNE-'"
            Case "LCOMPRA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CCLC-'"
            Case "GASTO"
                SELECCIONASIENTO = " and " & cadenamid & "(ORIGEN,1,6)='CMP-GA'"
            Case "VENTA CON FACTURA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,3)='CV-'"
            Case "VENTA CON NVENTA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CVNV-'"
            Case "VENTA CON NENTREGA"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CVNE-'"
            Case "COMPROBANTE INGRESO"
                SELECCIONASIENTO = " and " & cadenamid & "(REFERENCIA,1,7)='CMP.IN.'"
            Case "COMPROBANTE EGRESO"
                SELECCIONASIENTO = " and " & cadenamid & "(REFERENCIA,1,7)='CMP.EG.'"
            Case "COMPROBANTE EGRESO DE CAJA"
                SELECCIONASIENTO = " and " & cadenamid & "(REFERENCIA,1,7)='CMP.CA.'"
            Case "COMPROBANTE DIARIO"
                SELECCIONASIENTO = " and " & cadenamid & "(REFERENCIA,1,7)='CMP.DI.'"
            Case "COBROS"
                SELECCIONASIENTO = " and " & cadenamid & "(ORIGEN,1,4)='COBR'"
            Case "PAGOS"
                SELECCIONASIENTO = " and " & cadenamid & "(ORIGEN,1,4)='PAGO'"
            Case "N.CREDITO COMPRAS"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,3)='CND' "
            Case "N.CREDITO VENTAS"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,3)='NC-' "
            Case "ROL"
                ' The two prefixes are wrapped in parentheses so the OR stays inside this
                ' condition and does not combine with the preceding AND conditions of the WHERE
                ' clause.
                SELECCIONASIENTO = " and (" & cadenamid & "(referencia,1,3)='RP-'  OR " & cadenamid & "(referencia,1,4)='RP1-')"
            Case "ACREDITACION TARJETAS"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,5)='CBTAR' "
            Case "ANTICIPOS PROVEEDORES"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,8)='ANTPROV-' "
            Case "ANTICIPOS CLIENTES"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,7)='ANTCLI-' "
            Case "ASIENTO DE CIERRE"
                SELECCIONASIENTO = " and " & cadenamid & "(referencia,1,6)='CIERRE' "
        End Select
    End Sub

    ''' <summary>
    ''' Lists entries whose diario number lies between txtdesde and txthasta, inclusive. Val turns
    ''' non-numeric text into 0, so an empty "desde" box starts the range at 0.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        SeleccionAsientosContables()
        Dim PresentarDiarios As String
        ' Access SQL uses IIF where other engines use CASE WHEN; both branches add up only
        ' positive VALOR amounts, so each entry's total is the sum of one side of the entry.
        If TipoBase = "ACCESS" Then
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(IIF(VALOR>0,VALOR,0)) AS TOTAL from transacciones where diario>=" & Val(txtdesde.Text) & " AND diario<= " & Val(txthasta.Text) & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        Else
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(case when VALOR>0 then VALOR else 0 end) AS TOTAL from transacciones where diario>=" & Val(txtdesde.Text) & " AND diario<= " & Val(txthasta.Text) & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        End If

        With Me.DataGridView1
            ' Virtual mode is switched off while the DataTable is bound and columns are set up,
            ' and switched back on at the end of the block.
            .VirtualMode = False
            .ForeColor = Color.Black


            Dim nuevaconeccion3 As New OleDb.OleDbConnection
            nuevaconeccion3.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON

            Dim cargardata3 As New DataSet
            Dim cargatablacompras3 As New DataTable
            Dim cargardatosadaptador3 As New OleDb.OleDbDataAdapter(PresentarDiarios, nuevaconeccion3)
            nuevaconeccion3.Open()
            cargardatosadaptador3.Fill(cargatablacompras3)

            .DataSource = cargatablacompras3
            nuevaconeccion3.Close()

            ' Columns are addressed by position, so these widths and headers depend on the SELECT
            ' listing diario, FECHAREFERENCIA, REFERENCIA, DESCRIPCION and TOTAL in that order.
            .Columns(0).Width = 50
            .Columns(1).Width = 80
            .Columns(2).Width = 120
            .Columns(3).Width = 280
            .Columns(4).Width = 60


            .Columns(0).HeaderText = "DIARIO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "REFERENCIA"
            .Columns(3).HeaderText = "DESCRIPCION"
            .Columns(4).HeaderText = "TOTAL"
            .VirtualMode = True
        End With
        lblasientos.Text = DataGridView1.RowCount & " registros"
    End Sub

    ''' <summary>
    ''' Lists entries that touch the account code in txtcodigo, with the same document-type filter.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        SeleccionAsientosContables()
        Dim PresentarDiarios As String
        If TipoBase = "ACCESS" Then
            ' Unlike the other loaders, negative amounts are added as their absolute value: an
            ' entry with 100 and -100 on this account totals 200.
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(IIF(VALOR>0,VALOR,ABS(VALOR))) AS TOTAL from transacciones where cuenta=? " & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        Else
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(case when VALOR>0 then VALOR else ABS(VALOR) end) AS TOTAL from transacciones where cuenta=? " & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        End If
        With Me.DataGridView1
            .VirtualMode = False
            .ForeColor = Color.Black

            Dim nuevaconeccion3 As New OleDb.OleDbConnection
            nuevaconeccion3.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON

            Dim cargardata3 As New DataSet
            Dim cargatablacompras3 As New DataTable
            Dim cargardatosadaptador3 As New OleDb.OleDbDataAdapter(PresentarDiarios, nuevaconeccion3)
            ' OleDb fills "?" placeholders by position, so this single value binds to the one "?"
            ' in the query whatever name is given here.
            cargardatosadaptador3.SelectCommand.Parameters.AddWithValue("cuenta", txtcodigo.Text)
            nuevaconeccion3.Open()
            cargardatosadaptador3.Fill(cargatablacompras3)

            .DataSource = cargatablacompras3
            nuevaconeccion3.Close()

            .Columns(0).Width = 50
            .Columns(1).Width = 80
            .Columns(2).Width = 120
            .Columns(3).Width = 280
            .Columns(4).Width = 60

            .Columns(0).HeaderText = "DIARIO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "REFERENCIA"
            .Columns(3).HeaderText = "DESCRIPCION"
            .Columns(4).HeaderText = "TOTAL"
            .VirtualMode = True
        End With
        lblasientos.Text = DataGridView1.RowCount & " registros"
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        ' F1 opens the chart-of-accounts list modally; the choice comes back through the shared
        ' CodigoSeleccionado and DescripcionSeleccionado values.
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaPlanCuentas.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtdescripcionprod.Text = DescripcionSeleccionado
                ' Clearing the shared values after use keeps a later cancelled lookup from reusing
                ' this selection.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        ' Copying the start number into the end box makes a single typed number select exactly one
        ' entry; the end box can still be edited afterwards.
        txthasta.Text = txtdesde.Text
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Nothing happens without a selection; the entry number is taken with Val from the first
        ' selected cell.
        If DataGridView1.SelectedCells.Count = 0 Then Exit Sub
        ActualizarLaContabilidad(Now.Year, Now.Month)
        ' The directory is stored before PrParametros.exe starts, so the external program can read
        ' it from the saved settings.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & Val(DataGridView1.SelectedCells.Item(0).Value.ToString), AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ActualizarLaContabilidad(Now.Year, Now.Month)
        ' The report month comes from dtdesde only; dthasta is not used here.
        Dim anio As String = Year(dtdesde.Value)
        Dim mes As String
        ' Pads the month to two digits, e.g. 3 becomes "03" and 11 stays "11".
        If Month(dtdesde.Value) < 10 Then
            mes = "0" & Month(dtdesde.Value)
        Else
            mes = Month(dtdesde.Value)
        End If
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOMES " & anio & " " & mes, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ActualizarLaContabilidad(Now.Year, Now.Month)
        ' When CheckBox1 is checked, the dates are passed through saved settings and the
        ' REPDIARIOEFE report is launched; otherwise the REPDIARIOPER report receives both picker
        ' values on its command line.
        If CheckBox1.Checked = True Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            SaveSetting(NOMBREINFACO, "DIARIOS", "FECHADESDE", DateValue(dtdesde.Value))
            SaveSetting(NOMBREINFACO, "DIARIOS", "FECHAHASTA", DateValue(dthasta.Value))
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOEFE", AppWinStyle.NormalFocus)
        Else
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOPER " & dtdesde.Value & " " & dthasta.Value, AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub g_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Public loader by date range, also called on form load and from Button4. The local string
    ''' shares the method's name and shadows it inside the body.
    ''' </summary>
    Public Sub PresentarDiarios()
        SeleccionAsientosContables()
        Dim PresentarDiarios As String
        If TipoBase = "ACCESS" Then
            ' The dates are written with the FORMATF format and wrapped in the sigfech delimiter
            ' so the literal suits the connected database; both ends of the range are inclusive.
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(IIF(VALOR>0,VALOR,0)) AS TOTAL from transacciones where FECHAREFERENCIA>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND FECHAREFERENCIA<= " & sigfech & Format(dthasta.Value, FORMATF) & sigfech & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        Else
            PresentarDiarios = "select diario,FECHAREFERENCIA,REFERENCIA,DESCRIPCION,SUM(case when VALOR>0 then VALOR else 0 end) AS TOTAL from transacciones where FECHAREFERENCIA>=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND FECHAREFERENCIA<= " & sigfech & Format(dthasta.Value, FORMATF) & sigfech & SELECCIONASIENTO & " GROUP BY DIARIO,FECHAREFERENCIA,REFERENCIA,DESCRIPCION order by diario desc"
        End If
        With Me.DataGridView1
            .VirtualMode = False
            .ForeColor = Color.Black

            Dim nuevaconeccion3 As New OleDb.OleDbConnection
            nuevaconeccion3.ConnectionString = NombreCONEXION & NombreBDCON & CONTRASEÑABDCON

            Dim cargardata3 As New DataSet
            Dim cargatablacompras3 As New DataTable
            Dim cargardatosadaptador3 As New OleDb.OleDbDataAdapter(PresentarDiarios, nuevaconeccion3)
            nuevaconeccion3.Open()
            cargardatosadaptador3.Fill(cargatablacompras3)

            .DataSource = cargatablacompras3
            nuevaconeccion3.Close()

            .Columns(0).Width = 55
            .Columns(1).Width = 80
            .Columns(2).Width = 120
            .Columns(3).Width = 280
            .Columns(4).Width = 60

            .Columns(0).HeaderText = "DIARIO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "REFERENCIA"
            .Columns(3).HeaderText = "DESCRIPCION"
            .Columns(4).HeaderText = "TOTAL"

            ' Only this loader right-aligns the TOTAL column and sets the header font and
            ' alternating row colour; the other two loaders keep whatever style is already on the
            ' grid.
            DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .VirtualMode = True
        End With
        lblasientos.Text = DataGridView1.RowCount & " registros"
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point)
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight

        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Shades date-column cells whose value equals today's date, so entries dated today stand
        ' out.
        If e.ColumnIndex = 1 And DataGridView1.Item(1, e.RowIndex).Value = Now.Date Then
            e.CellStyle.BackColor = Color.AliceBlue
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PresentarDiarios()
    End Sub

    ''' <summary>
    ''' Saves both picker dates and the directory as settings, then launches the REPNOTASAC report.
    ''' The year and month computed above are not passed to the report.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ActualizarLaContabilidad(Now.Year, Now.Month)
        Dim anio As String = Year(dtdesde.Value)
        Dim mes As String
        If Month(dtdesde.Value) < 10 Then
            mes = "0" & Month(dtdesde.Value)
        Else
            mes = Month(dtdesde.Value)
        End If
        SaveSetting(NOMBREINFACO, "DIARIOS", "FECHADESDE", DateValue(dtdesde.Value))
        SaveSetting(NOMBREINFACO, "DIARIOS", "FECHAHASTA", DateValue(dthasta.Value))

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPNOTASAC", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim NUMASIENTO As Long
        If DataGridView1.SelectedCells.Count = 0 Then Exit Sub
        ' The entry number is set on the form before Show, so FrmContaAsientoModifica can use it
        ' when it opens.
        NUMASIENTO = Val(DataGridView1.SelectedCells.Item(0).Value.ToString)
        FrmContaAsientoModifica.numerodiario = NUMASIENTO
        FrmContaAsientoModifica.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim NUMASIENTO As Long
        If DataGridView1.SelectedCells.Count = 0 Then Exit Sub
        ' Passes the entry number from the first selected cell to
        ' ActualizaAsientodescuadre1centavoVenta; the grid is not reloaded afterwards.
        NUMASIENTO = Val(DataGridView1.SelectedCells.Item(0).Value.ToString)
        ActualizaAsientodescuadre1centavoVenta(NUMASIENTO)
    End Sub

    Private Sub cmbmes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmes.SelectedIndexChanged
        ' Sets dtdesde to the first day and dthasta to the last day of the chosen month, always in
        ' the current year.
        Dim anio, mes As Long, nfecha1 As Date, nfecha2 As Date
        Select Case cmbmes.Text
            Case "ENERO"
                mes = 1
            Case "FEBRERO"
                mes = 2
            Case "MARZO"
                mes = 3
            Case "ABRIL"
                mes = 4
            Case "MAYO"
                mes = 5
            Case "JUNIO"
                mes = 6
            Case "JULIO"
                mes = 7
            Case "AGOSTO"
                mes = 8
            Case "SEPTIEMBRE"
                mes = 9
            Case "OCTUBRE"
                mes = 10
            Case "NOVIEMBRE"
                mes = 11
            Case "DICIEMBRE"
                mes = 12
        End Select
        ' The string is built day first, then month, then year, so "01/03/<year>" is read as the
        ' first of March.
        nfecha2 = DateValue("01/" & Format(mes, "00") & "/" & Year(Now))
        ' The last day is found as the first of the next month minus one day. For MARZO, mes
        ' becomes 4, the first of April minus one gives the 31st of March. For DICIEMBRE, the next
        ' month is January of the following year, so the result is the 31st of December.
        If mes = 12 Then
            mes = 1
            anio = Now.Year + 1
        Else
            mes = mes + 1
            anio = Now.Year
        End If
        nfecha1 = DateValue("01/" & Format(mes, "00") & "/" & anio)
        nfecha1 = DateAdd(DateInterval.Day, -1, nfecha1)
        ' Only the pickers change; the grid is not reloaded until PresentarDiarios runs again.
        dtdesde.Value = nfecha2
        dthasta.Value = nfecha1
    End Sub
End Class
