' Loads a stored debit note into the form by its reference number. It reads the header joined with
' supplier data, checks for an ABONO payment entry, fills grid g with the detail lines and then
' runs Totales. Table names come from cmbtipodoc.Text before any query runs. The checks on estado,
' the abono and TIPOUSUARIO run in sequence, and after the first one each check only disables
' buttons. So Button3 stays enabled only for an administrator viewing a note that is neither
' ELIMINADO nor paid. In txtnumero, F1 picks a reference from a list and Enter loads it.
Partial Public Class FrmCompraND
    Inherits System.Windows.Forms.Form

    Public Sub PresentarND(ByVal numerocompra As Long)

        Dim TABLA1 As String = "notadebitoNDcab"
        Dim TABLA2 As String = "notadebitoNDdet"
        Dim TABLA3 As String = "proveedorcuentandND"
        Dim TABLA4 As String = "notadebitoNDcab"


        Select Case cmbtipodoc.Text

            Case "FACTURA"
                TABLA1 = "notadebitoNDcab"
                TABLA2 = "notadebitoNDdet"


                TABLA3 = "proveedorcuentandND"
                TABLA4 = "notadebitoNDcab"
        End Select

        Dim conex As New ADODB.Connection
        conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the plain concatenation of the three global values, in this
        ' order.
        conex.Open(NombreCONEXION & NombreBD & contraseñabd)


        Dim Rs1 As New ADODB.Recordset
        Try
        ' Rows link to suppliers through cab.proveedor = prov.ruc. If no header row matches, no
        ' field is touched, but Totales still runs after the Finally block.
        Rs1.Open("select cab.*,prov.nombre,prov.telefono,prov.direccion from " & TABLA1 & " CAB,proveedores prov where cab.proveedor=prov.ruc and cab.refingreso=" & numerocompra & "", conex, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If Rs1.EOF = False Then

            ' Button1 and the type selector are locked for any note that is found, whatever its
            ' state.
            Button1.Enabled = False
            cmbtipodoc.Enabled = False
            If Rs1.Fields("estado").Value = "ELIMINADO" Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = Rs1.Fields("estado").Value
            Else
                Button3.Enabled = True
                lbleliminado.Visible = False
            End If

            Dim rsventa As New ADODB.Recordset
            ' A matching ABONO row overrides the label set above, so a paid note shows DOC ABONADO
            ' even when its estado is ELIMINADO.
            rsventa.Open("select * from " & TABLA3 & " pc where pc.INGRESO=" & numerocompra & " and pc.descripcion='ABONO'", conex, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rsventa.EOF = False Then

                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = "DOC ABONADO"

            End If
            rsventa.Close()

            If cmbtipodoc.Text <> "NENTREGA" Then


            End If

            txtnumfactura.Text = Rs1.Fields("nfactura").Value
            txtconcepto.Text = Rs1.Fields("descripcion").Value
            txtruc.Text = Rs1.Fields("PROVEEDOR").Value
            txtnombre.Text = Rs1.Fields("nombre").Value
            txtdir.Text = Rs1.Fields("direccion").Value

            txttelf.Text = Rs1.Fields("telefono").Value
            ' The supplier invoice number is split by position, skipping characters 4 and 8. For
            ' example, "001-002-000000123" gives 001, 002 and 000000123.
            txtnum1.Text = Mid(Rs1.Fields("facturaproveedor").Value, 1, 3)
            txtnum2.Text = Mid(Rs1.Fields("facturaproveedor").Value, 5, 3)
            txtnum3.Text = Mid(Rs1.Fields("facturaproveedor").Value, 9, 15)
            cmbtipopago.Text = Rs1.Fields("pago").Value
            cmbplazo.Text = Rs1.Fields("plazo").Value

            txtcodret.Text = Rs1.Fields("codigoretencion").Value
            txtcodsust.Text = Rs1.Fields("codigosustento").Value
            txtcontado.Text = Rs1.Fields("contado").Value
            txtcredito.Text = Rs1.Fields("credito").Value
            txtcheque.Text = Rs1.Fields("cheque").Value
            txtnumcheque.Text = Rs1.Fields("numcheque").Value
            txtbanco.Text = Rs1.Fields("banco").Value
            txtautoriza.Text = Rs1.Fields("numeroautorizacion").Value
            txtnumret.Text = Rs1.Fields("numeroretencion").Value

            If Rs1.Fields("bienoservicio").Value = "B" Then
                optionbien.Checked = True
            Else
                optionservicio.Checked = True
            End If
            txtdescuentoporc.Text = Rs1.Fields("descuento").Value
            txtporcrenta.Text = Rs1.Fields("retencionimpuesto").Value
            txtporciva.Text = Rs1.Fields("retencioniva").Value
            ' Only the heading row is kept, so lines from a previously loaded note are cleared
            ' before new ones are appended.
            g.Rows = 1

            Dim rs2 As New ADODB.Recordset
            rs2.Open("select det.* from " & TABLA2 & " det where det.refingreso=" & numerocompra & "", conex, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rs2.EOF = False

                g.Rows = g.Rows + 1

                g.set_TextMatrix(g.Rows - 1, 0, rs2.Fields("bodegas").Value)
                g.set_TextMatrix(g.Rows - 1, 1, rs2.Fields("codigo").Value)
                g.set_TextMatrix(g.Rows - 1, 2, rs2.Fields("descripcionp").Value)
                g.set_TextMatrix(g.Rows - 1, 3, rs2.Fields("cantidad").Value)
                g.set_TextMatrix(g.Rows - 1, 4, rs2.Fields("costo").Value)
                ' Column 5 holds the line amount rounded to three decimals, e.g. 3 × 0.3333 =
                ' 0.9999, which becomes 1. Column 6 repeats the quantity.
                g.set_TextMatrix(g.Rows - 1, 5, Math.Round(rs2.Fields("cantidad").Value * rs2.Fields("costo").Value, 3))
                g.set_TextMatrix(g.Rows - 1, 6, rs2.Fields("cantidad").Value)
                g.set_TextMatrix(g.Rows - 1, 7, rs2.Fields("conosiniva").Value)
                g.set_TextMatrix(g.Rows - 1, 8, rs2.Fields("eti").Value)
                g.set_TextMatrix(g.Rows - 1, 9, rs2.Fields("unid").Value)
                rs2.MoveNext()
            End While
            rs2.Close()
            ' For users who are not administrators, both buttons end up disabled regardless of the
            ' checks above.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            TabControl.Visible = False

        End If
        Finally
            ' The header recordset is closed only if it is still open, and the connection is
            ' closed even when a query throws.
            If Rs1.State <> ADODB.ObjectStateEnum.adStateClosed Then Rs1.Close()
            conex.Close()
        End Try

        ' Totales runs after the connection has closed, whether or not a note was found.
        Totales()
    End Sub
    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' The list query reads from the same header table that PresentarND uses for this
            ' document type.
            Dim COD As String = "notadebitoNDcab"


            Select Case cmbtipodoc.Text

                Case "FACTURA"
                    COD = "notadebitoNDcab"

            End Select

            ' Lists the debit notes.
            PresentarLista("select refingreso,facturaproveedor from " & COD & " cab order by refingreso", "NUMERO  |FACTURA PROVEEDOR   ", NombreBD, contraseñabd)
            ' A non-empty CodigoSeleccionado is only copied into the box. The note is not loaded
            ' until Enter is pressed.
            If CodigoSeleccionado <> "" Then
                txtnumero.Text = CodigoSeleccionado
            End If
        End If

        ' On Enter, only numeric text is passed on and converted to Long.
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtnumero.Text) Then
                ' Text such as "12.6" passes IsNumeric and is rounded when converted to Long, so
                ' it loads note 13.
                PresentarND(txtnumero.Text)
            End If


        End If
    End Sub

    Private Sub txtnumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumero.TextChanged

    End Sub
End Class
