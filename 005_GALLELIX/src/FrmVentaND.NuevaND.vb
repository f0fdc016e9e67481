Imports ADODB
Partial Public Class FrmVentaND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When tipoversion is anything other than "COMPLETA", four buttons are hidden. The document
    ''' type is then forced to FACTURA before NuevaND runs, because NuevaND rejects every other type
    ''' and would exit before preparing the screen.
    ''' </summary>
    Private Sub FrmVentaND_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If tipoversion <> "COMPLETA" Then
            Button15.Visible = False
            Button16.Visible = False
            Button18.Visible = False
            Button20.Visible = False
        End If
        cmbtipodoc.Text = "FACTURA"
        Call NuevaND()
    End Sub

    Private Sub FrmVentaND_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 and Button1 both call Boton_click, so saving behaves the same from the keyboard or
        ' the mouse. NuevaND's tooltip on Button1 advertises this key.
        If e.KeyCode = Keys.F12 Then
            Call Boton_click()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Boton_click()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call NuevaND()
    End Sub

    ''' <summary>
    ''' Anula la nota de debito presentada: solo ADMINISTRADOR con clave. Marca ELIMINADO, borra
    ''' su movimiento de cliente y su asiento NDCLI-, y devuelve el valor a la factura afectada.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Three gates come before any database work. The user's role must be ADMINISTRADOR, the
        ' password dialog must leave CLAVECOMPROBACION other than "NO", and the user must answer
        ' Yes to the confirmation.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then Exit Sub
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & txtnumero.Text, MsgBoxStyle.YesNo, "Proceso") <> MsgBoxResult.Yes Then Exit Sub

        ' Two connections are opened. cn points at NombreBD, which holds the note, customer and
        ' invoice tables. cnt points at NombreBDCON, which holds transacciones. Each connection
        ' carries its own transaction below.
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim cnt As New ADODB.Connection
        cnt.CursorLocation = CursorLocationEnum.adUseClient
        cnt.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select * from notacreditondcab where refegreso=?", txtnumero.Text).Execute()
        ' If no header matches the number, both connections are closed and the method leaves
        ' without a message.
        If rs.EOF Then
            rs.Close() : cn.Close() : cnt.Close()
            Exit Sub
        End If
        ' A note already marked ELIMINADO cannot be voided again, because its value was already
        ' returned to the invoice.
        If rs.Fields("estado").Value = "ELIMINADO" Then
            MsgBox("Este documento ya fue eliminado, imposible continuar", MsgBoxStyle.Critical)
            rs.Close() : cn.Close() : cnt.Close()
            Exit Sub
        End If
        ' The amount to return is the sum of the three payment columns. Val of value & "" turns a
        ' null into 0. Example: contado 50, credito 30 and a null cheque give valor 80.
        Dim valor As Double = Val(rs.Fields("contado").Value & "") + Val(rs.Fields("credito").Value & "") + Val(rs.Fields("cheque").Value & "")
        Dim cliente As String = rs.Fields("cliente").Value & ""
        Dim factura As String = rs.Fields("nfactura").Value & ""
        ' valor, cliente and factura are copied out before rs is closed, because rs is reused for
        ' the clientecuenta lookup inside the transaction.
        rs.Close()
        ' This flag tells the Catch block whether the two transactions are still open and must be
        ' rolled back.
        Dim transaccionabierta As Boolean = False
        Try
            cn.BeginTrans()
            cnt.BeginTrans()
            transaccionabierta = True
            ' Three steps run in order: the header is marked ELIMINADO but kept, the note's
            ' customer movement is deleted, and the accounting entry whose reference is "NDCLI-"
            ' plus the number is deleted through cnt.
            ComandoConParametros(cn, "update notacreditondcab set estado='ELIMINADO' where refegreso=?", txtnumero.Text).Execute()
            ComandoConParametros(cn, "delete from clientecuentancnd where factura=?", txtnumero.Text).Execute()
            ComandoConParametros(cnt, "delete from transacciones where referencia=?", "NDCLI-" & txtnumero.Text).Execute()
            ' This check picks one of two updates. If the invoice row has both debe and paga
            ' nonzero, valor is subtracted from both. Example: debe 500, paga 200 and valor 80
            ' give debe 420 and paga 120. Otherwise valor is subtracted only from debe on rows
            ' where paga is 0, so debe 500 becomes 420.
            rs = ComandoConParametros(cn, "select * from clientecuenta where cliente=? and factura=? and descripcion='FACTURA' and debe<>0 and paga<>0", cliente, factura).Execute()
            If rs.EOF = False Then
                ComandoConParametros(cn, "update clientecuenta set debe=debe-?,paga=paga-? where cliente=? and factura=? and descripcion='FACTURA' and debe<>0 and paga<>0", valor, valor, cliente, factura).Execute()
            Else
                ComandoConParametros(cn, "update clientecuenta set debe=debe-? where cliente=? and factura=? and descripcion='FACTURA' and paga=0", valor, cliente, factura).Execute()
            End If
            rs.Close()
            ' saldo is recomputed as debe minus paga on every FACTURA row of that customer and
            ' invoice. It therefore matches whichever branch ran: 420-120=300 in the first example
            ' above, 420-0=420 in the second.
            ComandoConParametros(cn, "update clientecuenta set saldo=debe-paga where cliente=? and factura=? and descripcion='FACTURA'", cliente, factura).Execute()
            cn.CommitTrans()
            cnt.CommitTrans()
            ' The flag is cleared only after both commits. After this point, a failure in the cash
            ' record, audit or refresh does not attempt a rollback.
            transaccionabierta = False
            cn.Close()
            cnt.Close()
            ' The cash and audit records are written after the commits, outside both transactions.
            ' NuevaND then resets the form for a new note.
            RegistrarCaja(DIRECTORIOACTUAL, DateValue(Date.Now.Date), Str(Date.Now.Hour), txtnumero.Text, "NDEBITO", 0, 0, "ELIMINADO", 0, 0)
            MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
            RegistrarAuditoria(txtnumero.Text, "ANULACION DE N.DEBITO VENTA: " & cmbtipodoc.Text, "VENTAS", usuario)
            Call NuevaND()
        Catch ex As Exception
            ' After the commits the void is done and both connections are closed.
            If transaccionabierta Then
                cn.RollbackTrans()
                cnt.RollbackTrans()
                cn.Close()
                cnt.Close()
            End If
            MsgBox("Se produjo un error" & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub cmbtipopago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtipopago.KeyDown
        ' Enter is turned into Tab, so the user moves to the next field instead of leaving the
        ' list.
        If e.KeyCode = Keys.Enter Then
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbtipopago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipopago.SelectedIndexChanged
        ' Any change of payment type recalculates the totals.
        Call Totales()
    End Sub

    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 lists note numbers with their customers. The choice comes back through
            ' CodigoSeleccionado. Both shared selection globals are cleared so a later picker does
            ' not see a stale value.
            PresentarLista("select refegreso,cliente from notacreditondcab order by refegreso", "NUMERO                |CLIENTE               ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtnumero.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
        ' Enter loads the typed note, but only when the number is not blank.
        If e.KeyCode = Keys.Enter Then
            If Trim(txtnumero.Text) <> "" Then PresentarND(txtnumero.Text)
        End If
    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        ' Enter loads the customer's data and then moves to the next field.
        If e.KeyCode = Keys.Enter Then
            Call PresentarCli()
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
        ' F1 opens the customer grid, which returns its choice through the same shared globals.
        ' Those globals are cleared before the full customer data is loaded.
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Call PresentarCli()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deja la pantalla lista para una nota de debito nueva (solo a FACTURA).
    ''' </summary>
    Public Sub NuevaND()
        ' The text fields are cleared first. If the type is not FACTURA, the user sees the message
        ' and the form is left cleared but otherwise not set up.
        Call Limpiar_Textos(Me)
        Select Case cmbtipodoc.Text
            Case "FACTURA"
            Case Else
                MsgBox("No ha elegido el documento correcto", MsgBoxStyle.Critical, "Informacion")
                Exit Sub
        End Select
        dtfecha.Value = Date.Now
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        txtnumfactura.Enabled = True
        ' The main grid is reset to a header row plus one blank row. The first column of that row
        ' is prefilled with the current CODIGOBODEGA.
        g.Rows = 2
        g.FormatString = "BOD|CODIGO                             |DESCRIPCION                                                               |CANT.  |PRECIO     | SUBTOT.|DISP. |IVA |ETI.UNID|CONVERS"
        For i As Long = 0 To g.Cols - 1
            g.TextMatrix(1, i) = ""
        Next
        g.TextMatrix(1, 0) = CODIGOBODEGA
        Call NumeroND()
        ' A new note can be saved but has nothing to void, so Button1 is enabled and Button3 is
        ' disabled.
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        TabControl.Visible = False
        cmbtipodoc.Enabled = True
        ' The IVA percentage is read from the FIVA application setting under DATOSBASICOS. If that
        ' setting has never been saved, "12" is used.
        txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", "12")
        txtdescuentoporc.Text = 0
        txttransporte.Text = 0
        cmbplazo.Text = 0
        cmbtipopago.Text = "CONTADO"
        lbleliminado.Visible = False
        txtporcrenta.Text = 0
        txtporciva.Text = 0
        ' The four history grids g1 to g4 are emptied down to their header row.
        g1.Rows = 1
        g2.Rows = 1
        g3.Rows = 1
        g4.Rows = 1
        ToolTip.SetToolTip(txtnumfactura, "F1 Busqueda de la factura a afectar")
        ToolTip.SetToolTip(txtbanco, "F1 Busqueda de Bancos")
        ToolTip.SetToolTip(Button5, "Opcion para buscar un documento y poder eliminar")
        ToolTip.SetToolTip(g1, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g2, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g3, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(g4, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")
        ' The product grid starts disabled. Per the help text, a note begins with choosing the
        ' affected invoice through F1.
        g.Enabled = False
        TextBox1.Text = "Registro y eliminacion de notas de debito en ventas. Para registrar una nota de debito seleccione la factura con F1"
        ' Totales runs last, so the totals reflect the zeroed percentages and cleared grids.
        Call Totales()
    End Sub

    ''' <summary>
    ''' Presenta la nota de debito numero (cabecera y detalle).
    ''' </summary>
    Public Sub PresentarND(ByVal numero As String)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' The header is joined to clientes on cliente=ruc. A note whose customer has no clientes
        ' row is therefore not found, and the screen is left unchanged.
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select cab.*,cli.nombre,cli.telefono,cli.direccion from notacreditondcab cab,clientes cli where cab.cliente=cli.ruc and cab.refegreso=?", numero).Execute()
        If rs.EOF = False Then
            ' A stored note is shown read-only: saving, the type choice and the invoice field are
            ' all disabled.
            Button1.Enabled = False
            cmbtipodoc.Enabled = False
            txtnumfactura.Enabled = False
            ' Void is offered only for notes not yet ELIMINADO. Further down, it is also withdrawn
            ' for anyone who is not ADMINISTRADOR.
            If rs.Fields("estado").Value = "ELIMINADO" Then
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = rs.Fields("estado").Value
            Else
                Button3.Enabled = True
                lbleliminado.Visible = False
            End If
            txtnumero.Text = rs.Fields("refegreso").Value & ""
            dtfecha.Value = rs.Fields("fecha").Value
            txtnumfactura.Text = rs.Fields("nfactura").Value & ""
            txtconcepto.Text = Trim(rs.Fields("descripcion").Value & "")
            txtruc.Text = rs.Fields("cliente").Value & ""
            txtnombre.Text = rs.Fields("nombre").Value & ""
            txtdir.Text = rs.Fields("direccion").Value & ""
            txttelf.Text = rs.Fields("telefono").Value & ""
            cmbtipopago.Text = rs.Fields("pago").Value & ""
            cmbplazo.Text = rs.Fields("plazo").Value & ""
            txtdescuentoporc.Text = Val(rs.Fields("descuento").Value & "")
            txtivaporc.Text = Val(rs.Fields("iva").Value & "")
            txttransporte.Text = Val(rs.Fields("transporte").Value & "")
            txtporcrenta.Text = Val(rs.Fields("retencionimpuesto").Value & "")
            txtporciva.Text = Val(rs.Fields("retencioniva").Value & "")
            ' The grid is reset to its header, and then one row is added for each detail record of
            ' the note.
            g.Rows = 1
            Dim rs2 As ADODB.Recordset = ComandoConParametros(cn, "select * from notacreditonddet where refegreso=?", numero).Execute()
            While rs2.EOF = False
                g.Rows = g.Rows + 1
                g.TextMatrix(g.Rows - 1, 0) = rs2.Fields("bodegas").Value & ""
                g.TextMatrix(g.Rows - 1, 1) = rs2.Fields("codigo").Value & ""
                g.TextMatrix(g.Rows - 1, 2) = rs2.Fields("descripcionp").Value & ""
                g.TextMatrix(g.Rows - 1, 3) = rs2.Fields("cantidad").Value
                g.TextMatrix(g.Rows - 1, 4) = rs2.Fields("precio").Value
                ' The subtotal is quantity times price, rounded to three decimals. Example: 3 ×
                ' 1.2341 = 3.7023, shown as 3.702.
                g.TextMatrix(g.Rows - 1, 5) = Math.Round(rs2.Fields("cantidad").Value * rs2.Fields("precio").Value, 3)
                ' The DISP. column is filled with the stored quantity as well.
                g.TextMatrix(g.Rows - 1, 6) = rs2.Fields("cantidad").Value
                g.TextMatrix(g.Rows - 1, 7) = rs2.Fields("conosiniva").Value & ""
                g.TextMatrix(g.Rows - 1, 8) = rs2.Fields("eti").Value & ""
                g.TextMatrix(g.Rows - 1, 9) = rs2.Fields("unid").Value
                rs2.MoveNext()
            End While
            rs2.Close()
            ' The saved contado, credito and cheque amounts are placed after Totales runs, so
            ' those fields end up holding the stored values.
            Call Totales()
            txtcontado.Text = Val(rs.Fields("contado").Value & "")
            txtcredito.Text = Val(rs.Fields("credito").Value & "")
            txtcheque.Text = Val(rs.Fields("cheque").Value & "")
            txtnumcheque.Text = rs.Fields("numcheque").Value & ""
            txtbanco.Text = rs.Fields("banco").Value & ""
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
            End If
            TabControl.Visible = False
        End If
        ' The header recordset and the connection are closed whether or not the note was found.
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Presenta nombre, direccion y telefono del cliente de txtruc.
    ''' </summary>
    Public Sub PresentarCli()
        ' A blank RUC skips the query. A RUC with no match leaves the name, address and phone
        ' fields as they were.
        If Trim(txtruc.Text) = "" Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select ruc,nombre,direccion,telefono from clientes where ruc=?", Trim(txtruc.Text)).Execute()
        If rs.EOF = False Then
            txtnombre.Text = rs.Fields("nombre").Value & ""
            txtdir.Text = rs.Fields("direccion").Value & ""
            txttelf.Text = rs.Fields("telefono").Value & ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Presenta el producto digitado en txtcodigo (pestaña de busqueda por producto).
    ''' </summary>
    Public Sub PresentarProd()
        If Trim(txtcodigo.Text) = "" Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' The product must match both the typed code and the current CODIGOBODEGA. When nothing
        ' matches, the description is cleared but the typed code is kept.
        Dim rs As ADODB.Recordset = ComandoConParametros(cn, "select codigo,descripcion from productos where codigo=? and cbodega=?", Trim(txtcodigo.Text), CODIGOBODEGA).Execute()
        If rs.EOF = False Then
            txtcodigo.Text = rs.Fields("codigo").Value & ""
            txtdescripcionprod.Text = rs.Fields("descripcion").Value & ""
        Else
            txtdescripcionprod.Text = ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        ' Totales recalculates only when TeclaGrillaProductosFactura returns True for the key
        ' pressed in the grid.
        If TeclaGrillaProductosFactura(g, e.keyCode) Then Totales()
    End Sub
End Class
