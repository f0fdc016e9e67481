''' <summary>
''' Records debit notes against customers and keeps them in step across separate databases: the main
''' one (note header, customer account row, numbering), the accounting one reached by NombreBDCON
''' (journal lines in transacciones), and a third reached by NombreBDKAR that is opened alongside
''' them. Button1 saves a new note when its caption is "Guardar" and rewrites an existing one when
''' PresentarND has switched it to "Actualizar". NuevaND resets the form to the new-note state.
''' Three search grids (by date range, by customer, by number range) load a note back into the form
''' on double-click. Lookups go through PresentarLista, which hands its pick back in the shared
''' globals CodigoSeleccionado and DescripcionSeleccionado. Printing launches PrParametros.exe with
''' the note number.
''' </summary>
Public Class FrmNDCliente

    ''' <summary>
    ''' Puts the form in the top-left corner and starts it on a fresh note with the next number
    ''' already assigned.
    ''' </summary>
    Private Sub FrmNDCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Call NuevaND()
    End Sub

    ''' <summary>
    ''' Doubles every apostrophe so the text can sit inside a quoted SQL literal; for example abc'd
    ''' becomes abc''d.
    ''' </summary>
    Private Function TextoSQL(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    ''' <summary>
    ''' Each step has its own empty Catch, so a failed rollback (for example when no transaction is
    ''' open) still lets Close run, and nothing is raised from here. That lets Button1's Catch call
    ''' it for all three connections and then rethrow the original error.
    ''' </summary>
    Private Sub DeshacerConexion(ByVal cn As ADODB.Connection)
        Try
            cn.RollbackTrans()
        Catch
        End Try
        Try
            cn.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the shared picker over all customers. PresentarLista returns the choice through the
    ''' globals CodigoSeleccionado and DescripcionSeleccionado, which are reset to "" after copying
    ''' so a later picker does not see a stale pick. Enter reloads the details for whatever RUC was
    ''' typed.
    ''' </summary>
    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select ruc,nombre from clientes order by nombre", "RUC                     |  NOMBRE DE CLIENTE                                  ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
            ' Runs even when the picker was cancelled, so the fields are refreshed from whatever
            ' RUC is already in the box.
            Call PresentarClientes()
        End If
        If e.KeyCode = Keys.Enter Then
            Call PresentarClientes()
        End If
    End Sub

    Private Sub txtruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtruc.TextChanged

    End Sub

    ''' <summary>
    ''' Looks up the exact RUC in txtruc. When there is no match, the name, address and phone fields
    ''' keep their previous contents instead of being cleared.
    ''' </summary>
    Public Sub PresentarClientes()
        Dim mconexion As ADODB.Connection
        mconexion = New ADODB.Connection
        mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim Mrecordsetrefe As New ADODB.Recordset
        Mrecordsetrefe.Open("select * from clientes where RUC='" & TextoSQL(txtruc.Text) & "';", mconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Mrecordsetrefe.EOF = False Then
            ' Appending "" turns a DBNull field into an empty string, so a customer without an
            ' address or phone loads as blank text rather than raising an error.
            txtnombre.Text = Mrecordsetrefe.Fields("NOMBRE").Value & ""
            txtdir.Text = Mrecordsetrefe.Fields("DIRECCION").Value & ""
            txttelefono.Text = Mrecordsetrefe.Fields("TELEFONO").Value & ""
        End If
        Mrecordsetrefe.Close()
        mconexion.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call NuevaND()
    End Sub

    ''' <summary>
    ''' Handles both saving a new note and updating a loaded one, chosen by the button caption. A
    ''' cuenta is required because it receives the offsetting journal line further down.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtcuenta.Text) = "" Then
            MsgBox("Escoja una cuenta contable")
            Exit Sub
        End If
        ' For a new note the number is read again just before saving, so it reflects NUMERACION at
        ' save time rather than when the form was opened.
        If Button1.Text = "Guardar" Then
            Call NumeroND() 'asigna un numero a la nota de debito nueva si es para guardar
        End If
        Dim mconexion As ADODB.Connection
        mconexion = New ADODB.Connection
        mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim mconexionKARDEX As ADODB.Connection
        mconexionKARDEX = New ADODB.Connection
        mconexionKARDEX.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexionKARDEX.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
        Dim mconexionCON As ADODB.Connection
        mconexionCON = New ADODB.Connection
        mconexionCON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexionCON.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' There is one transaction per database. The Try below covers every write, and its Catch
        ' rolls back all three and rethrows, so the success messages and NuevaND are reached only
        ' after all three commits.
        mconexion.BeginTrans()
        mconexionKARDEX.BeginTrans()
        mconexionCON.BeginTrans()
        Try
        ' An update is a delete followed by the same inserts as a new note. The old account row
        ' (matched by factura), the header and every journal line with reference "ND-CLI-<numero>"
        ' are removed, then rebuilt with the same number.
        If Button1.Text <> "Guardar" Then
            mconexion.Execute("delete from clientecuentanotadebito where factura='" & txtnumero.Text & "'")
            mconexion.Execute("delete from notadebitocliente where NUMERO=" & txtnumero.Text & "")
            mconexionCON.Execute("delete from transacciones where referencia='" & "ND-CLI-" & txtnumero.Text & "'")
        End If
        ' Val yields 0 for empty or non-numeric text. sigfech wraps the date formatted with
        ' FORMATF to make the date literal. Every saved or rewritten note gets estado 'REGISTRO'.
        mconexion.Execute("insert into notadebitocliente(numero,fecha,ruc,concepto,valor,estado,cuenta) values(" & Val(txtnumero.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & TextoSQL(txtruc.Text) & "','" & TextoSQL(txtconcepto.Text) & "'," & Val(txtvalor.Text) & ",'REGISTRO','" & TextoSQL(txtcuenta.Text) & "')")
        'inserta en la cuenta cliente
        mconexion.Execute("insert into clientecuentanotadebito(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco,valornc) values('" & IIf(txtruc.Text = "", " ", TextoSQL(txtruc.Text)) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & txtnumero.Text & "','CONTADO','FACTURA','" & txtnumero.Text & "'," & sigfech & Format(Now, FORMATF) & sigfech & "," & Val(txtvalor.Text) & "," & 0 & "," & Val(txtvalor.Text) & "," & Val(txtvalor.Text) & "," & 0 & "," & 0 & ",'" & "NE" & "','BANC',0)")
        ' Only new notes move the NDCLIENTE counter. For example, a stored 41 makes NumeroND show
        ' 42, saving sets the counter to 42, and the next new note shows 43.
        If Button1.Text = "Guardar" Then
            mconexion.Execute("UPDATE NUMERACION SET numero=" & Val(txtnumero.Text) & " WHERE DOCUMENTO='NDCLIENTE'")
        End If
        'actualiza numero de diario
        Dim Rnd As New ADODB.Recordset 'num de diario
        ' The journal number is the last DIARIO value plus one, or 1 when no DIARIO row is found.
        ' For example, a stored 120 gives 121, which is written back at once inside the same
        ' transaction.
        Rnd.Open("select NUMERO from numeracion where documento='DIARIO'", mconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim mnumdiario As Long
        If Rnd.EOF = False Then
            mnumdiario = Rnd.Fields("NUMERO").Value + 1
        Else
            mnumdiario = 1
        End If
        Rnd.Close()
        mconexion.Execute("UPDATE NUMERACION SET NUMERO=" & mnumdiario & " WHERE documento='DIARIO'")

        Dim xcuentacliente = ""
        Rnd = New ADODB.Recordset
        ' The customer's ledger account comes from clientes.clientecuenta. If the RUC is not
        ' found, xcuentacliente stays "", no CUENTAS row matches, and the customer-side line is
        ' not posted.
        Rnd.Open("select * from CLIENTES where ruc='" & TextoSQL(Trim(txtruc.Text)) & "'", mconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rnd.EOF = False Then
            xcuentacliente = Rnd.Fields("clientecuenta").Value
        End If
        Rnd.Close()
        Dim Rcuentas As New ADODB.Recordset 'busca cuenta del cliente
        Rcuentas.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & xcuentacliente & "'", mconexionCON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rcuentas.EOF = False Then
            ' Customer-side line: a positive valor on the customer's account. Its description is
            ' the first 35 characters of the concept, three spaces, then the first 35 characters
            ' of the name. periodo is the month of the note date.
            mconexionCON.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & Rcuentas.Fields("CUENTA").Value & "','" & TextoSQL(Rcuentas.Fields("NOMBRECUENTA").Value) & "'," & mnumdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & "ND-CLI-" & txtnumero.Text & "','ING'," & Month(dtfecha.Value) & "," & Val(txtvalor.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
        End If
        Rcuentas = New ADODB.Recordset
        ' Offsetting line on the chosen txtcuenta, with the same diario and reference but a
        ' negated value, so the pair sums to zero. For example, a valor of 50 posts +50 to the
        ' customer account and -50 to the chosen account.
        Rcuentas.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(txtcuenta.Text) & "'", mconexionCON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rcuentas.EOF = False Then
            mconexionCON.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & Rcuentas.Fields("CUENTA").Value & "','" & TextoSQL(Rcuentas.Fields("NOMBRECUENTA").Value) & "'," & mnumdiario & ",1,'" & TextoSQL(Mid(txtconcepto.Text, 1, 35)) & "   " & TextoSQL(Mid(txtnombre.Text, 1, 35)) & "','" & "ND-CLI-" & txtnumero.Text & "','ING'," & Month(dtfecha.Value) & "," & (Val(txtvalor.Text) * -1) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
        End If
        Rcuentas.Close()
        ' Deletes every zero-valued row in transacciones, not only this note's rows. When txtvalor
        ' is empty or non-numeric, Val gives 0 and both lines just posted are removed here.
        mconexionCON.Execute("delete from TRANSACCIONES WHERE VALOR=0")
        mconexion.CommitTrans()
        mconexionKARDEX.CommitTrans()
        mconexionCON.CommitTrans()
        mconexion.Close()
        mconexionKARDEX.Close()
        mconexionCON.Close()
        Catch
            Call DeshacerConexion(mconexion)
            Call DeshacerConexion(mconexionKARDEX)
            Call DeshacerConexion(mconexionCON)
            Throw
        End Try

        ' Runs only after all commits succeed. Answering No to printing returns before NuevaND, so
        ' the saved note's data stays on screen.
        If Button1.Text = "Guardar" Then
            MsgBox("Registro Guardado", MsgBoxStyle.Information, "Ingreso")
            If MsgBox("Imprimir Nota debito", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Stores DIRECTORIOACTUAL in the application settings, then launches the external
            ' print program with /IMPNDCLI and the note number. Shell returns without waiting for
            ' that program.
            Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPNDCLI " & Val(txtnumero.Text), AppWinStyle.NormalFocus)
        Else
            MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
        End If
        Call NuevaND()

    End Sub

    ''' <summary>
    ''' Only ADMINISTRADOR users may delete, and they must also pass FrmUsuarioClave, which reports
    ''' the result through CLAVECOMPROBACION. The delete is soft: the header stays with
    ''' ESTADO='ELIMINADO' while its account row and journal lines are removed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        FrmUsuarioClave.ShowDialog()
        If CLAVECOMPROBACION = "NO" Then Exit Sub
        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
            Dim mconexion As ADODB.Connection
            mconexion = New ADODB.Connection
            mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
            Dim mconexionCON As ADODB.Connection
            mconexionCON = New ADODB.Connection
            mconexionCON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            mconexionCON.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
            Dim mconexionKAR As ADODB.Connection
            mconexionKAR = New ADODB.Connection
            mconexionKAR.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            mconexionKAR.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)
            mconexion.BeginTrans()
            mconexionCON.BeginTrans()
            mconexionKAR.BeginTrans()
            mconexion.Execute("DELETE FROM clientecuentanotadebito where FACTURA='" & txtnumero.Text & "'")
            ' Keeping the header row means the number stays taken. When the note is reloaded,
            ' PresentarND sees ELIMINADO, disables both buttons and shows the status label.
            mconexion.Execute("UPDATE notadebitocliente SET ESTADO='ELIMINADO' where NUMERO=" & txtnumero.Text & "")
            mconexionCON.Execute("delete from transacciones where referencia='" & "ND-CLI-" & txtnumero.Text & "'")
            mconexion.CommitTrans()
            mconexionKAR.CommitTrans()
            mconexionCON.CommitTrans()
            mconexion.Close()
            mconexionKAR.Close()
            mconexionCON.Close()
            MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
            Call NuevaND()
        End If
    End Sub

    ''' <summary>
    ''' Shows the search tabs. Buttons 6, 7 and 8 hide them again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the form to the new-note state. It clears the text boxes, sets all three dates to
    ''' today and takes a fresh number. The caption goes back to "Guardar", and Delete stays
    ''' disabled until PresentarND loads an existing, non-locked note for an administrator.
    ''' </summary>
    Public Sub NuevaND()
        Call Limpiar_Textos(Me)
        dtfecha.Value = Now
        dtdesde.Value = Now
        dthasta.Value = Now
        Dim mconexion As ADODB.Connection 'conexión con la Base   
        mconexion = New ADODB.Connection
        mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        mconexion.Close()
        Call NumeroND() 'asigna un numero a la nota de debito nueva
        lbleliminado.Visible = False
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        TabControl.Visible = False
        ToolTip.SetToolTip(txtruc, "F1 Busqueda de Clientes, o si no digite el ruc del cliente y enter para crear")
    End Sub

    ''' <summary>
    ''' Sets txtnumero to the highest NDCLIENTE counter plus one; for example, a stored 41 gives 42.
    ''' The Else branch gives 1 when the query returns no row.
    ''' </summary>
    Public Sub NumeroND()
        Dim mconexion As ADODB.Connection
        mconexion = New ADODB.Connection
        mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim Rrefe As New ADODB.Recordset
        Rrefe.Open("select max(numero) as maximo from NUMERACION where DOCUMENTO='NDCLIENTE' ", mconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rrefe.EOF = False Then
            txtnumero.Text = Rrefe.Fields("maximo").Value + 1
        Else
            txtnumero.Text = 1
        End If
        Rrefe.Close()
        mconexion.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Call PresentarND()
    End Sub
    ''' <summary>
    ''' Fills the first grid with notes dated inside dtdesde..dthasta, both ends included, newest
    ''' number first. The join with clientes leaves out notes whose RUC has no customer row. Column
    ''' indexes 0–6 follow the SELECT order, so changing the SELECT means changing the widths and
    ''' headers too. Column 0 holds the number that double-click and printing read.
    ''' </summary>
    Public Sub PresentarND()
        With DataGridView1
            ' VirtualMode is off while the data is bound and turned back on after the columns are
            ' set up.
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim MiConexion As System.Data.OleDb.OleDbConnection
            MiConexion = New System.Data.OleDb.OleDbConnection()
            MiConexion.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim Midataset As New DataSet
            Dim dt As DataTable
            dt = New DataTable
            Dim da As System.Data.OleDb.OleDbDataAdapter
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT numero, concepto, FECHA, cab.ruc,c.NOMBRE, cab.valor, cab.estado From notadebitocliente cab,clientes c Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  AND cab.ruc=c.RUC ORDER BY cab.numero DESC; ", MiConexion)
            MiConexion.Open()
            da.Fill(dt)
            .DataSource = dt
            MiConexion.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 300
            .Columns(0).HeaderText = "REF" ' cambia el texto de la cabecera de la columna
            .Columns(1).HeaderText = "DESCRIPCION" ' cambia el texto de la cabecera de la columna
            .Columns(2).HeaderText = "FECHA" ' cambia el texto de la cabecera de la columna
            .Columns(3).HeaderText = "RUC CLIENTE" ' cambia el texto de la cabecera de la columna
            .Columns(4).HeaderText = "NOMBRE" ' cambia el texto de la cabecera de la columna
            .Columns(5).HeaderText = "VALOR" ' cambia el texto de la cabecera de la columna
            .Columns(6).HeaderText = "ESTADO" ' cambia el texto de la cabecera de la columna
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
        DataGridView1.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    ''' <summary>
    ''' Relies on the first selected cell holding the note number. The text is converted to Long
    ''' when passed to the PresentarND overload that takes a number.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = DataGridView1.SelectedCells(0).Value.ToString
        Call PresentarND(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' Loads one note joined with its customer into the form and switches Button1 to "Actualizar"
    ''' with the number box locked. ELIMINADO or PROCESADO notes disable both buttons and show the
    ''' status. Non-administrators always get both buttons disabled. If no row matches, the form is
    ''' left as it was.
    ''' </summary>
    Sub PresentarND(ByVal numero As Long)
        Dim mconexion As ADODB.Connection 'conexión con la Base   
        mconexion = New ADODB.Connection
        mconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        mconexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim Rreferecia As New ADODB.Recordset
        Rreferecia.Open("select cab.*,cli.nombre,cli.telefono,cli.direccion from notadebitocliente CAB,CLIENTES cli where cab.RUC=cli.ruc and cab.NUMERO=" & numero & "", mconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Rreferecia.EOF = False Then
            Button1.Text = "Actualizar"
            txtnumero.Enabled = False
            ' Reading cuenta first matters: Button1 refuses to save when this box is empty.
            txtcuenta.Text = Rreferecia.Fields("cuenta").Value
            If Rreferecia.Fields("estado").Value = "ELIMINADO" Or Rreferecia.Fields("estado").Value = "PROCESADO" Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = Rreferecia.Fields("estado").Value
            Else
                Button1.Enabled = True
                Button3.Enabled = True
                lbleliminado.Visible = False
            End If
            dtfecha.Value = Rreferecia.Fields("fecha").Value
            txtruc.Text = Rreferecia.Fields("RUC").Value
            txtnombre.Text = Rreferecia.Fields("nombre").Value
            txtdir.Text = Rreferecia.Fields("direccion").Value
            txtconcepto.Text = Rreferecia.Fields("concepto").Value
            txtvalor.Text = Rreferecia.Fields("VALOR").Value
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
            TabControl.Visible = False
        End If
        Rreferecia.Close()
        mconexion.Close()

    End Sub

    ''' <summary>
    ''' Prints the note whose number is in the first selected cell of the date-range grid. The cell
    ''' text converts to Long, so the selected cell must hold a number.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If MsgBox("Imprimir Nota debito", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        Else
            Dim documento As Long
            documento = DataGridView1.SelectedCells(0).Value.ToString
            Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPNDCLI " & documento, AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Fills the customer filter used by the per-customer search. The picker lists CLIENTES, and
    ''' the chosen RUC drives Button11's query.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select ruc,nombre from CLIENTES order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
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
    ''' Lists every note for the RUC in txtproveedor, with the same column layout as the date-range
    ''' grid so double-click and print read column 0 the same way.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        With DataGridView2
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim MiConexion As System.Data.OleDb.OleDbConnection
            MiConexion = New System.Data.OleDb.OleDbConnection()
            MiConexion.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim Midataset As New DataSet
            Dim dt As DataTable
            dt = New DataTable
            Dim da As System.Data.OleDb.OleDbDataAdapter
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT numero, concepto, FECHA, cab.ruc,c.NOMBRE, cab.valor, cab.estado From notadebitocliente cab,clientes c Where CAB.RUC='" & TextoSQL(txtproveedor.Text) & "' AND cab.ruc=c.RUC ORDER BY cab.numero DESC; ", MiConexion)
            MiConexion.Open()
            da.Fill(dt)
            .DataSource = dt
            MiConexion.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 300
            .Columns(0).HeaderText = "REF" ' cambia el texto de la cabecera de la columna
            .Columns(1).HeaderText = "DESCRIPCION" ' cambia el texto de la cabecera de la columna
            .Columns(2).HeaderText = "FECHA" ' cambia el texto de la cabecera de la columna
            .Columns(3).HeaderText = "RUC CLIENTE" ' cambia el texto de la cabecera de la columna
            .Columns(4).HeaderText = "NOMBRE" ' cambia el texto de la cabecera de la columna
            .Columns(5).HeaderText = "VALOR" ' cambia el texto de la cabecera de la columna
            .Columns(6).HeaderText = "ESTADO" ' cambia el texto de la cabecera de la columna
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
        DataGridView2.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    ''' <summary>
    ''' Lists notes numbered from txtdesde to txthasta, both included. Val turns blank or
    ''' non-numeric bounds into 0, so for example 10 to 20 returns notes 10 through 20.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        With DataGridView3
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim MiConexion As System.Data.OleDb.OleDbConnection
            MiConexion = New System.Data.OleDb.OleDbConnection()
            MiConexion.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim Midataset As New DataSet
            Dim dt As DataTable
            dt = New DataTable
            Dim da As System.Data.OleDb.OleDbDataAdapter
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT numero, concepto, FECHA, cab.ruc,c.NOMBRE, cab.valor, cab.estado From notadebitocliente cab,clientes c Where CAB.NUMERO>=" & Val(txtdesde.Text) & " AND CAB.NUMERO<=" & Val(txthasta.Text) & " AND cab.ruc=c.RUC ORDER BY cab.numero DESC; ", MiConexion)
            MiConexion.Open()
            da.Fill(dt)
            .DataSource = dt
            MiConexion.Close()
            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 300
            .Columns(0).HeaderText = "REF" ' cambia el texto de la cabecera de la columna
            .Columns(1).HeaderText = "DESCRIPCION" ' cambia el texto de la cabecera de la columna
            .Columns(2).HeaderText = "FECHA" ' cambia el texto de la cabecera de la columna
            .Columns(3).HeaderText = "RUC CLIENTE" ' cambia el texto de la cabecera de la columna
            .Columns(4).HeaderText = "NOMBRE" ' cambia el texto de la cabecera de la columna
            .Columns(5).HeaderText = "VALOR" ' cambia el texto de la cabecera de la columna
            .Columns(6).HeaderText = "ESTADO" ' cambia el texto de la cabecera de la columna
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        End With
        DataGridView3.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Same load-on-double-click as the first grid, reading the number from the per-customer grid.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        txtnumero.Text = DataGridView2.SelectedCells(0).Value.ToString
        Call PresentarND(txtnumero.Text)
    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub

    ''' <summary>
    ''' Same load-on-double-click, reading the number from the number-range grid.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        txtnumero.Text = DataGridView3.SelectedCells(0).Value.ToString
        Call PresentarND(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' F1 lists only accounts with tipo='M' from the accounting database, and only the code is
    ''' copied into txtcuenta. Button1 later matches that code against CUENTAS for the offsetting
    ''' line.
    ''' </summary>
    Private Sub txtcuenta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select CUENTA,NOMBRECUENTA from cuentas where tipo='M' order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txtcuenta.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcuenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuenta.TextChanged

    End Sub

    ''' <summary>
    ''' Prints the note selected in the per-customer grid, launching the external program the same
    ''' way as after saving.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If MsgBox("Imprimir Nota debito", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        Else
            Dim documento As Long
            documento = DataGridView2.SelectedCells(0).Value.ToString
            Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPNDCLI " & documento, AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Prints the note selected in the number-range grid, launching the external program the same
    ''' way as after saving.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If MsgBox("Imprimir Nota debito", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        Else
            Dim documento As Long
            documento = DataGridView3.SelectedCells(0).Value.ToString
            Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPNDCLI " & documento, AppWinStyle.NormalFocus)
        End If
    End Sub
End Class
