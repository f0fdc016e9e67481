' Registers purchase debit notes against a supplier invoice. On load the form prepares a blank
' document through NuevaND, and the user then picks a supplier by RUC and builds item lines in the
' grid g. Supplier, numbering and product reads each open their own ADODB connection from
' NombreCONEXION, NombreBD and contraseñabd, run one read-only query, copy the row into controls
' and close. Pick lists go through PresentarLista and the shared CodigoSeleccionado and
' DescripcionSeleccionado values, which callers read and then reset to empty so a later lookup
' does not reuse them. Grid edits and the payment-type combo call Totales, and saving runs through
' Boton_click from Button1 or F12.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    Private Sub FrmCompraND_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same save path as Button1 whenever this handler receives the key.
        If e.KeyCode = Keys.F12 Then
            Call Boton_click()
        End If
    End Sub

    Private Sub FrmCompraND_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub FrmCompraND_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Buttons 15, 16, 18 and 22 are hidden for every edition value other than COMPLETA.
        If tipoversion <> "COMPLETA" Then
            Button15.Visible = False
            Button16.Visible = False
            Button18.Visible = False
            Button22.Visible = False
        End If
        ' The document type must be set before NuevaND runs, because NuevaND reads cmbtipodoc and
        ' stops with an error message for anything other than FACTURA.
        cmbtipodoc.Text = "FACTURA"
        Call NuevaND()
        ' Without a configured purchase-return account (key CDEVCOMPRACUENTA under the
        ' NOMBREINFACO application settings), saving and starting a new note are both disabled.
        ' The form stays open, and the message appears on every load until the setting exists.
        If Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CDEVCOMPRACUENTA", "")) = "" Then
            Button1.Enabled = False
            Button4.Enabled = False
            MsgBox("Configure la cuenta de devolucion en compra", MsgBoxStyle.Critical, "Error")
            Exit Sub
        Else

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call Boton_click()

    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        ' Enter looks up the typed RUC and then moves focus on with a simulated Tab, whether or
        ' not a supplier was found.
        If e.KeyCode = Keys.Enter Then
            Call PresentarProv()
            If Trim(txtruc.Text) <> "" Then

            End If
            Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.F1 Then
            ' F1 shows suppliers ordered by name. The chosen RUC and name are copied in, and the
            ' shared selection values are cleared before PresentarProv fills the address and
            ' phone.
            Call PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProv()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the supplier fields from the proveedores row whose ruc matches txtruc exactly. Single
    ''' quotes are doubled so the typed text stays inside the SQL literal. When no row matches, the
    ''' four text boxes keep whatever they held.
    ''' </summary>
    Sub PresentarProv()

        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        rs.Open("select * from proveedores where ruc='" & Replace(txtruc.Text, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)


        If rs.EOF = False Then
            txtruc.Text = rs("ruc").Value
            txtnombre.Text = rs("nombre").Value
            txtdir.Text = rs("direccion").Value
            txttelf.Text = rs("telefono").Value
        End If
        rs.Close()
        cn.Close()

    End Sub

    Private Sub cmbtipopago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtipopago.KeyDown
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbtipopago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipopago.SelectedIndexChanged
        Call Totales()
    End Sub

    ''' <summary>
    ''' Resets the form for a new debit note: it clears text boxes through Limpiar_Textos, proposes
    ''' the next number, restores default rates and codes, and empties the grids. The FACTURA check
    ''' runs before any database access, so any other document type leaves the form cleared but
    ''' without a number or the defaults set below.
    ''' </summary>
    Public Sub NuevaND()
        Call Limpiar_Textos(Me)
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim nu, tipodoc As String
        ' nu is the key under which this document's numbering rows are stored in the numeracion
        ' table.
        nu = "NOTA DE DEBITO1"
        tipodoc = cmbtipodoc.Text


        Select Case tipodoc
            Case "FACTURA"
                nu = "NOTA DE DEBITO1"


            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select
        dtfecha.Value = Date.Now
        dtfechacaduca.Value = Date.Now
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        txtnumfactura.Enabled = True
        ' Two rows means the header plus one empty entry line, whose warehouse column is prefilled
        ' with CODIGOBODEGA.
        g.Rows = 2
        g.FormatString = "BOD|CODIGO                             |DESCRIPCION                                                               |CANT.  |COSTO      | SUBTOT.|DISP. |IVA |ETI.UNID|CONVERS|CUENTA CONTABLE         "
        g.TextMatrix(1, 0) = ""
        g.TextMatrix(1, 1) = ""
        g.TextMatrix(1, 2) = ""
        g.TextMatrix(1, 3) = ""
        g.TextMatrix(1, 4) = ""
        g.TextMatrix(1, 5) = ""
        g.TextMatrix(1, 6) = ""
        g.TextMatrix(1, 7) = ""
        g.TextMatrix(1, 8) = ""
        g.TextMatrix(1, 0) = CODIGOBODEGA
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rs = New ADODB.Recordset
        Try
            ' The proposed number is the stored maximum plus one, so a maximum of 41 gives 42. An
            ' empty table or a NULL maximum gives 1. The number is only read here; nothing is
            ' written to numeracion.
            rs.Open("select max(numero) as maximo from numeracion where documento='" & nu & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False AndAlso Not IsDBNull(rs.Fields("maximo").Value) Then
                txtnumero.Text = rs.Fields("maximo").Value + 1
            Else
                txtnumero.Text = 1
            End If
        Finally
            ' The Finally block closes the recordset only if it is open, and it closes the
            ' connection even when the query fails.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            cn.Close()
        End Try
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        TabControl.Visible = False
        cmbtipodoc.Enabled = True
        ' VAT defaults to 12 when CIVA is not configured, while the two retention rates default to
        ' empty text.
        txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")
        cmbplazo.Text = 0
        cmbtipopago.Text = "CONTADO"
        lbleliminado.Visible = False
        txtporcrenta.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETRENTA", "")
        txtporciva.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CRETIVA", "")
        txtcodsust.Text = "06"
        txtnum1.Text = "001"
        txtnum2.Text = "001"
        g1.Rows = 1
        g2.Rows = 1
        g3.Rows = 1
        g4.Rows = 1
        txtcodret.Enabled = True
        txtcodsust.Enabled = True
        txtporcrenta.Enabled = True
        txtporciva.Enabled = True

        If cmbtipodoc.Text = "NVENTA" Then
            txtporcrenta.Text = 0
            txtporciva.Text = 0
            txtivaporc.Text = 0
            txtporcrenta.Enabled = False
            txtporciva.Enabled = False
        End If

        If cmbtipodoc.Text = "NENTREGA" Then
            txtcodret.Text = "000"
            txtcodsust.Text = "00"
            txtporcrenta.Text = 0
            txtporciva.Text = 0
            txtivaporc.Text = 0
            txtcodret.Enabled = False
            txtcodsust.Enabled = False
            txtporcrenta.Enabled = False
            txtporciva.Enabled = False
        End If
        ToolTip.SetToolTip(g, "F1 Busqueda de Productos")
        ToolTip.SetToolTip(txtcodsust, "F1 Busqueda de Codigos Sustento")
        ToolTip.SetToolTip(txtcodret, "F1 Busqueda de Codigos Retencion")
        ToolTip.SetToolTip(txtbanco, "F1 Busqueda de Bancos")
        ToolTip.SetToolTip(Button5, "Opcion para buscar un documento y poder eliminar")
        ToolTip.SetToolTip(g1, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g2, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g3, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g4, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(cmbtipodoc, "Tiene que escoger el tipo de documento antes de registrarlo")
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")
        ' The item grid starts disabled, and the help text in TextBox1 tells the user to pick the
        ' invoice with F1 first.
        g.Enabled = False
        TextBox1.Text = "Registro, y eliminacion de notas de debito en compras Para registrar una nota de debito seleccione la factura con F1"
        ' check1 is forced on and hidden, so the user cannot change it.
        check1.Checked = True
        check1.Visible = False
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        NuevaND()
    End Sub

    ''' <summary>
    ''' Handles grid shortcuts by raw key code: 112 is F1, 113 is F2, 116 is F5, 117 is F6, 46 is
    ''' Delete and 13 is Enter. F1 acts differently depending on whether the cursor is in the
    ''' product column or the account column.
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        ' F1 in the product column lists the products of the purchase (productosCompra) and fills
        ' the line, as the credit note does.
        If g.Col = 1 And e.keyCode = 112 Then
            Call PresentarLista("select CODIGO,DESCRIPCION from productosCompra order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                g.TextMatrix(g.Row, 1) = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProd()
            End If
        End If

        ' F1 in the account column lists only accounts of type M from the accounting database
        ' (NombreBDCON), and it stores only the account code in column 10.
        If g.Col = 10 And e.keyCode = 112 Then 'F1
            Call PresentarLista("select cuenta,nombrecuenta from cuentas WHERE TIPO='M' order by cuenta ", "CUENTA               |  NOMBRE                                                    ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                g.TextMatrix(g.Row, 10) = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

        ' F2 opens the new-product form modally; the grid is not refreshed afterwards.
        If e.keyCode = 113 Then
            FrmProdNuevo.txtcodigo.Focus()
            FrmProdNuevo.ShowDialog()
        End If

        ' F5 switches the line to the product's first unit. It writes the label into column 8, the
        ' conversion factor into column 9, and the line cost into column 4 as base cost times
        ' factor, so a cost of 0.50 with UNID1 12 gives 6. A zero or negative factor, or no
        ' product for that code and warehouse, leaves the line unchanged, but totals are still
        ' recalculated.
        If e.keyCode = 116 Then
            cn = New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            rs = New ADODB.Recordset
            rs.Open("select ETI1,UNID1,COSTO from PRODUCTOS where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' AND CBODEGA='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then

                If rs.Fields("UNID1").Value > 0 Then
                    g.TextMatrix(g.Row, 8) = rs.Fields("ETI1").Value
                    g.TextMatrix(g.Row, 9) = rs.Fields("UNID1").Value
                    g.TextMatrix(g.Row, 4) = rs.Fields("COSTO").Value * rs.Fields("UNID1").Value
                End If

            End If
            rs.Close()
            cn.Close()
            Call Totales()
            g.Focus()
        End If

        ' F6 does the same with the second unit, using ETI2 and UNID2 in place of the first-unit
        ' fields.
        If e.keyCode = 117 Then

            cn = New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            rs = New ADODB.Recordset
            rs.Open("select ETI2,UNID2,COSTO from PRODUCTOS where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' AND CBODEGA='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "';", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then

                If rs.Fields("UNID2").Value > 0 Then
                    g.TextMatrix(g.Row, 8) = rs.Fields("ETI2").Value
                    g.TextMatrix(g.Row, 9) = rs.Fields("UNID2").Value
                    g.TextMatrix(g.Row, 4) = rs.Fields("COSTO").Value * rs.Fields("UNID2").Value
                End If

            End If
            rs.Close()
            cn.Close()
            Call Totales()
            g.Focus()
        End If

        If e.keyCode = 46 Then
            ' Columns 6 and 7 (stock and VAT flag, filled by PresentarProd) ignore Delete. On
            ' other columns, the first Delete clears a filled cell, and Delete on an empty cell
            ' removes the whole row unless it is the only row below the header.
            If g.Col <> 6 And g.Col <> 7 Then
                If Trim(g.Text) = "" Then
                    If g.Rows > g.FixedRows + 1 Then g.RemoveItem(g.Row)
                    Call Totales()
                    g.Focus()
                Else
                    g.Text = ""
                    Call Totales()
                    g.Focus()
                End If
            End If

        End If

        ' Enter only moves on once a quantity is in column 3. On the last row it appends a row,
        ' carries the default warehouse into it and returns to the code column; otherwise it moves
        ' down to the code column of the next row.
        If e.keyCode = 13 And g.TextMatrix(g.Row, 3) <> "" Then
            If g.Row = g.Rows - 1 Then
                g.Col = 1
                g.Rows = g.Rows + 1
                g.Row = g.Rows - 1
                Windows.Forms.SendKeys.Send("{DOWN}")
                If g.TextMatrix(g.Row, 0) = "" Then g.TextMatrix(g.Row, 0) = CODIGOBODEGA
            Else
                g.Col = 1
                g.Row = g.Row + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Completes the current grid row from the productoscompra entry matching its code (column 1)
    ''' and warehouse (column 0), then takes the ledger account for column 10 from the productos row
    ''' with the same keys. Cost and units are taken from the first unit, which F5 and F6 can later
    ''' switch. On a match the cursor moves to the quantity column; when the code is not found, the
    ''' row and the column stay unchanged.
    ''' </summary>
    Public Sub PresentarProd()
        Dim cn As New ADODB.Connection
        Dim rs, rs2 As New ADODB.Recordset
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        rs.Open("select * from productoscompra where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' and cbodega='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            g.TextMatrix(g.Row, 1) = rs("codigo").Value
            g.TextMatrix(g.Row, 2) = rs("descripcion").Value
            g.TextMatrix(g.Row, 4) = rs("costo").Value
            g.TextMatrix(g.Row, 6) = rs("stock").Value
            g.TextMatrix(g.Row, 7) = rs("conosiniva").Value
            g.TextMatrix(g.Row, 8) = rs("eti1").Value
            g.TextMatrix(g.Row, 9) = rs("unid1").Value
            rs2 = New ADODB.Recordset
            ' The account lookup reuses the open connection. A product missing from productos
            ' leaves column 10 as it was.
            rs2.Open("select * from productos where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' and cbodega='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs2.EOF = False Then
                g.TextMatrix(g.Row, 10) = rs2("CODIGOCUENTA").Value
            End If
            rs2.Close()
            g.Col = 3
        End If
        rs.Close()
        cn.Close()

    End Sub
End Class
