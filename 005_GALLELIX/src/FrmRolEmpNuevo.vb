' Maintains employee records in the Personal table: one form inserts, updates, deletes and lists
' them. ActivarNuevo puts the form in insert mode and proposes a code from GeneraCodigo.
' PresentarEmp loads a record by code and switches to edit mode. Button1's caption ("Guardar" or
' "Actualizar") is the shared state that tells the save handler whether to insert or update. Each
' database method opens its own connection from the NombreCONEXION, NombreBDROL and
' CONTRASEÑABDROL globals, user text reaches SQL through Comillas, and CargarEmp refreshes the
' grid that lists every employee.
Imports System.Data.OleDb
Public Class FrmRolEmpNuevo

    ''' <summary>
    ''' Enter is turned into a Tab keystroke so the user can move from field to field with Enter.
    ''' </summary>
    Private Sub FrmRolEmpNuevo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' ActivarNuevo clears the fields and proposes a code before CargarEmp fills the grid. The
    ''' three date pickers are set to today afterwards because ActivarNuevo's own assignments do not
    ''' include them.
    ''' </summary>
    Private Sub FrmRolEmpNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1 : Me.Left = 1
        ActivarNuevo()
        CargarEmp()
        dtfechaingreso.Value = Now.Date
        dtfechasalida.Value = Now.Date
        dtfechanacimiento.Value = Now.Date

        'VISUALIZA FORMULARIO PARA HACER USO DE LA TECLA F1 PARA CARGAR ITEM EXISTENTES "LIGAR"
        ToolTip.SetToolTip(txtcodigo, "F1 Busqueda de items")
        ToolTip.SetToolTip(Button1, "Opcion para guardar o edita un registro")
        ToolTip.SetToolTip(Button4, "Ingresar nuevo item")
        ToolTip.SetToolTip(Button3, "Eliminar un item existente")
        'VISUALIZA FORMULARIO PARA HACER USO DE LA TECLA F1 PARA CARGAR ITEMS EXISTENTES
        Me.ActiveControl = txtcodigo
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so user text can sit inside a '...' SQL literal; for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function Comillas(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cnn As ADODB.Connection
        Dim nombre As String, codigo As Object
        Dim ahorro As Double, estado As Double, planillas As Double
        Dim prestamohipotecario As Double, prestamoquirografario As Double, prestamocajaahorros As Double
        Dim aporta As Double, retencionjudicial As Double, gastosrepresentacion As Double
        Dim anostrabajados As Long, fondoreserva As Long
        Dim sistemasalarioneto As Long
        Dim tipocedopas As Long

        ' The stored full name is rebuilt as surnames then given names: "PEREZ LOPEZ" and "JUAN
        ' PABLO" give "PEREZ LOPEZ JUAN PABLO". When both are blank the result is a single space,
        ' which the Trim test below rejects.
        txtnombre.Text = txtapellidos.Text & " " & txtnombres.Text
        ' A salary that Val reads as 0 (empty, non-numeric or zero) only asks for confirmation;
        ' answering No cancels the save.
        If Val(txtsueldo.Text) = 0 Then
            If MsgBox("El valor del sueldo no ha ingresado, " & "Desea continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' The document type is coded 2 for "CEDULA" and 3 for anything else; PresentarEmp reads it
        ' back as 2 for CEDULA, otherwise PASAPORTE.
        If cmbcedula.Text = "CEDULA" Then
            tipocedopas = 2
        Else
            tipocedopas = 3
        End If
        nombre = "" : codigo = ""
        If Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese nombre ", MsgBoxStyle.Critical, "Error")
            Exit Sub
        Else
            ' If neither option is checked, sistemasalarioneto keeps its default 0.
            If option1.Checked = True Then sistemasalarioneto = 1
            If option2.Checked = True Then sistemasalarioneto = 2
            cnn = New ADODB.Connection
            cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
            Try
                ' The insert or update runs inside a transaction that is committed and closed
                ' before the confirmation message and the audit entry.
                cnn.BeginTrans()
                ' The caption is the mode flag: ActivarNuevo sets "Guardar" for a new record, and
                ' PresentarEmp sets "Actualizar" after loading one.
                If Button1.Text = "Guardar" Then
                    ' Text fields pass through Comillas, dates are formatted with FORMATF and
                    ' wrapped in sigfech, and numbers and check boxes go through Val. The savings,
                    ' loan and similar locals are never assigned in this method, so they are
                    ' inserted as 0. An empty affiliation number is stored as ".".
                    cnn.Execute("insert into Personal(Codigo,Nombre,EstadoCivil,TipoSangre,Direccion,DireccionNum,Ciudad,Provincia,Telefono,celular,tipocedopas,Cedula,Sexo,FechaNacimiento,Ahorro,Estado,Planillas,Categoria,Cargo,NumeroIess,CargoIess,FechaIngreso,FechaSalida,CodigoIESS,PrestamoHipotecario,PrestamoQuirografario,PrestamoCajaAhorros,aporta,RetencionJudicial,Gastosrepresentacion,AÑOSTRABAJADOS,FONDODERESERVASiNo,sistemasalarioneto,sueldo,inactivo,cargas,acumulafreserva,acumulaxiii,acumulaxiv,apellidos,nombres) values ('" & Comillas(txtcodigo.Text) & "','" & Comillas(txtnombre.Text) & "','" & Comillas(cmbestadocivil.Text) & "','" & Comillas(cmbsangre.Text) & "','" & Comillas(txtdireccion.Text) & " ','" & Comillas(txtnumcalle.Text) & " ','" & Comillas(txtciudad.Text) & " ','" & Comillas(txtprovincia.Text) & " ','" & Comillas(txttelefono.Text) & " ','" & Comillas(txtcelular.Text) & " '," & tipocedopas & ",'" & Comillas(txtcedula.Text) & "','" & Comillas(cmbsexo.Text) & "'," & sigfech & Format(dtfechanacimiento.Value, FORMATF) & sigfech & "," & ahorro & "," & estado & "," & planillas & ",'" & Comillas(cmbcategoria.Text) & " ','" & Comillas(txtcargo.Text) & "','" & IIf(txtnumafiliacion.Text = "", ".", Comillas(txtnumafiliacion.Text)) & "','" & Comillas(txtcargo.Text) & "'," & sigfech & Format(dtfechaingreso.Value, FORMATF) & sigfech & "," & sigfech & Format(dtfechasalida.Value, FORMATF) & sigfech & ",'" & nombre & " '," & prestamohipotecario & "," & prestamoquirografario & "," & prestamocajaahorros & "," & aporta & "," & retencionjudicial & "," & gastosrepresentacion & "," & anostrabajados & "," & fondoreserva & "," & sistemasalarioneto & "," & Val(txtsueldo.Text) & "," & Val(chkinactivo.Checked) & "," & Val(cmbcargas.Text) & "," & Val(chkacumulafr.Checked) & "," & Val(chkacumulaxiii.Checked) & "," & Val(chkacumulaxiv.Checked) & ",'" & Comillas(txtapellidos.Text) & "','" & Comillas(txtnombres.Text) & "')")
                    cnn.CommitTrans()
                    cnn.Close()
                    MsgBox("Empleado Registrado", MsgBoxStyle.Information, "Informacion")
                    RegistrarAuditoria(txtcodigo.Text, "REGISTRO DE EMPLEADO", "PERSONAL", usuario)
                Else
                    ' The update keys on txtcodigo, which PresentarEmp disables so the key cannot
                    ' be edited. Every update also resets Ahorro, Estado, Planillas, the loan
                    ' columns, AÑOSTRABAJADOS and FONDODERESERVASiNo to 0 and CodigoIESS to '1'.
                    cnn.Execute("update Personal set apellidos='" & Comillas(txtapellidos.Text) & "',nombres='" & Comillas(txtnombres.Text) & "',acumulafreserva=" & Val(chkacumulafr.Checked) & ",acumulaxiii=" & Val(chkacumulaxiii.Checked) & ",acumulaxiv=" & Val(chkacumulaxiv.Checked) & ",cargas=" & Val(cmbcargas.Text) & ",inactivo=" & Val(chkinactivo.Checked) & ",Nombre='" & Comillas(txtnombre.Text) & "',EstadoCivil='" & Comillas(cmbestadocivil.Text) & "',TipoSangre='" & Comillas(cmbsangre.Text) & "',Direccion='" & Comillas(txtdireccion.Text) & "',DireccionNum='" & Comillas(txtnumcalle.Text) & "',Ciudad='" & Comillas(txtciudad.Text) & " ',Provincia='" & Comillas(txtprovincia.Text) & "',Telefono='" & Comillas(txttelefono.Text) & "',celular='" & Comillas(txtcelular.Text) & "',tipocedopas=" & tipocedopas & ",Cedula='" & Comillas(txtcedula.Text) & "',Sexo='" & Comillas(cmbsexo.Text) & "',FechaNacimiento=" & sigfech & Format(dtfechanacimiento.Value, FORMATF) & sigfech & ",Ahorro=0,Estado=0,Planillas=0,Categoria='" & Comillas(cmbcategoria.Text) & "',Cargo='" & Comillas(txtcargo.Text) & "',NumeroIess='" & Comillas(txtnumafiliacion.Text) & "',CargoIess='" & Comillas(txtcargo.Text) & "',FechaIngreso=" & sigfech & Format(dtfechaingreso.Value, FORMATF) & sigfech & ",FechaSalida=" & sigfech & Format(dtfechasalida.Value, FORMATF) & sigfech & ",CodigoIESS='1',PrestamoHipotecario=0,PrestamoQuirografario=0,PrestamoCajaAhorros=0,aporta=0,RetencionJudicial=0,Gastosrepresentacion=0,AÑOSTRABAJADOS=0,FONDODERESERVASiNo=0,sistemasalarioneto=" & sistemasalarioneto & ",sueldo=" & Val(txtsueldo.Text) & " where codigo='" & Comillas(txtcodigo.Text) & "'")
                    cnn.CommitTrans()
                    cnn.Close()
                    MsgBox("Actualizado", MsgBoxStyle.Information, "Informacion")
                    RegistrarAuditoria(txtcodigo.Text, "ACTUALIZACION DE EMPLEADO", "PERSONAL", usuario)
                End If

                ' After a successful save the form returns to insert mode with a fresh proposed
                ' code.
                Limpiar_Textos(Me)
                ActivarNuevo()
                GeneraCodigo()
            Catch
                ' A failing statement is rolled back and the connection closed before the error
                ' text is shown. The form keeps its values, so the user can correct them and
                ' retry.
                cnn.RollbackTrans()
                cnn.Close()
                MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub
    Sub GeneraCodigo()

        ' Proposes the next employee code: 1 for an empty table, otherwise the largest numeric
        ' code plus 1, passed to EncerarCodigoProd with 3. Under On Error Resume Next a failing
        ' step is skipped, so n_doc can stay 0 when nothing was read.
        On Error Resume Next
        Dim cnn As ADODB.Connection, Rs As ADODB.Recordset
        Dim vtabla As Object
        Dim n_doc As Long
        cnn = New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        Rs = New ADODB.Recordset
        vtabla = 0
        ' vtabla flags an empty Personal table so that the MAX query is skipped.
        Rs.Open("select top 1 * from personal", cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If Rs.EOF Then
            vtabla = 1
            n_doc = 1
        End If
        Rs.Close()

        If vtabla = 0 Then
            Rs = New ADODB.Recordset
            ' Codes are stored as text, so they are converted to numbers before MAX: VAL for
            ' Access, a cast to int otherwise. Compared as text, "9" would rank above "10".
            If TipoBase = "ACCESS" Then
                Rs.Open("select MAX(VAL(CODIGO)) as cuenta from personal", cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                '' DESARROLLADO PARA QUE FUNCIONE EN SQL/SERVER 20-05-2007
                Rs.Open("select MAX(cast(CODIGO as int)) as cuenta from personal", cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If
            If Not Rs.EOF Then
                ' A Null maximum falls back to 1. Otherwise codes 001, 007 and 012 give a maximum
                ' of 12, so n_doc becomes 13.
                n_doc = IIf(IsDBNull(Rs.Fields("cuenta").Value), 1, Rs.Fields("cuenta").Value + 1)
            Else
                n_doc = 1
            End If
            Rs.Close()
        End If
        cnn.Close()
        txtcodigo.Text = EncerarCodigoProd(n_doc, 3)

    End Sub


    ''' <summary>
    ''' This returns the form to insert mode: "Guardar" caption and enabled (PresentarEmp disables
    ''' it for a non-administrator), delete disabled, code editable. It then reloads categories
    ''' and proposes the next code.
    ''' </summary>
    Sub ActivarNuevo()
        chkacumulafr.Checked = False
        chkacumulaxiii.Checked = False
        chkacumulaxiv.Checked = False
        cmbcargas.Text = ""
        chkinactivo.Checked = False
        Limpiar_Textos(Me)
        Button3.Enabled = False
        Button1.Text = "Guardar"
        Button1.Enabled = True
        txtcodigo.Enabled = True
        txtnombre.Text = ""
        txtapellidos.Text = ""
        txtnombres.Text = ""
        txtdireccion.Text = ""
        txttelefono.Text = ""
        cmbcedula.Text = "CEDULA"
        txtnombre.Text = ""
        cmbestadocivil.Text = ""
        cmbsangre.Text = ""

        txtdireccion.Text = ""
        txtnumcalle.Text = ""
        txtciudad.Text = ""
        txttelefono.Text = ""
        txtcelular.Text = ""
        txtprovincia.Text = ""
        txtciudad.Text = ""
        txtcedula.Text = ""
        cmbcedula.Text = ""
        cmbsexo.Text = ""
        cmbcategoria.Text = ""
        txtcargo.Text = ""

        txtnumafiliacion.Text = ""
        txtcargo.Text = ""
        txtsueldo.Text = ""

        txtcodigo.Focus()
        ' CargarCategorias clears cmbcategoria's items before refilling them, so each call to
        ' ActivarNuevo rebuilds the list instead of appending to it.
        CargarCategorias()
        GeneraCodigo()


    End Sub
    ''' <summary>
    ''' Binds a fresh DataTable of all employees, ordered by name, to DataGridView1 through OleDb
    ''' rather than ADODB. Widths and headers are set by position, so they depend on the SELECT
    ''' listing CODIGO, CEDULA, NOMBRE, DIRECCION and TELEFONO in that order. CellDoubleClick also
    ''' relies on CODIGO being column 0.
    ''' </summary>
    Sub CargarEmp()
        Dim dt As DataTable
        Dim cnn As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim dg As DataGridView

        dg = DataGridView1
        ' VirtualMode is turned off while the new source is bound and the columns are sized, then
        ' turned back on at the end.
        dg.VirtualMode = 0
        dg.ForeColor = Color.Black
        cnn = New OleDbConnection
        cnn.ConnectionString = NombreCONEXION & NombreBDROL & CONTRASEÑABDROL
        ds = New DataSet
        dt = New DataTable
        da = New OleDbDataAdapter("select CODIGO,CEDULA,NOMBRE,DIRECCION,TELEFONO from PERSONAL order by nombre", cnn)
        cnn.Open()
        da.Fill(dt)
        dg.DataSource = dt
        cnn.Close()
        dg.Columns(0).Width = 100
        dg.Columns(1).Width = 100
        dg.Columns(2).Width = 300
        dg.Columns(3).Width = 100
        dg.Columns(4).Width = 100

        dg.Columns(0).HeaderText = "CODIGO"
        dg.Columns(1).HeaderText = "CEDULA"
        dg.Columns(2).HeaderText = "NOMBRE"
        dg.Columns(3).HeaderText = "DIRECCION"
        dg.Columns(4).HeaderText = "TELEFONO"
        dg.VirtualMode = 1

        dg = Nothing
    End Sub

    ''' <summary>
    ''' Deletion needs TIPOUSUARIO "ADMINISTRADOR", a non-blank code and the user's confirmation. It
    ''' also needs the rol table to hold no row with this code; otherwise the user is told why and
    ''' nothing is removed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim cnn As ADODB.Connection
        Dim rs1 As ADODB.Recordset

        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If

        If Trim(txtcodigo.Text) = "" Then Exit Sub
        ' From here any error jumps to Error1, which only shows the message.
        On Error GoTo Error1
        If MsgBox("Eliminar empleado " & txtcodigo.Text, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Información") = MsgBoxResult.Yes Then
            cnn = New ADODB.Connection
            cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
            rs1 = New ADODB.Recordset
            rs1.Open("select codigo FROM rol WHERE codigo='" & Comillas(txtcodigo.Text) & "'", cnn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs1.EOF Then
                MsgBox("Imposible eliminar existen registros en rol de este empleado", MsgBoxStyle.Information, "Información")
                rs1.Close()
                cnn.Close()
                Exit Sub
            End If
            cnn.Execute("delete from personal where codigo='" & Comillas(txtcodigo.Text) & "'")
            cnn.Close()
            MsgBox("Empleado eliminado", MsgBoxStyle.Information, "Información")
            RegistrarAuditoria(txtcodigo.Text, "ELIMINACION DE EMPLEADO", "PERSONAL", usuario)
        End If
        Exit Sub
Error1:
        MsgBox(Err.Description, vbCritical)
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown

        ' Enter with a non-blank code loads that employee. An unknown code leaves the form as it
        ' is, in its current mode.
        If e.KeyCode = Keys.Enter Then
            If Trim(txtcodigo.Text) <> "" Then PresentarEmp()
        End If

        ' F1 opens PresentarLista over all employees, which reports the choice through the
        ' CodigoSeleccionado and DescripcionSeleccionado globals. They are cleared after use so a
        ' later F1 cannot read the same choice again.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select * from personal order by nombre", "CODIGO            |  NOMBRE                                                    ", NombreBDROL, CONTRASEÑABDROL)
            If CodigoSeleccionado <> "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarEmp()
            End If
        End If

    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub
    ''' <summary>
    ''' Loads the employee whose code is in txtcodigo. When a row is found, the form switches to
    ''' edit mode: the "Actualizar" caption makes Button1 update, the code box is locked so the
    ''' update's WHERE uses the loaded key, and delete is enabled. With no match nothing changes.
    ''' Columns are assigned without null checks, so a Null in any column read here raises an error
    ''' and the rest of the record is not shown.
    ''' </summary>
    Sub PresentarEmp()
        Dim cnn As ADODB.Connection
        Dim rs1 As ADODB.Recordset

        cnn = New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        rs1 = New ADODB.Recordset
        rs1.Open("select * from personal where codigo='" & Comillas(txtcodigo.Text) & "'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs1.EOF Then
            Button1.Text = "Actualizar"
            txtcodigo.Enabled = False
            Button3.Enabled = True
            chkinactivo.Checked = rs1.Fields("inactivo").Value
            txtcodigo.Text = rs1.Fields("codigo").Value
            txtnombre.Text = rs1.Fields("nombre").Value
            txtapellidos.Text = rs1.Fields("apellidos").Value
            txtnombres.Text = rs1.Fields("nombres").Value
            cmbestadocivil.Text = rs1.Fields("estadocivil").Value
            cmbsangre.Text = rs1.Fields("tiposangre").Value

            txtdireccion.Text = rs1.Fields("direccion").Value
            txtnumcalle.Text = rs1.Fields("DireccionNum").Value
            txtciudad.Text = rs1.Fields("Ciudad").Value
            txttelefono.Text = rs1.Fields("telefono").Value
            txtcelular.Text = rs1.Fields("celular").Value
            txtprovincia.Text = rs1.Fields("provincia").Value
            txtciudad.Text = rs1.Fields("ciudad").Value
            txtcedula.Text = rs1.Fields("Cedula").Value
            ' A stored 2 shows CEDULA and any other value shows PASAPORTE, matching Button1's 2/3
            ' coding.
            cmbcedula.Text = IIf(Val(rs1.Fields("tipocedopas").Value) = 2, "CEDULA", "PASAPORTE")
            cmbsexo.Text = rs1.Fields("Sexo").Value
            dtfechanacimiento.Value = rs1.Fields("FechaNacimiento").Value
            cmbcategoria.Text = rs1.Fields("Categoria").Value
            txtcargo.Text = rs1.Fields("Cargo").Value

            txtnumafiliacion.Text = rs1.Fields("NumeroIess").Value
            txtcargo.Text = rs1.Fields("CargoIess").Value
            dtfechaingreso.Value = rs1.Fields("FechaIngreso").Value
            dtfechasalida.Value = rs1.Fields("FechaSalida").Value
            cmbcargas.Text = rs1.Fields("cargas").Value

            'chk
            chkacumulafr.Checked = rs1.Fields("acumulafreserva").Value
            chkacumulaxiii.Checked = rs1.Fields("acumulaxiii").Value
            chkacumulaxiv.Checked = rs1.Fields("acumulaxiv").Value
            ' Values other than 1 or 2 leave both option buttons as they were.
            If rs1.Fields("sistemasalarioneto").Value = 1 Then option1.Checked = True
            If rs1.Fields("sistemasalarioneto").Value = 2 Then option2.Checked = True

            ' Setting cmbcategoria's text above can fire cmbcategoria_SelectedIndexChanged, which
            ' puts the category's default salary in txtsueldo. Loading sueldo after it restores
            ' the employee's own stored value.
            txtsueldo.Text = rs1.Fields("sueldo").Value
            ' Non-administrators can view a record, but save and delete are disabled; ActivarNuevo
            ' re-enables save.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If
        End If
        rs1.Close()
        cnn.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the category list alphabetically from CategoriasEmp, clearing old items first so
    ''' repeated calls do not duplicate entries.
    ''' </summary>
    Sub CargarCategorias()
        Dim cnn As ADODB.Connection
        Dim rs1 As ADODB.Recordset

        cmbcategoria.Items.Clear()
        cnn = New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        rs1 = New ADODB.Recordset
        rs1.Open("select DESCRIPCION from CategoriasEmp ORDER BY DESCRIPCION", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs1.EOF
            cmbcategoria.Items.Add(rs1.Fields("descripcion").Value)
            rs1.MoveNext()
        Loop
        rs1.Close()
        cnn.Close()
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' Switching tabs reloads the grid so that rows inserted, updated or deleted since the last
    ''' load appear.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        CargarEmp()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub

    Private Sub g_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' The code is read from the double-clicked row's column 0 (CODIGO). A header double-click
        ' (row -1) opens nothing.
        If e.RowIndex < 0 Then Exit Sub
        txtcodigo.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString
        PresentarEmp()
        ' When the index actually changes, returning to tab 0 raises SelectedIndexChanged, which
        ' reloads the grid again.
        TabControl1.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Picking a category copies its default sueldo into txtsueldo, replacing whatever was typed. A
    ''' description not found in CategoriasEmp leaves the salary unchanged.
    ''' </summary>
    Private Sub cmbcategoria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcategoria.SelectedIndexChanged
        Dim cnn As ADODB.Connection
        Dim rs1 As ADODB.Recordset

        cnn = New ADODB.Connection
        cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cnn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        rs1 = New ADODB.Recordset
        rs1.Open("select * from CategoriasEmp where descripcion='" & Comillas(cmbcategoria.Text) & "'", cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs1.EOF Then txtsueldo.Text = rs1.Fields("sueldo").Value
        rs1.Close()
        cnn.Close()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Only fills the form with sample values after confirmation. Nothing is saved until
        ' Button1 is pressed, and the code and category are left as they are.
        If MsgBox("Cargar Datos ejemplo para demostracion", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cmbcedula.Text = "CEDULA"
            txtcedula.Text = "0100000000"
            txtnombres.Text = "JUAN PABLO"
            txtapellidos.Text = "PEREZ LOPEZ"
            txtcargo.Text = "AUXILIAR"
            txtdireccion.Text = "CALLE EJEMPLO 100"
            txttelefono.Text = "070000000"
            txtcelular.Text = "0990000000"
            cmbsexo.Text = "M"
            cmbsangre.Text = "O+"
            cmbestadocivil.Text = "Casado"
            cmbcargas.Text = "3"
            txtnumcalle.Text = "100"
            txtprovincia.Text = "AZUAY"
            txtciudad.Text = "CUENCA"
            txtnumafiliacion.Text = "123456"
            ' The number 600 is converted implicitly to the text "600".
            txtsueldo.Text = 600
        End If

    End Sub
End Class
