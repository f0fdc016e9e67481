' Fills the sales form's item grid g from a stored proforma or from the customer's pending
' delivery notes, lets the user apply an unapplied customer advance, and drives the
' remission-guide panel and Enter-to-Tab navigation. Each database routine opens its own ADODB
' connection from the module-level connection pieces, reads forward-only recordsets and writes the
' grid by fixed column index (0 warehouse, 1 code, 2 description, 3 quantity, 4 price, 6 stock, 7
' tax flag, 8 eti, 9 unid), then calls Totales to recompute the totals. txtruc holds the customer
' key that the proforma, advance and delivery-note queries share. cargarNEPendientes must run
' first to list notes in gne; clicking a gne row toggles a green mark in its column 0, and
' cargarNEPendientesSeñaladas rebuilds g from every marked note.
Imports ADODB
Imports System.IO
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Security
Imports System.Data.SqlClient

Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the proforma whose refegreso equals NUMERO. The header sets the customer, and after
    ''' the user confirms, the detail lines replace the grid contents with prices refreshed from the
    ''' current product table.
    ''' </summary>
    Sub CargarDatosProforma(ByVal NUMERO As String)
        Dim VCONEXION As New ADODB.Connection
        ' Single quotes are doubled so values can sit inside SQL string
        ' literals.
        VCONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the concatenation of three module values, the same pattern
        ' every routine in this class uses.
        VCONEXION.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
        Dim reg As New ADODB.Recordset
        Dim reg2 As ADODB.Recordset
        Dim fecha, cliente, iva As Object
        reg.Open("select * from proformacab where refegreso='" & Replace(NUMERO, "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If reg.EOF = False Then
            fecha = reg.Fields("fecha").Value
            cliente = reg.Fields("cliente").Value

            ' The customer is set and shown before the confirmation prompt, so declining later
            ' still leaves this customer on screen.
            txtruc.Text = cliente

            PresentarCli()

        Else
            reg.Close()
            VCONEXION.Close()
            MsgBox("imposible cargar datos de Proforma, No existe", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        reg.Close()

        ' Answering No closes the connection and leaves the grid untouched.
        If MsgBox("Desea cargar los datos de la proforma N." & NUMERO & " a la pantalla", vbYesNo, Nothing) = vbNo Then VCONEXION.Close() : Exit Sub


        ' Resets the grid to the header plus one data row and blanks columns 0 to 7. Columns 8 and
        ' 9 keep their old text until the loop overwrites them.
        g.Rows = 2
        g.TextMatrix(1, 0) = ""
        g.TextMatrix(1, 1) = ""
        g.TextMatrix(1, 2) = ""
        g.TextMatrix(1, 3) = ""
        g.TextMatrix(1, 4) = ""
        g.TextMatrix(1, 5) = ""
        g.TextMatrix(1, 6) = ""
        g.TextMatrix(1, 7) = ""

        reg = New ADODB.Recordset
        ' The join keeps only lines whose product exists in warehouse CODIGOBODEGA, so lines for
        ' products missing there are silently dropped.
        reg.Open("select proformadet.*,PRODUCTOS.DESCRIPCION,productos.stock from proformadet,PRODUCTOS where PRODUCTOS.CODIGO=PROFORMADET.CODIGO AND productos.cbodega='" & Replace(CODIGOBODEGA, "'", "''") & "' and refegreso='" & Replace(NUMERO, "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While reg.EOF = False
            ' Each pass fills the last row, and a blank row is appended at the end of the pass.
            ' For example, with two lines Rows goes 2→3→4 and the trim after the loop leaves
            ' header plus 2. With no lines it leaves only the header.
            g.TextMatrix(g.Rows - 1, 0) = reg.Fields("bodegas").Value
            g.TextMatrix(g.Rows - 1, 6) = reg.Fields("stock").Value
            g.TextMatrix(g.Rows - 1, 1) = reg.Fields("codigo").Value
            g.TextMatrix(g.Rows - 1, 2) = reg.Fields("descripcion").Value

            g.TextMatrix(g.Rows - 1, 3) = reg.Fields("cantidad").Value
            g.TextMatrix(g.Rows - 1, 4) = reg.Fields("precio").Value
            g.TextMatrix(g.Rows - 1, 7) = reg.Fields("conosiniva").Value
            g.TextMatrix(g.Rows - 1, 8) = reg.Fields("eti").Value
            g.TextMatrix(g.Rows - 1, 9) = reg.Fields("unid").Value

            reg2 = New ADODB.Recordset
            ' Re-reads the product using the warehouse stored on the line itself (column 0), which
            ' can differ from CODIGOBODEGA used in the join.
            reg2.Open("select * from PRODUCTOS where CODIGO='" & Replace(g.TextMatrix(g.Rows - 1, 1), "'", "''") & "' and cbodega='" & Replace(g.TextMatrix(g.Rows - 1, 0), "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If reg2.EOF = False Then
                ' The selected price list overrides the price saved in the proforma. If neither
                ' option is checked, the saved price stays.
                If optpvp.Checked = True Then g.TextMatrix(g.Rows - 1, 4) = reg2.Fields("PRECIO").Value
                If optpreciomay.Checked = True Then g.TextMatrix(g.Rows - 1, 4) = reg2.Fields("PRECIOM").Value
                reg2.Close()

                ' Lines flagged "*" store a tax-inclusive price, so it is divided by 1 + rate. For
                ' example, 11.20 at 12% gives 11.20 / 1.12 = 10.000. This only happens when the
                ' product lookup above found a row.
                If reg.Fields("conosiniva").Value = "*" Then
                    iva = Val(txtivaporc.Text) / 100 + 1
                    g.TextMatrix(g.Rows - 1, 4) = Format(Val(g.TextMatrix(g.Rows - 1, 4)) / iva, "0.000")
                End If

            End If

            g.Rows = g.Rows + 1
            reg.MoveNext()
        End While
        reg.Close()
        VCONEXION.Close()
        g.Rows = g.Rows - 1
        ' Recomputes the totals from the finished grid.
        Totales()

    End Sub

    ''' <summary>
    ''' Every edit of the cash amount recomputes the totals.
    ''' </summary>
    Private Sub txtcontado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontado.TextChanged
        Totales()
    End Sub

    Private Sub cmbplazo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbplazo.KeyPress
    End Sub


    Private Sub cmbplazo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbplazo.LostFocus
    End Sub

    Private Sub cmbplazo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbplazo.SelectedIndexChanged
        ' Val reads leading digits, so "30" or "30 dias" gives credit, while an empty or
        ' non-numeric term gives 0 and cash.
        If Val(cmbplazo.Text) <> 0 Then
            cmbtipopago.Text = "CREDITO"
        Else : cmbtipopago.Text = "CONTADO"
        End If
    End Sub

    ''' <summary>
    ''' Lists the customer's advances not yet tied to an invoice (empty numfactura), asks which
    ''' number to apply and, on confirmation, puts its number and value in the advance fields.
    ''' Callers read txtanticipo rather than the return value.
    ''' </summary>
    Function PresentarAnticipoClientePORNUMERO() As Double
        ' The advance fields are cleared first, so a cancelled or unmatched choice leaves no
        ' advance applied.
        TXTANTICIPONUMERO.Text = ""
        txtanticipo.Text = ""
        txtanticipo.BackColor = Color.White
        Dim VCONEXION As New ADODB.Connection
        VCONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        VCONEXION.Open(NombreCONEXION & NombreBD & contraseñabd)
        txtanticipo.BackColor = Color.White

        Dim lista As String = ""
        Dim reg3 As New ADODB.Recordset
        reg3.Open("select NUMERO,valor from clienteanticipos where numfactura='' and cliente='" & Replace(txtruc.Text, "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While reg3.EOF = False
            ' Builds the prompt text as one "number-> value," entry per line.
            lista = lista & reg3.Fields("numero").Value & "-> " & reg3.Fields("valor").Value & "," & vbNewLine
            reg3.MoveNext()
        End While
        reg3.Close()

        Dim anticipo As Long
        ' Val of a cancelled or non-numeric answer is 0, which then matches only an advance
        ' numbered 0.
        anticipo = Val(InputBox("Digite el numero de Anticipo que quiere aplicar " & vbNewLine & lista))
        reg3 = New ADODB.Recordset
        ' numero is compared as an unquoted number, and the same open-advance and customer filters
        ' are repeated, so an advance of another customer or an applied one cannot be picked.
        reg3.Open("select * from clienteanticipos where numfactura='' and cliente='" & Replace(txtruc.Text, "'", "''") & "' and numero=" & anticipo, VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If reg3.EOF = False Then
            ' A Yes fills the number and value and highlights the value in yellow as the visible
            ' sign that an advance is in use.
            If MsgBox("Este Cliente tiene un Anticipo, desea presentar el Anticipo para aplicar a esta Factura? ", vbYesNo Or vbCritical, "Informacion") = vbYes Then
                TXTANTICIPONUMERO.Text = anticipo
                txtanticipo.Text = reg3.Fields("valor").Value
                txtanticipo.BackColor = Color.Yellow
            End If
        End If

        VCONEXION.Close()
    End Function

    ''' <summary>
    ''' Returns the advance value chosen for this invoice, or 0. The per-number prompt is only shown
    ''' when the customer's open advances add up to something nonzero.
    ''' </summary>
    Function PresentarAnticipoCliente() As Double
        Dim VCONEXION As New ADODB.Connection
        VCONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        VCONEXION.Open(NombreCONEXION & NombreBD & contraseñabd)
        txtanticipo.BackColor = Color.White

        Dim reg3 As New ADODB.Recordset
        reg3.Open("select sum(valor) as tvalor from clienteanticipos where numfactura='' and cliente='" & Replace(txtruc.Text, "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If reg3.EOF = False Then
            ' SUM over no rows yields NULL, which is treated as 0 here, so customers without open
            ' advances are never prompted.
            If IIf(IsDBNull(reg3.Fields("tvalor").Value), 0, reg3.Fields("tvalor").Value) <> 0 Then

                PresentarAnticipoClientePORNUMERO()

                ' Reads back whatever the prompt left in txtanticipo, which is 0 when the user
                ' declined or picked no valid number.
                PresentarAnticipoCliente = Val(txtanticipo.Text)
            End If
        End If

        reg3.Close()
        VCONEXION.Close()
    End Function

    ''' <summary>
    ''' Exports every row of DataGridView1 to a fixed text file, one line per row with cells
    ''' separated by semicolons, then opens the file with the program associated with .txt files.
    ''' </summary>
    Public Sub GuardarGrillaTXT()
        Try
            Using writer As New System.IO.StreamWriter("c:\archivo.txt")
                'variable para Guardar la información de las Celdas  
                Dim texto As String = String.Empty
                With Me.DataGridView1
                    'bucle en el cual se barren todas las filas 
                    For r As Integer = 0 To (.RowCount - 1)
                        'se inicializan las variables que van a contener los datos 
                        texto = String.Empty
                        'bucle que recorre todas las columnas del DataGridView 
                        For c As Integer = 0 To (.Columns.Count - 1)
                            'concatenos el texto de la grilla  
                            texto &= Convert.ToString(.Item(c, r).Value) & ";"
                        Next
                        'Escribimos todas las filas 
                        With writer
                            ' Drops the trailing semicolon. With no columns the text is empty,
                            ' Remove(-1) throws, and the error ends up in the message box below.
                            texto = texto.Remove(texto.Length - 1).ToString()
                            .WriteLine(texto.ToString())
                        End With
                    Next
                End With
            End Using
            ' Process.Start on a document path opens it with its associated application rather
            ' than running it.
            System.Diagnostics.Process.Start("c:\archivo.txt")
        Catch ex As Exception
            ' Any failure, whether in writing the file or opening it, is only reported to the
            ' user.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percentage of the subtotal. For example, 5 on a subtotal of
    ''' 50 gives 5 * 100 / 50 = 10.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim desc As Double
        desc = Val(InputBox("Ingrese la Cantidad de Descuento", "Calculo del descuento"))
        txtdescuentoporc.Text = desc * 100 / Val(txtsubtotal.Text)
    End Sub

    ''' <summary>
    ''' Closes the guide panel and unchecks its visibility box, so the two stay in step.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        chkvisibleguia.Checked = False
        groupguiaremision.Visible = False
    End Sub

    Private Sub chkconguia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkconguia.CheckedChanged

    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so only a user click links the guide checkbox to the
    ''' visibility checkbox and panel. Setting Checked in code does not show or hide the panel.
    ''' </summary>
    Private Sub chkconguia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkconguia.Click
        If chkconguia.Checked = True Then
            chkvisibleguia.Checked = True
            groupguiaremision.Visible = True
            txtnumguia.Focus()
        Else
            chkvisibleguia.Checked = False
            groupguiaremision.Visible = False
        End If
    End Sub

    Private Sub chkvisibleguia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvisibleguia.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows or hides the guide panel without changing whether a guide is attached.
    ''' </summary>
    Private Sub chkvisibleguia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvisibleguia.Click
        If chkvisibleguia.Checked = True Then
            groupguiaremision.Visible = True
        Else
            groupguiaremision.Visible = False
        End If
    End Sub

    Private Sub txtnumguia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumguia.KeyDown
        ' Enter is turned into a Tab keystroke so the user can move through the guide fields with
        ' Enter. The same handler repeats for the fields below.
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtnumguia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumguia.TextChanged

    End Sub

    Private Sub dtfechaemiteguia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtfechaemiteguia.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub dtfechaemiteguia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfechaemiteguia.ValueChanged

    End Sub

    Private Sub dtfechainicio_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtfechainicio.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub dtfechainicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfechainicio.ValueChanged

    End Sub

    Private Sub dtfechafin_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtfechafin.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub dtfechafin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtfechafin.ValueChanged

    End Sub

    Private Sub txtmotivo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmotivo.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtmotivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmotivo.TextChanged

    End Sub

    Private Sub txtpuntopartida_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpuntopartida.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtpuntopartida_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpuntopartida.TextChanged

    End Sub

    Private Sub txtpuntollegada_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpuntollegada.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtpuntollegada_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpuntollegada.TextChanged

    End Sub

    Private Sub txttransnombre_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttransnombre.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txttransnombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransnombre.TextChanged

    End Sub

    Private Sub txttransruc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttransruc.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")

        ' F1 opens the carrier lookup. The choice is read from CodigoSeleccionado and
        ' DescripcionSeleccionado after PresentarLista returns, and they are reset so a later
        ' lookup does not reuse this selection.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from transportistas order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txttransruc.Text = CodigoSeleccionado
                txttransnombre.Text = DescripcionSeleccionado

                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""

                ' Loads the rest of the chosen carrier's data.
                PresentarTrans()

            End If
        End If
    End Sub

    Private Sub txttransruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransruc.TextChanged

    End Sub

    Private Sub txtplacas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtplacas.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtplacas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtplacas.TextChanged

    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub

    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        ' Keeps the upper bound equal to the lower bound whenever the lower bound is typed.
        txthasta.Text = txtdesde.Text
    End Sub

    Private Sub chkseleccNE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkseleccNE.CheckedChanged
        ' The delivery-note selection group is visible only while this box is checked.
        If chkseleccNE.Checked = True Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub chkparafacturar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkparafacturar.CheckedChanged
        ' Marking the sale for invoicing forces cash and locks the payment type and term.
        ' Unchecking unlocks them but does not restore the previous type.
        If chkparafacturar.Checked = True Then
            cmbtipopago.Text = "CONTADO"
            cmbtipopago.Enabled = False
            cmbplazo.Enabled = False
        Else
            cmbtipopago.Enabled = True
            cmbplazo.Enabled = True
        End If
    End Sub

    Private Sub gne_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gne.ClickEvent
        ' The color test reads the clicked cell, while the mark is always written to column 0 of
        ' that row. Green in column 0 is the selection flag that cargarNEPendientesSeñaladas
        ' reads.
        If gne.CellBackColor = Color.Green Then
            gne.Col = 0
            gne.CellBackColor = Color.White
            gne.CellForeColor = Color.Black
        Else
            gne.Col = 0
            gne.CellBackColor = Color.Green
            gne.CellForeColor = Color.White
        End If

        ' Rebuilds the item grid after every toggle, so g always reflects the current set of
        ' marked notes.
        cargarNEPendientesSeñaladas()
    End Sub

    Private Sub gne_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gne.Enter

    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the lines of every delivery note marked green in gne. Prices
    ''' are copied as stored, without the price-list or tax adjustment done for proformas.
    ''' </summary>
    Sub cargarNEPendientesSeñaladas()
        Dim VCONEXION As New ADODB.Connection

        VCONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        VCONEXION.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim reg, reg3 As ADODB.Recordset 'Objeto de tipo ADODB.Recordset
        g.Rows = 1
        ' Starts at 1 to skip the header row of gne.
        For i As Long = 1 To gne.Rows - 1
            gne.Col = 0
            gne.Row = i
            If gne.CellBackColor = Color.Green Then
                reg = New ADODB.Recordset
                reg.Open("select bodegas,codigo,descripcionp,cantidad,precio,conosiniva,eti,unid from notaentregadet where refegreso='" & Replace(gne.TextMatrix(i, 0), "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While reg.EOF = False
                    ' Here the row is added before it is filled, so unlike the proforma loader
                    ' there is no trailing blank row to remove.
                    g.Rows = g.Rows + 1
                    g.TextMatrix(g.Rows - 1, 0) = reg.Fields("bodegas").Value
                    g.TextMatrix(g.Rows - 1, 1) = reg.Fields("codigo").Value
                    g.TextMatrix(g.Rows - 1, 2) = reg.Fields("descripcionp").Value
                    g.TextMatrix(g.Rows - 1, 3) = reg.Fields("cantidad").Value
                    g.TextMatrix(g.Rows - 1, 4) = reg.Fields("precio").Value
                    If reg.Fields("conosiniva").Value = "*" Then
                    End If
                    reg3 = New ADODB.Recordset
                    ' Appending "" turns a NULL field into an empty string before Replace and
                    ' concatenation.
                    reg3.Open("select stock from productos where cbodega='" & Replace(reg.Fields("bodegas").Value & "", "'", "''") & "' and codigo='" & Replace(reg.Fields("codigo").Value & "", "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    If reg3.EOF = False Then
                        ' Stock is rounded to 2 decimals. If the product is not found in that
                        ' warehouse, column 6 stays blank.
                        g.TextMatrix(g.Rows - 1, 6) = Math.Round(reg3.Fields("stock").Value, 2)
                    End If
                    reg3.Close()
                    g.TextMatrix(g.Rows - 1, 7) = reg.Fields("conosiniva").Value
                    g.TextMatrix(g.Rows - 1, 8) = reg.Fields("eti").Value
                    g.TextMatrix(g.Rows - 1, 9) = reg.Fields("unid").Value
                    reg.MoveNext()
                End While
                reg.Close()
            End If
        Next
        VCONEXION.Close()
        Totales()
    End Sub

    ''' <summary>
    ''' Lists in gne the customer's delivery notes that are not deleted, are marked parafacturar=-1
    ''' and are not yet invoiced. This only happens when the document type is FACTURA; otherwise gne
    ''' is just emptied.
    ''' </summary>
    Sub cargarNEPendientes()
        gne.Rows = 1
        If cmbtipodoc.Text <> "FACTURA" Then Exit Sub
        Dim VCONEXION As New ADODB.Connection
        Dim reg As ADODB.Recordset 'Objeto de tipo ADODB.Recordset
        VCONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        VCONEXION.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' The selection checkbox is hidden first and shown again only when at least one pending
        ' note exists.
        chkseleccNE.Visible = False
        reg = New ADODB.Recordset

        reg.Open("select refegreso from notaentregacab where ESTADO<>'ELIMINADO' AND parafacturar=-1 and facturado=0 and cliente='" & Replace(txtruc.Text, "'", "''") & "'", VCONEXION, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If reg.EOF = False Then
            MsgBox("Existen notas de entrega pendientes de este cliente")
            chkseleccNE.Visible = True
        End If

        While reg.EOF = False
            ' Any pending note forces a cash sale with term 0. This is set on every pass but has
            ' the same effect each time.
            cmbtipopago.Text = "CONTADO"
            cmbplazo.Text = "0"
            gne.Rows = gne.Rows + 1
            gne.TextMatrix(gne.Rows - 1, 0) = reg.Fields("refegreso").Value
            reg.MoveNext()
        End While
        reg.Close()
        VCONEXION.Close()
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' Opens the default instance of the cancellation form without closing this one.
        FrmVentasAnula.Show()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub txttipoflujo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipoflujo.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 lists income flow types from the separate database NombreBDCON. Only the code is
            ' copied into the field.
            PresentarLista("select cuenta,descripcion from tipoflujo where tipoie='I' order by cuenta", "CODIGO       |  CONCEPTO                                                                                   ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txttipoflujo.Text = CodigoSeleccionado
            End If
        End If

    End Sub

    Private Sub txttipoflujo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipoflujo.TextChanged

    End Sub

    Private Sub groupguiaremision_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles groupguiaremision.Enter

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Fills the grid with 50 rows of warehouse "1", code "1001" and quantities 1 to 50. Each new
    ''' row becomes the current row, at column 1, before PresentarProd runs for it.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        g.Rows = 1
        Dim i As Long
        For i = 1 To 50
            g.Col = 1
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = "1"
            g.TextMatrix(g.Rows - 1, 1) = "1001"
            g.TextMatrix(g.Rows - 1, 3) = i
            g.Row = g.Rows - 1
            PresentarProd()
        Next
    End Sub
End Class
