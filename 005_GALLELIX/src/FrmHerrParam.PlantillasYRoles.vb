' Maintains accounting entry templates and payroll settings for the parameters form. A template is
' edited in the gplantilla grid, with one account, account name, debit and credit per row. Saving
' deletes every stored row with the template's name and inserts the grid rows, all in one
' transaction; deleting runs the same delete on its own. All SQL goes through
' EjecutarConParametros, which binds values to ? placeholders in order. Grid cells are edited by
' hand in the key handlers, and the account picker passes its result through the shared
' CodigoSeleccionado and DescripcionSeleccionado values, which each consumer clears after use.
' Payroll values from grid g go to the configurarol table, and the account boxes and pay months go
' to registry settings.
Imports AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent
Imports AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the template by replacing it: the stored rows with this name are deleted and every
    ''' grid row is inserted again. Registering and updating therefore run the same code and differ
    ''' only in the message shown.
    ''' </summary>
    Private Sub btregistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btregistra.Click
        Dim iba
        ' Row 0 is the grid header, so row 1 is the first data row. A blank account there stops
        ' the save before any database work.
        If Trim(gplantilla.TextMatrix(1, 0)) = "" Then
            MsgBox("Ingrese cuentas contables de plantilla", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        If Trim(txtnombreplantilla.Text) = "" Then
            MsgBox("Ingrese nombre plantilla", MsgBoxStyle.Information, "Informacion")
            txtnombreplantilla.Focus()
            Exit Sub
        End If
        If Trim(txtconceptoplantilla.Text) = "" Then
            MsgBox("Ingrese concepto Asiento ", MsgBoxStyle.Information, "Informacion")
            txtconceptoplantilla.Focus()
            Exit Sub
        End If
        ' From here any runtime error jumps to hayerror. That handler rolls the transaction back
        ' if the connection is open, so a failed insert leaves the previously stored template
        ' untouched.
        On Error GoTo hayerror
        Dim Connect As New ADODB.Connection
        Connect.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the concatenation of three shared values, and the delete
        ' handler opens the accounting database the same way.
        Connect.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' The delete and the inserts share one transaction; without it a failure midway would
        ' leave the template deleted or half written.
        Connect.BeginTrans()
        EjecutarConParametros(Connect, "delete from plantilla where nombre=?", txtnombreplantilla.Text)
        ' Rows run from 1 to Rows - 1, which is every data row below the header, in display order.
        For iba = 1 To gplantilla.Rows - 1 Step 1
            ' Each inserted row repeats the template name and concept, and column 1 (account name)
            ' is shown but not stored. Val returns a Double, so debit and credit are bound as
            ' adDouble: Val("150.75") gives 150.75, Val("") gives 0, and Val("12,5") gives 12
            ' because Val stops at the comma.
            EjecutarConParametros(Connect, "insert into plantilla(nombre,concepto,cuenta,debe,haber) values (?,?,?,?,?)", txtnombreplantilla.Text, txtconceptoplantilla.Text, gplantilla.TextMatrix(iba, 0), Val(gplantilla.TextMatrix(iba, 2)), Val(gplantilla.TextMatrix(iba, 3)))
        Next
        Connect.CommitTrans()
        Connect.Close()
        ' The button caption decides which confirmation is shown; the save itself is identical
        ' either way.
        If btregistra.Text = "Actualizar" Then
            MsgBox("Actualizado", MsgBoxStyle.Information, "Informacion")
        Else
            MsgBox("Registrado", MsgBoxStyle.Information, "Informacion")
        End If
        ' Resets the editor to a new-template state: the header plus one empty data row, an empty
        ' name and concept, the caption back to Registrar, delete disabled and the name box
        ' editable again.
        gplantilla.Rows = 2
        gplantilla.TextMatrix(1, 0) = ""
        gplantilla.TextMatrix(1, 1) = ""
        gplantilla.TextMatrix(1, 2) = ""
        gplantilla.TextMatrix(1, 3) = ""
        txtconceptoplantilla.Text = ""
        txtnombreplantilla.Text = ""
        btregistra.Text = "Registrar"
        btelimina.Enabled = False
        txtnombreplantilla.Enabled = True
        Exit Sub
hayerror:
        ' The state check matters because an error can occur before Open succeeds, when there is
        ' nothing to roll back or close.
        If Connect.State = ADODB.ObjectStateEnum.adStateOpen Then
            Connect.RollbackTrans()
            Connect.Close()
        End If
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Removes every stored row of the template named in txtnombreplantilla after a Yes/No
    ''' confirmation. The grid check only guards against an empty editor, since the delete itself
    ''' uses the name alone.
    ''' </summary>
    Private Sub btelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btelimina.Click
        If Trim(gplantilla.TextMatrix(1, 0)) = "" Then
            MsgBox("Ingrese cuentas contables de plantilla", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        If MsgBox("Eliminar plantilla", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
            Exit Sub
        End If
        On Error GoTo hayerror
        Dim Connect As New ADODB.Connection
        Connect.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Connect.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' The single delete still runs in a transaction, so the error handler's rollback applies
        ' the same way as in btregistra_Click.
        Connect.BeginTrans()
        EjecutarConParametros(Connect, "delete from plantilla where nombre=?", txtnombreplantilla.Text)
        Connect.CommitTrans()
        Connect.Close()
        MsgBox("Eliminado", MsgBoxStyle.Information, "Informacion")
        ' Same reset as after saving, leaving the form ready for a new template.
        gplantilla.Rows = 2
        gplantilla.TextMatrix(1, 0) = ""
        gplantilla.TextMatrix(1, 1) = ""
        gplantilla.TextMatrix(1, 2) = ""
        gplantilla.TextMatrix(1, 3) = ""
        txtconceptoplantilla.Text = ""
        txtnombreplantilla.Text = ""
        btregistra.Text = "Registrar"
        btelimina.Enabled = False
        txtnombreplantilla.Enabled = True
        Exit Sub
hayerror:
        If Connect.State = ADODB.ObjectStateEnum.adStateOpen Then
            Connect.RollbackTrans()
            Connect.Close()
        End If
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Runs one SQL statement with ? placeholders, appending one unnamed parameter per value in
    ''' argument order, so values must be passed in the order the placeholders appear. Only Double
    ''' values keep a numeric type; any other value, such as an Integer or a Date, is turned into
    ''' text with CStr and sent as adVarWChar.
    ''' </summary>
    Private Sub EjecutarConParametros(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        For Each valor As Object In valores
            If TypeOf valor Is Double Then
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, valor))
            Else
                Dim texto As String = CStr(valor)
                ' The declared size is the text length, raised to at least 1 so an empty string
                ' still gets a positive size; for "ABC" the size is 3.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(texto)), texto))
            End If
        Next
        ' Execute runs on the caller's connection and inside the caller's transaction, if one is
        ' open. Errors are not caught here, so they reach the caller's handler.
        cmd.Execute()
    End Sub

    Private Sub gplantilla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gplantilla.Enter

    End Sub

    ''' <summary>
    ''' Handles the template grid's editing keys by key code: F4 (115), Delete (46), Enter (13) and
    ''' Backspace (8). The branches are independent Ifs, and totales() and Focus run after every
    ''' key, whether handled or not.
    ''' </summary>
    Private Sub gplantilla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles gplantilla.KeyDownEvent
        Dim intx
        ' F4 in the account column opens PresentarLista over the accounts with TIPO 'M'. Whatever
        ' it leaves in CodigoSeleccionado and DescripcionSeleccionado is written into columns 0
        ' and 1 of the current row, and the cursor moves to the debit column.
        If e.keyCode = 115 And gplantilla.Col = 0 Then
            PresentarLista("select CUENTA,NOMBRECUENTA from cuentas WHERE TIPO ='M' order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
            gplantilla.TextMatrix(gplantilla.Row, 0) = CodigoSeleccionado
            gplantilla.TextMatrix(gplantilla.Row, 1) = DescripcionSeleccionado
            gplantilla.Col = 2
            ' The shared values are cleared at once; otherwise the next account text box to get
            ' focus would copy this code in its GotFocus handler.
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
        ' Delete on a filled cell only clears it, and on an already empty cell it removes the row,
        ' so two presses delete a filled row. Row 1 is never removed, which keeps TextMatrix(1, 0)
        ' valid for the save and delete checks.
        If e.keyCode = 46 Then
            If Trim(gplantilla.Text) = "" Then
                If gplantilla.Row <> 1 Then
                    gplantilla.RemoveItem(gplantilla.Row)
                    gplantilla.Focus()
                End If
            Else
                gplantilla.Text = ""
                gplantilla.Focus()
            End If
        End If
        ' Enter always returns to the account column. On the last row it first appends a row, so
        ' the grid grows by one row per Enter at the bottom.
        If e.keyCode = 13 Then
            If gplantilla.Row = gplantilla.Rows - 1 Then
                gplantilla.Col = 0
                gplantilla.Rows = gplantilla.Rows + 1
                gplantilla.Row = gplantilla.Rows - 1
            Else
                gplantilla.Col = 0
                gplantilla.Row = gplantilla.Row + 1
            End If
        End If
        If e.keyCode = 8 Then
            ' Removes the last character: for "123", intx is 2 and the text becomes "12". On an
            ' empty cell intx is -1 and only a beep sounds.
            intx = Len(gplantilla.Text) - 1
            If intx < 0 Then
                Beep()
            Else
                gplantilla.Text = Mid(gplantilla.Text, 1, intx)
            End If
        End If
        totales()
        gplantilla.Focus()
    End Sub

    ''' <summary>
    ''' Builds cell text one character at a time, since the grid has no editor of its own. Only the
    ''' account, debit and credit columns take typed text; column 1 is filled only by the F4 picker.
    ''' </summary>
    Private Sub gplantilla_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles gplantilla.KeyPressEvent
        If gplantilla.Col = 0 Or gplantilla.Col = 2 Or gplantilla.Col = 3 Then
            ' Backspace (8) and Enter (13) are left to the KeyDown handler, and '|' (124) and the
            ' apostrophe (39) are never typed into the cell.
            If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
                gplantilla.Text = gplantilla.Text & Chr(e.keyAscii)
                totales()
            End If
        End If
        ' A line may carry a debit or a credit but not both. With a debit of 100 already set,
        ' typing 5 in the credit column makes both non-zero, so a message is shown and the credit
        ' cell is cleared. The check reads the current row whatever column was edited.
        If Val(gplantilla.TextMatrix(gplantilla.Row, 2)) <> 0 And Val(gplantilla.TextMatrix(gplantilla.Row, 3)) <> 0 Then
            MsgBox("Imposible realizar esta operacion", MsgBoxStyle.Critical, "Información")
            gplantilla.TextMatrix(gplantilla.Row, 3) = ""
            gplantilla.Focus()
        End If
        If gplantilla.Col = 2 Then
            gplantilla.Focus()
        End If
    End Sub
    Sub totales()
    End Sub

    Private Sub txtnombreif_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub btnuevoif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btregistrarif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub bteliminaif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gif_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gif_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent)

    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        ' In the payroll grid only column 1, the value, can be cleared or typed into; column 0
        ' holds the concept used as the update key.
        If e.keyCode = 46 Then
            If g.Col = 1 Then
                g.Text = ""
            End If
        End If
    End Sub
    Private Sub g_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles g.KeyPressEvent
        ' Besides Backspace, Enter, '|' and apostrophe, Esc (27) is also ignored here. This grid
        ' has no Backspace branch in KeyDown, so Backspace changes nothing.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If g.Col = 1 Then
                g.Text = g.Text & Chr(e.keyAscii)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves payroll settings in three steps. Each grid row updates configurarol, then the account
    ''' codes and pay months are written with SaveSetting under section DATOSBASICOS, then
    ''' GuardarDatosBasicosROLESEnBD is called with DIRECTORIOACTUAL.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim f As Long
        Dim connectr As New ADODB.Connection
        connectr.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' This opens the payroll database (NombreBDROL), not the accounting one used for
        ' templates.
        connectr.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        Try
            ' Each row sets valor to Val of column 1 where concepto equals column 0, so a
            ' non-numeric value such as "abc" is stored as 0. There is no transaction, so rows
            ' updated before an error stay updated. The Finally closes the connection, and the
            ' exception leaves the method before any setting is saved.
            For f = 1 To g.Rows - 1 Step 1
                EjecutarConParametros(connectr, "Update configurarol set valor=? where concepto=?", Val(g.TextMatrix(f, 1)), g.TextMatrix(f, 0))
            Next
        Finally
            connectr.Close()
        End Try

        ' SaveSetting stores each value in the registry under the application name NOMBREINFACO,
        ' with one key per text box or month combo.
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTAAPORTEPATRONAL", txtcuentaaportepatronal.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FRESERVAPORPAGAR", txtctafreservaporpagar.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLXIIIPORPAGAR", txtctaxiiiporpagar.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLXIVPORPAGAR", txtctaxivporpagar.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLVACACIONESPORPAGAR", txtctavacacionporpagar.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FRESERVA", txtctafreserva.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "SUELDOSPORPAGAR", txtctasueldoporpagar.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLSUELDOS", txtctasueldo.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLHEXTRAS", txtctahorasextras.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLXIII", txtctaxiii.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLXIV", txtctaxiv.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLCOMISION", txtctacomision.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLVACACIONES", txtctavacacion.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLAPORTEPERSONAL", txtctaaporteiess.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLIMPUESTORENTA", txtctaimpuestorenta.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLANTICIPOS", txtctaanticipos.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLMESPAGOXIII", cmbmespagoxiii.Text)
        Call SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ROLMESPAGOXIV", cmbmespagoxiv.Text)
        GuardarDatosBasicosROLESEnBD(DIRECTORIOACTUAL)
        MsgBox("Datos Rol Actualizados", MsgBoxStyle.Information, "")
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' Opens FrmHerrConfVentaRet modally; control returns here only when it closes.
        FrmHerrConfVentaRet.ShowDialog()
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        FrmHerrConfCompraCuentas.ShowDialog()
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' The current directory is written to the registry before PrParametros.exe is launched
        ' with the /CB_CIMPCH switch. Shell starts the program and returns without waiting for it.
        Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Call Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CB_CIMPCH ", AppWinStyle.NormalFocus)
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click
    End Sub

    ''' <summary>
    ''' Each account box below follows the same handoff: on focus it takes a pending code from
    ''' CodigoSeleccionado and clears it. The code thus lands in exactly one box, and later focus
    ''' changes leave the text alone.
    ''' </summary>
    Private Sub txtctainvmerc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctainvmerc.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctainvmerc.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctainvmerc_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctainvmerc.MouseMove
        ' Calls buscar_descripcion_cuenta with the box's current code on every mouse move over it,
        ' not only when the text changes.
        buscar_descripcion_cuenta(txtctainvmerc.Text)
    End Sub

    Private Sub txtctainvmerc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctainvmerc.TextChanged
    End Sub

    Private Sub txtctacostoventas_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacostoventas.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacostoventas.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctacostoventas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacostoventas.MouseMove
        buscar_descripcion_cuenta(txtctacostoventas.Text)
    End Sub

    Private Sub txtctacostoventas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctacostoventas.TextChanged
    End Sub

    ''' <summary>
    ''' This box and txtctafaltantmerc take a pending code on focus but have no MouseMove lookup.
    ''' </summary>
    Private Sub txtctasobrantemerc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctasobrantemerc.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctasobrantemerc.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctasobrantemerc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctasobrantemerc.TextChanged
    End Sub

    Private Sub txtctafaltantmerc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctafaltantmerc.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctafaltantmerc.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctafaltantmerc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctafaltantmerc.TextChanged
    End Sub

    Private Sub txtctasueldo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctasueldo.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctasueldo.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctasueldo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctasueldo.MouseMove
        buscar_descripcion_cuenta(txtctasueldo.Text)
    End Sub

    Private Sub txtctasueldo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctasueldo.TextChanged
    End Sub

    Private Sub txtctahorasextras_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctahorasextras.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctahorasextras.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctahorasextras_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctahorasextras.MouseMove
        buscar_descripcion_cuenta(txtctahorasextras.Text)
    End Sub

    Private Sub txtctahorasextras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctahorasextras.TextChanged
    End Sub

    Private Sub txtctaxiii_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaxiii.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaxiii.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaxiii_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaxiii.MouseMove
        buscar_descripcion_cuenta(txtctaxiii.Text)
    End Sub

    Private Sub txtctaxiii_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaxiii.TextChanged
    End Sub

    Private Sub txtctaxiv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaxiv.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaxiv.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaxiv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaxiv.MouseMove
        buscar_descripcion_cuenta(txtctaxiv.Text)
    End Sub

    Private Sub txtctaxiv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaxiv.TextChanged
    End Sub

    Private Sub txtctacomision_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacomision.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacomision.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' The commission box also takes a pending code on any key press, not only on focus.
    ''' </summary>
    Private Sub txtctacomision_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctacomision.KeyDown
        If CodigoSeleccionado <> "" Then
            txtctacomision.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctacomision_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacomision.MouseMove
        buscar_descripcion_cuenta(txtctacomision.Text)
    End Sub

    Private Sub txtctacomision_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctacomision.TextChanged
    End Sub

    Private Sub txtctaaporteiess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaaporteiess.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaaporteiess.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaaporteiess_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctaaporteiess.KeyDown
    End Sub

    Private Sub txtctaaporteiess_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaaporteiess.MouseMove
        buscar_descripcion_cuenta(txtctaaporteiess.Text)
    End Sub

    Private Sub txtctaaporteiess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaaporteiess.TextChanged
    End Sub

    Private Sub txtctaimpuestorenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaimpuestorenta.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaimpuestorenta.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaimpuestorenta_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaimpuestorenta.MouseMove
        buscar_descripcion_cuenta(txtctaimpuestorenta.Text)
    End Sub

    Private Sub txtctaimpuestorenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaimpuestorenta.TextChanged
    End Sub

    Private Sub txtctaanticipos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaanticipos.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaanticipos.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaanticipos_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaanticipos.MouseMove
        buscar_descripcion_cuenta(txtctaanticipos.Text)
    End Sub

    Private Sub txtctaanticipos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaanticipos.TextChanged
    End Sub

    Private Sub TabPage9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage9.Click
    End Sub

    Private Sub txtctavacacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctavacacion.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctavacacion.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctavacacion_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctavacacion.MouseMove
        buscar_descripcion_cuenta(txtctavacacion.Text)
    End Sub

    Private Sub txtctavacacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctavacacion.TextChanged
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        ' Same pattern as Button21_Click, but it launches PrParametros.exe with the /CONFFGRE
        ' switch.
        Call SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Call Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONFFGRE ", AppWinStyle.NormalFocus)
    End Sub

    Private Sub txtctafreserva_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles txtctafreserva.GiveFeedback
    End Sub

    Private Sub txtctafreserva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctafreserva.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctafreserva.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctafreserva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctafreserva.KeyDown
    End Sub

    Private Sub txtctafreserva_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctafreserva.MouseMove
        buscar_descripcion_cuenta(txtctafreserva.Text)
    End Sub

    Private Sub txtctafreserva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctafreserva.TextChanged
    End Sub

    Private Sub txtctasueldoporpagar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctasueldoporpagar.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctasueldoporpagar.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctasueldoporpagar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctasueldoporpagar.MouseMove
        buscar_descripcion_cuenta(txtctasueldoporpagar.Text)
    End Sub

    Private Sub txtctasueldoporpagar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctasueldoporpagar.TextChanged
    End Sub

    ''' <summary>
    ''' txtanticipo uses the same focus handoff and mouse lookup as the account boxes, but
    ''' Button14_Click saves txtctaanticipos, not this box.
    ''' </summary>
    Private Sub txtanticipo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtanticipo.GotFocus
        If CodigoSeleccionado <> "" Then
            txtanticipo.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtanticipo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtanticipo.MouseMove
        buscar_descripcion_cuenta(txtanticipo.Text)
    End Sub

End Class
