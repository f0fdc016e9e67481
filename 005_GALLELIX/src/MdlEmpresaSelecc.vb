' Runs the startup login window. On load it creates a first company and a first user when their
' tables are empty, fills the company list and user combo, and restores the last company and user
' from saved settings. Accepting a choice checks the typed password against the users table. It
' then reads the chosen company's row, backs up its data, and pushes its name, directory and
' connection details into shared globals and settings before opening the main menu. The shared
' TipoBase value decides, at each open, between Access files under UNIDADoRED and ODBC DSNs.
Imports ADODB

Public Class MdlEmpresaSelecc
    ''' <summary>
    ''' Counts accept attempts since the form loaded. Load resets it to 0, and BotonAceptar ends the
    ''' process once it passes 4, so the fifth attempt quits.
    ''' </summary>
    Dim cuentaintentos As Long
    ''' <summary>
    ''' End stops the whole application, so closing this window by any route, including Button2,
    ''' quits the program.
    ''' </summary>
    Private Sub MdlEmpresaSelecc_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' F3 opens a support path. DIRECTORIOACTUAL and the NUMEMPRESA setting are cleared before the
    ''' key is compared, so even a wrong key leaves them blank. Only a matching key also blanks
    ''' DIRECTACTUAL and launches the helper with /CONSULTAS.
    ''' </summary>
    Private Sub MdlEmpresaSelecc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim clavedirectorio As String
            ' The second InputBox argument is the dialog title, not a default answer.
            clavedirectorio = InputBox("digite Clave: ", "123...")
            DIRECTORIOACTUAL = ""
            SaveSetting(NOMBREINFACO, "EMPRESA", "NUMEMPRESA", DIRECTORIOACTUAL)
            If clavedirectorio = My.Settings.ClaveSoporte Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

                ' Shell returns at once without waiting for the helper to finish.
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CONSULTAS", AppWinStyle.NormalFocus)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order of these calls matters. Each step reads what the step before it put on the form or
    ''' in settings.
    ''' </summary>
    Private Sub MdlEmpresaSelecc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call RegistrarNombrePC()
        Call Main()
        cuentaintentos = 0
        ' Runs before ListarEmpresas so that a freshly created company row already shows up in the
        ' list.
        CrearEmpresaOriginal()
        ListarEmpresas()
        ' Setting SelectedIndex raises SelectedIndexChanged, which already calls PresentaEmpresa.
        ' The next call repeats that and also covers the case where no saved name matched.
        SeleccionaEmpresaActual()
        PresentaEmpresa()
        ' ListaUsuario reads cmbusuarios.Text, so the saved user must be restored before it runs.
        cmbusuarios.Text = GetSetting(NOMBREINFACO, "USUARIO", "ACTUAL")
        ListaUsuario()
        On Error GoTo L0
        Dim DBS As New ADODB.Connection
        DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' Unlike the other opens in this form, this one appends the users database name for either
        ' TipoBase instead of branching.
        DBS.Open(NombreCONEXION & NombreBDUSUARIOS & CONTRASEÑABDUSUARIO)
        Dim rst As New ADODB.Recordset
        rst.Open("select * from usuarios", DBS, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        ' An empty users table gets one administrator row, so there is always someone to log in
        ' as.
        If rst.EOF Then
            rst.AddNew()
            Dim usuaios As String
            usuaios = "USUARIO"
            rst.Fields("USUARIO").Value = usuaios
            ' A single-space key trims to empty, so Cargarcombousuarios shows its missing-keys
            ' warning right after this row is created.
            rst.Fields("CLAVE").Value = " "
            rst.Fields("tipo").Value = "ADMINISTRADOR"
            rst.Fields("FECHACREACION").Value = Now.Date
            rst.Fields("horainicio").Value = "0:00"
            rst.Fields("horafin").Value = "23:59"
            ' Every permission and module flag is set to 1 for the seeded user.
            rst.Fields("PRODUCTOS").Value = 1
            rst.Fields("COMPRAS").Value = 1
            rst.Fields("VENTAS").Value = 1
            rst.Fields("NOTAVENTAS").Value = 1
            rst.Fields("NOTACREDITO").Value = 1
            rst.Fields("BODEGAS").Value = 1
            rst.Fields("CUENTAS").Value = 1
            rst.Fields("TRANSACCIONES").Value = 1
            rst.Fields("COMPROBANTES").Value = 1
            rst.Fields("HERRAMIENTAS").Value = 1
            rst.Fields("PROVEEDORES").Value = 1
            rst.Fields("roles").Value = 1
            rst.Fields("CLIENTES").Value = 1
            rst.Fields("MODULOINV").Value = 1
            rst.Fields("MODULOVEN").Value = 1
            rst.Fields("MODULOBOD").Value = 1
            rst.Fields("MODULOCON").Value = 1
            rst.Fields("REPINV").Value = 1
            rst.Fields("REPVEN").Value = 1
            rst.Fields("REPCON").Value = 1
            rst.Fields("RESPALDARINFORMACION").Value = 1
            rst.Fields("gastos").Value = 1
            rst.Fields("caja").Value = 1
            rst.Fields("bancos").Value = 1
            rst.Fields("sri").Value = 1
            rst.Fields("conciliacion").Value = 1
            rst.Fields("roles").Value = 1
            rst.Update()
            rst.Close()
            DBS.Close()
            ' Both branches fill the combo only after the connection is closed. The computer name
            ' is cut to characters 1 through 30, so a 35-character name loses its last 5.
            Call Cargarcombousuarios()
            lblcomputador.Text = Mid(My.Computer.Name, 1, 30)
            COMPUTADORACTUAL = Mid(My.Computer.Name, 1, 30)
            Exit Sub
        Else
            rst.Close()
            DBS.Close()
            Call Cargarcombousuarios()
            lblcomputador.Text = Mid(My.Computer.Name, 1, 30)
            COMPUTADORACTUAL = Mid(My.Computer.Name, 1, 30)
        End If
        ToolTip.SetToolTip(lstempresas, "Seleccione empresa con la que va a trabajar")
        ToolTip.SetToolTip(cmbusuarios, "Seleccionar usuario")
        Exit Sub
' Any error in the steps above shows its message and skips every remaining step of Load.
L0:     MsgBox(Err.Description)
    End Sub


    ''' <summary>
    ''' Creates the first company only when the empresas table has no rows. It writes the row, then
    ''' builds folder 001 and fills it with copies of the template databases.
    ''' </summary>
    Public Sub CrearEmpresaOriginal()
        On Error GoTo L0
        Dim DBS As New ADODB.Connection
        DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            DBS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            DBS.Open(NombreCONEXION)
        End If
        Dim rst As New ADODB.Recordset
        rst.Open("select * from empresas", DBS, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Dim empre As Object
        ' Any existing row, even one, skips all creation and just closes the connection.
        If rst.EOF Then
            MsgBox("AVISO IMPORTANTE: " & vbCrLf & "Por defecto se carga un plan de cuentas estandar a la empresa creada" & vbCrLf & "usted puede eliminar o modificar las cuentas para adaptarlas  a su  tipo " & vbCrLf & "de negocio", vbInformation, "Informacion")
            rst.AddNew()
            empre = "NUEVA EMPRESA"
            ' empre is fixed and never blank, so IIf always picks Mid(empre, 1, 100), which gives
            ' "NUEVA EMPRESA". Mid would cap a longer name at 100 characters.
            rst.Fields("NOMBRE").Value = IIf(Trim(empre) = "", "EMPRESA ORIGINAL", Mid(empre, 1, 100))
            rst.Fields("DIRECCION").Value = "A"
            rst.Fields("RUC").Value = " "
            rst.Fields("ESTADO").Value = " "
            rst.Fields("PROVINCIA").Value = " "
            rst.Fields("CIUDAD").Value = " "
            rst.Fields("DIRECCION").Value = "A"
            rst.Fields("TELEFONO").Value = " "
            rst.Fields("RESPONSABLE").Value = " "
            ' Directory "001" ties the row to the folder made below. BotonAceptar builds the
            ' Access file paths and the SQL DSN suffix from this value.
            rst.Fields("DIRECTORIO").Value = "001"
            rst.Fields("FECHACREACION").Value = Now.Date
            rst.Fields("HORACREACION").Value = Now.Hour
            rst.Fields("fax").Value = " "
            rst.Fields("email").Value = " "
            ' The row is saved before the folder and file copies. If MkDir or a FileCopy then
            ' fails, the row stays and the handler runs.
            rst.Update()
            MkDir(UNIDADoRED & "\" & NOMBREINFACO & "\001")
            ' These copies run for both TipoBase values. BDORIGINALINV.MDB is used as the source
            ' for three different target names.
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALINV.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDINV.MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALCON.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDCON.MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALKAR.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDKAR.MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALROL.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDROL.MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDREPORTES.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDREPORTES.MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALINV.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\bdrespaldon.mdb")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDORIGINALINV.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\bdhistorialn.mdb")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\BDConfigura.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\001\BDConfigura.mdb")
        Else

        End If
        rst.Close()
        DBS.Close()
        Exit Sub
L0:
        MsgBox(Err.Description)
        ' Only this one error number shows the ODBC button and ends the process. Any other error
        ' returns to Load, which carries on.
        If Err.Number = -2147467259 Then
            btnodbc.Visible = True
            End
        End If
    End Sub

    ''' <summary>
    ''' Fills lstempresas with company names in alphabetical order. Any error jumps to an empty
    ''' handler, leaving whatever items were already added.
    ''' </summary>
    Public Sub ListarEmpresas()

        On Error GoTo L0
        Dim DBS As New ADODB.Connection
        DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            DBS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            DBS.Open(NombreCONEXION)
        End If
        Dim rst As New ADODB.Recordset
        rst.Open("select nombre from empresas order by nombre;", DBS, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rst.EOF
            ' Items are appended without clearing the list first, so calling this again would list
            ' each company twice.
            lstempresas.Items.Add(rst.Fields("nombre").Value)
            rst.MoveNext()
        Loop
        rst.Close()
        DBS.Close()
        Exit Sub
L0:
    End Sub

    ''' <summary>
    ''' Compares every list item with the saved company name. When names repeat, the last match
    ''' wins; when none match, nothing is selected.
    ''' </summary>
    Public Sub SeleccionaEmpresaActual()

        Dim x As Object
        For x = 0 To lstempresas.Items.Count - 1
            If lstempresas.Items(x) = GetSetting(NOMBREINFACO, "EMPRESA", "ACTUAL") Then
                lstempresas.SelectedIndex = x
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the creation stamp and directory of the company whose name exactly equals the list
    ''' text. When no row matches, the labels keep their old text.
    ''' </summary>
    Public Sub PresentaEmpresa()
        On Error GoTo L0
        Dim DBS As New ADODB.Connection
        DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            DBS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            DBS.Open(NombreCONEXION)
        End If
        Dim rst As New ADODB.Recordset
        ' Single quotes are doubled so that a name like O'Neil becomes the literal 'O''Neil' and
        ' stays one string.
        rst.Open("select * from empresas where nombre='" & Replace(lstempresas.Text, "'", "''") & "'", DBS, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rst.EOF Then
            ' HORACREACION holds only the hour saved at creation, so a company created at 14:35
            ' shows its date followed by " - 14".
            lblfechacreacion.Text = rst.Fields("fechacreacion").Value & " - " & rst.Fields("horacreacion").Value
            lbldirectorio.Text = "DIRECTORIO: " & rst.Fields("directorio").Value
        End If
        rst.Close()
        DBS.Close()
        Exit Sub
L0:     MsgBox(Err.Description)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A blank selection is rejected before BotonAceptar, so it does not use up an attempt. A
        ' double-click on the list skips this check.
        If lstempresas.Text = "" Then
            MsgBox("Seleccione Empresa", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If
        Call BotonAceptar()
        Exit Sub

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The exit is recorded with the combo's user name before the form closes. FormClosed then
        ' ends the process.
        RegistrarAuditoria("", "SALIR DEL SISTEMA", "INGRESO", cmbusuarios.Text)
        Me.Close()
        End
    End Sub

    Private Sub lstempresas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstempresas.DoubleClick
        Call BotonAceptar()
    End Sub

    Private Sub lstempresas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstempresas.SelectedIndexChanged
        PresentaEmpresa()
    End Sub

    ''' <summary>
    ''' Adds the nombrecomercial column to empresas and fills its nulls with a space. BotonAceptar
    ''' runs this on every attempt. Once the column exists, the ALTER fails and On Error Resume Next
    ''' moves on to the UPDATE.
    ''' </summary>
    Sub crearcamponombrecomercial()
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            cn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\bdempresas.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            ' This ODBC string uses the base DSN without any company suffix.
            cn.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If
        Dim p
        If TipoBase = "ACCESS" Then
            cn.Execute("alter table empresas add column nombrecomercial text(200)", p)
            ' Access needs the isnull() function here while SQL uses IS NULL. Either way the later
            ' SaveSetting of nombrecomercial gets a non-null value.
            cn.Execute("update empresas set nombrecomercial=' ' where isnull(nombrecomercial)", p)
        Else
            cn.Execute("alter table empresas add nombrecomercial varchar(200)", p)
            cn.Execute("update empresas set nombrecomercial=' ' where nombrecomercial is null", p)
        End If
        cn.Close()
    End Sub
    ''' <summary>
    ''' Handles one login attempt. It counts the attempt, checks the key, loads the company into
    ''' globals and settings, runs the startup checks and opens mdimenu. Every attempt counts,
    ''' including successful ones.
    ''' </summary>
    Public Sub BotonAceptar()
        Dim DBS, db As ADODB.Connection
        Dim rst As ADODB.Recordset
        crearcamponombrecomercial()
        cuentaintentos = cuentaintentos + 1
        ' Attempts 1 to 4 continue. On the fifth call cuentaintentos becomes 5 and the process
        ' ends.
        If cuentaintentos > 4 Then
            MsgBox("Numero de intentos sobrepasado", MsgBoxStyle.Information, "Informacion")
            End
            Exit Sub
        End If
        ' The user name is saved before the key is checked, so even a failed attempt is remembered
        ' for the next start.
        SaveSetting(NOMBREINFACO, "USUARIO", "ACTUAL", cmbusuarios.Text)
        '****SE COMPRUEBA LA CLAVE DEL USUARIO************
        db = New ADODB.Connection
        db.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            db.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            db.Open(NombreCONEXION)
        End If
        rst = New ADODB.Recordset
        ' Both sides are upper-cased: the typed key goes through UCase before EncriptarClave, and
        ' the column goes through the cadenaucase function. For example, typing "abc" compares
        ' EncriptarClave("ABC") against the upper-cased stored key.
        rst.Open("select * from usuarios where " & cadenaucase & "(usuario)='" & Replace(UCase(cmbusuarios.Text), "'", "''") & "' and " & cadenaucase & "(clave)='" & Replace(EncriptarClave(UCase(txtclave.Text)), "'", "''") & "';", db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rst.EOF Then
            ' TIPOUSUARIO and usuario are only set when a row matched. A failed check clears the
            ' key box and returns without touching the company.
            TIPOUSUARIO = rst.Fields("tipo").Value
            rst.Close()
            db.Close()
            usuario = cmbusuarios.Text
        Else
            MsgBox("Clave incorrecta", MsgBoxStyle.Critical, "INFORMACION")
            rst.Close()
            db.Close()
            txtclave.Text = ""
            Exit Sub
        End If
        '************************************************
        SaveSetting(NOMBREINFACO, "EMPRESA", "ACTUAL", lstempresas.Text)
        ' For SQL, the company row is read through the base DSN, before NombreCONEXION is switched
        ' to the company DSN below.
        DBS = New ADODB.Connection
        DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            DBS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            DBS.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If
        rst = New ADODB.Recordset
        rst.Open("select * from empresas WHERE NOMBRE='" & Replace(lstempresas.Text, "'", "''") & "'", DBS, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rst.EOF Then
            ' The backup runs before any company global is set, using the directory straight from
            ' the row.
            RespaldoAutomaticoInicial(rst.Fields("DIRECTORIO").Value)
            EMPRESAACTUAL = rst.Fields("NOMBRE").Value
            DIRECCIONACTUAL = rst.Fields("DIRECCION").Value
            TELEFONOACTUAL = rst.Fields("TELEFONO").Value
            RESPONSABLEACTUAL = rst.Fields("RESPONSABLE").Value
            DIRECTORIOACTUAL = rst.Fields("DIRECTORIO").Value
            SaveSetting(NOMBREINFACO, "EMPRESA", "NUMEMPRESA", DIRECTORIOACTUAL)
            ' The helper is launched without waiting, so the code below runs while it may still be
            ' working.
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CREAROBDC", AppWinStyle.NormalFocus)
            If TipoBase <> "ACCESS" Then
                ' With a blank directory the base DSN is kept. With directory "001", "001" is
                ' appended to NOMBREODBC to name the company's DSN.
                If rst.Fields("directorio").Value = "" Then
                    NombreCONEXION = "Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE
                Else
                    NombreCONEXION = "Provider=MSDataShape;DSN=" & NOMBREODBC & Trim(rst.Fields("directorio").Value) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE
                End If
            End If
            ' For Access this saves the value NombreCONEXION held before the Jet prefix is
            ' assigned below.
            SaveSetting(NOMBREINFACO, "EMPRESA", "ODBCACTUAL", NombreCONEXION)
            ' A result of 1 for today's date ends the process before the menu opens.
            If VerificarCierreDeCaja(Now.Date) = 1 Then
                MsgBox("Ya se ha cerrado la caja en esta fecha, imposible continuar", MsgBoxStyle.Information)
                End
                Exit Sub
            End If
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", rst.Fields("NOMBRE").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", rst.Fields("RUC").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", rst.Fields("ESTADO").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", rst.Fields("PROVINCIA").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", rst.Fields("CIUDAD").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", rst.Fields("DIRECCION").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", rst.Fields("TELEFONO").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", rst.Fields("FAX").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", rst.Fields("EMAIL").Value)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL", rst.Fields("nombrecomercial").Value)
            If TipoBase = "ACCESS" Then
                ' Each path ends in ";" so that NombreCONEXION plus one of these names forms a
                ' complete Jet connection string.
                NombreCONEXION = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source="
                NombreBD = UNIDADoRED & "\" & NOMBREINFACO & "\" & rst.Fields("DIRECTORIO").Value & "\" & "BDINV.MDB;"
                NombreBDCON = UNIDADoRED & "\" & NOMBREINFACO & "\" & rst.Fields("DIRECTORIO").Value & "\" & "BDcon.MDB;"
                NombreBDKAR = UNIDADoRED & "\" & NOMBREINFACO & "\" & rst.Fields("DIRECTORIO").Value & "\" & "BDkar.MDB;"
                NombreBDROL = UNIDADoRED & "\" & NOMBREINFACO & "\" & rst.Fields("DIRECTORIO").Value & "\" & "BDrol.MDB;"
                NombreBDREPORTES = UNIDADoRED & "\" & NOMBREINFACO & "\" & rst.Fields("DIRECTORIO").Value & "\" & "BDREPORTES.MDB;"
            Else
                ' For SQL these names are blank because the connection comes entirely from
                ' NombreCONEXION.
                NombreBD = ""
                NombreBDCON = ""
                NombreBDKAR = ""
                NombreBDROL = ""
                NombreBDREPORTES = ""
            End If
            ' For SQL the company row is read again through the base DSN, and the same
            ' DATOSBASICOS keys are written again.
            If TipoBase <> "ACCESS" Then
                DBS = New ADODB.Connection
                DBS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                If TipoBase = "ACCESS" Then
                    DBS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
                Else
                    DBS.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
                End If
                rst = New ADODB.Recordset
                rst.Open("select * from empresas WHERE NOMBRE='" & Replace(lstempresas.Text, "'", "''") & "'", DBS, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rst.EOF Then
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", rst.Fields("NOMBRE").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", rst.Fields("RUC").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", rst.Fields("ESTADO").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", rst.Fields("PROVINCIA").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", rst.Fields("CIUDAD").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", rst.Fields("DIRECCION").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", rst.Fields("TELEFONO").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", rst.Fields("FAX").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", rst.Fields("EMAIL").Value)
                    SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL", rst.Fields("nombrecomercial").Value)
                End If
            End If
            Establecerpuntoemisionbase()
            RegistrarAuditoria("", "INGRESO AL SISTEMA", "INGRESO", cmbusuarios.Text)
            ' The form is hidden, not closed, because closing it runs FormClosed, which ends the
            ' whole process. It is hidden only once the company is found, so a login with no
            ' company found leaves it on screen.
            Me.Hide()
            ' The menu caption joins the company name and its directory, for example
            ' "EMPRESA:NUEVA EMPRESA 001".
            mdimenu.tblempresa.Text = "EMPRESA:" & EMPRESAACTUAL & " " & DIRECTORIOACTUAL
            mdimenu.Show()
            Call CrearCampos()
        End If
        ' The steps from here on run whether or not a company row matched. They use whatever
        ' DIRECTORIOACTUAL holds at that point.
        rst.Close()
        DBS.Close()
        EstablecerDatosBasicosEnRegistroSistema(DIRECTORIOACTUAL)
        EstablecerFormatoFact(DIRECTORIOACTUAL)
        EstablecerFormatoNV(DIRECTORIOACTUAL)
        EstablecerFormatoNC(DIRECTORIOACTUAL)
        EstablecerFormatoRetencion(DIRECTORIOACTUAL)
    End Sub

    ''' <summary>
    ''' Makes a startup backup named after the weekday, so each weekday's file is reused a week
    ''' later. Errors are ignored throughout.
    ''' </summary>
    Public Sub RespaldoAutomaticoInicial(ByVal directorioEmpresa As String)
        On Error Resume Next
        Dim nombarchivo, MyBD As String
        Dim MyConnection As ADODB.Connection
        If TipoBase = "ACCESS" Then
            ' The weekday comes from Format with "dddd" in the current culture. On a Monday under
            ' English settings the copy is BDINVRespaldoMonday.MDB, replacing the previous
            ' Monday's copy.
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDINV.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDINVRespaldo" & Format(Now.Date, "dddd") & ".MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDcon.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDconRespaldo" & Format(Now.Date, "dddd") & ".MDB")
            FileCopy(UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDkar.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & directorioEmpresa & "\BDkarRespaldo" & Format(Now.Date, "dddd") & ".MDB")
        Else
            ' For SQL, a backup is made only when the RESPALDOAUTOMATICO_SQL setting reads as the
            ' number -1.
            If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RESPALDOAUTOMATICO_SQL", "")) = "-1" Then
                MyBD = GetSetting(NOMBREINFACO, "SQL", "BASEDATOS", NOMBREODBC)
                MyConnection = New ADODB.Connection
                ' ADO treats 0 as no time limit, so a long BACKUP is never cut off.
                MyConnection.ConnectionTimeout = 0
                MyConnection.CommandTimeout = 0
                MyConnection.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                MyConnection.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & Trim(directorioEmpresa) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE, "", "")
                nombarchivo = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDO", "C:\" & NOMBREINFACO)
                ' The old file for this weekday is deleted first because SQL Server BACKUP TO DISK
                ' appends to an existing file by default. If there is no file, the error is
                ' skipped.
                Kill(nombarchivo & "\BDRespaldo" & directorioEmpresa & Format(Now.Date, "dddd") & ".bak")
                ' The database name is MyBD followed by the directory, so directory "001" backs up
                ' MyBD & "001".
                MyConnection.Execute("BACKUP DATABASE " & MyBD & directorioEmpresa & " TO DISK='" & nombarchivo & "\BDRespaldo" & directorioEmpresa & Format(Now.Date, "dddd") & ".bak'")
                MyConnection.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbusuarios with user names and warns when every user's key is blank. It has no error
    ''' handler, so failures pass to the caller; from Load they reach its L0 handler.
    ''' </summary>
    Public Sub Cargarcombousuarios()
        Dim cmbcontrasenia As String
        Dim dbS As New ADODB.Connection
        dbS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            dbS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            dbS.Open(NombreCONEXION)
        End If
        Dim rsT As New ADODB.Recordset
        rsT.Open("select usuario from usuarios Order by usuario", dbS, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' Items are appended without clearing the combo first.
        While Not rsT.EOF
            cmbusuarios.Items.Add(rsT.Fields("usuario").Value)
            rsT.MoveNext()
        End While
        rsT.Close()
        cmbcontrasenia = ""
        rsT = New ADODB.Recordset
        rsT.Open("select * from usuarios Order by usuario", dbS, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not rsT.EOF
            ' All trimmed keys are joined into one string. With keys " " and "" the result is
            ' empty and the warning shows; one non-blank key anywhere hides it.
            cmbcontrasenia = cmbcontrasenia & Trim(rsT.Fields("clave").Value)
            rsT.MoveNext()
        End While
        rsT.Close()
        If cmbcontrasenia = "" Then
            MsgBox("Se ha detectado que no existen claves para el/los usuarios definidos, se recomienda poner claves para mayor seguridad" & vbCrLf & "Menu Herramientas->Usuarios->Mantenimiento")
        End If
        dbS.Close()
    End Sub

    ''' <summary>
    ''' Shows the type of the user whose name exactly matches the combo text. Unlike the login
    ''' check, this match is case-sensitive.
    ''' </summary>
    Public Sub ListaUsuario()
        On Error GoTo L0
        Dim conex As New ADODB.Connection
        conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            conex.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            conex.Open(NombreCONEXION)
        End If
        Dim rstu2 As New ADODB.Recordset
        rstu2.Open("select tipo from usuarios where usuario='" & Replace(cmbusuarios.Text, "'", "''") & "';", conex, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rstu2.EOF Then
            txttipo.Text = rstu2.Fields("tipo").Value
            If rstu2.Fields("tipo").Value = "ADMINISTRADOR" Then
            End If
            If rstu2.Fields("tipo").Value = "SUPERUSUARIO" Then
            End If
            If rstu2.Fields("tipo").Value = "USUARIO" Then
            End If
        End If
        rstu2.Close()
        conex.Close()
        Exit Sub
L0:     MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Matches the chosen user without regard to case, shows their type and moves focus to the key
    ''' box. When no user matches, the form is left as it is.
    ''' </summary>
    Private Sub cmbusuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbusuarios.SelectedIndexChanged
        Dim dbS As New ADODB.Connection
        dbS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            dbS.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            dbS.Open(NombreCONEXION)
        End If
        Dim rsT As New ADODB.Recordset
        rsT.Open("select * from usuarios where " & cadenaucase & "(usuario)='" & Replace(UCase(cmbusuarios.Text), "'", "''") & "';", dbS, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rsT.EOF Then
            txttipo.Text = rsT.Fields("tipo").Value
            txtclave.Focus()
        End If
        rsT.Close()
        dbS.Close()
    End Sub

    Private Sub lbldirectorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldirectorio.Click

    End Sub

    ''' <summary>
    ''' Only runs for SQL. It stores the ODBC name, server and database typed by the user, clears
    ''' NUMEMPRESA, launches the helper and ends the process, so the new settings take effect at the
    ''' next start.
    ''' </summary>
    Private Sub btnodbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnodbc.Click
        If TipoBase = "SQL" Then
            Dim nombreodbc, nombreservidor, nombrebase As String
            nombreodbc = InputBox("Ingrese nombre ODBC")
            nombreservidor = InputBox("Ingrese nombre servidor")
            nombrebase = InputBox("Ingrese nombre base datos")
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBREODBC", nombreodbc)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRESERVIDOR", nombreservidor)
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBREBASESQL", nombrebase)
            SaveSetting(NOMBREINFACO, "EMPRESA", "NUMEMPRESA", "")
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CREAROBDC", AppWinStyle.NormalFocus)
            End
            MsgBox("Odbc creado")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(Transformar(txtclave.Text))
    End Sub
End Class
