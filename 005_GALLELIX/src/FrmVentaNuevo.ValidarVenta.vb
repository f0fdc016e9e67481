' Handles the sales form's actions around saving and reviewing sales. It prints a selected
' document and its delivery guide, recalculates totals when withholding percentages change, and
' fills the card and seller fields from lookup lists. It also checks stock, validates a sale
' before saving it, opens accounting-entry reports, lists sales in a date range and loads a chosen
' sale or proforma into the form. The item grid g is shared state: column 1 holds the product
' code, column 2 the description, column 3 the quantity and column 6 the stock. Lookups return
' their choice through the shared CodigoSeleccionado. Before each launch of PrParametros.exe, the
' DIRECTACTUAL setting is written first.
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offers to print the selected document of DataGridView3, then checks separately whether it
    ''' has a delivery guide and offers to print that too, so the guide prompt appears even when the
    ''' document print was declined.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim aux As Boolean
        ' Assumes the first selected cell of DataGridView3 holds the document reference. With no
        ' selection, nothing is printed.
        If Me.DataGridView3.SelectedCells.Count = 0 Then Exit Sub
        ' aux holds whether the user answered Yes, and is reused below for the result of the
        ' delivery-guide check.
        aux = MsgBox("IMPRIMIR " + Me.cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes
        If aux = True Then ImprimirFacturas(Me.DataGridView3.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text)

        'guia de remision
        aux = comprobar_si_tiene_guia(Me.DataGridView3.SelectedCells.Item(0).Value.ToString, Me.cmbtipodoc.Text)
        If aux = True Then
            If MsgBox("IMPRIMIR Guia Remision", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                ' The current directory setting is written immediately before each launch of the
                ' external program.
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                ' Shell starts PrParametros.exe under c:\ plus the NOMBREINFACO folder, with
                ' /IMPVGRE and the document reference as arguments, and returns without waiting
                ' for it to finish.
                Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /IMPVGRE " + Me.DataGridView3.SelectedCells.Item(0).Value.ToString, AppWinStyle.NormalFocus)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does the same as Button19_Click but takes the document reference from the first selected
    ''' cell of DataGridView4.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim aux As Boolean
        If Me.DataGridView4.SelectedCells.Count = 0 Then Exit Sub
        aux = MsgBox("IMPRIMIR " + Me.cmbtipodoc.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes
        If aux = True Then ImprimirFacturas(Me.DataGridView4.SelectedCells.Item(0).Value.ToString, cmbtipodoc.Text)

        'guia de remision
        aux = comprobar_si_tiene_guia(Me.DataGridView4.SelectedCells.Item(0).Value.ToString, Me.cmbtipodoc.Text)
        If aux = True Then
            If MsgBox("IMPRIMIR Guia Remision", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /IMPVGRE " + Me.DataGridView4.SelectedCells.Item(0).Value.ToString, AppWinStyle.NormalFocus)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Each edit of the income-tax withholding percentage recalculates the totals at once,
    ''' keystroke by keystroke.
    ''' </summary>
    Private Sub txtporcrenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtporcrenta.TextChanged
        Totales()
    End Sub

    ''' <summary>
    ''' Each edit of the VAT withholding percentage recalculates the totals in the same way.
    ''' </summary>
    Private Sub txtporciva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtporciva.TextChanged
        Totales()
    End Sub

    ''' <summary>
    ''' On F1, shows the card list and moves the whole amount onto the card. For example, cash 50
    ''' and credit 30 become a card value of 80, and both fields are cleared. Val treats empty
    ''' fields as 0. CodigoSeleccionado is copied as it stands, without the empty check used for the
    ''' seller field.
    ''' </summary>
    Private Sub txtnombretarjeta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombretarjeta.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select NOMBRE,NOMBRE as nombre1 from TARJETAS order by NOMBRE", "NOMBRE                |  NOMBRE                     ", NombreBD, contraseñabd)
            txtnombretarjeta.Text = CodigoSeleccionado
            Me.cmbtipopagotarjeta.Text = "CORRIENTE"
            ' The integer 1 is converted to the text "1", which sets a single-month payment
            ' together with the CORRIENTE payment type.
            txtmeses.Text = 1
            Me.txtvalortarjeta.Text = Val(txtcontado.Text) + Val(txtcredito.Text)
            Me.txtcontado.Text = ""
            Me.txtcredito.Text = ""

            Me.txtnlote.Focus()
        End If
    End Sub

    Private Sub txtnombretarjeta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombretarjeta.TextChanged

    End Sub

    ''' <summary>
    ''' Enter is turned into TAB so the date picker moves focus to the next control.
    ''' </summary>
    Private Sub dtfecha_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtfecha.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtfecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfecha.ValueChanged

    End Sub

    Private Sub lbleliminado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbleliminado.Click

    End Sub

    Private Sub txtvendedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvendedor.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

        ' F1 opens the seller list. Only a non-empty choice is copied, and the shared selection
        ' values are then cleared so a later lookup cannot reuse them.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,nombre from vendedores order by nombre", "CODIGO                    |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If Not CodigoSeleccionado = "" Then
                txtvendedor.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

    End Sub

    Private Sub txtvendedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvendedor.TextChanged

    End Sub

    Private Sub txtnombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombre.TextChanged

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter commits the floating editor's text into column 2 of the current row of g, hands focus
    ''' back to the grid and hides the editor.
    ''' </summary>
    Private Sub textodescripcion_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            g.set_TextMatrix(g.Row, 2, textodescripcion.Text)
            Me.g.Focus()
            textodescripcion.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Returns 1 as soon as the summed quantity of a product code, over every row that carries that
    ''' code, exceeds the stock in column 6 of the row being checked. Otherwise it returns 0. For
    ''' example, two rows of code A with quantities 3 and 4 and stock 6 give 7 &gt; 6, so a message
    ''' is shown and 1 is returned.
    ''' </summary>
    Function verificarstockproducto() As Long
        Dim control As Long
        Dim b, t As String
        Dim i, j As Long
        Dim sumacantidad As Long
        Dim valorstock As Long

        ' When the setting is missing it defaults to "1". A value of 0 exits here, which returns
        ' the default 0, so the check passes.
        If Val(GetSetting(NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", "1")) = 0 Then
            Exit Function
        End If
        control = 0
        ' Row 0 is the grid header, so item rows start at 1.
        For i = 1 To g.Rows - 1
            b = g.get_TextMatrix(i, 1)
            ' Val reads the leading number of the cell. Storing it in a Long rounds fractional
            ' quantities and stock to whole numbers before they are compared.
            sumacantidad = Val(g.get_TextMatrix(i, 3))
            valorstock = Val(g.get_TextMatrix(i, 6))
            ' Each row is compared against every other row by exact code text, so duplicate lines
            ' of one product are added together before the stock test.
            For j = 1 To g.Rows - 1
                If i <> j Then
                    t = g.get_TextMatrix(j, 1)
                    If b = t Then
                        sumacantidad = sumacantidad + Val(g.get_TextMatrix(j, 3))
                    End If
                End If
            Next
            If sumacantidad > valorstock Then
                MsgBox("Stock no disponible para codigo: " + b)
                control = 1
                Return control
            End If
        Next

        Return control
    End Function


#Region "GUARDAR LA VENTA"
    ''' <summary>
    ''' Runs the checks for saving a sale in a fixed order: test-environment warning, payment grid
    ''' cleanup, negative stock, authorization numbers, withholding confirmation and withholding
    ''' accounts. Only after all of them does it create a new sale or update an existing one. Any
    ''' failed check exits before anything is saved.
    ''' </summary>
    Sub Boton_click()
        Dim aux As Boolean
        Dim cabegr As ADODB.Recordset
        Dim cn As ADODB.Connection
        Dim i As Long
        ' This guard also blocks calls that do not come from a button click while Button1 is
        ' disabled.
        If Button1.Enabled = False Then
            Exit Sub
        End If
        ' With electronic invoicing on, an AMBIENTE setting of "1" (also the default) asks for
        ' confirmation before the sale is saved in the test environment.
        If FACELETRONICA = 1 Then
            If GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1") = "1" Then
                If MsgBox("Se esta facturando en ambiente de Pruebas, Desea Continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If
        ' aux is Boolean, so 0 and 1 become False and True. If no row has a green first cell in
        ' gne, gne is cut back to its header row.
        aux = 0
        For i = 1 To gne.Rows - 1
            gne.Col = 0
            gne.Row = i
            If gne.CellBackColor = Color.Green Then
                aux = 1
            End If
        Next
        If aux = 0 Then
            gne.Rows = 1
        End If

        ' This check runs only when CONTROLSTOCK is exactly 1, while verificarstockproducto is
        ' skipped only at 0. A value of 2 therefore skips this negative-stock check but still runs
        ' the quantity check.
        If Val(GetSetting(NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", 1)) = 1 Then
            For i = 1 To g.Rows - 1
                ' A negative stock value in column 6 stops the save. The message names the item by
                ' its description in column 2.
                If Val(g.get_TextMatrix(i, 6)) < 0 Then
                    MsgBox("Stock en negativo de " + g.get_TextMatrix(i, 2) + " imposible continuar")
                    Exit Sub
                End If

            Next
        End If
        'VERIFICAMOS AUTORIZACIONES
        If Val(ObtenerNumeroautorizacion("FAC")) = 0 Then
            MsgBox("Configure el numero de autorización para Documentos en Menú Herramientas->Configuración: Inicio " + vbCrLf + "Botón: Cambiar Numeración de Documentos")
            Exit Sub
        End If
        ' Both the FAC and the NV authorization numbers must read as non-zero. Val turns text that
        ' is not numeric into 0, which also blocks the save.
        If Val(ObtenerNumeroautorizacion("NV")) = 0 Then
            MsgBox("Configure el numero de autorización Nota de Venta para Documentos en Menú Herramientas->Configuración: Inicio " + vbCrLf + "Botón: Cambiar Numeración de Documentos")
            Exit Sub
        End If

        'VALIDAR CUENTAS RENTA E IVA
        If Val(Me.txtporcrenta.Text) + Val(Me.txtporciva.Text) <> 0 Then
            ' This confirmation is shown when the two percentages add up to anything but zero.
            If MsgBox("Esta venta se va aplicar retencion,desea continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' A client-side connection is opened only to look up the withholding accounts, and it is
        ' closed on every path below before the save starts.
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION + NombreBD + contraseñabd)

        If Val(Me.txtporcrenta.Text) <> 0 Then
            cabegr = New ADODB.Recordset
            ' Val turns the percentage text into a number before it is put into the query. For
            ' example, "2abc" looks up the rows where porcentaje is 2.
            cabegr.Open("select * from ventacuentaretrenta where porcentaje=" & Val(Me.txtporcrenta.Text) & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not cabegr.EOF Then
                ' The account found for the income-tax percentage is stored in the FRETCUENTA
                ' setting.
                SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA", cabegr.Fields("cuenta").Value)
            Else
                ' A percentage with no configured account stops the save and returns focus to its
                ' field.
                MsgBox("No se ha definido la cuenta para el porcentaje renta, lo sentimos pero es imposible continuar, primero configure los porcentajes con sus respectivas cuentas", MsgBoxStyle.Critical, "Informacion")
                cabegr.Close()
                cn.Close()
                Me.txtporcrenta.Focus()
                Exit Sub
            End If

            cabegr.Close()
        End If

        If Val(Me.txtporciva.Text) <> 0 Then
            cabegr = New ADODB.Recordset
            ' The VAT percentage is looked up the same way, and its account is stored in the
            ' FCECUENTA setting.
            cabegr.Open("select * from ventacuentaretiva where porcentaje=" & Val(Me.txtporciva.Text) & "", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not cabegr.EOF Then
                SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FCECUENTA", cabegr.Fields("cuenta").Value)
            Else
                MsgBox("No se ha definido la cuenta para el porcentaje IVA, lo sentimos pero es imposible continuar, primero configure los porcentajes con sus respectivas cuentas", MsgBoxStyle.Critical, "Informacion")
                cabegr.Close()
                cn.Close()
                Me.txtporciva.Focus()
                Exit Sub
            End If

            cabegr.Close()
        End If

        cn.Close()

        ' The caption of Button1 decides the mode. With "Guardar" a new sale is created: stock is
        ' checked, NumeroVenta runs, then GuardarVenta(0). Any other caption updates the loaded
        ' document through GuardarVenta(1).
        If Me.Button1.Text = "Guardar" Then
            If verificarstockproducto() = 1 Then
                Exit Sub
            End If
            ' NumeroVenta runs only after every check has passed, just before GuardarVenta(0).
            NumeroVenta()
            GuardarVenta(0)
        Else
            ' Updates are allowed only when TIPOUSUARIO is exactly "ADMINISTRADOR", and the user
            ' must also confirm.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                MsgBox("Accion a realizar no esta permitido por el usuario " + usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
                Exit Sub
            End If
            If MsgBox("Desea Actualizar al documento " + txtnumero.Text, MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarVenta(1)
            End If


        End If

    End Sub
#End Region

    ''' <summary>
    ''' Opens the accounting-entry report for the sale selected in DataGridView1. The entry prefix
    ''' depends on the document type and defaults to "CV-". For example, NVENTA with reference 123
    ''' calls VerAsientoCompraVenta("CVNV-", "123").
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim var As String
        Dim asiento As Long
        var = "CV-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                var = "CV-"
            Case "NVENTA"
                var = "CVNV-"
            Case "NENTREGA"
                var = "CVNE-"
        End Select
        ' For PROFORMA no entry is looked up, so asiento keeps its default of 0 and the report is
        ' launched with 0.
        If cmbtipodoc.Text <> "PROFORMA" Then
            asiento = VerAsientoCompraVenta(var, DataGridView1.SelectedCells.Item(0).Value.ToString)
        End If
        ' Accounting is refreshed for the year and month taken from the system clock, not from the
        ' document's date.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Does the same as Button16_Click, taking the document reference from DataGridView2.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim var As String
        Dim asiento As Long
        var = "CV-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                var = "CV-"
            Case "NVENTA"
                var = "CVNV-"
            Case "NENTREGA"
                var = "CVNE-"
        End Select
        If cmbtipodoc.Text <> "PROFORMA" Then
            asiento = VerAsientoCompraVenta(var, DataGridView2.SelectedCells.Item(0).Value.ToString)
        End If
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Does the same as Button16_Click, taking the document reference from DataGridView3.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim var As String
        Dim asiento As Long
        var = "CV-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                var = "CV-"
            Case "NVENTA"
                var = "CVNV-"
            Case "NENTREGA"
                var = "CVNE-"
        End Select
        If cmbtipodoc.Text <> "PROFORMA" Then
            asiento = VerAsientoCompraVenta(var, DataGridView3.SelectedCells.Item(0).Value.ToString)
        End If
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Does the same as Button16_Click, taking the document reference from DataGridView4.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim var As String
        Dim asiento As Long
        var = "CV-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                var = "CV-"
            Case "NVENTA"
                var = "CVNV-"
            Case "NENTREGA"
                var = "CVNE-"
        End Select
        If cmbtipodoc.Text <> "PROFORMA" Then
            asiento = VerAsientoCompraVenta(var, DataGridView4.SelectedCells.Item(0).Value.ToString)
        End If
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Loads into the form the document whose reference is in the first selected cell, which can
    ''' differ from the cell that was double-clicked.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = Me.DataGridView1.SelectedCells.Item(0).Value.ToString
        PresentarVenta(txtnumero.Text)

    End Sub

    ''' <summary>
    ''' Fills DataGridView1 with the header rows of the chosen document type between the two dates.
    ''' It leaves out the SALDO INICIAL rows, joins each row to its client by RUC and lists the
    ''' newest reference first. Any unlisted document type falls back to the invoice tables.
    ''' </summary>
    Sub PresentarVentas()
        Dim sqltotalparacuenta As String
        Dim desc As String
        Dim desc1 As String
        desc = "egresocab"
        desc1 = "egresodet"
        Select Case Me.cmbtipodoc.Text
            Case "FACTURA"
                desc = "egresocab"
                desc1 = "egresodet"
            Case "NVENTA"
                desc = "notaventacab"
                desc1 = "notaventadet"
            Case "NENTREGA"
                desc = "notaentregacab"
                desc1 = "notaentregadet"
            Case "PROFORMA"
                desc = "proformacab"
                desc1 = "proformadet"
        End Select
        ' When the box is unchecked, sqltotalparacuenta stays Nothing, which joins into the query
        ' as an empty string, so no status filter is added.
        If Me.chkmodificadas.Checked Then
            sqltotalparacuenta = " and (cab.estado='MODIFICADO' or CAB.estado='ELIMINADO') "
        End If

        With DataGridView1
            ' Virtual mode is switched off while the table is bound and switched back on once the
            ' columns are set up.
            Me.DataGridView1.VirtualMode = False
            Me.DataGridView1.ForeColor = Color.Black
            Dim cn As System.Data.OleDb.OleDbConnection
            cn = New System.Data.OleDb.OleDbConnection
            cn.ConnectionString = NombreCONEXION + NombreBD + contraseñabd

            Dim miDataSet As New System.Data.DataSet
            Dim miDataTable As New DataTable
            Dim sSQL As String
            ' The 14 selected columns must keep this order, because the widths and headers below
            ' are set by position 0 to 13. Dates are wrapped in sigfech and formatted with
            ' FORMATF.
            sSQL = "SELECT cab.refegreso, DESCRIPCION, FECHA, cab.ESTADO, cliente,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA From " + desc + " cab,clientes c Where cab.descripcion<>'SALDO INICIAL' and FECHA >=" & sigfech & Format(Me.dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(Me.dthasta.Value, FORMATF) & sigfech & "  AND cab.cliente=" _
            & "c.RUC " + sqltotalparacuenta + " ORDER BY cab.REFeGRESO DESC; "

            Dim miAdaptadorDeDatos As New System.Data.OleDb.OleDbDataAdapter(sSQL, cn)
            cn.Open()
            miAdaptadorDeDatos.Fill(miDataTable)
            .DataSource = miDataTable
            cn.Close()
            Me.DataGridView1.Columns(0).Width = 100
            Me.DataGridView1.Columns(1).Width = 100
            Me.DataGridView1.Columns(2).Width = 100
            Me.DataGridView1.Columns(3).Width = 100
            Me.DataGridView1.Columns(4).Width = 100
            Me.DataGridView1.Columns(5).Width = 300
            Me.DataGridView1.Columns(6).Width = 100
            Me.DataGridView1.Columns(7).Width = 100
            Me.DataGridView1.Columns(8).Width = 100
            Me.DataGridView1.Columns(9).Width = 100
            Me.DataGridView1.Columns(10).Width = 100
            Me.DataGridView1.Columns(11).Width = 100
            Me.DataGridView1.Columns(12).Width = 100
            Me.DataGridView1.Columns(13).Width = 100
            Me.DataGridView1.Columns(0).HeaderText = "REF"
            Me.DataGridView1.Columns(1).HeaderText = "DESCRIPCION"
            Me.DataGridView1.Columns(2).HeaderText = "FECHA"
            Me.DataGridView1.Columns(3).HeaderText = "ESTADO"
            Me.DataGridView1.Columns(4).HeaderText = "RUC CLIENTE"
            Me.DataGridView1.Columns(5).HeaderText = "NOMBRE"
            Me.DataGridView1.Columns(6).HeaderText = "SUBT. IVA 0%"
            Me.DataGridView1.Columns(7).HeaderText = "SUBT. IVA %"
            Me.DataGridView1.Columns(8).HeaderText = "TRANSPORTE"
            Me.DataGridView1.Columns(9).HeaderText = "IVA %"
            Me.DataGridView1.Columns(10).HeaderText = "IVA"
            Me.DataGridView1.Columns(11).HeaderText = "TOTAL"
            Me.DataGridView1.Columns(12).HeaderText = "RET IMPTO"
            Me.DataGridView1.Columns(13).HeaderText = "RET IVA"

            Me.DataGridView1.VirtualMode = True
            Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
        ' The description column header is highlighted after the grid has been bound.
        DataGridView1.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the selected document from DataGridView2, in the same way as the DataGridView1
    ''' double-click.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        txtnumero.Text = Me.DataGridView2.SelectedCells.Item(0).Value.ToString
        PresentarVenta(txtnumero.Text)

    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the selected document from DataGridView3 in the same way.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        txtnumero.Text = Me.DataGridView3.SelectedCells.Item(0).Value.ToString
        PresentarVenta(txtnumero.Text)
    End Sub

    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the selected document from DataGridView4 in the same way.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        txtnumero.Text = Me.DataGridView4.SelectedCells.Item(0).Value.ToString
        PresentarVenta(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string on Cancel or on empty input, and in both cases no proforma
    ''' is loaded.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim numeroproforma As String
        numeroproforma = InputBox("Ingrese el numero de proforma", "Cargar datos de Proforma")
        If numeroproforma <> "" Then
            CargarDatosProforma(numeroproforma)
        End If
    End Sub

End Class
