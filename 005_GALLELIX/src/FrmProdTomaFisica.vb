' Records a physical inventory count for the current warehouse (CODIGOBODEGA) and turns it into
' stock adjustments. The grid g holds one row per product, in columns 0 to 8: code, description,
' concept, adjustment quantity, action, system stock, counted quantity, cost and line value. Rows
' come from scanning or typing codes, from loading every active product, or from the
' temporaltomafisica table. Each row's action and quantity come from counted minus stock, and
' totales recomputes column 8 from them. Saving writes the count, the adjustment, kardex movements
' and the stock change inside transactions on three connections, each document numbered from its
' table's current maximum. Printing runs an external PrParametros.exe with the adjustment number.
Imports ADODB
Public Class FrmProdTomaFisica

    ''' <summary>
    ''' The button and F12 in the form's KeyDown both go through Boton_click, which validates and
    ''' saves.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Boton_click()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MsgBox("Dese Salir de esta pantalla", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Me.Close()
        End If
    End Sub

    Private Sub FrmProdTomaFisica_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F12 Then Boton_click()
    End Sub

    ''' <summary>
    ''' Places the form at the top left and dates the count today, then fills the reference with the
    ''' next kardex number, the adjustment number and the list of earlier adjustments.
    ''' </summary>
    Private Sub FrmProdTomaFisica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r As New ADODB.Recordset

        r.Open("select * FROM productos", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' The check counts productos rows of every warehouse, and an empty table stops the load
        ' before any numbering or the adjustment list is filled.
        If r.EOF = True Then
            MsgBox("Primero tiene que crear un producto antes de hacer la toma fisica de Inventario", MsgBoxStyle.Critical, "Error")
            r.Close()
            CONEXIONADO.Close()

            Exit Sub
        End If
        r.Close()
        CONEXIONADO.Close()
        ' Once closed, the same Connection object is reopened, this time on the kardex database.
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        ' numeroajuste opens its own connections and also sets txtreferencia to the next kardex
        ' number, so the lookup that follows repeats that value.
        numeroajuste()
        Dim NUMMAXIMO As Object = 0

        r = New ADODB.Recordset
        r.Open("select MAX(NUMERO) AS NUMMAXIMO FROM KARDEX", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If r.EOF = False Then
            ' MAX over an empty KARDEX returns one row holding Null, so Null gives 1 and a maximum
            ' of 120 gives 121.
            NUMMAXIMO = If(IsDBNull(r!NUMMAXIMO.Value), 1, r!NUMMAXIMO.Value + 1)

        End If
        r.Close()
        CONEXIONADO.Close()
        txtreferencia.Text = IIf(IsDBNull(NUMMAXIMO), 1, NUMMAXIMO)
        CargarAjustes()
        ToolTip.SetToolTip(g, "F1 Busqueda de Productos")
        ToolTip.SetToolTip(Button6, "Reimpresion de ajuste de inventario")
        ToolTip.SetToolTip(Button2, "F12 Registrar ajuste de inventario")

    End Sub

    ''' <summary>
    ''' Adds one unit of the product whose code is in txtcodigo. A row already holding that code has
    ''' its count raised by one; otherwise the product is looked up in the current warehouse and
    ''' appended with a count of 1. Either way the row's action and quantity are derived again and
    ''' totales refreshes column 8.
    ''' </summary>
    Sub AgregarProducto()
        Dim i As Object

        ' Recomputes the selected row first, as typing a count into column 6 does. Columns 3 and 4
        ' are refreshed only here, in Button4 and as column 6 is typed, and saving does not
        ' refresh them.
        If g.Rows > 1 Then
            ' Both branches compute the same thing. With stock 5, a count of 8 gives Añadir 3, a
            ' count of 2 gives Eliminar 3 and a count of 5 gives Eliminar 0; with stock -2 and a
            ' count of 1 the difference 3 gives Añadir 3.
            If Val(g.TextMatrix(g.Row, 5)) > 0 Then
                If Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5)) > 0 Then
                    g.TextMatrix(g.Row, 4) = "Añadir"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5))
                Else
                    g.TextMatrix(g.Row, 4) = "Eliminar"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 5)) - Val(g.TextMatrix(g.Row, 6))
                End If
            Else
                If Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5)) > 0 Then
                    g.TextMatrix(g.Row, 4) = "Añadir"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5))
                Else
                    g.TextMatrix(g.Row, 4) = "Eliminar"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 5)) - Val(g.TextMatrix(g.Row, 6))
                End If

            End If
        End If
        ' A grid whose only data row has an empty code is treated as empty and cut back to the
        ' header row, so the product lands in row 1.
        If g.Rows = 2 Then
            If g.TextMatrix(1, 0) = "" Then g.Rows = 1
        End If
        For i = 1 To g.Rows - 1
            If g.TextMatrix(i, 0) = txtcodigo.Text Then
                ' A repeated scan of the same code adds one to that row's count instead of
                ' creating a second row.
                g.TextMatrix(i, 6) = Val(g.TextMatrix(i, 6)) + 1
                If Val(g.TextMatrix(i, 6)) > Val(g.TextMatrix(i, 5)) Then
                End If
                If Val(g.TextMatrix(i, 5)) > 0 Then

                    If Val(g.TextMatrix(i, 6)) - Val(g.TextMatrix(i, 5)) > 0 Then
                        g.TextMatrix(i, 4) = "Añadir"
                        g.TextMatrix(i, 3) = Val(g.TextMatrix(i, 6)) - Val(g.TextMatrix(i, 5))
                    Else
                        g.TextMatrix(i, 4) = "Eliminar"
                        g.TextMatrix(i, 3) = Val(g.TextMatrix(i, 5)) - Val(g.TextMatrix(i, 6))
                    End If
                Else
                    If Val(g.TextMatrix(i, 6)) - Val(g.TextMatrix(i, 5)) > 0 Then
                        g.TextMatrix(i, 4) = "Añadir"
                        g.TextMatrix(i, 3) = Val(g.TextMatrix(i, 6)) - Val(g.TextMatrix(i, 5))
                    Else
                        g.TextMatrix(i, 4) = "Eliminar"
                        g.TextMatrix(i, 3) = Val(g.TextMatrix(i, 5)) - Val(g.TextMatrix(i, 6))
                    End If

                End If
                ' Row is set to i - 1 and followed by a {DOWN} keystroke to the grid, which steps
                ' to row i; focus then returns to txtcodigo for the next scan.
                g.Row = i - 1
                g.Focus()

                SendKeys.Send("{DOWN}")
                txtcodigo.Focus()
                totales()
                Exit Sub
            End If
        Next

        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r As New ADODB.Recordset

        ' The product must exist in the current warehouse; Comillas keeps quotes in the code
        ' inside the SQL literal.
        r.Open("SELECT * From productos Where cbodega='" + Comillas(CODIGOBODEGA) + "' and CODIGO='" + Comillas(txtcodigo.Text) + "'", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If r.EOF = False Then
            g.Rows = g.Rows + 1
            g.Focus()
            g.Row = g.Rows - 1

            SendKeys.Send("{DOWN}")
            txtcodigo.Focus()
            g.TextMatrix(g.Rows - 1, 0) = r!codigo.Value
            g.TextMatrix(g.Rows - 1, 1) = r!descripcion.Value
            ' The concept is filled only with check1 checked; an empty concept is later stored in
            ' kardex as ".".
            If check1.Checked = True Then
                g.TextMatrix(g.Rows - 1, 2) = "TOMA FISICA"
            End If
            ' A new row starts with a count of 1, the scan itself, so with stock 4 it shows
            ' Eliminar 3.
            g.TextMatrix(g.Rows - 1, 6) = 1
            g.TextMatrix(g.Rows - 1, 7) = r!costo.Value
            g.TextMatrix(g.Rows - 1, 5) = r!stock.Value

            If Val(g.TextMatrix(i, 6)) > Val(g.TextMatrix(i, 5)) Then
            End If
        Else
            ' An unknown code adds nothing and leaves the grid and txtcodigo as they were.
            MsgBox("No existe", MsgBoxStyle.Critical, "Error")
            r.Close()
            CONEXIONADO.Close()
            Exit Sub
        End If
        r.Close()
        CONEXIONADO.Close()
        If Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
            If Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
                g.TextMatrix(g.Rows - 1, 4) = "Añadir"
                g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5))
            Else
                g.TextMatrix(g.Rows - 1, 4) = "Eliminar"
                g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 5)) - Val(g.TextMatrix(g.Rows - 1, 6))
            End If
        Else
            If Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
                g.TextMatrix(g.Rows - 1, 4) = "Añadir"
                g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5))
            Else
                g.TextMatrix(g.Rows - 1, 4) = "Eliminar"
                g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 5)) - Val(g.TextMatrix(g.Rows - 1, 6))
            End If

        End If
        totales()
    End Sub

    ''' <summary>
    ''' Appends every adjustment number recorded for the current warehouse to cmbajustes, the list
    ''' Button6 reprints from, without clearing items already there.
    ''' </summary>
    Sub CargarAjustes()
        Dim CONEXIONADO As New ADODB.Connection

        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r As New ADODB.Recordset
        r.Open("select distinct numero FROM ajusteinventario where codigobodega='" + Comillas(CODIGOBODEGA) + "'", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While r.EOF = False
            cmbajustes.Items.Add(r!numero.Value)
            r.MoveNext()
        End While
        r.Close()
        CONEXIONADO.Close()
    End Sub

    ''' <summary>
    ''' Column 8 is column 3 times the cost in column 7, rounded to 2 decimals: 3 × 1.25 gives 3.75.
    ''' Column 3 holds the size of the difference, so the direction is shown only by column 4.
    ''' </summary>
    Sub totales()
        Dim i As Object
        For i = 1 To g.Rows - 1
            g.TextMatrix(i, 8) = Math.Round(Val(g.TextMatrix(i, 3)) * Val(g.TextMatrix(i, 7)), 2)
        Next
    End Sub

    ''' <summary>
    ''' With tod = 1 lists every stored count number; otherwise only those whose fecha equals the
    ''' date in dtfecha, written as a #MM/dd/yyyy# literal.
    ''' </summary>
    Sub CargarTomasfisicas(ByVal tod As Long)

        cmbtomasfisicas.Items.Clear()

        Dim num As Object = 0

        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r As New ADODB.Recordset
        If tod = 1 Then
            r.Open("select DISTINCT NUMERO from TOMAFISICA", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Else
            r.Open("select DISTINCT NUMERO from TOMAFISICA where fecha=#" & Format(dtfecha.Value, "MM/dd/yyyy") & "#", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If

        While r.EOF = False
            cmbtomasfisicas.Items.Add(r!NUMERO.Value)
            r.MoveNext()
        End While

        r.Close()
        CONEXIONADO.Close()

    End Sub

    ''' <summary>
    ''' Sets txtnumero to one more than the highest AJUSTEINVENTARIO number and txtreferencia to the
    ''' next KARDEX number, each read on its own short-lived connection.
    ''' </summary>
    Sub numeroajuste()
        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim num As Long = 0
        Dim r As New ADODB.Recordset
        ' An empty table is detected by the top 1 probe and numbered 1 directly; otherwise MAX + 1
        ' is used, with a Null maximum also giving 1.
        r.Open("select top 1 * from AJUSTEINVENTARIO", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        If r.EOF = True Then
            num = 1
            txtnumero.Text = 1

        End If
        r.Close()
        If num = 0 Then
            r = New ADODB.Recordset
            r.Open("select max(numero) as maximo from AJUSTEINVENTARIO", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If r.EOF = False Then
                txtnumero.Text = IIf(IsDBNull(r!MAXIMO.Value) = True, 1, r!MAXIMO.Value + 1)
            Else
                txtnumero.Text = 1

            End If
            r.Close()
        End If
        CONEXIONADO.Close()

        CONEXIONADO = New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim NUMMAXIMO As Object = 0

        r = New ADODB.Recordset
        r.Open("select MAX(NUMERO) AS NUMMAXIMO FROM KARDEX", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If r.EOF = False Then
            NUMMAXIMO = If(IsDBNull(r!NUMMAXIMO.Value), 1, r!NUMMAXIMO.Value + 1)

        End If
        r.Close()
        CONEXIONADO.Close()
        txtreferencia.Text = IIf(IsDBNull(NUMMAXIMO), 1, NUMMAXIMO)

    End Sub
    Sub Imprimirtomafisica(ByVal num As Long)

    End Sub

    Sub Imprimirtomafisica()

    End Sub
    ''' <summary>
    ''' Enter adds the typed code. F1 lists the warehouse's products through PresentarLista, copies
    ''' the chosen CodigoSeleccionado into txtcodigo and clears the shared selection globals so a
    ''' later lookup does not reuse them, then adds the product.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If (e.KeyCode = Keys.Enter) Then AgregarProducto()
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA='" + Comillas(CODIGOBODEGA) + "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)

            txtcodigo.Text = CodigoSeleccionado

            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
            AgregarProducto()
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        AgregarProducto()

    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    ''' <summary>
    ''' Backspace, Enter and Escape are ignored. In columns 0, 2, 3 and 6 typed characters are
    ''' appended to the cell, and the other columns cannot be edited. A count typed into column 6
    ''' refreshes columns 3 and 4 from it and the stock, so saving takes the new count.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent

        ' Keys.Back, Keys.Enter and Keys.Escape have the values 8, 13 and 27, the same as their
        ' ASCII codes, so they can be compared with keyAscii.
        If e.keyAscii = Keys.Back Or e.keyAscii = Keys.Enter Or e.keyAscii = Keys.Escape Then
            Exit Sub
        End If

        If g.Col = 0 Or g.Col = 2 Or g.Col = 3 Or g.Col = 6 Then
            ' Characters are only appended and Backspace is ignored, so a cell can only grow.
            ' Typing 1 then 2 into an empty count gives 12, and typing 7 into a Button4 row's 0
            ' gives 07, which Val reads as 7.
            g.Text = g.Text & Chr(e.keyAscii)
            PresentarProducto()
            ' Only column 6 triggers the recomputation. A hand edit of column 3 changes the saved
            ' quantity at once, but column 8 follows only at the next totales call.
            If g.Col = 6 Then
                If Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5)) > 0 Then
                    g.TextMatrix(g.Row, 4) = "Añadir"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 6)) - Val(g.TextMatrix(g.Row, 5))
                Else
                    g.TextMatrix(g.Row, 4) = "Eliminar"
                    g.TextMatrix(g.Row, 3) = Val(g.TextMatrix(g.Row, 5)) - Val(g.TextMatrix(g.Row, 6))
                End If
                totales()
            End If
        End If

    End Sub

    Sub PresentarProducto()

    End Sub

    ''' <summary>
    ''' Replaces the grid with every product of the warehouse whose estado_desactivado is 'no', each
    ''' with a count of 0. Until a count is typed, each row proposes removing its whole stock: stock
    ''' 10 gives Eliminar 10 and stock -3 gives Añadir 3. check1 is forced on so saving also writes
    ''' tomafisica rows, and the button is disabled, so the list loads once per form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        check1.Checked = True
        Button4.Enabled = False
        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)

        g.Rows = 1
        g.Visible = False

        Dim R As New ADODB.Recordset
        R.Open("select * from productos where estado_desactivado='no' and cbodega='" + Comillas(CODIGOBODEGA) + "'", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)


        While R.EOF = False
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = R!codigo.Value
            g.TextMatrix(g.Rows - 1, 1) = R!descripcion.Value
            g.TextMatrix(g.Rows - 1, 2) = "toma fisica"
            ' totales is not called here, so column 8 stays empty for these rows until a count is
            ' typed.
            g.TextMatrix(g.Rows - 1, 6) = 0
            g.TextMatrix(g.Rows - 1, 7) = R!costo.Value
            g.TextMatrix(g.Rows - 1, 5) = R!stock.Value
            If Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
                If Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
                    g.TextMatrix(g.Rows - 1, 4) = "Añadir"
                    g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5))
                Else
                    g.TextMatrix(g.Rows - 1, 4) = "Eliminar"
                    g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 5)) - Val(g.TextMatrix(g.Rows - 1, 6))
                End If
            Else

                If Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5)) > 0 Then
                    g.TextMatrix(g.Rows - 1, 4) = "Añadir"
                    g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 6)) - Val(g.TextMatrix(g.Rows - 1, 5))
                Else
                    g.TextMatrix(g.Rows - 1, 4) = "Eliminar"
                    g.TextMatrix(g.Rows - 1, 3) = Val(g.TextMatrix(g.Rows - 1, 5)) - Val(g.TextMatrix(g.Rows - 1, 6))
                End If
            End If
            R.MoveNext()
        End While
        g.Visible = True

        R.Close()
        CONEXIONADO.Close()

    End Sub

    ''' <summary>
    ''' Replaces the grid with every row of temporaltomafisica, with no filter on warehouse, and
    ''' leaves check1 as it is.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If MsgBox("Recuperar archivo toma fisica", MsgBoxStyle.YesNo, "Información") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)


        Dim R As New ADODB.Recordset
        R.Open("select * from temporaltomafisica", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        g.Visible = False
        g.Rows = 1
        While R.EOF = False
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = R!codigo.Value
            g.TextMatrix(g.Rows - 1, 1) = R!descripcion.Value
            g.TextMatrix(g.Rows - 1, 2) = R!concepto.Value
            g.TextMatrix(g.Rows - 1, 3) = R!cant.Value
            g.TextMatrix(g.Rows - 1, 4) = R!accion.Value
            g.TextMatrix(g.Rows - 1, 5) = R!disponible.Value
            ' The count is rebuilt from the stored stock and quantity: disponible 10 with cant 3
            ' gives 13 for AÑADIR and 7 for any other action. Appending "" turns a Null field into
            ' a string before UCase and Val.
            g.TextMatrix(g.Rows - 1, 6) = IIf(UCase(R!accion.Value & "") = "AÑADIR", Val(R!disponible.Value & "") + Val(R!cant.Value & ""), Val(R!disponible.Value & "") - Val(R!cant.Value & ""))
            g.TextMatrix(g.Rows - 1, 7) = R!costo.Value
            g.TextMatrix(g.Rows - 1, 8) = R!valoraj.Value

            R.MoveNext()
        End While

        R.Close()
        CONEXIONADO.Close()
        g.Visible = True

    End Sub

    ''' <summary>
    ''' Stores DIRECTORIOACTUAL in the registry under NOMBREINFACO for the external program, then
    ''' runs PrParametros.exe with /PRODAJINV, the chosen adjustment number padded to five digits
    ''' (42 becomes 00042) and the warehouse code.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


        If cmbajustes.Text = "" Then
            Exit Sub
        End If


        If MsgBox("Re Imprimir Ajuste de inventario ", MsgBoxStyle.YesNo, "Información") = MsgBoxResult.Yes Then

            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODAJINV " & Format(Val(cmbajustes.Text), "00000") & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)

        End If
    End Sub
    ''' <summary>
    ''' Saves the grid as one adjustment. It refuses an empty grid, an empty reference and any row
    ''' without an action. It then opens the products, kardex and TRANSACCIONES databases and begins
    ''' a transaction on each, so an error inside the loop rolls all three back.
    ''' </summary>
    Sub Boton_click()
        Dim i As Object
        If g.Rows = 1 Then
            MsgBox("Ingrese items para la toma fisica", MsgBoxStyle.Information, "Información")
            Exit Sub

        End If

        ' The reference is only checked here. numeroajuste below replaces it with the next kardex
        ' number, and a successful save clears it, so it must be filled again before the next
        ' save.
        If Trim(txtreferencia.Text) = "" Then
            txtreferencia.Focus()
            Exit Sub

        End If
        For i = 1 To g.Rows - 1
            If Trim(g.TextMatrix(i, 4)) = "" Then
                MsgBox("Ingrese la accion a realizar", MsgBoxStyle.Information, "Información")
                g.Row = i
                g.Focus()
                Exit Sub

            End If
        Next

        Dim num As Object = 0
        Dim CONEXIONADO As New ADODB.Connection
        CONEXIONADO.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADO.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim CONEXIONADOKA As New ADODB.Connection

        CONEXIONADOKA.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADOKA.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim CONEXIONADOCON As New ADODB.Connection
        CONEXIONADOCON.CursorLocation = CursorLocationEnum.adUseClient

        CONEXIONADOCON.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        Try

            CONEXIONADO.BeginTrans()
            CONEXIONADOKA.BeginTrans()
            CONEXIONADOCON.BeginTrans()

            ' numeroajuste reads on its own connections, outside these transactions, and refreshes
            ' txtnumero, the adjustment number shared by every row of this save.
            numeroajuste()

            Dim ag2 As Object
            Dim stok As Object
            Dim costo As Double
            Dim precio As Object

            Dim y As Double = 0
            Dim x As Double = 0
            Dim z As Double = 0
            Dim R As ADODB.Recordset
            Dim tod As Long
            Dim ok As Long = 0

            ' tod becomes the next tomafisica number, 1 for an empty table or a Null maximum;
            ' every row of this save shares it.
            R = New ADODB.Recordset
            R.Open("select top 1 * from tomafisica", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If R.EOF = True Then
                tod = 1
                ok = 1
            End If
            R.Close()

            If ok = 0 Then
                R = New ADODB.Recordset
                R.Open("select MAX(numero) AS NUMERO from tomafisica", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If R.EOF = False Then
                    tod = IIf(IsDBNull(R!NUMERO.Value), 1, R!NUMERO.Value + 1)
                Else
                    tod = 1

                End If
                R.Close()
            End If

            For i = 1 To g.Rows - 1

                ' Rows with an empty code are skipped entirely.
                If Trim(g.TextMatrix(i, 0)) <> "" Then
                    If check1.Checked = True Then
                        ' The count row stores the counted quantity (column 6), the stock seen
                        ' when the row was loaded (column 5) and the cost, and it is written only
                        ' with check1 checked.
                        CONEXIONADO.Execute("insert into tomafisica(numero,fecha,bodega,codigo,cantidad,enstock,costo) values (" & tod & ",'" & Format(dtfecha.Value, FORMATF) & "','" & Comillas(CODIGOBODEGA) & "','" & Comillas(g.TextMatrix(i, 0)) & "'," & Val(g.TextMatrix(i, 6)) & "," & Val(g.TextMatrix(i, 5)) & "," & Val(g.TextMatrix(i, 7)) & ")")
                    End If
                    ' The concept gets a trailing space and is cut to 100 characters; the quantity
                    ' and action are taken from columns 3 and 4 as shown.
                    CONEXIONADO.Execute("insert into ajusteinventario(numero,fecha,referencia,concepto,codigo,descripcion,cantidad,accion,codigobodega,usuario) values(" & Val(txtnumero.Text) & ",'" & Format(dtfecha.Value, FORMATF) & "','" & Comillas(txtreferencia.Text) & "','" & Comillas(Mid(g.TextMatrix(i, 2) + " ", 1, 100)) & "','" & Comillas(g.TextMatrix(i, 0)) & "','" & Comillas(g.TextMatrix(i, 1)) & " '," & Val(g.TextMatrix(i, 3)) & ",'" & Comillas(g.TextMatrix(i, 4)) & "','" & Comillas(CODIGOBODEGA) & "','" & Comillas(usuario) & "')")
                    Dim r2 As New ADODB.Recordset
                    ' Reads the product's current stock, cost and price on the transaction's own
                    ' connection, so a second row with the same code sees the stock already
                    ' changed by the first. A code that is not found throws, and the whole save
                    ' rolls back.
                    r2.Open("select * FROM PRODUCTOS WHERE cbodega='" + Comillas(CODIGOBODEGA) + "' and CODIGO='" + Comillas(g.TextMatrix(i, 0)) + "';", CONEXIONADO, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If r2.EOF = False Then
                        stok = r2!STOCK.Value
                        costo = r2!COSTO.Value
                        precio = r2!PRECIO.Value
                    Else
                        r2.Close()
                        Throw New Exception("No existe " & g.TextMatrix(i, 0))
                    End If
                    r2.Close()
                    r2 = New ADODB.Recordset
                    ' The next kardex number is read for each row inside the kardex transaction,
                    ' so it counts the rows just inserted: with a maximum of 120, the first row
                    ' gets 121 and the next gets 122.
                    r2.Open("select MAX(NUMERO) AS NUMMAXIMO FROM KARDEX", CONEXIONADOKA, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If r2.EOF = False Then
                        num = If(IsDBNull(r2!NUMMAXIMO.Value), 1, r2!NUMMAXIMO.Value + 1)
                    End If
                    r2.Close()

                    '****************NUEVO CALCULO KARDEX***********************************

                    If UCase(g.TextMatrix(i, 4)) = "AÑADIR" Then

                        ' Añadir writes an ingreso with saldoanterior set to the current stock and
                        ' saldo set to stock plus column 3; stock 10 and quantity 3 give saldo 13.
                        ' The reference passes through Val, so 12A is stored as 12. Concept is cut
                        ' to 50 characters and description to 60.
                        CONEXIONADOKA.Execute("insert into kardex(numero,fecha,referencia,concepto,codigo,bodega,descripcion,saldoanterior,costo,precio,hora,minuto,fechacreacion,ingreso,egreso,saldo,compraoventa) values(" & num & ",'" & Format(dtfecha.Value, FORMATF) & "','" & Val(txtreferencia.Text) & "','" & Comillas(Mid(IIf(Trim(g.TextMatrix(i, 2)) = "", ".", g.TextMatrix(i, 2)), 1, 50)) & "','" & Comillas(g.TextMatrix(i, 0)) & "','" & Comillas(CODIGOBODEGA) & "','" & Comillas(Mid(g.TextMatrix(i, 1) & " ", 1, 60)) & "'," & stok & "," & costo & "," & precio & "," & Now.Hour & "," & Now.Minute & ",'" & Format(DateValue(Now.Date), FORMATF) & "'," & Val(g.TextMatrix(i, 3)) & ",0," & stok + Val(g.TextMatrix(i, 3)) & ",'AJUSTEINGRESO')")
                        ' Column 3 was derived from the stock seen when the row was loaded, but it
                        ' is added to whatever STOCK holds now, so STOCK ends equal to the count
                        ' only if it has not moved in between.
                        CONEXIONADO.Execute("UPDATE PRODUCTOS SET STOCK=STOCK+" & Val(g.TextMatrix(i, 3)) & " WHERE CBODEGA='" & Comillas(CODIGOBODEGA) & "' AND CODIGO='" & Comillas(g.TextMatrix(i, 0)) & "';")
                    End If
                    ' Eliminar mirrors Añadir as an egreso: stock 10 and quantity 3 give saldo 7
                    ' and STOCK 7. Any other action records only the adjustment and leaves kardex
                    ' and stock untouched.
                    If UCase(g.TextMatrix(i, 4)) = "ELIMINAR" Then

                        CONEXIONADOKA.Execute("insert into kardex(numero,fecha,referencia,concepto,codigo,bodega,descripcion,saldoanterior,costo,precio,hora,minuto,fechacreacion,ingreso,egreso,saldo,compraoventa) values(" & num & ",'" & Format(dtfecha.Value, FORMATF) & "','" & Val(txtreferencia.Text) & "','" & Comillas(Mid(IIf(Trim(g.TextMatrix(i, 2)) = "", ".", g.TextMatrix(i, 2)), 1, 50)) & "','" & Comillas(g.TextMatrix(i, 0)) & "','" & Comillas(CODIGOBODEGA) & "','" & Comillas(Mid(g.TextMatrix(i, 1) & " ", 1, 60)) & "'," & stok & "," & costo & "," & precio & "," & Now.Hour & "," & Now.Minute & ",'" & Format(DateValue(Now.Date), FORMATF) & "',0," & Val(g.TextMatrix(i, 3)) & "," & stok - Val(g.TextMatrix(i, 3)) & ",'AJUSTEEGRESO')")
                        CONEXIONADO.Execute("UPDATE PRODUCTOS SET STOCK=STOCK-" & Val(g.TextMatrix(i, 3)) & " WHERE CBODEGA='" & Comillas(CODIGOBODEGA) & "' and CODIGO='" & Comillas(g.TextMatrix(i, 0)) & "';")

                    End If

                    If GetSetting(NOMBREINFACO, "DATOSBASICOS", "COSTEO DEL INVENTARIO", "PRECIOPROMEDIO") = "PRECIOPROMEDIO" Then
                        If Not y = 0 Then
                            ag2 = (x + z) / y
                        Else
                            ag2 = "COSTO"
                        End If
                    Else
                    End If

                End If
            Next
            ' After the rows, zero-valued TRANSACCIONES are deleted and each remaining one takes
            ' its account name from CUENTAS. TipoBase picks the Access multi-table UPDATE or the
            ' UPDATE ... FROM form used otherwise.
            CONEXIONADOCON.Execute("delete from TRANSACCIONES WHERE VALOR=0")
            If TipoBase = "ACCESS" Then
                CONEXIONADOCON.Execute("UPDATE TRANSACCIONES,CUENTAS SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")

            Else
                CONEXIONADOCON.Execute("UPDATE TRANSACCIONES SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA from TRANSACCIONES,CUENTAS WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")

            End If

            ' The three transactions are committed one after another, starting with the products
            ' database.
            CONEXIONADO.CommitTrans()
            CONEXIONADOKA.CommitTrans()
            CONEXIONADOCON.CommitTrans()

            CONEXIONADO.Close()
            CONEXIONADOKA.Close()
            CONEXIONADOCON.Close()


            ' The printout uses the adjustment number in txtnumero, the one written on every row;
            ' the grid itself is left as it is after saving.
            If MsgBox("Imprimir Ajuste de inventario ", MsgBoxStyle.YesNo, "Información") = MsgBoxResult.Yes Then

                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODAJINV " & Format(Val(txtnumero.Text), "00000") & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)

            End If
            MsgBox("Registrado Toma Fisica de inventario", MsgBoxStyle.Information, "INFORMACION")
            txtreferencia.Text = ""

        Catch
            Dim mensaje As String = Err.Description
            ' Rollback runs only while the main connection is still open, so an error raised after
            ' the commits and closes only shows its message.
            If CONEXIONADO.State = ObjectStateEnum.adStateOpen Then
                CONEXIONADO.RollbackTrans()
                CONEXIONADOKA.RollbackTrans()
                CONEXIONADOCON.RollbackTrans()
                CONEXIONADO.Close()
                CONEXIONADOKA.Close()
                CONEXIONADOCON.Close()
            End If
            MsgBox(mensaje, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Doubles every single quote so that text can sit inside a '...' SQL literal: PIE'S becomes
    ''' PIE''S.
    ''' </summary>
    Private Function Comillas(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function
End Class
