' Lists a client's or supplier's vouchers of the type chosen in cmbtipocomp, opens one on
' double-click, starts its printed report through an external program, and builds a bank or cash
' journal entry in grid g. The text of cmbtipocomp drives most branches: it chooses the tables,
' the report code, the labels shown and the layout of the entry. Account names are read from the
' database named by NombreBDCON, while clients, suppliers and banks are read from NombreBD. Values
' move to and from other forms through variables declared outside these methods, such as
' CodigoSeleccionado, DescripcionSeleccionado, numerodedocumentoCompr and tipodedocumentoCompr.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Imports System.Data.OleDb
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' The value of the first entry in SelectedCells becomes the voucher number, and Val turns the
    ''' label text into a number for PresentarComprobante. For example, "125" gives 125, and text
    ''' that does not start with digits gives 0.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        lblnumero.Text = DataGridView1.SelectedCells.Item(0).Value.ToString
        PresentarComprobante(cmbtipocomp.Text, Val(lblnumero.Text))

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Works like the DataGridView1 double-click, but reads the selection of DataGridView2.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        lblnumero.Text = DataGridView2.SelectedCells.Item(0).Value.ToString
        PresentarComprobante(cmbtipocomp.Text, Val(lblnumero.Text))

    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub

    ''' <summary>
    ''' Works like the DataGridView1 double-click, but reads the selection of DataGridView3.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        lblnumero.Text = DataGridView3.SelectedCells.Item(0).Value.ToString
        PresentarComprobante(cmbtipocomp.Text, Val(lblnumero.Text))
    End Sub

    ''' <summary>
    ''' Fills DataGridView4 with one row per voucher of the chosen type that belongs to the client
    ''' or supplier code in txtproveedor. Each row's total is the sum of its detail DEBE lines, and
    ''' the highest document number comes first.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim Sel As String = ""
        Dim dt As DataTable
        Dim Conexion As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        ' Each case joins a header table with its detail table on DOCUMENTO. Income and journal
        ' vouchers filter on the cliente column, and both expense types filter on proveedor.
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' The third column puts the status in brackets before the concept, so a status S
                ' and a concept C show as "[S] C".
                Sel = "SELECT COMPROBANTEINGC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " & _
                " FROM COMPROBANTEINGC,COMPROBANTEINGD WHERE COMPROBANTEINGC.DOCUMENTO=COMPROBANTEINGD.DOCUMENTO AND COMPROBANTEINGC.cliente=?" & _
                " GROUP BY COMPROBANTEINGC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEINGC.documento DESC"
            Case "COMPROBANTE DE EGRESO"
                Sel = "SELECT COMPROBANTEEGRC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " & _
                " FROM COMPROBANTEEGRC,COMPROBANTEEGRD WHERE COMPROBANTEEGRC.DOCUMENTO=COMPROBANTEEGRD.DOCUMENTO AND COMPROBANTEEGRC.proveedor=?" & _
                " GROUP BY COMPROBANTEEGRC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEEGRC.documento DESC"

            Case "COMPROBANTE DE EGRESO DE CAJA"
                Sel = "SELECT COMPROBANTECAJAC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE) AS TOTAL " & _
                " FROM COMPROBANTECAJAC,COMPROBANTECAJAD WHERE COMPROBANTECAJAC.DOCUMENTO=COMPROBANTECAJAD.DOCUMENTO AND COMPROBANTECAJAC.proveedor=?" & _
                " GROUP BY COMPROBANTECAJAC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTECAJAC.documento DESC"

            Case "COMPROBANTE DE DIARIO"
                Sel = "SELECT COMPROBANTEDIARIOC.DOCUMENTO,FECHA,'[' + estadocompr + '] ' + CONCEPTO,SUM(DEBE)AS TOTAL " & _
                    " FROM COMPROBANTEDIARIOC,COMPROBANTEDIARIOD WHERE COMPROBANTEDIARIOC.DOCUMENTO=COMPROBANTEDIARIOD.DOCUMENTO AND COMPROBANTEDIARIOC.cliente=?" & _
                    " GROUP BY COMPROBANTEDIARIOC.DOCUMENTO,FECHA,estadocompr,CONCEPTO order by COMPROBANTEDIARIOC.documento DESC"
        End Select
        With DataGridView4
            ' VirtualMode is off while the table is bound and the columns are styled, and it is
            ' turned back on at the end of this block.
            .VirtualMode = False
            .ForeColor = Color.Black

            Conexion = New OleDbConnection
            Conexion.ConnectionString = NombreCONEXION + NombreBDCON + CONTRASEÑABDCON
            ds = New DataSet
            dt = New DataTable
            da = New OleDbDataAdapter(Sel, Conexion)
            ' OleDb binds parameters by position, so this single value fills the one "?" in
            ' whichever query was chosen.
            da.SelectCommand.Parameters.AddWithValue("?", txtproveedor.Text)
            ' The connection is opened before the Try block, and the Finally closes it whether or
            ' not Fill succeeds.
            Conexion.Open()
            Try
                da.Fill(dt)
                .DataSource = dt
            Finally
                Conexion.Close()
            End Try
            ' Columns 0 to 3 follow the order of the SELECT list: document, date, concept with
            ' status, and total.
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

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        TabControl.Visible = False
    End Sub

    ''' <summary>
    ''' F1 opens a lookup that fits the voucher type: the client grid form for income vouchers, or
    ''' the supplier list for both expense types. Journal vouchers open no lookup.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            If cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Then
                FrmListaGrillaCli.ShowDialog()
                txtnombreproveedor.Text = DescripcionSeleccionado
            End If
            ' The supplier list shows RUC and name, and its header string sets the column
            ' captions.
            If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Or cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA" Then
                PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            End If
            ' The chosen code and description are copied into the text boxes and then cleared, so
            ' a later F1 cancelled without a choice does not reuse an old selection.
            If Not CodigoSeleccionado = "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""

            End If
        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub


    ''' <summary>
    ''' Launches the external report program with a switch that names the voucher type (CI, CE, CC
    ''' or DI) and the selected document number. For example, an expense voucher 125 passes
    ''' "/REPCOMP CE 125".
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' If no cell is selected, the error from reading the cell is swallowed, that statement is
        ' skipped and no program starts.
        On Error Resume Next
        With DataGridView4
            Select Case cmbtipocomp.Text
                Case "COMPROBANTE DE INGRESO"
                    ' The current directory is written to the EMPRESA registry section before the
                    ' program is launched.
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CI " + .SelectedCells.Item(0).Value.ToString, vbNormalFocus)


                Case "COMPROBANTE DE EGRESO"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CE " + .SelectedCells.Item(0).Value.ToString, vbNormalFocus)

                Case "COMPROBANTE DE EGRESO DE CAJA"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CC " + .SelectedCells.Item(0).Value.ToString, vbNormalFocus)

                Case "COMPROBANTE DE DIARIO"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP DI " + .SelectedCells.Item(0).Value.ToString, vbNormalFocus)

            End Select
        End With
    End Sub

    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

    End Sub

    Private Sub DataGridView4_CellContextMenuStripNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles DataGridView4.CellContextMenuStripNeeded

    End Sub

    Private Sub DataGridView4_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        lblnumero.Text = DataGridView4.SelectedCells.Item(0).Value.ToString
        PresentarComprobante(cmbtipocomp.Text, Val(lblnumero.Text))
    End Sub

    Private Sub txtDocumentoNumero1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDocumentoNumero1.TextChanged

    End Sub

    Private Sub g_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.LeaveCell

    End Sub

    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        ' Each edit of txtdesde overwrites txthasta, so a different upper bound must be typed
        ' after the lower one.
        txthasta.Text = txtdesde.Text
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' The number is passed to FrmDetalleAbonos through variables outside the method, so both
        ' must be set before ShowDialog opens the form.
        numerodedocumentoCompr = DataGridView1.SelectedCells.Item(0).Value.ToString
        tipodedocumentoCompr = cmbtipocomp.Text
        FrmDetalleAbonos.ShowDialog()

    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' For income vouchers, the checkbox switches between bank-movement fields and cheque fields,
    ''' and clearing it also empties txtbanco. For expense vouchers, only the captions change.
    ''' </summary>
    Private Sub chkdebitocreditobanc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdebitocreditobanc.CheckedChanged
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"

                If chkdebitocreditobanc.Checked = True Then
                    Label14.Visible = True
                    txtbanco.Visible = True
                    Label18.Visible = True
                    Label35.Visible = False
                    txtnombrebanco.Visible = False
                    Label13.Text = "N.Doc"
                    Label12.Text = "Valor Banco"
                    Label34.Text = "Fecha Mov"
                Else
                    txtbanco.Text = ""
                    Label14.Visible = False
                    txtbanco.Visible = False
                    Label18.Visible = False
                    Label35.Visible = True
                    txtnombrebanco.Visible = True
                    Label13.Text = "N.Cheque"
                    Label12.Text = "Valor Cheque"
                    Label34.Text = "Fecha cheque"
                End If

            Case "COMPROBANTE DE EGRESO"

                If chkdebitocreditobanc.Checked = True Then

                    Label13.Text = "N.Doc"
                    Label12.Text = "Valor Banco"
                    Label34.Text = "Fecha Mov"

                Else

                    Label13.Text = "N.Cheque"
                    Label12.Text = "Valor Cheque"
                    Label34.Text = "Fecha cheque"

                End If

        End Select
    End Sub
    ''' <summary>
    ''' When focus leaves the concept combo, its text becomes the default for txtconcepto, but only
    ''' if nothing has been typed there yet.
    ''' </summary>
    Private Sub cmbconcepto1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbconcepto1.LostFocus
        If txtconcepto.Text = "" Then
            txtconcepto.Text = cmbconcepto1.Text
        End If
    End Sub
    ''' <summary>
    ''' Each known bank concept sets the debit or credit option that Button21 uses in its Case Else
    ''' branch. Concepts not listed leave the current option unchanged.
    ''' </summary>
    Private Sub cmbconcepto1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbconcepto1.SelectedIndexChanged

        Select Case cmbconcepto1.Text

            Case "Deposito en efectivo"

                optcredito.Checked = True


            Case "Retiro en efectivo"

                optdebito.Checked = True

            Case "Retiro de cajero"
                optdebito.Checked = True

            Case "Debito por Mantenimiento de cuenta"
                optdebito.Checked = True

            Case "Credito por intereses"
                optcredito.Checked = True

            Case "Nota de debito bancaria"
                optdebito.Checked = True

            Case "Nota de credito bancaria"
                optcredito.Checked = True


        End Select

    End Sub

    Private Sub txtvalor1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvalor1.TextChanged

    End Sub


    '*****************************************************************************************DETALLE DE COMPROBANTES EN FORMULARIOS********************************************************************************
    Public Function verificarcuentacontableclienteproveedor() As Long
        ' Returns 1 when grid g already holds, in column 0, the ledger account of the client (for
        ' income vouchers) or of the supplier (for both expense types) whose RUC is in txtruc, and
        ' returns 0 otherwise.
        Dim conectar As New ADODB.Connection
        conectar.CursorLocation = CursorLocationEnum.adUseClient
        conectar.Open(NombreCONEXION + NombreBD + contraseñabd)
        Dim rs As New ADODB.Recordset
        Dim cuentacli As String
        Dim cuentapro As String
        Dim fila As Long
        ' Single quotes in the RUC are doubled so the value stays inside the SQL string literal.
        rs.Open("select * from clientes where ruc='" & Replace(txtruc.Text, "'", "''") & "'", conectar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            cuentacli = rs("clientecuenta").Value
        End If
        rs.Close()
        rs = New ADODB.Recordset
        rs.Open("select * from proveedores where ruc='" & Replace(txtruc.Text, "'", "''") & "'", conectar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            cuentapro = rs("proveedorcuenta").Value
        End If
        rs.Close()
        conectar.Close()

        ' If no client or supplier row is found, the account stays Nothing and the IsNot Nothing
        ' guard stops any match, so the result is 0. Journal vouchers also always return 0.
        fila = 0
        If cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Then
            ' The scan starts at row 1 to skip the header row. For example, if row 2 holds the
            ' client's account in column 0, the result is 1.
            For i As Long = 1 To g.Rows - 1
                If cuentacli IsNot Nothing AndAlso g.TextMatrix(i, 0) = cuentacli Then
                    fila = 1
                End If
            Next i
        End If
        If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Or cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA" Then
            For i As Long = 1 To g.Rows - 1
                If cuentapro IsNot Nothing AndAlso g.TextMatrix(i, 0) = cuentapro Then
                    fila = 1
                End If
            Next i
        End If

        Return fila

    End Function
    Private Sub txtdoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdoc.LostFocus

    End Sub

    Private Sub txtdoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdoc.TextChanged

    End Sub

    ''' <summary>
    ''' After the user confirms, rebuilds grid g as a journal entry for a bank movement, using the
    ''' cash account from settings, the bank account linked to txtbanco and the amount in txtvalor1.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim ctabanco As String
        Dim CODCUENTA As String
        Dim NOMBRECUENTA1 As String
        Dim NOMBRECUENTA As String
        Dim conectar As ADODB.Connection
        Dim rs As ADODB.Recordset

        If MsgBox("Desea generar el asiento contable en pantalla de los datos ingresados", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The cash account code comes from the DATOSBASICOS settings and is empty when it was
        ' never saved.
        CODCUENTA = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", "")
        conectar = New ADODB.Connection
        conectar.CursorLocation = CursorLocationEnum.adUseClient
        conectar.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        ' Account names come from the cuentas table in the database built from NombreBDCON.
        rs.Open("select nombrecuenta from cuentas where cuenta='" & Replace(CODCUENTA, "'", "''") & "'", conectar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            NOMBRECUENTA1 = rs("NOMBRECUENTA").Value
        End If
        rs.Close()
        conectar.Close()

        conectar = New ADODB.Connection
        conectar.CursorLocation = CursorLocationEnum.adUseClient
        conectar.Open(NombreCONEXION + NombreBD + contraseñabd)
        rs = New ADODB.Recordset
        ' The bank's ledger account is read from the bancos table in the database built from
        ' NombreBD. If the code is not found, ctabanco stays unset and the next lookup finds no
        ' name.
        rs.Open("select * from bancos where codigo='" & Replace(txtbanco.Text, "'", "''") & "'", conectar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then

            ctabanco = rs("cuenta").Value
        End If
        rs.Close()
        conectar.Close()

        conectar = New ADODB.Connection
        conectar.CursorLocation = CursorLocationEnum.adUseClient
        conectar.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        rs.Open("select nombrecuenta from cuentas where cuenta='" & Replace(ctabanco, "'", "''") & "'", conectar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            NOMBRECUENTA = rs("NOMBRECUENTA").Value
        End If
        rs.Close()
        conectar.Close()

        '******************************************************************************************************************** CUENTA DIARIO

        If cmbtipocomp.Text = "COMPROBANTE DE DIARIO" Then


            ' Setting Rows to 1 drops every line below the header, and setting it to 3 adds two
            ' empty lines. Together they remove any earlier entry before new values are written.
            g.Rows = 1
            g.Rows = 3

            ' A cash deposit puts the amount in column 2 on the bank line and in column 3 on the
            ' cash line. Both withdrawal concepts swap the two accounts, so the amount appears on
            ' opposite sides.
            Select Case cmbconcepto1.Text

                Case "Deposito en efectivo"

                    g.TextMatrix(1, 0) = ctabanco
                    g.TextMatrix(1, 1) = NOMBRECUENTA
                    ' Val reads only the leading number, so "150.50" gives 150.5, while "1,500"
                    ' gives 1 because Val stops at the comma.
                    g.TextMatrix(1, 2) = Val(txtvalor1.Text)
                    g.TextMatrix(2, 0) = CODCUENTA
                    g.TextMatrix(2, 1) = NOMBRECUENTA1
                    g.TextMatrix(2, 3) = Val(txtvalor1.Text)

                Case "Retiro en efectivo"

                    g.TextMatrix(1, 0) = CODCUENTA
                    g.TextMatrix(1, 1) = NOMBRECUENTA1
                    g.TextMatrix(1, 2) = Val(txtvalor1.Text)
                    g.TextMatrix(2, 0) = ctabanco
                    g.TextMatrix(2, 1) = NOMBRECUENTA
                    g.TextMatrix(2, 3) = Val(txtvalor1.Text)

                Case "Retiro de cajero"

                    g.TextMatrix(1, 0) = CODCUENTA
                    g.TextMatrix(1, 1) = NOMBRECUENTA1
                    g.TextMatrix(1, 2) = Val(txtvalor1.Text)
                    g.TextMatrix(2, 0) = ctabanco
                    g.TextMatrix(2, 1) = NOMBRECUENTA
                    g.TextMatrix(2, 3) = Val(txtvalor1.Text)

                ' Any other concept leaves a single bank line: the amount goes in column 2 when
                ' optcredito is checked, and in column 3 otherwise.
                Case Else
                    g.Rows = 2
                    If optcredito.Checked = True Then
                        g.TextMatrix(1, 0) = ctabanco
                        g.TextMatrix(1, 1) = NOMBRECUENTA
                        g.TextMatrix(1, 2) = Val(txtvalor1.Text)

                    Else
                        g.TextMatrix(1, 0) = ctabanco
                        g.TextMatrix(1, 1) = NOMBRECUENTA
                        g.TextMatrix(1, 3) = Val(txtvalor1.Text)
                    End If

            End Select
        End If

        ' Totals are recomputed after the grid has been rewritten.
        CheckBox1.Checked = False
        totales()

    End Sub
    ''' <summary>
    ''' Captures the whole primary screen, shows it in picCaptura and saves it as a JPEG file under
    ''' the program's imagenes folder, replacing any earlier file of that name. Because of On Error
    ''' Resume Next, any failure is ignored and the method goes on to the next statement.
    ''' </summary>
    Public Sub GUARDARIMAGENERROR()
        On Error Resume Next
        Dim bm As Bitmap
        Dim gr2 As Graphics
        Dim gres As Graphics
        Dim resol As Rectangle
        Dim tam As Size
        gres = Me.CreateGraphics
        resol = Screen.PrimaryScreen.Bounds
        tam = resol.Size
        ' The bitmap takes the size of the primary screen, and the form's Graphics object is used
        ' only to set its resolution.
        bm = New Bitmap(tam.Width, tam.Height, gres)
        gres.Dispose()
        gr2 = Graphics.FromImage(bm)
        gr2.CopyFromScreen(0, 0, 0, 0, tam)
        gr2.Dispose()
        ' The previous image is disposed only after the new bitmap is in place, so the PictureBox
        ' never shows a disposed image.
        Dim anterior As Image = picCaptura.Image
        picCaptura.Image = bm
        If anterior IsNot Nothing Then anterior.Dispose()
        picCaptura.Image.Save("C:\" & NOMBREINFACO & "\imagenes\ERRORSISTEMA.jpg", ImageFormat.Jpeg)


    End Sub

    ''' <summary>
    ''' Turns the chosen month name into the range from the first to the last day of that month in
    ''' the current year, and writes it to dtdesde and dthasta.
    ''' </summary>
    Private Sub cmbmes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmes.SelectedIndexChanged
        Dim MES As Long
        Dim ANIO As Long
        Dim FECHASASENTAR As Date
        Dim FECHAE As Date

        Select Case cmbmes.Text
            Case "ENERO"
                MES = 1
            Case "FEBRERO"
                MES = 2
            Case "MARZO"
                MES = 3
            Case "ABRIL"
                MES = 4
            Case "MAYO"
                MES = 5
            Case "JUNIO"
                MES = 6
            Case "JULIO"
                MES = 7
            Case "AGOSTO"
                MES = 8
            Case "SEPTIEMBRE"
                MES = 9
            Case "OCTUBRE"
                MES = 10
            Case "NOVIEMBRE"
                MES = 11
            Case "DICIEMBRE"
                MES = 12
        End Select
        ' The date string is built day first, as 01/MM/year.
        FECHAE = DateValue("01/" & Format(MES, "00") & "/" & Year(Now))
        ' The last day is found as the first day of the next month minus one day. For DICIEMBRE,
        ' the year goes up by one and the month becomes 1, so the result is day 31 of month 12.
        ' For NOVIEMBRE, the first of month 12 minus one day gives day 30.
        If MES = 12 Then
            ANIO = Now.Year + 1
            MES = 1
        Else
            MES = MES + 1
            ANIO = Now.Year
        End If

        FECHASASENTAR = DateValue("01/" & Format(MES, "00") & "/" & ANIO)
        FECHASASENTAR = DateAdd(DateInterval.Day, -1, FECHASASENTAR)

        dtdesde.Value = FECHAE
        dthasta.Value = FECHASASENTAR

    End Sub
End Class
