' Handles the purchase note screen. It picks the numbering series from the document type, loads a
' supplier by RUC, and builds the product lines in grid g from the product tables, with the totals
' refreshed through Totales. Loading the form sets the type to FACTURA and calls NuevaND, which
' resets the screen. F12 and Button1 both send saving to Boton_click. Each database lookup opens
' its own ADODB connection and closes it before returning. Picks from PresentarLista come back
' through the shared CodigoSeleccionado and DescripcionSeleccionado values, and each handler
' clears them after reading them so a later lookup does not reuse an old pick.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F12 pressed anywhere on the form runs the same save routine as Button1.
    ''' </summary>
    Private Sub FrmCompraNC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            Boton_click()
        End If
    End Sub

    Private Sub FrmCompraNC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub
    Private Sub FrmCompraNC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any edition other than "COMPLETA" hides these four buttons.
        If tipoversion <> "COMPLETA" Then
            Button15.Visible = False
            Button16.Visible = False
            Button18.Visible = False
            Button22.Visible = False
        End If
        ' The type must be set before NuevaND runs. NuevaND chooses the numbering series from
        ' cmbtipodoc.Text, and with an unknown type it shows an error and exits without resetting
        ' the screen.
        cmbtipodoc.Text = "FACTURA"
        NuevaND()

        ' If no purchase return account is configured, saving (Button1) and starting a new note
        ' (Button4) stay disabled for this session.
        If Trim(GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CDEVCOMPRACUENTA", "")) = "" Then
            Button1.Enabled = False
            Button4.Enabled = False
            MsgBox("Configure la cuenta de devolucion en compra", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        Else

        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("Desea Salir de esta pantalla", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Boton_click()
    End Sub
    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        ' Enter fills the supplier fields from the typed RUC and then moves focus on, whether or
        ' not a supplier was found.
        If e.KeyCode = Keys.Enter Then
            Call PresentarProv()
            If Trim(txtruc.Text) <> "" Then

            End If
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", Mdlprincipal.NombreBD, Mdlprincipal.contraseñabd)
            ' An empty CodigoSeleccionado means the list was closed without a choice, so the
            ' fields keep their values.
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
    ''' Looks up the supplier by exact RUC, with single quotes doubled so they cannot break the SQL
    ''' literal. If no row matches, name, address and phone keep whatever they held.
    ''' </summary>
    Sub PresentarProv()
        Dim CONEXION As New ADODB.Connection
        Dim RegistroProv As New ADODB.Recordset

        CONEXION.CursorLocation = CursorLocationEnum.adUseClient
        CONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        RegistroProv.Open("select * from proveedores where ruc='" & Replace(txtruc.Text, "'", "''") & "'", CONEXION, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If RegistroProv.EOF = False Then
            txtruc.Text = RegistroProv.Fields("ruc").Value
            txtnombre.Text = RegistroProv.Fields("nombre").Value
            txtdir.Text = RegistroProv.Fields("direccion").Value
            txttelf.Text = RegistroProv.Fields("telefono").Value
        End If
        RegistroProv.Close()
        CONEXION.Close()
    End Sub
    Private Sub cmbtipopago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtipopago.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub cmbtipopago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtipopago.SelectedIndexChanged
        ' The totals depend on the payment type, so they are recalculated on every change.
        Call Totales()
    End Sub

    ''' <summary>
    ''' Resets the screen for a new note. The document type maps to a numbering series, for example
    ''' NVENTA maps to "NOTA DE DEBITO NV". An unrecognised type stops here before anything is
    ''' cleared.
    ''' </summary>
    Public Sub NuevaND()
        Dim CONEXION As ADODB.Connection
        Dim RegistroDocumento As ADODB.Recordset
        Dim tipodoc As String = "NOTA DE DEBITO"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tipodoc = "NOTA DE DEBITO"
            Case "NVENTA"
                tipodoc = "NOTA DE DEBITO NV"
            Case "NENTREGA"
                tipodoc = "NOTA DE DEBITO NE"
            Case "LCOMPRA"
                tipodoc = "NOTA DE DEBITO LC"
            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select
        Mdlprincipal.Limpiar_Textos(Me)
        dtfecha.Value = Date.Now
        dtfechacaduca.Value = Date.Now
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        txtnumfactura.Enabled = True
        btn_xml.Enabled = False
        ' One fixed header row plus one empty line. The columns by index are 0 warehouse, 1 code,
        ' 2 description, 3 quantity, 4 cost, 5 subtotal, 6 available stock, 7 IVA flag, 8 unit
        ' label, 9 conversion factor and 10 ledger account.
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
        g.TextMatrix(1, 9) = ""
        g.TextMatrix(1, 10) = ""
        ' Each new line starts in the user's current warehouse.
        g.TextMatrix(1, 0) = Mdlprincipal.CODIGOBODEGA
        CONEXION = New ADODB.Connection
        CONEXION.CursorLocation = CursorLocationEnum.adUseClient
        CONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        RegistroDocumento = New ADODB.Recordset
        ' Proposes the next number in this series as the highest stored number plus one. For
        ' example, a maximum of 57 gives 58. A series with no rows, or a NULL maximum, gives 1.
        ' The number is only shown here and is not reserved.
        RegistroDocumento.Open("select max(numero) as maximo from numeracion where documento='" & tipodoc & "'", CONEXION, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If RegistroDocumento.EOF = False AndAlso Not IsDBNull(RegistroDocumento.Fields("maximo").Value) Then
            txtnumero.Text = RegistroDocumento.Fields("maximo").Value + 1
        Else
            txtnumero.Text = 1
        End If
        RegistroDocumento.Close()
        CONEXION.Close()
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        TabControl.Visible = False
        cmbtipodoc.Enabled = True
        ' If the setting is absent, the IVA percentage defaults to "12".
        txtivaporc.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")
        cmbplazo.Text = 0
        cmbtipopago.Text = "CONTADO"
        lbleliminado.Visible = False
        txtporcrenta.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETRENTA", "")
        txtporciva.Text = GetSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETIVA", "")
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
        ' A NVENTA document carries no IVA, so retention and IVA percentages are forced to 0 and
        ' the two retention percentage fields are locked.
        If cmbtipodoc.Text = "NVENTA" Then
            txtporcrenta.Text = 0
            txtporciva.Text = 0
            txtivaporc.Text = 0
            txtporcrenta.Enabled = False
            txtporciva.Enabled = False
        End If
        ' NENTREGA goes further and also fixes the retention and support codes to "000" and "00",
        ' locking those fields as well.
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

        ' The line grid starts disabled, and this routine does not enable it.
        g.Enabled = False
        TextBox1.Text = "Registro, y eliminacion de notas de credito en compras " & _
                            "Para registrar una nota de credito seleccione la factura con F1"

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        NuevaND()
    End Sub


    ''' <summary>
    ''' Grid keys: F1 runs a lookup in column 1 or 10, F2 creates a product, F5 and F6 switch the
    ''' unit presentation, Delete clears or removes, and Enter moves to the next line.
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        Dim CONEXION As ADODB.Connection
        Dim RegistroProd As ADODB.Recordset
        If g.Col = 1 And e.keyCode = Keys.F1 Then
            ' The list shows only products of the global CODIGOBODEGA, while PresentarProd then
            ' searches by the warehouse in the row's column 0.
            Mdlprincipal.PresentarLista("select CODIGO,DESCRIPCION from productosCompra WHERE CBODEGA='" & CODIGOBODEGA & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", Mdlprincipal.NombreBD, Mdlprincipal.contraseñabd)
            If CodigoSeleccionado <> "" Then
                g.TextMatrix(g.Row, 1) = CodigoSeleccionado
                g.TextMatrix(g.Row, 2) = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarProd()
            End If
        End If
        If g.Col = 10 And e.keyCode = Keys.F1 Then
            ' Accounts come from the separate accounting database, and only those with TIPO 'M'
            ' are listed.
            Mdlprincipal.PresentarLista("select cuenta,nombrecuenta from cuentas WHERE TIPO='M' order by cuenta ", "CUENTA               |  NOMBRE                                                    ", Mdlprincipal.NombreBDCON, Mdlprincipal.CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then

                g.TextMatrix(g.Row, 10) = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
        If e.keyCode = Keys.F2 Then
            My.Forms.FrmProdNuevo.txtcodigo.Focus()
            My.Forms.FrmProdNuevo.ShowDialog()
        End If
        ' F5 applies presentation 1 of the row's product. When UNID1 is above zero, the label and
        ' factor are copied and cost becomes unit cost times factor. For example, COSTO 2.50 with
        ' UNID1 12 gives 30. A factor of zero or less leaves the row as it was.
        If e.keyCode = Keys.F5 Then
            CONEXION = New ADODB.Connection
            CONEXION.CursorLocation = CursorLocationEnum.adUseClient
            CONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
            RegistroProd = New ADODB.Recordset
            RegistroProd.Open("select ETI1,UNID1,COSTO from PRODUCTOS where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' AND CBODEGA='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "';", CONEXION, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If RegistroProd.EOF = False Then
                If RegistroProd.Fields("UNID1").Value > 0 Then
                    g.TextMatrix(g.Row, 8) = RegistroProd.Fields("ETI1").Value
                    g.TextMatrix(g.Row, 9) = RegistroProd.Fields("UNID1").Value
                    g.TextMatrix(g.Row, 4) = RegistroProd.Fields("COSTO").Value * RegistroProd.Fields("UNID1").Value
                End If
            End If
            RegistroProd.Close()
            CONEXION.Close()
            Call Totales()
            g.Focus()
        End If
        ' F6 does the same with presentation 2 (ETI2, UNID2).
        If e.keyCode = Keys.F6 Then
            CONEXION = New ADODB.Connection
            CONEXION.CursorLocation = CursorLocationEnum.adUseClient
            CONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
            RegistroProd = New ADODB.Recordset
            RegistroProd.Open("select ETI2,UNID2,COSTO from PRODUCTOS where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' AND CBODEGA='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "';", CONEXION, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If RegistroProd.EOF = False Then
                If RegistroProd.Fields("UNID2").Value > 0 Then
                    g.TextMatrix(g.Row, 8) = RegistroProd.Fields("ETI2").Value
                    g.TextMatrix(g.Row, 9) = RegistroProd.Fields("UNID2").Value
                    g.TextMatrix(g.Row, 4) = RegistroProd.Fields("COSTO").Value * RegistroProd.Fields("UNID2").Value
                End If
            End If
            RegistroProd.Close()
            CONEXION.Close()
            Call Totales()
            g.Focus()
        End If
        If e.keyCode = Keys.Delete Then
            ' Delete does nothing in the stock and IVA columns, because those are filled from the
            ' product record.
            If g.Col <> 6 And g.Col <> 7 Then
                If Trim(g.Text) = "" Then
                    ' On an empty cell, the row is removed only while more than one data row
                    ' remains, so the grid always keeps one editable line.
                    If g.Rows > g.FixedRows + 1 Then g.RemoveItem(g.Row)
                    Call Totales()
                    g.Focus()
                Else
                    ' On a filled cell, only that cell is cleared, and the totals are
                    ' recalculated.
                    g.Text = ""
                    Call Totales()
                    g.Focus()
                End If
            End If
        End If

        ' Enter moves on only once the line has a quantity in column 3.
        If e.keyCode = 13 And g.TextMatrix(g.Row, 3) <> "" Then

            ' On the last line a new row is appended with the current warehouse preset, and the
            ' cursor returns to the code column. On other lines the cursor simply moves down into
            ' the code column.
            If g.Row = g.Rows - 1 Then
                g.Col = 1
                g.Rows = g.Rows + 1
                g.Row = g.Rows - 1
                SendKeys.Send("{DOWN}")
                If g.TextMatrix(g.Row, 0) = "" Then
                    g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                End If
            Else
                g.Col = 1
                g.Row = g.Row + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the current grid row from productoscompra, matched by the row's code (column 1) and
    ''' warehouse (column 0). It then takes the ledger account from productos and moves the cursor
    ''' to the quantity column. If no product matches, the row and the cursor stay as they were.
    ''' </summary>
    Sub PresentarProd()
        Dim CONEXION As ADODB.Connection
        Dim RegistroProd As ADODB.Recordset
        Dim RegistroProd1 As ADODB.Recordset
        CONEXION = New ADODB.Connection
        CONEXION.CursorLocation = CursorLocationEnum.adUseClient
        CONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        RegistroProd = New ADODB.Recordset
        RegistroProd.Open("select * from productoscompra where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' and cbodega='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "'", CONEXION, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If RegistroProd.EOF = False Then
            g.TextMatrix(g.Row, 1) = RegistroProd.Fields("codigo").Value
            g.TextMatrix(g.Row, 2) = RegistroProd.Fields("descripcion").Value
            g.TextMatrix(g.Row, 4) = RegistroProd.Fields("costo").Value
            g.TextMatrix(g.Row, 6) = RegistroProd.Fields("stock").Value
            g.TextMatrix(g.Row, 7) = RegistroProd.Fields("conosiniva").Value
            g.TextMatrix(g.Row, 8) = RegistroProd.Fields("eti1").Value
            ' The conversion defaults to presentation 1, which is the same data F5 applies.
            g.TextMatrix(g.Row, 9) = RegistroProd.Fields("unid1").Value

            RegistroProd1 = New ADODB.Recordset
            RegistroProd1.Open("select * from productos where codigo='" & Replace(g.TextMatrix(g.Row, 1), "'", "''") & "' and cbodega='" & Replace(g.TextMatrix(g.Row, 0), "'", "''") & "'", CONEXION, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If RegistroProd1.EOF = False Then
                ' If productos has no matching row, column 10 keeps any account already entered.
                g.TextMatrix(g.Row, 10) = RegistroProd1.Fields("CODIGOCUENTA").Value
            End If

            ' RegistroProd1 is opened only inside this branch, so it is also closed here.
            RegistroProd1.Close()

            g.Col = 3
        End If
        RegistroProd.Close()
        CONEXION.Close()
    End Sub
End Class
