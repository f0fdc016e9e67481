' Switches a voucher-entry form between income, expense, cash-expense and journal vouchers, and
' drives a flex grid where accounting lines are typed. Choosing a voucher type in the combo box
' runs VerificarComprobante. That method shows or hides the bank and cheque fields, clears the
' entry area through BorrarTextos, and reads the next document number from that type's table.
' Lookups for clients, suppliers, accounts, flow codes and templates open list dialogs. Those
' dialogs return their pick in the shared CodigoSeleccionado and DescripcionSeleccionado values,
' and each caller clears them after reading. RegistrarIngEgrCaja turns the cash and cheque amounts
' into an income or outgoing movement, depending on the voucher type.
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Makes every bank and cheque control visible first, so each case below only hides what its
  ''' voucher type does not use. Changing type therefore never leaves controls hidden by the
  ''' previous type.
  ''' </summary>
  Public Sub VerificarComprobante()
        Dim cont As Long
        Button21.Visible = False
        txtnombre.Text = ""
        txtdireccion.Text = ""
        Me.CheckBox1.Visible = True
        Me.Button9.Visible = True
        Me.Label13.Visible = True
        Me.txtnumcheque.Visible = True
        Me.Label12.Visible = True
        Me.txtcheque.Visible = True
        Me.Label34.Visible = True
        Me.dtfechacheque.Visible = True
        Me.Label14.Visible = True
        Me.txtbanco.Visible = True
        Me.Label35.Visible = True
        Me.txtnombrebanco.Visible = True
        Me.chkdebitocreditobanc.Visible = True
        Dim cadena1 As Object = ""
        Dim cadena2 As Object

        cadena2 = ""

        ' With no voucher type selected, it stops after resetting visibility, before any document
        ' number or query is prepared.
        If cmbtipocomp.Text = "" Then
            cmbtipocomp.Focus()
            Exit Sub
        End If
        ' Default document-type list; the income branch replaces it with a three-item list that
        ' omits LCOMPRA.
        cmbtipodoc.Items.Clear()
        cmbtipodoc.Items.Add("FACTURA")
        cmbtipodoc.Items.Add("NVENTA")
        cmbtipodoc.Items.Add("NENTREGA")
        cmbtipodoc.Items.Add("LCOMPRA")

        Label18.Visible = False
        txtcontado.Enabled = True
        txtcheque.Enabled = True
        txtnumcheque.Enabled = True
        txtvalor.Enabled = True
        txtbanco.Enabled = True

        Me.optcli.Visible = False
        Me.optprov.Visible = False


        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' Each reference prefix is exactly seven characters ("CMP.IN.", "CMP.EG.",
                ' "CMP.CA.", "CMP.DI."), which the Left(…, 7) at the end of the method relies on.
                txtreferencia1.Text = "CMP.IN." & Val(lblnumero.Text)
                CheckBox1.Visible = False

                optcredito.Checked = True
                optdebito.Checked = False
                Label35.Visible = True
                txtnombrebanco.Visible = True

                Label14.Visible = False
                txtbanco.Visible = False
                Label18.Visible = False
                cmbtipodoc.Items.Clear()
                cmbtipodoc.Items.Add("FACTURA")
                cmbtipodoc.Items.Add("NVENTA")
                cmbtipodoc.Items.Add("NENTREGA")
                txtvalor.Enabled = False
                BorrarTextos()
                txtruc.Text = ""
                cadena1 = "select top 1 * from COMPROBANTEINGC"
                cadena2 = "select max(DOCUMENTO) as maximo from COMPROBANTEINGC"

                ' The bank debit/credit checkbox turns the cheque fields into a bank-movement
                ' entry: it shows the account field and relabels number, value and date.
                ' Unchecked, it shows the bank name field and clears the account.
                If Me.chkdebitocreditobanc.Checked = True Then
                    Me.Label14.Visible = True
                    Me.txtbanco.Visible = True
                    Me.Label18.Visible = True
                    Me.Label35.Visible = False
                    Me.txtnombrebanco.Visible = False
                    Me.Label13.Text = "N.Doc"
                    Me.Label12.Text = "Valor Banco"
                    Me.Label34.Text = "Fecha Mov"

                Else
                    Me.txtbanco.Text = ""
                    Me.Label14.Visible = False
                    Me.txtbanco.Visible = False
                    Me.Label18.Visible = False
                    Me.Label35.Visible = True
                    Me.txtnombrebanco.Visible = True
                    Me.Label13.Text = "N.Cheque"
                    Me.Label12.Text = "Valor Cheque"
                    Me.Label34.Text = "Fecha cheque"
                End If

            Case "COMPROBANTE DE EGRESO"
                txtreferencia1.Text = "CMP.EG." & Val(lblnumero.Text)
                CheckBox1.Visible = False

                If Me.chkdebitocreditobanc.Checked = True Then
                    Me.Label13.Text = "N.Doc"
                    Me.Label12.Text = "Valor Banco"
                    Me.Label34.Text = "Fecha Mov"
                Else
                    Me.Label13.Text = "N.Cheque"
                    Me.Label12.Text = "Valor Cheque"
                    Me.Label34.Text = "Fecha cheque"
                End If

                optcredito.Checked = False
                optdebito.Checked = True
                Label35.Visible = False
                txtnombrebanco.Visible = False
                Label14.Visible = True
                txtbanco.Visible = True
                Label18.Visible = True
                txtvalor.Enabled = False
                BorrarTextos()
                txtruc.Text = ""
                cadena1 = "select top 1 * from comprobanteegrc"
                cadena2 = "select max(DOCUMENTO) as maximo from comprobanteegrc"
            ' Cash expense vouchers carry no cheque or bank data, so every related label, field
            ' and the bank checkbox are hidden.
            Case "COMPROBANTE DE EGRESO DE CAJA"
                txtreferencia1.Text = "CMP.CA." & Val(lblnumero.Text)
                CheckBox1.Visible = False
                optcredito.Checked = False
                optdebito.Checked = True
                Label13.Visible = False
                txtnumcheque.Visible = False
                Label12.Visible = False
                txtcheque.Visible = False
                Label34.Visible = False
                dtfechacheque.Visible = False

                Label35.Visible = False
                txtnombrebanco.Visible = False
                Label14.Visible = False
                txtbanco.Visible = False
                Label18.Visible = False
                chkdebitocreditobanc.Visible = False
                txtvalor.Enabled = False
                BorrarTextos()
                txtruc.Text = ""
                cadena1 = "select top 1 * from comprobantecajac"
                cadena2 = "select max(DOCUMENTO) as maximo from comprobantecajac"
            ' Journal vouchers always use the bank-movement labels and hide Button9 and the bank
            ' checkbox; Button21 is shown only for this type.
            Case "COMPROBANTE DE DIARIO"
                Button21.Visible = True
                txtreferencia1.Text = "CMP.DI." & Val(lblnumero.Text)
                Me.Label13.Text = "N.Doc"
                Me.Label12.Text = "Valor Banco"
                Me.Label34.Text = "Fecha Mov"
                Label18.Visible = True
                Label35.Visible = False
                txtnombrebanco.Visible = False
                Me.optcredito.Checked = True
                Me.optdebito.Checked = False
                Me.Button9.Visible = False
                chkdebitocreditobanc.Visible = False
                Call BorrarTextos()
                cadena1 = "select top 1 * from comprobantediarioc"
                cadena2 = "select max(DOCUMENTO) as maximo from comprobantediarioc"
        End Select

        Dim cn As New ADODB.Connection
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As New ADODB.Recordset
        rs.Open(cadena1, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' An empty table means no voucher exists yet, so numbering starts at 1 and the MAX query
        ' is skipped; cont stays 0 otherwise.
        If rs.EOF Then
            cont = 1
            Me.lblnumero.Text = "1"
        End If

        rs.Close()

        If cont = 0 Then
            rs = New ADODB.Recordset
            rs.Open(cadena2, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                ' A NULL maximum also yields 1; otherwise the next number is the highest DOCUMENTO
                ' plus one, so a maximum of 41 gives 42.
                Me.lblnumero.Text = If(IsDBNull(rs.Fields("maximo").Value), 1, rs.Fields("maximo").Value + 1)
            Else
                Me.lblnumero.Text = "1"
            End If
            rs.Close()
        End If

        cn.Close()
        ' Keeps the seven-character prefix and appends the freshly read number. For example,
        ' "CMP.IN.5" with a maximum of 41 becomes "CMP.IN.42".
        txtreferencia1.Text = Microsoft.VisualBasic.Left(txtreferencia1.Text, 7) & Val(lblnumero.Text)

    End Sub

    ''' <summary>
    ''' Clears the concept and invoice value and shrinks the grid to its header row plus one
    ''' editable row. It then blanks the five cells of that row.
    ''' </summary>
    Public Sub BorrarTextos()

        txtconcepto.Text = ""
        txtvalorfactura.Text = ""
        g.Rows = 2

        g.set_TextMatrix(1, 0, "")
        g.set_TextMatrix(1, 1, "")
        g.set_TextMatrix(1, 2, "")
        g.set_TextMatrix(1, 3, "")
        g.set_TextMatrix(1, 4, "")
    End Sub

    'CAJA
    Public Sub RegistrarIngEgrCaja()
        ' The same routine serves a first save and an edit; Button1's caption decides whether the
        ' cash record is tagged REGISTRO or MODIFICADO.
        Dim accion As String
        If Button1.Text = "Guardar" Then
            accion = "REGISTRO"
        Else
            accion = "MODIFICADO"
        End If

        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' Income puts cash plus cheque in the first amount argument and 0 in the second;
                ' the two expense cases swap them. Cash 100 and cheque 50 send 150. Journal
                ' vouchers match no case and record nothing.
                RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), Val(lblnumero.Text), "C.ING.", Val(txtcontado.Text) + Val(txtcheque.Text), 0, accion, Val(txtcontado.Text), Val(txtcheque.Text))

            Case "COMPROBANTE DE EGRESO"
                RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), Val(lblnumero.Text), "C.EGR.", 0, Val(txtcontado.Text) + Val(txtcheque.Text), accion, Val(txtcontado.Text), Val(txtcheque.Text))

            Case "COMPROBANTE DE EGRESO DE CAJA"
                RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Now.Hour), Val(lblnumero.Text), "C.EGR.C", 0, Val(txtcontado.Text) + Val(txtcheque.Text), accion, Val(txtcontado.Text), Val(txtcheque.Text))
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the next control. F1 opens a lookup that depends on the voucher type: clients
    ''' for income, suppliers for both expense types. A non-empty pick fills the RUC and name,
    ''' clears the shared selection and loads the party's details.
    ''' </summary>
    Private Sub txtruc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Return Then SendKeys.Send("{TAB}")

        If e.KeyCode = Keys.F1 And cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Then
            My.Forms.FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarDatosCliente()
            End If
        End If

        If e.KeyCode = Keys.F1 And cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE DE PROVEEDOR                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarDatosProveedor()
            End If
        End If

        If e.KeyCode = Keys.F1 And cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA" Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE DE PROVEEDOR                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarDatosProveedor()
            End If
        End If
    End Sub

    Private Sub txtruc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtruc.KeyPress
        ' Only letters, digits and backspace reach the RUC box; every other key is swallowed.
        If Not Char.IsLetter(e.KeyChar) And Not e.KeyChar = vbBack And Not Char.IsNumber(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub txtruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtruc.TextChanged

    End Sub

    Private Sub cmbtipocomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipocomp.SelectedIndexChanged
        VerificarComprobante()

        ' The voucher type is copied to ComprobanteV only after VerificarComprobante has rebuilt
        ' the form for it.
        ComprobanteV = cmbtipocomp.Text

    End Sub

    Private Sub g_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    Private Sub g_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g.EnterCell

    End Sub

    ''' <summary>
    ''' Key codes are checked as raw values: 112 is F1, 116 F5, 46 Delete, 13 Enter and 8 Backspace.
    ''' totales runs after every key so the sums follow each edit.
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        Dim largo As Object
        Dim texto As Object

        ' F1 in column 4 picks a flow code from tipoflujo and writes it into the current row.
        If e.keyCode = 112 And g.Col = 4 Then
            PresentarLista("select cuenta,descripcion from tipoflujo order by cuenta", "CODIGO       |  CONCEPTO                                                                                   ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then g.set_TextMatrix(g.Row, 4, CodigoSeleccionado)
        End If

        ' F1 in column 0 or 1 picks an account, fills code and description, then moves to column 2
        ' for the amount.
        If e.keyCode = 112 And g.Col <= 1 Then
            My.Forms.FrmListaGrillaPlanCuentas.ShowDialog()
            If CodigoSeleccionado <> "" Then
                g.set_TextMatrix(g.Row, 0, CodigoSeleccionado)
                g.set_TextMatrix(g.Row, 1, DescripcionSeleccionado)
                g.Col = 2
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

        ' F5 picks a template whose concept fills txtconcepto; the shared selection is cleared
        ' only after PresentarPlantilla, so that routine can still read it.
        If e.keyCode = 116 Then
            PresentarLista("select distinct nombre,concepto from plantilla", "NOMBRE             |  CONCEPTO                                                          ", NombreBDCON, CONTRASEÑABDCON)
            txtconcepto.Text = DescripcionSeleccionado
            PresentarPlantilla()
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If

        ' Delete first empties a filled cell; on an already empty cell it removes the row, except
        ' row 1, so at least one data row is kept.
        If e.keyCode = 46 Then
            If Trim(g.Text) = "" Then
                If g.Row <> 1 Then
                    g.RemoveItem(g.Row)
                    g.Focus()
                End If
            Else
                g.Text = ""
                g.Focus()
            End If
        End If

        ' Enter on the last row appends a new row and moves to its first column; on any other row
        ' it moves down one row, back to column 0.
        If e.keyCode = 13 Then
            If g.Row = g.Rows - 1 Then
                g.Col = 0
                g.Rows = g.Rows + 1
                g.Row = g.Rows - 1
            Else
                g.Col = 0
                g.Row = g.Row + 1
            End If
        End If

        ' Backspace removes the last character; on an empty cell it only beeps.
        If e.keyCode = 8 Then
            largo = Len(g.Text) - 1
            If largo < 0 Then
                Beep()
            Else
                texto = Mid(g.Text, 1, largo)
                g.Text = texto
            End If
        End If

        totales()
        g.Focus()
    End Sub

    ''' <summary>
    ''' The grid has no editor of its own, so typed characters are appended to the cell text by hand
    ''' in columns 0, 2 and 3. Backspace and Enter are handled in KeyDown, and the pipe and
    ''' apostrophe characters are never stored.
    ''' </summary>
    Private Sub g_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        If g.Col = 0 Or g.Col = 2 Or g.Col = 3 Then
            If Not e.keyAscii = 8 And Not e.keyAscii = 13 And Not e.keyAscii = 124 And Not e.keyAscii = 39 Then
                g.Text = g.Text & Chr(e.keyAscii)
                totales()
            End If
        End If

        ' Columns 2 and 3 cannot both hold a non-zero amount on one row; when they do, the column
        ' 3 value is erased after the warning.
        If Val(g.get_TextMatrix(g.Row, 2)) <> 0 And Val(g.get_TextMatrix(g.Row, 3)) <> 0 Then
            MsgBox("Imposible realizar esta operacion", MsgBoxStyle.Critical, "Información")
            g.set_TextMatrix(g.Row, 3, "")
            g.Focus()
        End If

        If g.Col = 2 Then g.Focus()
        totales()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub

    ''' <summary>
    ''' Looks up the client whose RUC is in txtruc and fills name and address, moving focus to the
    ''' concept on success. The Finally block closes the connection even if the query throws.
    ''' </summary>
    Public Sub PresentarDatosCliente()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "select nombre,direccion from clientes WHERE ruc=?"
            ' The RUC is passed as a parameter rather than joined into the SQL. Its size is at
            ' least 1 so an empty RUC still forms a valid varchar parameter.
            cmd.Parameters.Append(cmd.CreateParameter("ruc", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(txtruc.Text)), txtruc.Text))
            Dim rs As New ADODB.Recordset
            rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                txtnombre.Text = rs.Fields("nombre").Value
                ' A NULL address is shown as an empty string.
                txtdireccion.Text = IIf(IsDBNull(rs.Fields("direccion").Value), "", rs.Fields("direccion").Value)
                txtconcepto.Focus()
            Else
                MsgBox("No existe..", MsgBoxStyle.Information, "Cliente")
            End If
            rs.Close()
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup against the suppliers table, with the same parameter handling and NULL-address
    ''' rule as PresentarDatosCliente.
    ''' </summary>
    Public Sub PresentarDatosProveedor()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = "select nombre,direccion from proveedores WHERE ruc=?"
        cmd.Parameters.Append(cmd.CreateParameter("ruc", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(txtruc.Text)), txtruc.Text))
        Dim rs As New ADODB.Recordset
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            txtnombre.Text = rs.Fields("nombre").Value
            txtdireccion.Text = IIf(IsDBNull(rs.Fields("direccion").Value), "", rs.Fields("direccion").Value)
            txtconcepto.Focus()
        Else
            MsgBox("No existe..", MsgBoxStyle.Information, "Proveedor")
        End If
        rs.Close()
        cn.Close()
    End Sub
End Class
