' Records protested customer cheques. The form numbers each new protest and builds a two-line
' journal entry from the customer's account and the destination bank's account. On save it writes
' the protest, a customer charge, a bank debit and the journal lines across two databases inside
' paired transactions. A void removes those postings and flags the protest record. Two grids list
' protests by date or by number range, double-clicking a row reloads it without allowing a new
' save, and report buttons start an external program for its journal entry.
Imports MSFlexGridLib
Imports System.Data.OleDb
Imports ADODB
Imports System.Drawing.Color
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmCliChequeProtestado
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets the form for a new protest. Row 3 of GRILLA is cleared because it is the only row the
    ''' user fills by hand; rows 1 and 2 are rewritten by GENERARASIENTO. Setting Button1 to
    ''' "Guardar" puts the save handler in insert mode.
    ''' </summary>
    Sub nuevochequeprotestado()
        lbleliminado.Visible = False
        Limpiar_Textos(Me)
        dtfecha.Value = Now.Date
        dtfechacheque.Value = Now.Date

        ' Clearing txtruc and txtvalor raises their TextChanged handlers when they held text, so
        ' the journal grid is rebuilt from the now-empty fields.
        txtruc.Text = ""
        txtnombre.Text = ""
        txtdocumento.Text = ""
        txtbanco.Text = ""
        txtvalor.Text = ""

        dtdesde.Value = Date.Now
        dthasta.Value = Date.Now
        ' Columns 0 to 3 of row 3 hold account code, account name, debit and credit, as the save
        ' loop reads them.
        For c As Integer = 0 To 3
            GRILLA.TextMatrix(3, c) = ""
        Next
        lbleliminado.Visible = False
        numerochequeprotestado()
        Button1.Text = "Guardar"
        Button1.Enabled = True
        Button3.Enabled = False
        TabControl.Visible = False
        DataGridView1.DataSource = Nothing
        DataGridView2.DataSource = Nothing
        ' Default bounds for the number-range search used by Button12_Click.
        txtdesde.Text = "PR0000001"
        txthasta.Text = "PR0000001"
    End Sub
    ''' <summary>
    ''' Computes the next protest number into txtnumero, using the highest stored NUMERO.
    ''' </summary>
    Sub numerochequeprotestado()
        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rsNumCheque As New ADODB.Recordset
        rsNumCheque.Open("select TOP 1 * from chequesprotestados", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim lUltimoNumeroCheque As Long

        ' lUltimoNumeroCheque is only a flag here. It is 1 when the table is empty, and 0 means
        ' the number query must still run.
        If rsNumCheque.EOF = True Then
            lUltimoNumeroCheque = 1
            txtnumero.Text = 1
        End If
        rsNumCheque.Close()
        If lUltimoNumeroCheque = 0 Then
            rsNumCheque = New ADODB.Recordset
            ' The next number is the highest stored number plus one.
            rsNumCheque.Open("select MAX(NUMERO) as maximo from chequesprotestados", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rsNumCheque.EOF = False Then
                ' Mid from position 3 drops the two-letter prefix before Val. For example,
                ' "PR0000041" gives 41, and the next number is 42.
                txtnumero.Text = Val(Mid(rsNumCheque.Fields.Item("MAXIMO").Value, 3)) + 1
            End If
            rsNumCheque.Close()
        End If

        cn.Close()
        ' Both branches end here, so the shown number always carries the "PR" prefix and is passed
        ' to EncerarPuntoemision with width 7.
        txtnumero.Text = "PR" & EncerarPuntoemision(txtnumero.Text, 7)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        nuevochequeprotestado()
    End Sub

    Private Sub FrmCliChequeProtestado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Colours columns 0 and 1 of row 3 as the manual account row that GRILLA_KeyDownEvent lets
        ' the user fill with F1.
        GRILLA.Row = 3
        GRILLA.Col = 0
        GRILLA.CellBackColor = Color.Green
        GRILLA.Col = 1
        GRILLA.CellBackColor = Color.Green


        ' The form is reset first, so the list below is filtered by the fresh dtdesde/dthasta
        ' values, which are both today.
        nuevochequeprotestado()
        LISTARCHEQUESPROTESTADOS()
    End Sub

    ''' <summary>
    ''' Saves a new protest. Each check stops at the first empty required field, so only one message
    ''' is shown per click.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(txtruc.Text) = "" Then
            MsgBox("Ingrese ruc", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If Trim(TXTBANCODESTINO.Text) = "" Then
            MsgBox("Ingrese Banco destino", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If Trim(txtvalor.Text) = "" Then
            MsgBox("Ingrese Valor", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        If Trim(txtdocumento.Text) = "" Then
            MsgBox("Ingrese Documento/Fac", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If

        If Trim(txtconcepto.Text) = "" Then
            MsgBox("Ingrese Concepto del Protesto", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If


        Dim lGrabar As Long

        ' Any caption other than "Actualizar" means insert mode.
        If Button1.Text = "Actualizar" Then
            lGrabar = 1

        Else
            lGrabar = 0
        End If

        Dim rsNumCheque As New Recordset
        Dim rsDatosCliente As New Recordset
        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        If lGrabar = 0 Then
        End If
        cn.Close()
        ' In insert mode the number is computed again just before writing, so a number saved
        ' elsewhere since the form was reset is taken into account.
        If lGrabar = 0 Then
            numerochequeprotestado()
        End If

        ' cn1 opens the database named by NombreBD and receives chequesprotestados and
        ' clientecuentane. cn2 opens the one named by NombreBDCON and receives numeracion,
        ' BANCOS1, documentos and transacciones.
        Dim cn1 As New Connection
        Dim cn2 As New Connection
        cn1.CursorLocation = CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)

        cn2.CursorLocation = CursorLocationEnum.adUseClient
        cn2.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        'COMENZAMOS LA TRANSACCION

        Dim bConfirmado As Boolean = False
        Try
        cn1.BeginTrans()
        cn2.BeginTrans()

        rsNumCheque = New ADODB.Recordset
        ' The DIARIO row of numeracion holds the last journal number used. The new entry takes
        ' that number plus one, or 1 when no row is found.
        rsNumCheque.Open("select NUMERO from numeracion where documento='" & "DIARIO" & "'", cn2, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim lnumerodiario As Long
        If rsNumCheque.EOF = False Then
            lnumerodiario = rsNumCheque.Fields.Item("NUMERO").Value + 1
        Else
            lnumerodiario = 1
        End If
        rsNumCheque.Close()

        ' The counter is written inside the cn2 transaction, so a failure before the commit rolls
        ' it back with the journal lines.
        cn2.Execute("UPDATE NUMERACION SET NUMERO=" & lnumerodiario & " WHERE documento='" & "DIARIO" & "'")
        ' Val reads only the leading numeric part of the text, so "150.75" gives 150.75 and
        ' "1,500" gives 1. New protests are stored with estado REGISTRO.
        cn1.Execute("insert into chequesprotestados(numero,CONCEPTO,fecha,fechacheque,cliente,documento,valor,banco,estado,valorprotesto,BANCODESTINO) values('" & Replace(txtnumero.Text, "'", "''") & "','" & Replace(txtconcepto.Text, "'", "''") & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & "," & sigfech & Format(dtfechacheque.Value, FORMATF) & sigfech & ",'" & Replace(txtruc.Text, "'", "''") & "','" & Replace(txtdocumento.Text, "'", "''") & "'," & Val(txtvalor.Text) & ",'" & Replace(txtbanco.Text, "'", "''") & "','" & "REGISTRO" & "'," & Val(txtvalorprotesto.Text) & ",'" & Replace(TXTBANCODESTINO.Text, "'", "''") & "')")
        ' The charge is valor plus valorprotesto, written to debe, saldo and credito with paga 0.
        ' For example, 100 and 5 give 105 in each. Factura holds the protest number and
        ' descripcion holds FACTURA, the pair the void deletes by. Rows with descripcion ABONO and
        ' the same factura later lock the protest.
        cn1.Execute("insert into clientecuentane(cliente,fecha,factura,tipopago,descripcion,documento,fechacreacion,debe,paga,saldo,contado,credito,cheque,numcheque,banco,valornc) values('" & IIf(txtruc.Text = "", " ", Replace(txtruc.Text, "'", "''")) & "'," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & Replace(txtnumero.Text, "'", "''") & "','" & "CREDITO" & "','" & "FACTURA" & "','" & Replace(txtnumero.Text, "'", "''") & "'," & sigfech & Format(Date.Now, FORMATF) & sigfech & "," & Val(txtvalor.Text) + Val(txtvalorprotesto.Text) & "," & 0 & "," & Val(txtvalor.Text) + Val(txtvalorprotesto.Text) & "," & 0 & "," & Val(txtvalor.Text) + Val(txtvalorprotesto.Text) & "," & 0 & ",'NCHEQUE','" & IIf(txtbanco.Text = "", "NE", Replace(txtbanco.Text, "'", "''")) & "',0)")

        Dim rsDocumentos As New Recordset
        Dim NumeroCuenta As String
        Dim tipocuenta As String
        ' The text of TXTBANCODESTINO is matched against BANCOS1.BANCO here. GENERARASIENTO
        ' matches the same text against bancos.codigo.
        rsDocumentos.Open("select * from BANCOS1 where BANCO='" & Replace(TXTBANCODESTINO.Text, "'", "''") & "'", cn2, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsDocumentos.EOF = False Then
            NumeroCuenta = rsDocumentos.Fields.Item("NUMEROCUENTA").Value
            tipocuenta = rsDocumentos.Fields.Item("TIPOCUENTA").Value
        End If
        rsDocumentos.Close()
        ' TIPODOC PROT together with NUMDOC set to the protest number identifies this bank
        ' movement for the void. The amount is again valor plus valorprotesto, and the concept is
        ' prefixed with PT_.
        cn2.Execute("insert into documentos(BANCO,numerocuenta,TIPOCUENTA,CONCEPTO,documentonumero,VALOR,fecha,hora,REFERENCIA,debitocredito,TIPODOC,NUMDOC) values('" & Replace(TXTBANCODESTINO.Text, "'", "''") & "','" & Replace(NumeroCuenta, "'", "''") & "','" & Replace(tipocuenta, "'", "''") & "','" & "PT_" & Replace(txtconcepto.Text, "'", "''") & "','" & Replace(txtdocumento.Text, "'", "''") & "'," & Val(txtvalor.Text) + Val(txtvalorprotesto.Text) & "," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & TimeString & "','" & Replace(txtdocumento.Text, "'", "''") & "','" & "DEBITO" & "','" & "PROT" & "','" & Replace(txtnumero.Text, "'", "''") & "')")

        Dim dbDebeTransaccion As Double = 0
        ' Column 2 is taken as a positive debit, and column 3 is used only when column 2 is empty,
        ' negated as a credit. With valor 100 and protesto 5, row 1 gives +105 and row 2 gives
        ' -105.
        For i As Long = 1 To GRILLA.Rows - 1
            If GRILLA.TextMatrix(i, 2) <> "" Then
                dbDebeTransaccion = Val(GRILLA.TextMatrix(i, 2))
            Else
                dbDebeTransaccion = Val(GRILLA.TextMatrix(i, 3)) * -1
            End If

            ' Rows whose amount works out to zero, such as an empty row 3, are not posted.
            If dbDebeTransaccion <> 0 Then
                ' Every line shares the journal number and uses the protest number as referencia,
                ' which is what the void deletes by. The description is cut to its first 50
                ' characters, and the period is the month of dtfecha.
                cn2.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & Replace(GRILLA.TextMatrix(i, 0), "'", "''") & "','" & Replace(GRILLA.TextMatrix(i, 1), "'", "''") & "'," & lnumerodiario & "," & "1" & ",'" & Replace(Mid(txtconcepto.Text, 1, 50), "'", "''") & "','" & Replace(txtnumero.Text, "'", "''") & "','" & "ING" & "'," & Month(dtfecha.Value) & "," & Val(dbDebeTransaccion) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Date.Now.Hour & "," & Date.Now.Minute & ",'" & Replace(usuario, "'", "''") & "')")
            End If
        Next

        ' cn1 is committed first. bConfirmado records that it has been committed, so the handler
        ' below does not try to roll it back once it can no longer be undone.
        cn1.CommitTrans()
        bConfirmado = True
        cn2.CommitTrans()
        Catch ex As Exception
            ' A failure rolls back whatever is still open, closes both connections and leaves the
            ' form as it was.
            If Not bConfirmado Then cn1.RollbackTrans()
            cn2.RollbackTrans()
            cn1.Close()
            cn2.Close()
            MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            Exit Sub
        End Try
        cn1.Close()
        cn2.Close()
        ' The audit entry and the form reset run only after both commits have succeeded.
        RegistrarAuditoria(txtnumero.Text, "REGISTRO DE CHEQUES PROTESTADOS", "BANCOS", usuario)
        MsgBox("Registro Guardado", MsgBoxStyle.Information, "Ingreso")
        nuevochequeprotestado()
    End Sub

    ''' <summary>
    ''' Voids the loaded protest. Only users of type ADMINISTRADOR may do this, and they must also
    ''' pass the password dialog and confirm.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If
        FrmUsuarioClave.ShowDialog()
        ' CLAVECOMPROBACION is read after the dialog closes; the value "NO" stops the void.
        If CLAVECOMPROBACION = "NO" Then
            Exit Sub
        End If

        If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & txtnumero.Text, MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
            Dim cn1 As New Connection
            cn1.CursorLocation = CursorLocationEnum.adUseClient
            cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
            ' cn opens the NombreBDCON database, which holds DOCUMENTOS and TRANSACCIONES. cn1
            ' holds the protest and the customer charge.
            Dim cn As New Connection
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
            Try


                cn1.BeginTrans()
                cn.BeginTrans()

                ' A void deletes the bank movement, the customer charge and the journal lines, but
                ' only marks the cheque record ELIMINADO. The record keeps its number, and
                ' numbering still takes it into account.
                cn.Execute("DELETE FROM DOCUMENTOS WHERE TIPODOC='" & "PROT" & "' AND NUMDOC='" & Replace(txtnumero.Text, "'", "''") & "'")
                cn1.Execute("UPDATE chequesprotestados SET ESTADO='" & "ELIMINADO" & "' WHERE NUMERO='" & Replace(txtnumero.Text, "'", "''") & "'")
                cn1.Execute("delete from clientecuentane where factura='" & Replace(txtnumero.Text, "'", "''") & "' and descripcion='" & "FACTURA" & "'")

                ' Journal lines are matched by referencia alone, which the save sets to the
                ' protest number.
                cn.Execute("DELETE FROM TRANSACCIONES WHERE referencia='" & Replace(txtnumero.Text, "'", "''") & "'")
                cn1.CommitTrans()
                cn.CommitTrans()
                cn1.Close()
                cn.Close()
                MsgBox("Documento " & txtnumero.Text & " eliminado", MsgBoxStyle.Information, "Informacion")
                nuevochequeprotestado()
            Catch ex As Exception
                ' On any failure both transactions are rolled back, and the form keeps the protest
                ' loaded.
                cn1.RollbackTrans()
                cn.RollbackTrans()
                cn1.Close()
                cn.Close()
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try

        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub

    ''' <summary>
    ''' Enter looks up the typed RUC and moves focus on. F1 opens the customer list and copies the
    ''' chosen code and name into the form.
    ''' </summary>
    Private Sub txtruc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.Enter Then
            PresentarCli()
            If Trim(txtruc.Text) <> "" Then

            End If
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F1 Then
            FrmListaGrillaCli.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtruc.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                ' The shared selection values are cleared after use, so a later lookup does not
                ' pick up this choice.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarCli()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the name for an exact RUC match. When nothing matches, both fields stay as they are.
    ''' Rewriting txtruc raises its TextChanged handler and rebuilds the journal grid.
    ''' </summary>
    Sub PresentarCli()

        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open("select * from clientes where ruc='" & Replace(txtruc.Text, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            txtruc.Text = rs.Fields.Item("ruc").Value
            txtnombre.Text = rs.Fields.Item("nombre").Value
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Runs on every change, including each keystroke, and each run opens both databases.
    ''' </summary>
    Private Sub txtruc_TextChanged(sender As Object, e As EventArgs) Handles txtruc.TextChanged
        GENERARASIENTO()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        TabControl.Visible = False
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        LISTARCHEQUESPROTESTADOS()
    End Sub

    ''' <summary>
    ''' Lists protests whose FECHA lies between dtdesde and dthasta, both included, newest number
    ''' first. Because of the join with clientes, a protest whose customer has no clientes row is
    ''' not listed. Voided rows are listed too, since estado is not filtered.
    ''' </summary>
    Sub LISTARCHEQUESPROTESTADOS()

        Dim dt As System.Data.DataTable
        Dim ds As System.Data.DataSet
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim cn As System.Data.OleDb.OleDbConnection

        With DataGridView1

            ' VirtualMode is off while the table is bound and the columns are set, and it is
            ' switched back on at the end.
            .VirtualMode = False
            .ForeColor = Black
            cn = New System.Data.OleDb.OleDbConnection

            cn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd

            ds = New System.Data.DataSet
            dt = New System.Data.DataTable

            da = New System.Data.OleDb.OleDbDataAdapter("SELECT CHP.NUMERO,CHP.FECHA,CHP.CLIENTE,cli.NOMBRE,VALOR,CHP.DOCUMENTO From chequesprotestados CHP,clientes cli Where CHP.cliente=cli.ruc and " & "FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  ORDER BY numero DESC; ", cn)

            cn.Open()
            da.Fill(dt)


            .DataSource = dt
            cn.Close()
            ' Column indexes follow the column order of the SELECT above.
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 200
            .Columns(4).Width = 80
            .Columns(5).Width = 100
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "CLIENTE"
            .Columns(3).HeaderText = "NOMBRE"
            .Columns(4).HeaderText = "VALOR"
            .Columns(5).HeaderText = "NUM DOC"
            .VirtualMode = True
            .Columns(1).HeaderCell.Style.BackColor = GreenYellow

        End With
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The number cell of the selected row is taken as the record number and loaded into the form.
        txtnumero.Text = DataGridView1.SelectedCells(0).OwningRow.Cells(0).Value.ToString
        PresentarCHEQUEPROTESTADO(txtnumero.Text)
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Same as the DataGridView1 handler, but for the number-range list.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        txtnumero.Text = DataGridView2.SelectedCells(0).OwningRow.Cells(0).Value.ToString
        PresentarCHEQUEPROTESTADO(txtnumero.Text)
    End Sub
    ''' <summary>
    ''' Loads one protest. The join with clientes means a number whose customer is missing loads
    ''' nothing, and only txtnumero reflects the choice.
    ''' </summary>
    Sub PresentarCHEQUEPROTESTADO(NUMEROCHEQUE As String)

        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        rs.Open("select CHP.*,cli.nombre from chequesprotestados CHP,clientes cli where cli.ruc=CHP.cliente and CHP.numero='" & Replace(NUMEROCHEQUE, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            Dim rsAbonado As New Recordset
            ' Any ABONO row whose factura is this protest number marks it as paid. Both buttons
            ' are disabled and the label shows DOC ABONADO.
            rsAbonado.Open("select * from clientecuentane pc where pc.factura='" & Replace(NUMEROCHEQUE, "'", "''") & "' and pc.descripcion='" & "ABONO" & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Dim bAbonado As Boolean = (rsAbonado.EOF = False)
            If rsAbonado.EOF = False Then
                Button1.Enabled = False
                Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = "DOC ABONADO"
                MsgBox("Este documento esta Abonado", MsgBoxStyle.Critical)

            End If
            rsAbonado.Close()
            txtnumero.Text = rs.Fields.Item("numero").Value
            txtconcepto.Text = rs.Fields.Item("CONCEPTO").Value
            dtfecha.Value = rs.Fields.Item("fecha").Value
            dtfechacheque.Value = rs.Fields.Item("fechacheque").Value
            txtruc.Text = rs.Fields.Item("cliente").Value
            txtnombre.Text = rs.Fields.Item("nombre").Value
            txtdocumento.Text = rs.Fields.Item("DOCUMENTO").Value
            txtvalor.Text = rs.Fields.Item("VALOR").Value
            txtvalorprotesto.Text = rs.Fields.Item("valorprotesto").Value
            txtbanco.Text = rs.Fields.Item("BANCO").Value
            TXTBANCODESTINO.Text = rs.Fields.Item("BANCODESTINO").Value
            ' The net result is that Button1 is always disabled for a loaded protest. Button3
            ' stays enabled only when the protest is not paid, not ELIMINADO, and the user is an
            ' ADMINISTRADOR.
            Button1.Enabled = True
            Button3.Enabled = Not bAbonado
            Button1.Enabled = False
            If rs.Fields.Item("ESTADO").Value = "ELIMINADO" Then
                lbleliminado.Text = rs.Fields.Item("ESTADO").Value
                lbleliminado.Visible = True
                Button1.Enabled = False
                Button3.Enabled = False
            Else
                lbleliminado.Visible = False
            End If

            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
        End If
        rs.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Lists protests whose NUMERO lies between txtdesde and txthasta as text, both bounds
    ''' included. For example, PR0000001 to PR0000010 covers ten numbers of the same width.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim dt As System.Data.DataTable
        Dim ds As System.Data.DataSet
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim cn As System.Data.OleDb.OleDbConnection

        With DataGridView2

            .VirtualMode = False
            .ForeColor = Black
            cn = New System.Data.OleDb.OleDbConnection

            cn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd

            ds = New System.Data.DataSet
            dt = New System.Data.DataTable

            da = New System.Data.OleDb.OleDbDataAdapter("SELECT CHP.NUMERO,CHP.FECHA,CHP.CLIENTE,cli.NOMBRE,VALOR,CHP.DOCUMENTO From chequesprotestados CHP,clientes cli Where CHP.cliente=cli.ruc and " & "NUMERO >='" & Replace(txtdesde.Text, "'", "''") & "' AND NUMERO<='" & Replace(txthasta.Text, "'", "''") & "'  ORDER BY numero DESC; ", cn)

            cn.Open()
            da.Fill(dt)


            .DataSource = dt
            cn.Close()
            .Columns(0).Width = 80
            .Columns(1).Width = 80
            .Columns(2).Width = 80
            .Columns(3).Width = 200
            .Columns(4).Width = 80
            .Columns(5).Width = 100
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "FECHA"
            .Columns(2).HeaderText = "CLIENTE"
            .Columns(3).HeaderText = "NOMBRE"
            .Columns(4).HeaderText = "VALOR"
            .Columns(5).HeaderText = "NUM DOC"
            .VirtualMode = True
            .Columns(1).HeaderCell.Style.BackColor = GreenYellow

        End With
    End Sub


    ''' <summary>
    ''' F1 shows the bank list, and the field takes CodigoSeleccionado as left by that list.
    ''' </summary>
    Private Sub TXTBANCODESTINO_KeyDown(sender As Object, e As KeyEventArgs) Handles TXTBANCODESTINO.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CODIGO,BANCO from BANCOS order by CODIGO", "CODIGO            |  BANCO                                ", NombreBD, contraseñabd)
            TXTBANCODESTINO.Text = CodigoSeleccionado

        End If
    End Sub

    Private Sub TXTBANCODESTINO_TextChanged(sender As Object, e As EventArgs) Handles TXTBANCODESTINO.TextChanged
        GENERARASIENTO()
    End Sub

    Private Sub txtvalor_TextChanged(sender As Object, e As EventArgs) Handles txtvalor.TextChanged
        GENERARASIENTO()
    End Sub

    ''' <summary>
    ''' Fills journal rows 1 and 2. The customer RUC leads to clientes.clientecuenta and then to its
    ''' name in CUENTAS. The bank code leads to bancos.cuenta and then to its name. Row 3 is left
    ''' untouched.
    ''' </summary>
    Sub GENERARASIENTO()
        'PONE LAS CUENTAS SEGÚN LAS SELECCIONADAS
        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim cn1 As New Connection
        cn1.CursorLocation = CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        Dim rsClientes As New Recordset
        Dim cuentacliente As String = ""
        Dim nombrecuentacliente As String
        rsClientes.Open("select * from clientes where ruc='" & Replace(txtruc.Text, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsClientes.EOF = False Then
            cuentacliente = rsClientes.Fields.Item("clientecuenta").Value
        End If
        rsClientes.Close()
        Dim rsClienteCuenta As New Recordset
        rsClienteCuenta.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & Replace(cuentacliente, "'", "''") & "'", cn1, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsClienteCuenta.EOF = False Then
            nombrecuentacliente = rsClienteCuenta.Fields.Item("NOMBRECUENTA").Value
        End If
        rsClienteCuenta.Close()

        Dim cuentabanco As String
        rsClientes.Open("select * from bancos where codigo='" & Replace(TXTBANCODESTINO.Text, "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsClientes.EOF = False Then
            cuentabanco = rsClientes.Fields.Item("cuenta").Value
        End If
        rsClientes.Close()
        Dim nombrecuentabanco As String
        rsClienteCuenta = New Recordset
        rsClienteCuenta.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & Replace(cuentabanco, "'", "''") & "'", cn1, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsClienteCuenta.EOF = False Then
            nombrecuentabanco = rsClienteCuenta.Fields.Item("NOMBRECUENTA").Value
        End If
        rsClienteCuenta.Close()
        cn.Close()
        cn1.Close()
        ' Row 1 debits the customer account and row 2 credits the bank account by the same total.
        ' For example, valor "100" and protesto "2.5" put 102.5 in both.
        GRILLA.TextMatrix(1, 0) = cuentacliente
        GRILLA.TextMatrix(1, 1) = nombrecuentacliente
        GRILLA.TextMatrix(1, 2) = Val(txtvalor.Text) + Val(txtvalorprotesto.Text)

        GRILLA.TextMatrix(2, 0) = cuentabanco
        GRILLA.TextMatrix(2, 1) = nombrecuentabanco
        GRILLA.TextMatrix(2, 3) = Val(txtvalor.Text) + Val(txtvalorprotesto.Text)

    End Sub

    Private Sub txtvalorprotesto_TextChanged(sender As Object, e As EventArgs) Handles txtvalorprotesto.TextChanged
        GENERARASIENTO()
    End Sub

    Private Sub GRILLA_Enter(sender As Object, e As EventArgs) Handles GRILLA.Enter

    End Sub

    ''' <summary>
    ''' F1 opens the account list only when the cursor is on column 0 of row 3. The chosen code and
    ''' name fill that row.
    ''' </summary>
    Private Sub GRILLA_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles GRILLA.KeyDownEvent
        If e.keyCode = Keys.F1 And GRILLA.Col = 0 And GRILLA.Row = 3 Then
            FrmListaGrillaPlanCuentas.ShowDialog()
            If CodigoSeleccionado <> "" Then
                GRILLA.TextMatrix(GRILLA.Row, 0) = CodigoSeleccionado
                GRILLA.TextMatrix(GRILLA.Row, 1) = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the journal entry of the protest selected in the date-range list.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim numasiento As Long
        ' Mid from position 3 passes the number without its prefix, so "PR0000042" becomes
        ' "0000042". VerAsientoCompraVenta returns the entry number given to the report program.
        numasiento = VerAsientoCompraVenta("PR", Mid(DataGridView1.SelectedCells(0).OwningRow.Cells(0).Value.ToString, 3, 20))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Shell returns without waiting for the report program to finish.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & numasiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Same as Button16_Click, but for the protest selected in the number-range list.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim numasiento As Long
        numasiento = VerAsientoCompraVenta("PR", Mid(DataGridView2.SelectedCells(0).OwningRow.Cells(0).Value.ToString, 3, 20))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & numasiento, AppWinStyle.NormalFocus)
    End Sub
End Class
