' Records supplier advance payments, lists them and reverses them, working against two databases:
' the operating one opened with NombreBD and the accounting one opened with NombreBDCON. A new
' save allocates the next advance number, writes the advance row, posts a two-line journal entry
' with reference ANTPROV-<number>, lowers the debt of the linked purchase document and, when a
' bank code is given, records and prints a cheque; deletion undoes those writes under the same
' reference. Handlers share state through the form controls, chiefly txtnumero, the type combos
' and the caption of Button1, which nuevoAnticipo resets after each save or delete. Three grids
' list advances by date, number range or supplier, and a double-click loads one back through
' PresentarAnticipo. Printing and journal reports run in an external PrParametros.exe that reads
' registry settings written just before it is launched.
Imports System.Data
Public Class FrmProvAnticipos
    ''' <summary>
    ''' Opens the form on a blank advance and lists the advances dated today, since nuevoAnticipo
    ''' has just set both date pickers to today. Saving posts to the advance account read from
    ''' settings, so when that setting is empty both save and delete are switched off and the user
    ''' is told why.
    ''' </summary>
    Private Sub FrmProvAnticipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        nuevoAnticipo()
        PresentarAnticipos()
        If GetSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "") = "" Then
            Button1.Enabled = False
            Button3.Enabled = False
            MsgBox("No se ha configurado la cuenta de Anticipo Proveedor")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the supplier name for the RUC in txtruc; when no supplier matches, the name box keeps
    ''' whatever it held, such as the name the picker just set.
    ''' </summary>
    Public Sub PresentarProveedores()
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim Codigo As New ADODB.Recordset
        Codigo.Open("select * from proveedores where RUC='" & SqlTexto(txtruc.Text) & "';", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
             ADODB.LockTypeEnum.adLockReadOnly)
        If Codigo.EOF = False Then
            txtnombre.Text = Codigo.Fields("NOMBRE").Value
        End If
        Codigo.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Enter looks the RUC up and, when the box is not blank, offers to create the supplier if it
    ''' does not exist; the TAB keystroke then moves focus on. F1 opens the shared picker, which
    ''' returns its choice through the globals CodigoSeleccionado and DescripcionSeleccionado.
    ''' </summary>
    Private Sub txtruc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then
            PresentarProv()
            ' PresentarProv runs first so a known RUC is shown in its stored form before CrearProv
            ' repeats the lookup; a blank RUC never opens the creation dialog.
            If Trim(txtruc.Text) <> "" Then
                Call CrearProv()
            End If
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE DE PROVEEDOR                                  ", NombreBD, contraseñabd)
            txtruc.Text = CodigoSeleccionado
            txtnombre.Text = DescripcionSeleccionado
            ' The picker globals are cleared so a later picker on this or another form does not
            ' reuse this choice.
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
            ' Called after the picker so the name comes from the supplier table; if that lookup
            ' finds no row, the picker's description stays in the box.
            Call PresentarProveedores()
            ' The document list is built for the type shown in cmbtipodoc at this moment, so it
            ' reflects the type chosen before pressing F1.
            Call CargarFacturas()
        End If
    End Sub
    ''' <summary>
    ''' Replaces txtruc with the RUC exactly as stored and fills the name, but only when a supplier
    ''' row matches; otherwise both boxes stay as typed.
    ''' </summary>
    Public Sub PresentarProv()
        Dim c2 As New ADODB.Connection
        c2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        c2.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r2 As New ADODB.Recordset
        r2.Open("select * from proveedores where ruc='" & SqlTexto(txtruc.Text) & "'", c2,
          ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not r2.EOF Then
            txtruc.Text = r2.Fields("ruc").Value
            txtnombre.Text = r2.Fields("nombre").Value

        End If
        r2.Close()
        c2.Close()
    End Sub
    ''' <summary>
    ''' Opens the supplier creation form modally, and only when no supplier has this RUC.
    ''' crearproveedPantalla tells that form which screen called it and the typed RUC is passed in
    ''' as the new supplier's id; the lookup here is not repeated after the dialog closes.
    ''' </summary>
    Public Sub CrearProv()

        Dim c2 As New ADODB.Connection
        c2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        c2.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim r2 As New ADODB.Recordset
        r2.Open("select * from proveedores WHERE RUC='" & SqlTexto(txtruc.Text) & "';", c2,
         ADODB.CursorTypeEnum.adOpenForwardOnly,
        ADODB.LockTypeEnum.adLockReadOnly)
        If r2.EOF = True Then
            crearproveedPantalla = "ANTICIPOPROV"
            With FrmProvNuevo
                .provcrear = 2
                .txtci1.Text = txtruc.Text
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With

        End If
        r2.Close()
        c2.Close()
    End Sub

    Private Sub txtruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtruc.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the search panel; Button6, Button7 and Button17 hide it again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub

    ''' <summary>
    ''' Saves the advance. The blocking checks run first and each exits before anything is written:
    ''' a non-zero amount, an amount not above the document's debt when applying to a document, a
    ''' RUC, and an existing bank code. Only then are the two transactions opened. In update mode
    ''' just the advance row is rewritten; the journal, the document balances and the cheque are
    ''' written only when a new advance is saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Val turns blank or non-numeric text into 0, so both are rejected here; a negative amount
        ' is not.
        If Val(TXTvaloranticipo.Text) = 0 Then
            MsgBox("Ingrese valor Anticipo", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' A past date only warns; the save still goes ahead with that date.
        If DateValue(dtfecha.Value) < DateValue(Date.Now) Then MsgBox("Recuerde que este anticipo no se aplicara a facturas ya registradas, este anticipo se presentara para la proxima factura que usted registre")
        ' txtvalorfac holds the debe of the chosen document, filled by
        ' cmbfacturas_SelectedIndexChanged. With debe 150, an advance of 200 is refused and the
        ' amount box is cleared, while 150 passes.
        If cmbtipo.Text = "AFECTAR A FACT" And (Val(TXTvaloranticipo.Text) > Val(txtvalorfac.Text)) Then
            MsgBox("No se puede ingresar un anticipo mayor que la factura a aplicar", MsgBoxStyle.Critical, "Error")
            TXTvaloranticipo.Text = ""
            Exit Sub
        End If
        'PRIMERO LAS VALIDACIONES
        Dim tabladoc As String = "proveedorcuenta"
        ' Picks the balance table for the document type; any other text, including the blank type
        ' of a plain advance, keeps the default proveedorcuenta.
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tabladoc = "proveedorcuenta"
            Case "NVENTA"
                tabladoc = "proveedorcuentanv"
            Case "NENTREGA"
                tabladoc = "proveedorcuentane"
            Case "LCOMPRA"
                tabladoc = "proveedorcuentalc"
        End Select
        ' The RUC is required for every save, plain advances included, since the advance row and
        ' the balance update are keyed by it.
        If Trim(txtruc.Text) = "" Then
            MsgBox("Ingrese ruc", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        'APLICAR LA TRANSACCION
        Dim actualizacion As Long
        Dim NumeroCuentaB, tipocuentaB
        ' The caption of Button1 selects the mode: "Actualizar" rewrites an existing advance, any
        ' other caption creates one.
        If Button1.Text = "Actualizar" Then actualizacion = 1 Else actualizacion = 0
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        If actualizacion = 0 Then
        End If
        'VERIFICAR-----------------------------------
        If txtbanco.Text <> "" Then
            ' A typed bank code must exist in bancos. This check uses its own connection, closed
            ' before the transactions start, so on failure nothing has been written. A blank bank
            ' code skips the check and later sends the credit line to the cash account.
            Dim ban As New ADODB.Recordset
            ban.Open("select * from bancos where codigo='" & SqlTexto(txtbanco.Text) & "'", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If ban.EOF Then
                ban.Close()
                conn.Close()
                MsgBox("No existe ese banco", MsgBoxStyle.Critical)
                Exit Sub

            End If
            ban.Close()
        End If
        conn.Close()

        ' The number is read again just before writing, so if another save took the number shown
        ' on screen, txtnumero moves on; a screen showing 15 becomes 16 once 15 exists.
        If actualizacion = 0 Then numeroAnticipo()

        Dim con2 As New ADODB.Connection
        con2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con2.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim conM As New ADODB.Connection
        conM.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' conM opens the accounting database, which holds CUENTAS, transacciones, BANCOS1, CHEQUES
        ' and impcheques; con2 holds the advances, the numbering and the document balances.
        conM.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Each database gets its own transaction; they are committed one after the other at the
        ' end of the method.
        con2.BeginTrans()
        conM.BeginTrans()

        If actualizacion = 1 Then
            ' Update rewrites only the header fields of the advance row, found by its number;
            ' amounts already posted to the journal, the document balance and any cheque stay as
            ' first saved.
            con2.Execute("update proveedoranticipos set fecha=" & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",cliente='" &
                SqlTexto(txtruc.Text) & "',tipo='" & SqlTexto(cmbtipo.Text) & "',tipodoc='" & SqlTexto(cmbtipodoc.Text) & "',numfactura='" & SqlTexto(cmbfacturas.Text) & "',valor=" & Val(TXTvaloranticipo.Text) & " where numero=" & Val(txtnumero.Text))
        End If
        If actualizacion = 0 Then
            'ingreso diario de contabilidad
            Dim rev As New ADODB.Recordset
            Dim numerdiario As Long
            ' The journal number is the DIARIO counter plus one and is written back inside the
            ' same transaction. With NUMERO 41 the entry gets 42 and the counter becomes 42; with
            ' no DIARIO row the entry is numbered 1.
            rev.Open("select NUMERO from numeracion where documento='DIARIO'", con2,
           ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rev.EOF Then
                numerdiario = rev.Fields("NUMERO").Value + 1
            Else
                numerdiario = 1

            End If
            rev.Close()
            con2.Execute("UPDATE NUMERACION SET NUMERO=" & numerdiario & " WHERE documento='DIARIO'")
            '----anticipo de proveedores-----cuenta del proveedor----banco---------
            Dim periodo, NUMEROCUENTA, TIPOCUENTA
            Dim CUENTACONTABLE As String
            periodo = 1
            rev = New ADODB.Recordset
            Dim cuentaproveedor As String = ""
            Dim cuenta As String
            'cuenta proveedor 
            rev.Open("select * from proveedores where ruc='" & SqlTexto(txtruc.Text) & "'", con2, ADODB.CursorTypeEnum.adOpenForwardOnly,
                ADODB.LockTypeEnum.adLockReadOnly)
            If Not rev.EOF Then
                cuentaproveedor = rev.Fields("proveedorcuenta").Value
            End If
            rev.Close()

            ' Debit line: the advance account from settings, posted as a positive value with orden
            ' 1. It is written only if that account exists in CUENTAS; otherwise the entry gets
            ' just the other line.
            cuenta = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "")
            Dim revc As New ADODB.Recordset
            revc.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & cuenta & "'", conM, ADODB.CursorTypeEnum.adOpenForwardOnly,
                ADODB.LockTypeEnum.adLockReadOnly)
            If Not revc.EOF Then
                ' periodo is the month of the advance date, so an advance dated in March lands in
                ' period 3; hora and minuto record the time of saving, not the advance date.
                conM.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & revc.Fields("CUENTA").Value & "','" & revc.Fields("NOMBRECUENTA").Value & "'," & numerdiario & ",1,'Anticipo Proveedor','" & "ANTPROV-" & txtnumero.Text & "','" & "ING'," & Month(dtfecha.Value) & "," & Val(TXTvaloranticipo.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
            End If
            revc.Close()
            'cuenta banco
            rev = New ADODB.Recordset
            ' Credit side: with a bank code, the bank's cuenta field gives the account, and since
            ' the code was verified above the row is found.
            rev.Open("select * from bancos where codigo='" & SqlTexto(txtbanco.Text) & "'", con2, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If Not rev.EOF Then
                CUENTACONTABLE = rev.Fields("cuenta").Value

            End If
            rev.Close()
            revc = New ADODB.Recordset
            ' A blank bank code means the payment came from cash, so the account named by the
            ' FCAJACUENTA setting is used instead of a bank account.
            If Trim(txtbanco.Text) = "" Then
                revc.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "") & "'", conM,
        ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                revc.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & CUENTACONTABLE & "'", conM,
              ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            If Not revc.EOF Then
                ' The value is negated so the two lines cancel: an advance of 250 posts +250 to
                ' the advance account and -250 to the bank or cash account, both under the same
                ' diary number and reference.
                conM.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & revc.Fields("CUENTA").Value & "','" & revc.Fields("NOMBRECUENTA").Value & "'," & numerdiario & ",1,'Anticipo Proveedor','" & "ANTPROV-" & txtnumero.Text & "','ING'," & Month(dtfecha.Value) & "," & Val(TXTvaloranticipo.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & usuario & "')")
            End If
            revc.Close()

            ' The advance row stores tipo and tipodoc with a trailing space appended, which is why
            ' PresentarAnticipo trims them on load. The statement after it lowers debe and saldo
            ' of the linked document row by the advance, matching supplier and
            ' INGRESO=Val(cmbfacturas); with debe 500 and an advance of 200 both drop to 300. For
            ' a plain advance cmbfacturas is blank, Val gives 0, and only a row with INGRESO 0
            ' would change.
            con2.Execute("insert into PROVEEDORanticipos(numero,fecha,proveedor,tipo,tipodoc,numfactura,valor,numcheque,banco) values(" & Val(txtnumero.Text) & "," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & SqlTexto(txtruc.Text) & "','" & SqlTexto(cmbtipo.Text) & " ','" & SqlTexto(cmbtipodoc.Text) & " ','" & SqlTexto(cmbfacturas.Text) & "'," & Val(TXTvaloranticipo.Text) & ",'" & SqlTexto(txtnumcheque.Text) & "','" & SqlTexto(txtbanco.Text) & "')")

            'revisar los documentos debe---------------
            con2.Execute("update " & tabladoc & " set debe=debe-" & Val(TXTvaloranticipo.Text) & ",saldo=saldo-" & Val(TXTvaloranticipo.Text) & " where proveedor='" & SqlTexto(txtruc.Text) & "' and INGRESO=" & Val(cmbfacturas.Text) & "")


            ' BANCOS1 in the accounting database maps the bank code to the account number and type
            ' that the cheque and the reconciliation settings need; with no matching row both stay
            ' empty.
            Dim rb As New ADODB.Recordset
            '-----revisar debitos y creditos
            rb.Open("select * from BANCOS1 where BANCO='" & SqlTexto(txtbanco.Text) & "'", conM, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rb.EOF Then
                NumeroCuentaB = rb.Fields("NUMEROCUENTA").Value
                tipocuentaB = rb.Fields("TIPOCUENTA").Value
            End If
            rb.Close()

            If Trim(txtbanco.Text) <> "" Then
                ' The cheque row is tied to the advance by TIPODOC 'ANTPROV' and NUMDOC, which is
                ' what deletion uses to void it; Transformar writes the amount in words and the
                ' place comes from the CIUDAD setting.
                conM.Execute("insert into CHEQUES (BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documento,nombre,VALOR,Valorenletras,chequenumero,lugar,FECHAELABORACION,fechaencheque,anulado,emitido,acreditado,debitado,depositonumero,TIPODOC,NUMDOC) values('" & SqlTexto(txtbanco.Text) & "','" & NumeroCuentaB & "','" & tipocuentaB & "','Anticipo prov','" & txtnumero.Text & "','" & SqlTexto(txtnombre.Text) & "'," & Val(TXTvaloranticipo.Text) & ",'" & Transformar(Val(TXTvaloranticipo.Text)) & "'," & Val(txtnumcheque.Text) & ",'" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "Cuenca") & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & "," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'NO','SI','NO','NO',' ','ANTPROV','" & txtnumero.Text & "')")
                ' impcheques is emptied and refilled with just this cheque, found by bank,
                ' account, type and cheque number, so the cheque print run below sees one row.
                conM.Execute("delete from impcheques")
                conM.Execute("insert into impcheques select Banco,Numerocuenta,Tipocuenta,Concepto,Documento,Nombre,Valor,Valorenletras,ChequeNumero,Lugar,FechaElaboracion,FechaEnCheque,FechaCobro,Anulado,Emitido,Acreditado,Debitado,DepositoNumero from cheques where Banco = '" & SqlTexto(txtbanco.Text) & "'  and Numerocuenta ='" & NumeroCuentaB & "' and tipocuenta = '" & tipocuentaB & "'  and chequenumero ='" & Val(txtnumcheque.Text) & "'")
            End If
        End If
        ' Both commits are reached only after every write above has run; the operating database
        ' commits first.
        con2.CommitTrans()
        conM.CommitTrans()
        con2.Close()
        conM.Close()

        ' Audit and cash-register logging run after the commits, outside both transactions, for
        ' updates as well as new advances.
        RegistrarAuditoria(txtnumero.Text, "REGISTRO DE ANTICIPO PROV", "COMPRAS", usuario)
        RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Date.Now.Hour), txtnumero.Text, "ANTICIPOPROV", 0, Val(TXTvaloranticipo.Text), "MODIFICADO", Val(TXTvaloranticipo.Text), 0)


        If Trim(txtbanco.Text) <> "" Then
            ' These settings are the input of the external cheque print: company directory, bank,
            ' account, type, and place with date. They are saved before Shell, which starts the
            ' program and returns without waiting for it.
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            SaveSetting(NOMBREINFACO, "CONCILIACIONB", "BANCO", txtbanco.Text)
            SaveSetting(NOMBREINFACO, "CONCILIACIONB", "NUMEROCUENTA", NumeroCuentaB)
            SaveSetting(NOMBREINFACO, "CONCILIACIONB", "TIPOCUENTA", tipocuentaB)
            SaveSetting(NOMBREINFACO, "CONCILIACIONB", "LUGARYFECHA", GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "Cuenca") & ", " & Format(dtfecha.Value, "yyyy/MM/dd"))
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_IMPRIMECHEQ", AppWinStyle.NormalFocus)

        End If


        If actualizacion = 1 Then
            MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
        Else
            MsgBox("Registro Guardado", MsgBoxStyle.Information, "Ingreso")
        End If
        ' Printing is offered only for new advances, with the number passed on the command line.
        ' The form is then reset, which also fetches the next number.
        If Button1.Text = "Guardar" Then
            If MsgBox("IMPRIMIR Anticipo", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRANTPROV " & Val(txtnumero.Text), AppWinStyle.NormalFocus)

            End If
        End If
        nuevoAnticipo()
    End Sub

    ''' <summary>
    ''' Discards what is on screen and starts a new advance.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        nuevoAnticipo()
    End Sub
    ''' <summary>
    ''' This resets the screen to a new standalone advance. It clears the fields, hides the document
    ''' controls, sets the dates to today, fetches the next number and enables save, when the advance
    ''' account is set, with delete off.
    ''' </summary>
    Public Sub nuevoAnticipo()
        Limpiar_Textos(Me)
        cmbfacturas.Text = ""
        cmbtipo.Text = ""
        cmbtipodoc.Text = ""
        cmbtipo.Text = "SOLO ANTICIPO"
        cmbtipodoc.Visible = False
        cmbfacturas.Visible = False
        txtvalorfac.Visible = False
        Label4.Visible = False
        Label7.Visible = False
        Label8.Visible = False
        dtfecha.Value = Date.Now
        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        lbleliminado.Visible = False
        numeroAnticipo()
        Button1.Text = "Guardar"
        Button1.Enabled = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", "") <> ""
        Button3.Enabled = False
        TabControl.Visible = False
        ' Unbinding the grids leaves no rows from the last search to double-click into.
        DataGridView1.DataSource = Nothing
        DataGridView2.DataSource = Nothing
        ToolTip.SetToolTip(DataGridView1, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(DataGridView2, "Doble click para presentar en pantalla el documento")
        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")


    End Sub

    ''' <summary>
    ''' Writes the next advance number into txtnumero: 1 when the table has no rows, otherwise the
    ''' highest NUMERO plus one, so with a maximum of 27 it shows 28. The emptiness test comes first
    ''' because MAX over no rows returns NULL, which cannot be added to.
    ''' </summary>
    Public Sub numeroAnticipo()
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim med As New ADODB.Recordset
        med.Open("select TOP 1 * from proveedoranticipos", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim vacios As Long
        If med.EOF Then
            vacios = 1
            txtnumero.Text = 1
        End If
        med.Close()
        If vacios = 0 Then
            med = New ADODB.Recordset
            med.Open("select max(NUMERO) as maximo from proveedoranticipos", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not med.EOF Then
                txtnumero.Text = med.Fields("maximo").Value + 1
            End If
            med.Close()
        End If

        conn.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes an advance and reverses what saving it did. The document type chooses both the
    ''' balance table and the document header table. Only ADMINISTRADOR users pass the first check;
    ''' then FrmUsuarioClave must leave the global CLAVECOMPROBACION other than "NO", and the user
    ''' must confirm.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        'validar permiso de usuario
        Dim tablaingreso As String = "ingresocab"
        Dim tabladoc As String = "proveedorcuenta"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tabladoc = "proveedorcuenta"
                tablaingreso = "ingresocab"
            Case "NVENTA"
                tabladoc = "proveedorcuentanv"
                tablaingreso = "ingresonvcab"
            Case "NENTREGA"
                tabladoc = "proveedorcuentane"
                tablaingreso = "ingresonecab"
            Case "LCOMPRA"
                tabladoc = "proveedorcuentalc"
                tablaingreso = "lcompracab"
        End Select

        ' The permission check comes before the password prompt, so other users never see the
        ' dialog.
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
            Dim conn As New ADODB.Connection
            conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            conn.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim co As New ADODB.Connection
            co.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            co.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

            ' An advance whose document already has an ABONO row in the balance table is refused
            ' before any transaction begins, and both connections are closed on the way out.
            If Trim(cmbfacturas.Text) <> "" Then
                Dim rlh As New ADODB.Recordset
                rlh.Open("select * from " & tabladoc & " where descripcion='ABONO' and ingreso=" & Val(cmbfacturas.Text) & "", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rlh.EOF Then
                    MsgBox("Esta registrado " & "Abonos a esa factura imposible continuar", MsgBoxStyle.Information, "Nivel de Seguridad")
                    rlh.Close()
                    conn.Close()
                    co.Close()
                    Exit Sub
                End If
                rlh.Close()
            End If

            Try
                conn.BeginTrans()
                co.BeginTrans()
                Dim rs As New ADODB.Recordset
                ' The stored advance row drives the reversal; if no row has this number nothing is
                ' changed, yet the commits, audit entry and success message still run.
                rs.Open("select * from proveedoranticipos where numero=" & Val(txtnumero.Text), conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rs.EOF Then
                    'MANDAR A ACTUALIZAR LA FACTURA
                    MsgBox("La compra numero " & rs.Fields("numfactura").Value & " tiene que actualizar para finalizar el proceso de eliminar el Anticipo")
                    'SI TIENE FACTURA PONER SALDO cero a la factura
                    If rs.Fields("numfactura").Value <> "" Then
                        ' A linked document gets its valoranticipo reset to 0 in the header table
                        ' picked above, matched by refingreso.
                        conn.Execute("update " & tablaingreso & " set valoranticipo=0 where refingreso=" & rs.Fields("numfactura").Value & "")
                    End If
                    'ANULAR EL CHEQUE
                    co.Execute("update cheques set anulado='SI' where TIPODOC='ANTPROV' and NUMDOC='" & txtnumero.Text & "'")
                    ' The cheque is kept but marked anulado, while the advance row and its journal
                    ' lines, found by the ANTPROV-<number> reference, are removed.
                    conn.Execute("delete from proveedoranticipos where numero=" & Val(txtnumero.Text))
                    ' The statement after this adds the amount back to debe and saldo of the
                    ' document, the reverse of the save; it uses the values on screen, so they
                    ' must still be those loaded for this advance.
                    co.Execute("delete from transacciones where referencia='" & "ANTPROV-" & txtnumero.Text & "'")
                    'RESTAURO EL SALDO
                    conn.Execute("update " & tabladoc & " set debe=debe+" & Val(TXTvaloranticipo.Text) & ",saldo=saldo+" & Val(TXTvaloranticipo.Text) & " where proveedor='" & SqlTexto(txtruc.Text) & "' and ingreso=" & Val(cmbfacturas.Text) & "")

                End If
                rs.Close()
                conn.CommitTrans()
                co.CommitTrans()
                conn.Close()
                co.Close()
                ' Logging and the reset of the form happen only after both commits.
                RegistrarAuditoria(txtnumero.Text, "ANULACION DE ANTICIPO PROV", "COMPRAS", usuario)
                RegistrarCaja(DIRECTORIOACTUAL, DateValue(dtfecha.Value), Str(Date.Now.Hour), txtnumero.Text, "ANTICIPOPROV", 0, 0, "ELIMINADO", 0, 0)
                MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
                nuevoAnticipo()
            Catch
                ' Any error rolls back both transactions and shows the error text.
                conn.RollbackTrans()
                co.RollbackTrans()
                conn.Close()
                co.Close()
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists advances whose number lies between txtdesde and txthasta, both ends included, newest
    ''' first; the inner join with PROVEEDORES drops advances whose supplier is missing. Typing in
    ''' txtdesde copies the value into txthasta, so one number can be looked up by typing it once.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        With DataGridView2
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim oledbconn As New System.Data.OleDb.OleDbConnection
            oledbconn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim ds As New DataSet
            Dim oledbadp As System.Data.OleDb.OleDbDataAdapter
            Dim dt As New DataTable
            oledbadp = New System.Data.OleDb.OleDbDataAdapter("SELECT ant.NUMERO,ant.FECHA,ant.PROVEEDOR,PROV.NOMBRE,VALOR,ant.numfactura From proveedoranticipos ant,PROVEEDORES PROV Where ant.PROVEEDOR=PROV.ruc and numero >=" & Val(txtdesde.Text) & " AND numero<=" & Val(txthasta.Text) & "  ORDER BY numero DESC; ", oledbconn)
            oledbconn.Open()
            oledbadp.Fill(dt)
            .DataSource = dt
            oledbconn.Close()
            ' The widths and headers assume the six columns in the order selected above.
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 200
            .Columns(4).Width = 80
            .Columns(5).Width = 100
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "PROVEEDOR"
            .Columns(3).HeaderText = "NOMBRE"
            .Columns(4).HeaderText = "VALOR"
            .Columns(5).HeaderText = "NUM FACTURA"
            .VirtualMode = True
        End With
        DataGridView2.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PresentarAnticipos()

    End Sub
    ''' <summary>
    ''' Lists advances dated from dtdesde to dthasta, both days included, newest number first; dates
    ''' are formatted with FORMATF and wrapped in sigfech, as every other date in this form is
    ''' written.
    ''' </summary>
    Public Sub PresentarAnticipos()
        With DataGridView1
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim oledbconn As New System.Data.OleDb.OleDbConnection
            oledbconn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim ds As New DataSet
            Dim oledbadp As System.Data.OleDb.OleDbDataAdapter
            Dim dt As New DataTable
            oledbadp = New System.Data.OleDb.OleDbDataAdapter("SELECT ant.NUMERO,ant.FECHA,ant.PROVEEDOR,PROV.NOMBRE,VALOR,ant.numfactura From proveedoranticipos ant,PROVEEDORES PROV Where ant.PROVEEDOR=PROV.ruc and FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  ORDER BY numero DESC; ", oledbconn)
            oledbconn.Open()
            oledbadp.Fill(dt)
            .DataSource = dt
            oledbconn.Close()
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 200
            .Columns(4).Width = 80
            .Columns(5).Width = 100
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "PROVEEDOR"
            .Columns(3).HeaderText = "NOMBRE"
            .Columns(4).HeaderText = "VALOR"
            .Columns(5).HeaderText = "NUM FACTURA"
            .VirtualMode = True
        End With
        DataGridView1.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    ''' <summary>
    ''' Loads one advance into the form for viewing or deletion. The join with PROVEEDORES means an
    ''' advance whose supplier row is gone does not load at all. Save ends up disabled for any
    ''' loaded advance, and delete stays on only for ADMINISTRADOR users.
    ''' </summary>
    Public Sub PresentarAnticipo(ByVal numeroanticipo As Long)
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim med As New ADODB.Recordset
        med.Open("select ant.*,prov.nombre from proveedoranticipos ant,PROVEEDORES PROV where PROV.ruc=ant.PROVEEDOR and ant.numero=" & numeroanticipo, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not med.EOF Then
            txtnumero.Text = med.Fields("numero").Value
            dtfecha.Value = med.Fields("fecha").Value
            txtruc.Text = med.Fields("PROVEEDOR").Value
            txtnombre.Text = med.Fields("nombre").Value
            cmbtipo.Text = Trim(med.Fields("tipo").Value)
            cmbtipodoc.Text = Trim(med.Fields("tipodoc").Value)
            cmbfacturas.Text = med.Fields("numfactura").Value
            TXTvaloranticipo.Text = med.Fields("valor").Value
            txtnumcheque.Text = med.Fields("numcheque").Value
            txtbanco.Text = med.Fields("banco").Value
            ' The later line wins: Button1 is switched on and then straight off.
            Button1.Enabled = True
            Button3.Enabled = True
            Button1.Enabled = False

            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            ' The document controls follow the stored type, as they do when the user changes
            ' cmbtipo.
            If cmbtipo.Text = "SOLO ANTICIPO" Then
                cmbtipodoc.Visible = False
                cmbfacturas.Visible = False
                txtvalorfac.Visible = False
                Label4.Visible = False
                Label7.Visible = False
                Label8.Visible = False
            Else
                cmbtipodoc.Visible = True
                cmbfacturas.Visible = True
                txtvalorfac.Visible = True
                Label4.Visible = True
                Label7.Visible = True
                Label8.Visible = True
            End If
            ' A non-blank numfactura means the advance was tied to a document, and the user is
            ' told which one.
            If med.Fields("numfactura").Value <> "" Then MsgBox("Ya se a aplicado este anticipo a la factura " & med.Fields("numfactura").Value)
        End If
        med.Close()
        conn.Close()
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' The first selected cell is taken as the advance number; PresentarAnticipo converts the
        ' text to its Long parameter.
        txtnumero.Text = DataGridView2.SelectedCells(0).Value.ToString
        PresentarAnticipo(txtnumero.Text)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Same as the second grid's double-click, reading from the first grid.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = DataGridView1.SelectedCells(0).Value.ToString
        PresentarAnticipo(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' Switching the type clears both amounts, so a limit from a previous document cannot carry
    ''' over. Any type other than SOLO ANTICIPO shows the document fields and starts them at
    ''' FACTURA.
    ''' </summary>
    Private Sub cmbtipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipo.SelectedIndexChanged
        TXTvaloranticipo.Text = ""
        txtvalorfac.Text = ""
        If cmbtipo.Text = "SOLO ANTICIPO" Then
            cmbtipodoc.Visible = False
            cmbfacturas.Visible = False
            txtvalorfac.Visible = False
            Label4.Visible = False
            Label7.Visible = False
            Label8.Visible = False
        Else
            cmbtipodoc.Visible = True
            cmbfacturas.Visible = True
            txtvalorfac.Visible = True
            Label4.Visible = True
            Label7.Visible = True
            Label8.Visible = True
            cmbtipodoc.Text = "FACTURA"
        End If
    End Sub
    ''' <summary>
    ''' Fills the document list with every refingreso of the supplier from the header table of the
    ''' chosen type; the list is cleared first so documents of another supplier or type do not
    ''' remain.
    ''' </summary>
    Public Sub CargarFacturas()
        Dim tablaingreso As String = "INGRESOCAB"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tablaingreso = "INGRESOCAB"
            Case "NVENTA"
                tablaingreso = "INGRESONVCAB"
            Case "NENTREGA"
                tablaingreso = "INGRESONECAB"
            Case "LCOMPRA"
                tablaingreso = "LCOMPRACAB"
        End Select

        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        cmbfacturas.Items.Clear()
        Dim re As New ADODB.Recordset
        ' refingreso is the reference later saved as numfactura and matched against INGRESO in the
        ' balance tables.
        re.Open("select refingreso from " & tablaingreso & " where proveedor='" & SqlTexto(txtruc.Text) & "';", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
             ADODB.LockTypeEnum.adLockReadOnly)
        Do While re.EOF = False
            cmbfacturas.Items.Add(re.Fields("refingreso").Value)
            re.MoveNext()
        Loop
        re.Close()
        conn.Close()
    End Sub

    Private Sub cmbfacturas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbfacturas.SelectedIndexChanged
        Dim tabladoc As String = "proveedorcuenta"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tabladoc = "proveedorcuenta"
            Case "NVENTA"
                tabladoc = "proveedorcuentanv"
            Case "NENTREGA"
                tabladoc = "proveedorcuentane"
            Case "LCOMPRA"
                tabladoc = "proveedorcuentalc"
        End Select
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim ree As New ADODB.Recordset
        ' The document's debe becomes the ceiling checked when saving an advance applied to it;
        ' with no matching row txtvalorfac keeps its previous value.
        ree.Open("select debe from " & tabladoc & " where proveedor='" & SqlTexto(txtruc.Text) & "' and ingreso='" & SqlTexto(cmbfacturas.Text) & "'", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not ree.EOF Then
            txtvalorfac.Text = ree.Fields("debe").Value
        End If
        ree.Close()
        conn.Close()
    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,BANCO from BANCOS order by BANCO", "CODIGO   |  BANCO                            ", NombreBD, contraseñabd)
            ' The bank code is replaced only when the picker returned a choice; an empty result
            ' leaves the box as it was.
            If CodigoSeleccionado <> "" Then
                txtbanco.Text = CodigoSeleccionado
            End If
        End If
    End Sub


    Private Sub txtbanco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbanco.TextChanged

    End Sub

    ''' <summary>
    ''' Reprints the journal entry of the advance selected in the first grid: VerAsientoCompraVenta
    ''' takes the ANTPROV- prefix and the advance number and returns the diary number, the
    ''' accounting is refreshed for the current year and month, and the report program is started
    ''' with that diary number. Button8 and Button15 do the same for the second and third grids.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim PREFIJO As String = "ANTPROV-"
        Dim numerodiario As Long
        'INVOCASION DIRECTA A REIMPRESION DE UN ASIENTO
        numerodiario = VerAsientoCompraVenta(PREFIJO, DataGridView1.SelectedCells(0).Value.ToString)
        ActualizarLaContabilidad(DateAndTime.Now().Year, DateAndTime.Now().Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & numerodiario, AppWinStyle.NormalFocus)

    End Sub


    ''' <summary>
    ''' Prints the advance selected in the first grid after confirmation; Button11 and Button14 do
    ''' the same for the second and third grids. Val keeps only the leading number of the cell text.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If MsgBox("IMPRIMIR Anticipo", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRANTPROV " & Val(DataGridView1.SelectedCells(0).Value.ToString), AppWinStyle.NormalFocus)

        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If MsgBox("IMPRIMIR Anticipo", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRANTPROV " & Val(DataGridView2.SelectedCells(0).Value.ToString), AppWinStyle.NormalFocus)

        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim PREFIJO As String = "ANTPROV-"
        Dim numerodiario As Long
        'INVOCASION DIRECTA A REIMPRESION DE UN ASIENTO
        numerodiario = VerAsientoCompraVenta(PREFIJO, DataGridView2.SelectedCells(0).Value.ToString)
        ActualizarLaContabilidad(DateAndTime.Now().Year, DateAndTime.Now().Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & numerodiario, AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Backfills cheque records: for each advance with a bank code it looks up the bank's account,
    ''' the supplier's name and any ANTPROV cheque already tied to that advance number, and inserts
    ''' a cheque only where none exists. With three advances carrying a bank and one already having
    ''' its cheque, the final message reports 2.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("registro de anticipos ")
        ' Answering No stops before any connection is opened.
        If MsgBox("registras anticipos registrados en banco ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim contador As Long = 0
        Dim conn As New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim reafac As New ADODB.Recordset
        reafac.Open("select * from proveedoranticipos where banco<>''", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
             ADODB.LockTypeEnum.adLockReadOnly)
        Do While reafac.EOF = False
            Dim numCuenta, CuentaTipo, proveedor As String
            Dim rver As New ADODB.Recordset
            rver.Open("select * from bancos1 where banco='" & reafac.Fields("banco").Value & "'", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
                 ADODB.LockTypeEnum.adLockReadOnly)
            If rver.EOF = False Then
                numCuenta = rver.Fields("numerocuenta").Value
                CuentaTipo = rver.Fields("tipocuenta").Value
            End If
            rver.Close()

            rver = New ADODB.Recordset
            rver.Open("select * from proveedores where ruc='" & reafac.Fields("proveedor").Value & "'", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
                 ADODB.LockTypeEnum.adLockReadOnly)
            If rver.EOF = False Then
                proveedor = rver.Fields("nombre").Value
            End If
            rver.Close()
            rver = New ADODB.Recordset
            rver.Open("select * from cheques where tipodoc='ANTPROV' and numdoc ='" & reafac.Fields("numero").Value & "'", conn, ADODB.CursorTypeEnum.adOpenForwardOnly,
                 ADODB.LockTypeEnum.adLockReadOnly)
            ' Only advances without a cheque get one, so running this again does not duplicate
            ' cheques already present.
            If rver.EOF = True Then

                ' The cheque copies the advance date into both the elaboration and cheque dates
                ' and marks it emitted and not cancelled, with the same flags a save writes.
                conn.Execute("insert into CHEQUES (BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documento,nombre,VALOR,Valorenletras,chequenumero,lugar,FECHAELABORACION,fechaencheque,anulado,emitido,acreditado,debitado,depositonumero,TIPODOC,NUMDOC) values('" & reafac.Fields("banco").Value & "','" & numCuenta & "','" & CuentaTipo & "','Anticipo prov','" & reafac.Fields("numero").Value & "','" & proveedor & "'," & reafac.Fields("valor").Value & ",'" & Transformar(reafac.Fields("valor").Value) & "'," & reafac.Fields("numcheque").Value & ",'" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "Cuenca") & "'," & sigfech & Format(reafac.Fields("fecha").Value, FORMATF) & sigfech & "," & sigfech & Format(reafac.Fields("fecha").Value, FORMATF) & sigfech & ",'NO','SI','NO','NO',' ','ANTPROV','" & reafac.Fields("numero").Value & "')")
                contador = contador + 1
            End If
            rver.Close()
            reafac.MoveNext()
        Loop
        reafac.Close()
        conn.Close()
        MsgBox("Anticipos registrados en banco " & contador)
    End Sub

    ''' <summary>
    ''' Keeps the range to a single number unless txthasta is edited after txtdesde.
    ''' </summary>
    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        txthasta.Text = txtdesde.Text
    End Sub

    ''' <summary>
    ''' F1 fills the supplier boxes used by the third grid's search and clears the picker globals;
    ''' an empty choice leaves both boxes unchanged.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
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
    ''' Lists every advance of the supplier in txtproveedor, newest first, with the same columns as
    ''' the other two grids.
    ''' </summary>
    Private Sub Button13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        With DataGridView3
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim oledbconn As New System.Data.OleDb.OleDbConnection
            oledbconn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim ds As New DataSet
            Dim oledbadp As System.Data.OleDb.OleDbDataAdapter
            Dim dt As New DataTable
            oledbadp = New System.Data.OleDb.OleDbDataAdapter("SELECT ant.NUMERO,ant.FECHA,ant.PROVEEDOR,PROV.NOMBRE,VALOR,ant.numfactura From proveedoranticipos ant,PROVEEDORES PROV Where ant.PROVEEDOR=PROV.ruc and prov.ruc='" & SqlTexto(txtproveedor.Text) & "' ORDER BY numero DESC; ", oledbconn)
            oledbconn.Open()
            oledbadp.Fill(dt)
            .DataSource = dt
            oledbconn.Close()
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 200
            .Columns(4).Width = 80
            .Columns(5).Width = 100
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "PROVEEDOR"
            .Columns(3).HeaderText = "NOMBRE"
            .Columns(4).HeaderText = "VALOR"
            .Columns(5).HeaderText = "NUM FACTURA"
            .VirtualMode = True
        End With
        DataGridView3.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim PREFIJO As String = "ANTPROV-"
        Dim numerodiario As Long
        'INVOCASION DIRECTA A REIMPRESION DE UN ASIENTO
        numerodiario = VerAsientoCompraVenta(PREFIJO, DataGridView3.SelectedCells(0).Value.ToString)
        ActualizarLaContabilidad(DateAndTime.Now().Year, DateAndTime.Now().Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & numerodiario, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If MsgBox("IMPRIMIR Anticipo", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Ingreso") = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRANTPROV " & Val(DataGridView3.SelectedCells(0).Value.ToString), AppWinStyle.NormalFocus)

        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        TabControl.Visible = False
    End Sub

    'duplica las comillas simples de un texto que va dentro de una sentencia SQL
    Private Function SqlTexto(ByVal valor As String) As String
        ' For example A'B becomes A''B, which SQL reads back as A'B inside quotes.
        Return Replace(valor, "'", "''")
    End Function
End Class
