Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header table, detail table, journal prefix and party column of the chosen voucher type.
    ''' Ingreso and diario belong to a customer, egreso and caja to a supplier.
    ''' </summary>
    Private Function TablasComprobante(ByVal tipo As String, ByRef cabecera As String, ByRef detalle As String, ByRef prefijo As String, ByRef tercero As String) As Boolean
        ' The four outputs become table and column names that callers concatenate into SQL text,
        ' so only these fixed strings ever reach a statement. Any other type text returns False
        ' and leaves the ByRef arguments as the caller set them, which is "" in every caller here.
        Select Case tipo
            Case "COMPROBANTE DE INGRESO"
                cabecera = "comprobanteingc" : detalle = "comprobanteingd" : prefijo = "CMP.IN." : tercero = "cliente"
            Case "COMPROBANTE DE EGRESO"
                cabecera = "comprobanteegrc" : detalle = "comprobanteegrd" : prefijo = "CMP.EG." : tercero = "proveedor"
            Case "COMPROBANTE DE EGRESO DE CAJA"
                cabecera = "comprobantecajac" : detalle = "comprobantecajad" : prefijo = "CMP.CA." : tercero = "proveedor"
            Case "COMPROBANTE DE DIARIO"
                cabecera = "comprobantediarioc" : detalle = "comprobantediariod" : prefijo = "CMP.DI." : tercero = "cliente"
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Clears the screen for a new voucher of the chosen type and proposes its next number.
    ''' </summary>
    Public Sub NuevoCompr()
        ' The screen is reset after every successful save, update or void, so it always ends on a
        ' blank voucher.
        VerificarComprobante()
        BorrarTextos()
        NumeroComprobante()
        txtruc.Text = ""
        txtnombre.Text = ""
        txtdireccion.Text = ""
        txtfacturas.Text = ""
        txtcontado.Text = ""
        txtcheque.Text = ""
        txtnumcheque.Text = ""
        txtvalor.Text = ""
        GrillaCliProv.Clear()
        ' Restoring the placeholder image and the "vacio" marker means GuardarImagenComprobante
        ' copies nothing and btn_ver_comprobante_Click shows its message until a new image is
        ' picked.
        picfoto.Image = picfotoresp.Image
        lbl_archivo_relacionado.Text = "vacio"
        ' PresentarComprobante locks the type, so it is unlocked here for a new voucher.
        cmbtipocomp.Enabled = True
        lbleliminado.Visible = False
        ' Boton_click reads this caption to choose between inserting a new voucher and updating
        ' the one shown.
        Button1.Text = "Guardar"
        Button1.Enabled = True
        ' Voiding stays off until PresentarComprobante loads a saved, non-voided voucher.
        Button3.Enabled = False
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")
        totales()
    End Sub

    ''' <summary>
    ''' Saves the voucher (Button1 and F12): header, account lines and its journal entry in
    ''' transacciones, then the cash record. "Actualizar" rewrites the lines and the entry of the
    ''' voucher shown.
    ''' </summary>
    Public Sub Boton_click()
        Dim cabecera As String = "", detalle As String = "", prefijo As String = "", tercero As String = ""
        If Not TablasComprobante(cmbtipocomp.Text, cabecera, detalle, prefijo, tercero) Then
            MsgBox("Escoja el tipo de comprobante", MsgBoxStyle.Critical, "Informacion")
            cmbtipocomp.Focus()
            Exit Sub
        End If
        ' A voucher dated in a locked month or year cannot be saved.
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then MsgBox("Este mes esta bloqueado por seguridad, imposible continuar") : Exit Sub
        If Trim(txtconcepto.Text) = "" Then MsgBox("Ingrese el concepto", MsgBoxStyle.Critical, "Informacion") : txtconcepto.Focus() : Exit Sub
        ' The totals are recomputed from the grid before they are read, so the checks below use
        ' the lines as they are now.
        totales()
        If Val(txttotaldebe.Text) = 0 Then MsgBox("No hay valores en el asiento", MsgBoxStyle.Critical, "Informacion") : Exit Sub
        ' The difference is rounded to cents so floating-point residue does not block a balanced
        ' entry. For example, 100.10 against 100.1 passes, but 100.10 against 100.00 leaves 0.1
        ' and stops the save.
        If Math.Round(Val(txttotaldebe.Text) - Val(txttotalhaber.Text), 2) <> 0 Then
            MsgBox("El asiento esta descuadrado, DEBE y HABER deben ser iguales", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If VerSiExisteCodigo() = 1 Then Exit Sub
        ' The documents it pays: none dated after the voucher, confirmed, and the entry must
        ' touch the customer's or supplier's account.
        If verificarfechafacturaparaabono() = 1 Then Exit Sub
        If AdvertenciaDeudaCliente() = 0 Then Exit Sub
        ' The party-account check applies only when documents are being paid (txtvalorfactura
        ' non-zero) and never to a diario voucher.
        If Val(txtvalorfactura.Text) <> 0 And cmbtipocomp.Text <> "COMPROBANTE DE DIARIO" And verificarcuentacontableclienteproveedor() = 0 Then
            MsgBox("El asiento no tiene la cuenta contable del cliente/proveedor", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If

        ' The caption is "Guardar" after NuevoCompr and "Actualizar" after PresentarComprobante.
        Dim nuevo As Boolean = (Button1.Text = "Guardar")
        If Not nuevo Then
            If MsgBox("Desea Actualizar el comprobante " & Val(lblnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.No Then Exit Sub
        End If
        ' For a new voucher, NumeroComprobante is called again just before lblnumero is read, so
        ' the saved number is taken at save time.
        If nuevo Then NumeroComprobante()
        Dim numero As Long = Val(lblnumero.Text)
        ' For example, prefix "CMP.IN." and number 12 give "CMP.IN.12". This is the journal
        ' reference and the image file name.
        Dim referencia As String = prefijo & numero

        ' cn reaches the accounting database, which holds the voucher tables and transacciones.
        ' cnb reaches the main database, which holds numeracion and the account tables. Each
        ' connection gets its own transaction below.
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim cnb As New ADODB.Connection
        cnb.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnb.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
            cn.BeginTrans()
            cnb.BeginTrans()
            Dim numdiario As Long
            Dim rs As New ADODB.Recordset
            If nuevo Then
                rs.Open("select NUMERO from numeracion where documento='DIARIO'", cnb, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' Appending "" turns a Null into "", so Val gives 0. A stored 57 yields entry 58.
                ' With no DIARIO row, 1 is used and the update below matches no row.
                If rs.EOF = False Then numdiario = Val(rs.Fields("NUMERO").Value & "") + 1 Else numdiario = 1
                rs.Close()
                ComandoConParametros(cnb, "update numeracion set numero=? where documento='DIARIO'", numdiario).Execute()
                ' The header is stored as REGISTRO. Its valor is the debit total, and the party
                ' goes into the cliente or proveedor column chosen by TablasComprobante.
                ComandoConParametros(cn, "insert into " & cabecera & "(documento,fecha,concepto," & tercero & ",estadocompr,valor,contado,cheque,numcheque,banco,fechacheque,diario,usuario) values(?,?,?,?,?,?,?,?,?,?,?,?,?)",
                    numero, DateValue(dtfecha.Value), txtconcepto.Text, txtruc.Text, "REGISTRO", Val(txttotaldebe.Text), Val(txtcontado.Text), Val(txtcheque.Text), txtnumcheque.Text, txtbanco.Text, DateValue(dtfechacheque.Value), numdiario, usuario).Execute()
            Else
                ' An update keeps the voucher's existing journal number. It is read from the
                ' header first.
                rs.Open(ComandoConParametros(cn, "select diario from " & cabecera & " where documento=?", numero))
                If rs.EOF = False Then numdiario = Val(rs.Fields("diario").Value & "")
                rs.Close()
                ' If the header has no diario (no row or Null), the number is looked up from the
                ' prefix and voucher number.
                If numdiario = 0 Then numdiario = VerAsientoCompraVenta(prefijo, CStr(numero))
                ComandoConParametros(cn, "update " & cabecera & " set fecha=?,concepto=?," & tercero & "=?,estadocompr=?,valor=?,contado=?,cheque=?,numcheque=?,banco=?,fechacheque=?,diario=?,usuario=? where documento=?",
                    DateValue(dtfecha.Value), txtconcepto.Text, txtruc.Text, "MODIFICADO", Val(txttotaldebe.Text), Val(txtcontado.Text), Val(txtcheque.Text), txtnumcheque.Text, txtbanco.Text, DateValue(dtfechacheque.Value), numdiario, usuario, numero).Execute()
                ' The old lines and journal rows are deleted so the loop can rewrite both from the
                ' grid under the same numbers.
                ComandoConParametros(cn, "delete from " & detalle & " where documento=?", numero).Execute()
                ComandoConParametros(cn, "delete from transacciones where diario=?", numdiario).Execute()
            End If

            ' orden counts only the rows written, so it has no gaps. If grid rows 1 and 3 hold
            ' accounts, they get orden 1 and 2.
            Dim orden As Long = 0
            For i As Long = 1 To g.Rows - 1
                ' Rows with an empty account code are skipped, including the blank last row that
                ' PresentarComprobante appends.
                If Trim(g.TextMatrix(i, 0)) <> "" Then
                    Dim debe As Double = Val(g.TextMatrix(i, 2))
                    Dim haber As Double = Val(g.TextMatrix(i, 3))
                    orden = orden + 1
                    ' valor is debe minus haber, so a credit of 50 is stored as -50. The journal
                    ' row's description is the concept, three spaces and the party name, cut to
                    ' 100 characters. periodo is the voucher's month.
                    ComandoConParametros(cn, "insert into " & detalle & "(documento,codigo,descripcion,debe,haber,valor,tipoflujo) values(?,?,?,?,?,?,?)",
                        numero, Trim(g.TextMatrix(i, 0)), g.TextMatrix(i, 1), debe, haber, debe - haber, g.TextMatrix(i, 4)).Execute()
                    ' The journal keeps debit positive and credit negative, as the purchase and sale entries do.
                    ComandoConParametros(cn, "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                        Trim(g.TextMatrix(i, 0)), g.TextMatrix(i, 1), numdiario, orden, Mid(txtconcepto.Text & "   " & txtnombre.Text, 1, 100), referencia, "CON", Month(dtfecha.Value), debe - haber, DateValue(dtfecha.Value), "REGISTRO", Now.Hour, Now.Minute, usuario).Execute()
                End If
            Next
            ' Payments are written only for a new voucher and inside cnb's transaction, so a
            ' failure also undoes them. An update leaves the existing payments as they are.
            If nuevo Then RegistrarAbonos(cnb, numero)
            cn.CommitTrans()
            cnb.CommitTrans()
            cn.Close()
            cnb.Close()
        Catch ex As Exception
            ' Both transactions roll back. The audit keeps the first 60 characters of the error.
            cn.RollbackTrans()
            cnb.RollbackTrans()
            cn.Close()
            cnb.Close()
            RegistrarAuditoria(CStr(numero), "ERROR REGISTRA " & cmbtipocomp.Text & " ERR:" & Mid(ex.Message, 1, 60), "CONTABILIDAD", usuario)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        ' These calls run only after both commits, so a failure in them does not undo the saved
        ' voucher.
        GuardarImagenComprobante(referencia)
        RegistrarIngEgrCaja()
        RegistrarAuditoria(CStr(numero), IIf(nuevo, "REGISTRO DE ", "MODIFICACION DE ") & cmbtipocomp.Text, "CONTABILIDAD", usuario)
        MsgBox(IIf(nuevo, "Registro guardado ", "Registro Actualizado") & referencia, MsgBoxStyle.Information, "Informacion")
        NuevoCompr()
    End Sub

    ''' <summary>
    ''' Shows voucher numero of type tipo (header, party and account lines) for review or update.
    ''' </summary>
    Public Sub PresentarComprobante(ByVal tipo As String, ByVal numero As Long)
        Dim cabecera As String = "", detalle As String = "", prefijo As String = "", tercero As String = ""
        ' An unrecognised type shows nothing and gives no message.
        If Not TablasComprobante(tipo, cabecera, detalle, prefijo, tercero) Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select * from " & cabecera & " where documento=?", numero))
        If rs.EOF Then
            rs.Close()
            cn.Close()
            MsgBox("Comprobante no existe", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        lblnumero.Text = numero
        dtfecha.Value = rs.Fields("fecha").Value
        txtconcepto.Text = rs.Fields("concepto").Value & ""
        txtruc.Text = rs.Fields(tercero).Value & ""
        txtcontado.Text = rs.Fields("contado").Value & ""
        txtcheque.Text = rs.Fields("cheque").Value & ""
        txtnumcheque.Text = rs.Fields("numcheque").Value & ""
        txtbanco.Text = rs.Fields("banco").Value & ""
        ' A Null cheque date leaves the picker at its current value, because a DateTimePicker
        ' cannot hold Null.
        If Not IsDBNull(rs.Fields("fechacheque").Value) Then dtfechacheque.Value = rs.Fields("fechacheque").Value
        ' The state is read before the recordset closes and decides below whether the voucher can
        ' be changed.
        Dim estado As String = rs.Fields("estadocompr").Value & ""
        rs.Close()
        PresentarImagenComprobante(prefijo & numero)

        ' Only the header row is kept. Each detail line then adds one row.
        g.Rows = 1
        rs = New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select * from " & detalle & " where documento=?", numero))
        While Not rs.EOF
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = rs.Fields("codigo").Value & ""
            g.TextMatrix(g.Rows - 1, 1) = rs.Fields("descripcion").Value & ""
            ' Zero amounts show as blank and others with two decimals, so 50 becomes "50.00".
            g.TextMatrix(g.Rows - 1, 2) = IIf(Val(rs.Fields("debe").Value & "") = 0, "", Format(Val(rs.Fields("debe").Value & ""), "0.00"))
            g.TextMatrix(g.Rows - 1, 3) = IIf(Val(rs.Fields("haber").Value & "") = 0, "", Format(Val(rs.Fields("haber").Value & ""), "0.00"))
            g.TextMatrix(g.Rows - 1, 4) = rs.Fields("tipoflujo").Value & ""
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        ' An empty row is added for typing a further line. Boton_click ignores it because its code
        ' is blank.
        g.Rows = g.Rows + 1

        If txtruc.Text <> "" Then
            If tercero = "cliente" Then PresentarDatosCliente() Else PresentarDatosProveedor()
        End If
        totales()
        ' Saving and voiding take their tables from cmbtipocomp.Text, so the type is locked to
        ' keep writes on this voucher's tables.
        cmbtipocomp.Enabled = False
        Button1.Text = "Actualizar"
        ' A voided voucher can be viewed but cannot be updated or voided again.
        If estado = "ELIMINADO" Then
            lbleliminado.Visible = True
            Button1.Enabled = False
            Button3.Enabled = False
        Else
            lbleliminado.Visible = False
            Button1.Enabled = True
            Button3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The voucher's image, kept in the PATHRED/COMPROBANTES_FISICOS folder under its reference
    ''' (type and number, e.g. CMP.IN.12.jpg); none without that folder.
    ''' </summary>
    Private Function ArchivoImagenComprobante(ByVal referencia As String) As String
        ' The folder is the one btn_configurar_red_Click saves. GetSetting returns "" when it was
        ' never set, and then no image is kept.
        Dim carpeta As String = GetSetting(NOMBREINFACO, "PATHRED", "COMPROBANTES_FISICOS")
        If carpeta = "" Then Return ""
        Return System.IO.Path.Combine(carpeta, referencia & ".jpg")
    End Function

    ''' <summary>Copies the image chosen in picfoto to the folder of the vouchers' images.</summary>
    Private Sub GuardarImagenComprobante(ByVal referencia As String)
        Dim archivo As String = ArchivoImagenComprobante(referencia)
        ' Nothing is copied without a folder or a chosen image. Nothing is copied either when the
        ' label already names the target file, as after PresentarImagenComprobante loaded it
        ' unchanged.
        If archivo = "" Or lbl_archivo_relacionado.Text = "vacio" Or lbl_archivo_relacionado.Text = archivo Then Exit Sub
        ' Overwriting lets a new image replace the voucher's earlier one.
        System.IO.File.Copy(lbl_archivo_relacionado.Text, archivo, True)
    End Sub

    ''' <summary>Shows the voucher's image, or none, as picfoto_Click loads a chosen one.</summary>
    Private Sub PresentarImagenComprobante(ByVal referencia As String)
        Dim archivo As String = ArchivoImagenComprobante(referencia)
        ' The placeholder and "vacio" are set first, so a voucher without an image does not keep
        ' the previous voucher's picture.
        picfoto.Image = picfotoresp.Image
        lbl_archivo_relacionado.Text = "vacio"
        If archivo = "" OrElse Not System.IO.File.Exists(archivo) Then Exit Sub
        picfoto.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(archivo)))
        ' The label holds the stored path, which GuardarImagenComprobante compares against to
        ' avoid copying the file onto itself.
        lbl_archivo_relacionado.Text = archivo
    End Sub

    ''' <summary>
    ''' Voids the voucher shown: only an administrator; it is marked ELIMINADO, its journal
    ''' entry and payments removed and its cash record voided, as the other voids do.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only ADMINISTRADOR users may void.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        Dim cabecera As String = "", detalle As String = "", prefijo As String = "", tercero As String = ""
        If Not TablasComprobante(cmbtipocomp.Text, cabecera, detalle, prefijo, tercero) Then Exit Sub
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then MsgBox("Este mes esta bloqueado por seguridad, imposible continuar") : Exit Sub
        Dim numero As Long = Val(lblnumero.Text)
        If MsgBox("Desea eliminar el comprobante " & numero, MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then Exit Sub
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim numdiario As Long
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select diario from " & cabecera & " where documento=?", numero))
        If rs.EOF = False Then numdiario = Val(rs.Fields("diario").Value & "")
        rs.Close()
        If numdiario = 0 Then numdiario = VerAsientoCompraVenta(prefijo, CStr(numero))
        ' The header and its lines remain, marked ELIMINADO. Only the journal rows are deleted.
        ComandoConParametros(cn, "update " & cabecera & " set estadocompr='ELIMINADO' where documento=?", numero).Execute()
        ComandoConParametros(cn, "delete from transacciones where diario=?", numdiario).Execute()
        cn.Close()
        BorrarAbonos(numero)
        ' The first seven characters of the payment reference give the cash type. "C.ING. 12"
        ' gives "C.ING." and "C.EGR.C12" gives "C.EGR.C". "DIARIO 12" gives "DIARIO", which has no
        ' cash record and is skipped.
        Dim tipocaja As String = Trim(Mid(ReferenciaAbono(numero), 1, 7))
        If tipocaja <> "DIARIO" Then RegistrarCaja(DIRECTORIOACTUAL, DateValue(Now.Date), Str(Now.Hour), numero, tipocaja, 0, 0, "ELIMINADO", 0, 0)
        RegistrarAuditoria(CStr(numero), "ELIMINACION DE " & cmbtipocomp.Text, "CONTABILIDAD", usuario)
        MsgBox("Registro Eliminado", MsgBoxStyle.Information, "Informacion")
        NuevoCompr()
    End Sub

    ''' <summary>
    ''' F1 in Facturas: the open documents of the customer or supplier are listed in
    ''' FrmPantallaCuentaCli; the ones picked there come back in GrillaCliProv (0 documento,
    ''' 1 saldo, 2 abono, 3 factura del proveedor, 4 origen) and their total in txtvalorfactura.
    ''' </summary>
    Private Sub ElegirAbonos()
        ' The dialog receives the grid itself and fills it while it is modal. The reference is
        ' cleared afterwards.
        FrmPantallaCuentaCli.Abonos = GrillaCliProv
        FrmPantallaCuentaCli.ShowDialog()
        FrmPantallaCuentaCli.Abonos = Nothing
        Dim total As Double = 0
        ' Column 2 holds each payment amount. Amounts of 40 and 60.5 make "100.50", and a zero
        ' total leaves the box blank.
        For i As Long = 1 To GrillaCliProv.Rows - 1
            total = total + Val(GrillaCliProv.TextMatrix(i, 2))
        Next
        txtvalorfactura.Text = IIf(total = 0, "", Format(total, "0.00"))
    End Sub

    ''' <summary>The account table of each kind of document, for a customer or for a supplier.</summary>
    Private Function TablaCuentaAbono(ByVal cliente As Boolean, ByVal origen As String) As String
        ' FACTURA and any unlisted origin fall to the default table. For a customer, LCOMPRA falls
        ' there too.
        If cliente Then
            Select Case origen
                Case "NVENTA" : Return "clientenotacuenta"
                Case "NENTREGA" : Return "clientecuentane"
                Case "NDEBITO" : Return "clientecuentanotadebito"
                Case Else : Return "clientecuenta"
            End Select
        End If
        Select Case origen
            Case "NVENTA" : Return "proveedorcuentanv"
            Case "NENTREGA" : Return "proveedorcuentane"
            Case "LCOMPRA" : Return "proveedorcuentalc"
            Case "NDEBITO" : Return "proveedorcuentanotadebito"
            Case Else : Return "proveedorcuenta"
        End Select
    End Function

    ''' <summary>
    ''' The payments of a voucher are kept under comprobante = the 7-character cash type and
    ''' the number ("C.ING. 12", "C.EGR. 12", "C.EGR.C12", "DIARIO 12"), so that
    ''' SUBSTRING(COMPROBANTE,8,20) gives the voucher number back.
    ''' </summary>
    Private Function ReferenciaAbono(ByVal numero As Long) As String
        ' Each prefix is exactly seven characters long. Diario and any unmatched type use "DIARIO
        ' ".
        Dim tipo As String = "DIARIO "
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO" : tipo = "C.ING. "
            Case "COMPROBANTE DE EGRESO" : tipo = "C.EGR. "
            Case "COMPROBANTE DE EGRESO DE CAJA" : tipo = "C.EGR.C"
        End Select
        Return tipo & numero
    End Function

    ''' <summary>
    ''' A diario voucher pays customer documents when optcli is checked. Egreso, caja and an
    ''' unchecked diario pay supplier documents.
    ''' </summary>
    Private Function AbonaCliente() As Boolean
        Return cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Or (cmbtipocomp.Text = "COMPROBANTE DE DIARIO" And optcli.Checked)
    End Function

    ''' <summary>
    ''' Writes an ABONO row (debe = paga = the amount) in the account of each document paid by the
    ''' voucher, or the payment of an expense in gastospagos: the open-document balance is the
    ''' document's debit less every PAGA of its rows.
    ''' </summary>
    Private Sub RegistrarAbonos(ByVal cn As ADODB.Connection, ByVal numero As Long)
        Dim cliente As Boolean = AbonaCliente()
        Dim comprobante As String = ReferenciaAbono(numero)
        ' Any non-zero cheque amount marks the payments as CHEQUE.
        Dim tipopago As String = IIf(Val(txtcheque.Text) <> 0, "CHEQUE", "CONTADO")
        For i As Long = 1 To GrillaCliProv.Rows - 1
            Dim documento As String = Trim(GrillaCliProv.TextMatrix(i, 0))
            Dim abono As Double = Val(GrillaCliProv.TextMatrix(i, 2))
            ' Row 0 is the header. Rows with no document or a zero payment write nothing.
            If documento <> "" And abono <> 0 Then
                Dim origen As String = GrillaCliProv.TextMatrix(i, 4)
                ' A row with no origin takes the document type selected in cmbtipodoc.
                If origen = "" Then origen = cmbtipodoc.Text
                ' A supplier expense is paid in gastospagos by its numeric document number instead
                ' of in an account table.
                If Not cliente And origen = "GASTO" Then
                    ComandoConParametros(cn, "insert into gastospagos(numero,valor) values(?,?)", Val(documento), abono).Execute()
                Else
                    ' Customer documents are stored as text and supplier documents as numbers.
                    ' Column 3, the supplier's invoice, goes into documento. debe and paga both
                    ' take the amount, so a payment of 40 gives debe 40, paga 40 and saldo 0.
                    ComandoConParametros(cn, "insert into " & TablaCuentaAbono(cliente, origen) & "(" & IIf(cliente, "cliente,factura", "proveedor,ingreso") & ",fecha,tipopago,descripcion,documento,comprobante,fechacreacion,debe,paga,saldo,numcheque,banco) values(?,?,?,?,?,?,?,?,?,?,?,?,?)",
                        txtruc.Text, IIf(cliente, documento, Val(documento)), DateValue(dtfecha.Value), tipopago, "ABONO", GrillaCliProv.TextMatrix(i, 3), comprobante, Now, abono, abono, 0, txtnumcheque.Text, txtbanco.Text).Execute()
                End If
            End If
        Next
    End Sub

    ''' <summary>A voided voucher no longer pays its documents.</summary>
    Private Sub BorrarAbonos(ByVal numero As Long)
        ' The deletes run on their own connection, outside any transaction.
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim cliente As Boolean = AbonaCliente()
        ' Each origin's account table is cleared of this voucher's ABONO rows. For a customer,
        ' FACTURA and LCOMPRA both map to clientecuenta, so the second delete there finds nothing.
        For Each origen As String In {"FACTURA", "NVENTA", "NENTREGA", "NDEBITO", "LCOMPRA"}
            ComandoConParametros(cn, "delete from " & TablaCuentaAbono(cliente, origen) & " where descripcion='ABONO' and comprobante=?", ReferenciaAbono(numero)).Execute()
        Next
        cn.Close()
    End Sub
End Class
