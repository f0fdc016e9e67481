' Handles the Herramientas parameter form's save buttons and lookup keys, persisting inventory,
' startup and printing choices mostly through SaveSetting under the NOMBREINFACO application key.
' Inventory costing is stored in three places that must agree: the METODOINVENTARIO table, the
' "COSTEO DEL INVENTARIO" setting and the costeoinventario column of the configuracion table.
' Lookup lists opened by PresentarLista hand their choice back through the shared
' CodigoSeleccionado and DescripcionSeleccionado values, which each handler clears after copying
' so the next control does not reuse them. Template editing loads a named plantilla into the
' gplantilla grid and switches the form between register and update modes.
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' The account settings are written before the costing-method prompt, so they stay saved
        ' even when the user declines to change the method and the handler exits early.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTAPRODUCTOSENPROCESO", txtctaproductosenproceso.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOMOBRA", txtctacostomanoobra.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOSINDIRECTOS", txtctacostosindirectos.Text)


        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", txtctainvmerc.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA", txtctacostoventas.Text)            'FCVTACUENTA'
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTAINVENTARIOSOBRANTE", txtctasobrantemerc.Text)          'CTAINVENTARIOSOBRANTE'
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CTAINVENTARIOFALTANTE", txtctafaltantmerc.Text)      'CTAINVENTARIOFALTANTE''
        'VER EL METODO PARA CAMBIAR LO PRIMERO Q ENCUENTRE 
        Dim METODO As String
        Dim CU As New ADODB.Connection
        Dim rsp As New ADODB.Recordset
        CU.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CU.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Opens the whole METODOINVENTARIO table for editing; only its current (first) row is read
        ' or changed, and a new row is added only when the table is empty.
        rsp.Open("select * FROM METODOINVENTARIO", CU, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rsp.EOF = False Then
            ' The prompt shows the method already stored; answering No closes the connection and
            ' leaves the registry setting and configuracion table untouched.
            If MsgBox("Ya se ha registrado el inventario con el metodo [" & rsp!tipo & "] Desea cambiar el metodo s/n", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If OptUltPre.Checked = True Then
                    ' The radio button picks the value: OptUltPre checked gives "ULTIMOPRECIO",
                    ' otherwise "PRECIOPROMEDIO", the same rule used again for METODO1 below.
                    rsp!TIPO = "ULTIMOPRECIO"
                    rsp.Update()
                Else
                    rsp!TIPO = "PRECIOPROMEDIO"
                    rsp.Update()
                End If
            Else
                rsp.Close()
                CU.Close()
                Exit Sub
            End If
        Else
            If OptUltPre.Checked = True Then
                rsp.AddNew()
                rsp!TIPO = "ULTIMOPRECIO"
                rsp.Update()
            Else
                rsp.AddNew()
                rsp!TIPO = "PRECIOPROMEDIO"
                rsp.Update()
            End If

        End If
        rsp.Close()
        CU.Close()
        Dim METODO1
        ' METODO1 repeats the radio-button choice so the registry and the configuracion table
        ' receive the same value just written to METODOINVENTARIO.
        If OptUltPre.Checked = True Then
            METODO1 = "ULTIMOPRECIO"
        Else
            METODO1 = "PRECIOPROMEDIO"
        End If
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "COSTEO DEL INVENTARIO", METODO1)
        CU = New ADODB.Connection
        CU.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        ' With an Access base the configuration lives in BDCONFIGURA.MDB under the drive or
        ' network root, the NOMBREINFACO folder and the current company directory; otherwise the
        ' base connection string is used with no database name appended.
        If TipoBase = "ACCESS" Then
            CU.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDCONFIGURA.MDB;" & CONTRASEÑABDCONFIGURA)
        Else
            CU.Open(NombreCONEXION)
        End If

        ' The update has no WHERE clause, so every row of configuracion gets the new costing
        ' method.
        CU.Execute("update configuracion set costeoinventario='" & METODO1 & "'")
        CU.Close()
        METODO = GetSetting(NOMBREINFACO, "DATOSBASICOS", "COSTEO DEL INVENTARIO", "PRECIOPROMEDIO")
        Select Case METODO
            Case "ULTIMOPRECIO"
            Case "PRECIOPROMEDIO"
            Case ""
        End Select
        MsgBox("Datos Inventario Actualizados", MsgBoxStyle.Information, "Información")
        ' The audit entry is written only on the path that reached the save; declining the change
        ' at the prompt exits before this.
        RegistrarAuditoria(EMPRESAACTUAL, "CONFIGURACION INVENTARIO ACTUALIZAR", "HERRAMIENTAS", usuario)
    End Sub

    Private Sub txtclidefault_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtclidefault.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' F2 shows clients from the main database ordered by name; the chosen RUC comes back
            ' in CodigoSeleccionado.
            PresentarLista("select ruc,nombre from clientes order by nombre", "RUC                     |  NOMBRE DE CLIENTE                                  ", NombreBD, contraseñabd)
            ' An empty code means nothing was picked, so the textbox keeps its text; otherwise
            ' both shared values are cleared after copying.
            If Not CodigoSeleccionado = "" Then
                txtclidefault.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If

        End If
    End Sub

    Private Sub txtclidefault_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtclidefault.TextChanged

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        file.Filter = " (*.jpg)|*.jpg"
        file.ShowDialog()
        ' The dialog's file name still reading "OpenFileDialog1" is taken as no selection, so the
        ' logo path keeps its previous text.
        If Not file.FileName = "OpenFileDialog1" Then
            txtlogo.Text = file.FileName
        End If

        ' The path is saved and read back even if no new file was chosen, so the stored "SISTEMA"
        ' value always matches txtlogo.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "SISTEMA", txtlogo.Text)
        Dim LOGO
        LOGO = GetSetting(NOMBREINFACO, "DATOSBASICOS", "SISTEMA", "")
        If LOGO <> "" Then
            Dim fondoAnterior As Image = mdimenu.BackgroundImage
            ' The new image is assigned before the old one is disposed, so the menu never shows a
            ' disposed image; an empty path leaves the background unchanged.
            mdimenu.BackgroundImage = Image.FromFile(LOGO)
            If fondoAnterior IsNot Nothing Then fondoAnterior.Dispose()
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' These flag and folder settings are saved before the drive check below, so they persist
        ' even if the user cancels there.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CARGAR PUNTO EMISIONBD", Val(chkpuntoemisionBD.Checked))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INICIARCHAT", Val(chkchat.Checked))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INICIARCONFIGURACIONESVARIAS", Val(chkiniciarconfiguracionesvarias.Checked))

        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDO", txtcarpetarespaldo.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RESPALDOAUTOMATICO_SQL", Val(chkrespaldoauto.Checked))
        ' The stored drive or network root (default "C:") is compared case-insensitively with the
        ' textbox; "c:" against "C:" counts as unchanged and asks nothing.
        If UCase(GetSetting(NOMBREINFACO, "DATOSBASICOS", "UNIDADORED", "C:")) <> UCase(txtunidadred.Text) Then
            If MsgBox("Se cambiaran los parametros de unidad o red de sistema desea continuar", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Advertencia") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EJECUTARANEXOTRANSACSRI", TXTAPLICACION.Text)
        ' The logo is saved under "SISTEMA" plus the current directory name, while the background
        ' below is loaded from the plain "SISTEMA" key that Button9 writes.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "SISTEMA" & DIRECTORIOACTUAL, txtlogo.Text)

        Dim PREVACIO
        PREVACIO = GetSetting(NOMBREINFACO, "DATOSBASICOS", "SISTEMA", "")
        If PREVACIO <> "" Then
            Dim fondoPrevio As Image = mdimenu.BackgroundImage
            mdimenu.BackgroundImage = Image.FromFile(PREVACIO)
            If fondoPrevio IsNot Nothing Then fondoPrevio.Dispose()
        End If
        ' Company and cash-desk checkboxes are stored as 1 or 0 rather than as the checkbox state
        ' itself.
        If chkruc.Checked = True Then                                            'DATOS CONFIGURACION EMPRESA
            SaveSetting(NOMBREINFACO, "CONFIGURACION", "CIRUC", 1)
        Else
            SaveSetting(NOMBREINFACO, "CONFIGURACION", "CIRUC", 0)
        End If
        If chkingresarvalordia.Checked = True Then
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INGRESARVALORDIACAJA", 1)
        Else
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INGRESARVALORDIACAJA", 0)
        End If
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "UNIDADORED", txtunidadred.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "AVISARDIA", txtdia.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "AVISARMENSAJE", txtmensaje.Text)
        MsgBox("Datos Inicio Actualizados", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        RegistrarAuditoria(EMPRESAACTUAL, "CONFIGURACION INICIO ACTUALIZAR", "HERRAMIENTAS", usuario)
        ' After this message the End statement stops the whole process at once, so the new startup
        ' settings take effect only on the next launch.
        MsgBox("Para que los cambios tengan efecto el sistema se iniciara", MsgBoxStyle.Information)
        End
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmensaje.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the default instance of the emission-point form as a child window of mdimenu.
        FrmHerrPuntoEmision.MdiParent = mdimenu
        FrmHerrPuntoEmision.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Opened modally, so this handler waits until the retention configuration form closes.
        FrmHerrConfCompraRet.ShowDialog()

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        file.Filter = " (*.exe)|*.exe"
        file.ShowDialog()
        ' Same no-selection check as the logo button: the executable path changes only when a file
        ' was picked.
        If Not file.FileName = "OpenFileDialog1" Then
            TXTAPLICACION.Text = file.FileName
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcierrecaja.SelectedIndexChanged

    End Sub

    Private Sub txttransporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttransporte.GotFocus
        ' Picks up a code left in CodigoSeleccionado when the box gains focus, for example after a
        ' lookup list closes, and clears it so only one box receives it.
        If Not CodigoSeleccionado = "" Then
            txttransporte.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txttransporte_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txttransporte.MouseMove
        ' Every mouse movement over the box re-runs the account description lookup for the current
        ' text.
        buscar_descripcion_cuenta(txttransporte.Text)
    End Sub

    Private Sub txttransporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransporte.TextChanged

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

    Private Sub txttransportevtas_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttransportevtas.GotFocus
        ' Same hand-off as txttransporte: a pending selected code is copied into the sales
        ' transport account and then cleared.
        If Not CodigoSeleccionado = "" Then
            txttransportevtas.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txttransportevtas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txttransportevtas.MouseMove
        buscar_descripcion_cuenta(txttransportevtas.Text)
    End Sub

    Private Sub txttransportevtas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransportevtas.TextChanged

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The current company directory is saved just before launching the external parameter
        ' program from the fixed c:\ path; the switch picks which document layout it edits.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONFFFAC ", vbNormalFocus)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Same launch as Button16 with a different switch, so only the document type changes.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONFFNVE ", vbNormalFocus)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim Fuente As FontDialog
        Fuente = New FontDialog
        Fuente.ShowDialog()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Printing options are stored as format names from the combo boxes and flag values from
        ' the checkboxes; unlike the startup save, nothing here restarts the application.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INCLUIRETIQUETASIMPRESIONFACTURA", Val(chketiquetaimpresionfactura.Checked))

        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONTIPOTICKETENCIERRE", Val(chkticketcierre.Checked))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONCONCOPIA", Val(chkcopia.Checked))


        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONFACT", cmbfacturas.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNVTA", cmbnventa.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNENT", cmbnentrega.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONNCRE", cmbncredito.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONCCAJ", cmbcierrecaja.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONRETE", cmbretencion.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONAJIN", cmbajustes.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESIONGUIAREMISION", cmbguiaremision.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESION EN TICKET", Val(chkticket.Checked))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "IMPRESION EN TICKETNE", Val(chkticketne.Checked))
        MsgBox("Datos Impresion Actualizados", MsgBoxStyle.Information, "")
        RegistrarAuditoria("", "CONFIGURACION ACTUALIZAR IMPRESION", "HERRAMIENTAS", usuario)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Same launch pattern as the other layout buttons, with its own document switch.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONFFNCR ", vbNormalFocus)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Same launch pattern again; the saved directory must precede the Shell call so the value
        ' is current when the program starts.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONFFRET ", vbNormalFocus)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabPage6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage6.Click

    End Sub

    Private Sub TabPage7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage7.Click

    End Sub

    Private Sub txtnombreplantilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnombreplantilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, like Tab.
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.F4 Then
            ' F4 lists distinct template names and concepts from the accounting database, not the
            ' main one.
            PresentarLista("select distinct nombre,concepto from plantilla", "NOMBRE             |  CONCEPTO                                                          ", NombreBDCON, CONTRASEÑABDCON)
            ' Unlike the F2 client lookup, the fields are filled even when nothing was chosen, and
            ' PresentarPlantilla then runs with whatever name the box holds.
            txtnombreplantilla.Text = CodigoSeleccionado
            txtconceptoplantilla.Text = DescripcionSeleccionado
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
            PresentarPlantilla()
        End If
    End Sub


    Private Sub txtnombreplantilla_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombreplantilla.TextChanged

    End Sub

    Sub PresentarPlantilla()
        Dim cn1 As New ADODB.Connection
        Dim rs1 As New ADODB.Recordset
        Dim cmd1 As New ADODB.Command

        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        cmd1.ActiveConnection = cn1
        cmd1.CommandText = "select p.nombre,p.concepto,p.cuenta,c.nombrecuenta,p.debe,p.haber from plantilla p,cuentas c where p.cuenta=c.cuenta and p.nombre=?"
        ' The name is passed as a parameter rather than joined into the SQL; the declared size is
        ' at least 1 so an empty name still yields a valid parameter.
        cmd1.Parameters.Append(cmd1.CreateParameter("nombre", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(txtnombreplantilla.Text)), txtnombreplantilla.Text))
        rs1.Open(cmd1, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Only when the template exists is the grid cut back to its header row and the form
        ' switched to update mode; with no rows the grid keeps its previous contents.
        If Not rs1.EOF Then
            gplantilla.Rows = 1
            btelimina.Enabled = True
            btregistra.Text = "Actualizar"
            ' Locking the name prevents the template being renamed while its lines are shown for
            ' update or delete.
            txtnombreplantilla.Enabled = False
        End If
        ' Each template line adds one grid row: account, account name, debit, credit; three lines
        ' take the grid from 1 to 4 rows.
        While Not rs1.EOF
            ' Name and concept are rewritten on every row, all holding the same values because the
            ' query filters on one name.
            txtnombreplantilla.Text = rs1!nombre
            txtconceptoplantilla.Text = rs1!concepto
            gplantilla.Rows = gplantilla.Rows + 1
            gplantilla.TextMatrix(gplantilla.Rows - 1, 0) = rs1!cuenta
            gplantilla.TextMatrix(gplantilla.Rows - 1, 1) = rs1!nombrecuenta
            gplantilla.TextMatrix(gplantilla.Rows - 1, 2) = rs1!debe
            gplantilla.TextMatrix(gplantilla.Rows - 1, 3) = rs1!haber
            rs1.MoveNext()
        End While
        rs1.Close()
        cn1.Close()

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Resets the grid to the header plus one blank row, clears its four columns and returns
        ' the form to register mode with the name editable again.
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
    End Sub
End Class
