Imports System.Reflection
Imports MySqlConnector
Imports FichaRespaldo

' Each job through FrmHerrRespaldo as the program joins it, against the MariaDB stand-in
' (stubs/db/start.sh). The program's C:\ paths are plain file names in the working directory
' (no MONO_IOMAP): the staging file is the file named "C:\RESTAURAMM\BASE.BAK" there.
Public Class FrmHerrRespaldoTests
    ''' <summary>
    ''' Only the restore test reads this file. On this platform the backslashes are ordinary
    ''' characters, so it is one file name in the working directory. The test checks that the chosen
    ''' copy reached it before the key prompt stopped the job.
    ''' </summary>
    Private Const Staging = "C:\RESTAURAMM\BASE.BAK"

    ''' <summary>
    ''' Runs once, before the first test of the class uses it. The repository root comes from the
    ''' assembly's "Repositorio" metadata; First throws when that attribute is absent. WaitForExit
    ''' holds the tests until start.sh has finished, so the first Sql call finds the database up.
    ''' </summary>
    Shared Sub New()
        Dim repo = GetType(FrmHerrRespaldoTests).Assembly.GetCustomAttributes(Of AssemblyMetadataAttribute)().First(Function(a) a.Key = "Repositorio").Value
        Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(repo, "stubs", "db", "start.sh") & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Private Shared Function Sql(texto As String, ParamArray valores() As Object) As Object
        Dim cadena As New MySqlConnectionStringBuilder With {
            .Server = If(Environ("DB_HOST"), "127.0.0.1"), .Port = CUInt(If(Environ("DB_PORT"), "3307")),
            .UserID = If(Environ("DB_USER"), "root"), .Password = If(Environ("DB_PASSWORD"), "")}
        Using cn As New MySqlConnection(cadena.ConnectionString)
            cn.Open()
            Using cmd As New MySqlCommand(texto, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Each call creates a new uniquely named folder, so two calls never share one. Only the folder
    ''' is created: the returned file does not exist until a test writes it.
    ''' </summary>
    Private Shared Function Temporal(nombre As String) As String
        Dim carpeta = Path.Combine(Path.GetTempPath(), "ficharespaldo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Return Path.Combine(carpeta, nombre)
    End Function

    ''' <summary>
    ''' Shows the form without blocking, so Load has run when Show returns. DoEvents then handles
    ''' the pending window messages before the test reads or sets controls.
    ''' </summary>
    Private Shared Function Abrir() As FrmHerrRespaldo
        Dim f As New FrmHerrRespaldo
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Searches nested containers too. Index (0) throws when no control has that name. The result
    ''' is Object, so tests reach .Text, .Checked or .PerformClick by late binding.
    ''' </summary>
    Private Shared Function Ctl(f As Form, nombre As String) As Object
        Return f.Controls.Find(nombre, True)(0)
    End Function

    ' Shows the control's tab, clicks it, and answers the dialogs it opens; returns their texts.
    Private Shared Function Pulsar(f As Form, nombre As String, ParamArray respuestas() As String) As List(Of String)
        ' Throws an InvalidCastException if the named control is not a Control.
        Dim c As Control = Ctl(f, nombre)
        ' PerformClick does nothing on a control that cannot be selected, and a control on an
        ' unselected tab page cannot be. Its tab is therefore selected first, and DoEvents lets
        ' the change take effect.
        If TypeOf c.Parent Is TabPage Then CType(c.Parent.Parent, TabControl).SelectedTab = c.Parent
        Application.DoEvents()
        ' The helper must exist before the click. The click does not return while a modal dialog
        ' is open, and the timer keeps ticking inside the dialog's message loop to answer it.
        Using d As New Dialogos(respuestas)
            ' Late bound, so Buttons and RadioButtons go through the same call.
            CObj(c).PerformClick()
            ' The list is taken before Dispose stops the timer, and it stays readable afterwards.
            Return d.Textos
        End Using
    End Function

    <Fact>
    Public Sub AlAbrirTomaLosDatosDelRegistroYCreaLaCarpeta()
        ' Both settings are written before the form opens, because its Load reads them.
        SaveSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL", "frtest_carga")
        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDO", "/tmp/carga.bak")
        Dim f = Abrir()
        Assert.Equal("frtest_carga", Ctl(f, "txtbase").Text)
        Assert.Equal("/tmp/carga.bak", Ctl(f, "txtBackup").Text)
        ' The folder is the literal name "C:\RESTAURAMM", created in the working directory.
        Assert.True(Directory.Exists("C:\RESTAURAMM"))
        f.Close()
    End Sub

    <Fact>
    Public Sub LosBotonesDeRolGuardanElRolYHabilitanSuBoton()
        Dim f = Abrir()
        ' Choosing the terminal role enables only Button2 and saves "TERMINAL".
        Pulsar(f, "RadioButton2")
        Assert.Equal({False, True}, {Ctl(f, "Button1").Enabled, Ctl(f, "Button2").Enabled})
        Assert.Equal("TERMINAL", GetSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL"))
        f.Close()
        ' A new window restores the saved role: RadioButton2 checked and the second tab (index 1)
        ' selected.
        f = Abrir()
        Assert.Equal({True, 1}, {Ctl(f, "RadioButton2").Checked, Ctl(f, "TabControl1").SelectedIndex})
        Pulsar(f, "RadioButton1")
        Assert.Equal({True, False}, {Ctl(f, "Button1").Enabled, Ctl(f, "Button2").Enabled})
        Assert.Equal("SERVIDOR", GetSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RespaldarDejaUnVolcadoConLasFilasDeLaBase()
        ' Dropping first lets a rerun start from an empty database.
        Sql("DROP DATABASE IF EXISTS frtest_respaldo")
        Sql("CREATE DATABASE frtest_respaldo")
        Sql("CREATE TABLE frtest_respaldo.pacientes (nombre VARCHAR(40))")
        Sql("INSERT INTO frtest_respaldo.pacientes VALUES (@p0), (@p1)", "Rosa Quispe", "Hugo Paz")
        Dim ruta = Temporal("respaldo.bak")
        Dim f = Abrir()
        ' The server role is needed so that Button1 is enabled and PerformClick acts.
        Pulsar(f, "RadioButton1")
        Ctl(f, "txtbase").Text = "frtest_respaldo"
        Ctl(f, "txtBackup").Text = ruta
        ' Exactly one dialog, answered OK; its text ends with the backup path.
        Assert.Equal({"Respaldada informacion " & ruta}, Pulsar(f, "Button1", "OK"))
        f.Close()
        Dim volcado = File.ReadAllText(ruta)
        Assert.Contains("Rosa Quispe", volcado)
        Assert.Contains("Hugo Paz", volcado)
        ' A successful backup stores the database name for the next opening.
        Assert.Equal("frtest_respaldo", GetSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL"))
    End Sub

    <Fact>
    Public Sub RespaldarUnaBaseQueNoExisteMuestraElError()
        Sql("DROP DATABASE IF EXISTS frtest_noexiste")
        Dim ruta = Temporal("respaldo.bak")
        Dim f = Abrir()
        Pulsar(f, "RadioButton1")
        Ctl(f, "txtbase").Text = "frtest_noexiste"
        Ctl(f, "txtBackup").Text = ruta
        Dim textos = Pulsar(f, "Button1", "OK")
        f.Close()
        ' Assert.Single fails unless exactly one dialog appeared, and returns its text for the
        ' check.
        Assert.Contains("frtest_noexiste", Assert.Single(textos))
        ' No dump file is left for a database that does not exist.
        Assert.False(File.Exists(ruta))
    End Sub

    ' The backup to the copy file (a public call, no button) leaves the main backup file.
    <Fact>
    Public Sub RespaldarCopiaDejaElRespaldoPrincipal()
        Sql("DROP DATABASE IF EXISTS frtest_copia")
        Sql("CREATE DATABASE frtest_copia")
        Sql("CREATE TABLE frtest_copia.pacientes (nombre VARCHAR(40))")
        Sql("INSERT INTO frtest_copia.pacientes VALUES (@p0)", "Rosa Quispe")
        Dim principal = Temporal("respaldo.bak"), copia = Temporal("copia.bak")
        ' A marker text; the last assertion uses it to prove the copy backup left this file
        ' untouched.
        File.WriteAllText(principal, "respaldo principal")
        Dim f = Abrir()
        Ctl(f, "txtbase").Text = "frtest_copia"
        Ctl(f, "txtBackup").Text = principal
        Ctl(f, "txtBackupcopia").Text = copia
        ' No button starts this job, so the helper is created directly. RESPALDARBASECOPIA blocks
        ' in its MsgBox until the timer answers "OK".
        Using d As New Dialogos("OK")
            f.RESPALDARBASECOPIA()
            Assert.Equal({"Respaldada informacion de copia " & copia}, d.Textos)
        End Using
        f.Close()
        Assert.Contains("Rosa Quispe", File.ReadAllText(copia))
        Assert.Equal("respaldo principal", File.ReadAllText(principal))
    End Sub

    <Fact>
    Public Sub CrearBaseHaceLaBaseConLaTablaContactos()
        Sql("DROP DATABASE IF EXISTS frtest_crear")
        Dim f = Abrir()
        Ctl(f, "txtServidor").Text = "127.0.0.1"
        Ctl(f, "txtbase").Text = "frtest_crear"
        ' Assert.Empty: a successful creation shows no dialog at all.
        Assert.Empty(Pulsar(f, "Button3"))
        ' COUNT(*) comes back as a 64-bit integer, hence 3L. The new table must have exactly three
        ' columns.
        Assert.Equal(3L, CLng(Sql("SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = @p0 AND table_name = @p1", "frtest_crear", "contactos")))
        ' A second time the database exists: the error is shown.
        Assert.Contains("frtest_crear", Assert.Single(Pulsar(f, "Button3", "OK")))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuscarPoneElArchivoElegido()
        Dim ruta = Temporal("elegido.bak")
        File.WriteAllText(ruta, "x")
        Dim f = Abrir()
        ' The path is the answer for the file dialog: it is typed into the dialog's file-name box
        ' and Open is clicked.
        Pulsar(f, "Button15", ruta)
        Assert.Equal(ruta, Ctl(f, "txtBackup").Text)
        f.Close()
    End Sub

    ' "Panel de Control" starts Rundll32, here a script on PATH that notes its arguments.
    <Fact>
    Public Sub PanelDeControlLlamaARundll32()
        ' Two Temporal calls give two different folders: the script goes in the first and the note
        ' file in the second.
        Dim carpeta = Path.GetDirectoryName(Temporal("x")), nota = Temporal("llamada.txt")
        Dim programa = Path.Combine(carpeta, "Rundll32.exe")
        ' The script writes its arguments to the note file; echo adds a trailing newline, which
        ' Trim removes later.
        File.WriteAllText(programa, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & nota & "'" & vbLf)
        Process.Start("chmod", "+x " & programa).WaitForExit()
        ' The directory is prepended to this process's PATH, so every later Process.Start in the
        ' run sees the script too.
        Environment.SetEnvironmentVariable("PATH", carpeta & ":" & Environ("PATH"))
        Dim f = Abrir()
        Pulsar(f, "Button5")
        f.Close()
        ' The program is started without waiting, so the test polls up to 100 × 100 ms (about 10
        ' s) for a non-empty note.
        For i = 1 To 100
            If File.Exists(nota) AndAlso File.ReadAllText(nota) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("shell32.dll,Control_RunDLL", File.ReadAllText(nota).Trim())
    End Sub

    <Fact>
    Public Sub RestaurarConClaveErradaCopiaAlTemporalYSeDetieneSinMensaje()
        Dim ruta = Temporal("copia.bak")
        File.WriteAllText(ruta, "copia elegida")
        Dim f = Abrir()
        Pulsar(f, "RadioButton2")
        Ctl(f, "txtBackup").Text = ruta
        ' Answers in order: OK, Yes, then the wrong key "654321" typed into the InputBox.
        Dim textos = Pulsar(f, "Button2", "OK", "Yes", "654321")
        ' Three dialogs mean the job stopped after the key prompt, with no further message.
        Assert.Equal(3, textos.Count)
        Assert.Contains("Ingrese clave", textos(2))
        ' The chosen copy's text is already in the staging file, although the key was refused.
        Assert.Equal("copia elegida", File.ReadAllText(Staging))
        ' The button's caption and enabled state are back after the job ends.
        Assert.Equal({"Restaurar copia", True}, {Ctl(f, "Button2").Text, Ctl(f, "Button2").Enabled})
        f.Close()
    End Sub

    ' Answers one client's pre-login as a SQL Server that takes no encryption, so the client
    ' goes on to its Integrated Security login.
    Private Shared Function ServidorQueSaluda() As String
        Dim escucha As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        escucha.Start()
        ' A background thread does not keep the test process alive if no client ever connects.
        Dim hilo As New Threading.Thread(Sub()
                                             Using c = escucha.AcceptTcpClient(), s = c.GetStream()
                                                 Dim buf(4095) As Byte
                                                 ' Takes the client's first packet in a single Read,
                                                 ' whatever it contains.
                                                 s.Read(buf, 0, buf.Length)
                                                 Dim respuesta As Byte() = {4, 1, 0, 38, 0, 0, 1, 0, 0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, 255, 10, 50, 6, 64, 0, 0, 2, 0, 0}
                                                 s.Write(respuesta, 0, respuesta.Length)
                                                 ' Waits for the client's next packet before closing
                                                 ' the connection.
                                                 s.Read(buf, 0, buf.Length)
                                             End Using
                                             ' Stopping the listener after one connection means
                                             ' only one client is ever served.
                                             escucha.Stop()
                                         End Sub) With {.IsBackground = True}
        hilo.Start()
        ' "host,port" is the address form the SQL Server client accepts.
        Return "127.0.0.1," & CType(escucha.LocalEndpoint, Net.IPEndPoint).Port
    End Function

    <Fact>
    Public Sub RestaurarConLaClaveMuestraQueElClienteNoPuedeEntrarSinKerberos()
        Dim ruta = Temporal("copia.bak")
        File.WriteAllText(ruta, "copia")
        Dim f = Abrir()
        Pulsar(f, "RadioButton2")
        Ctl(f, "txtServidor").Text = ServidorQueSaluda()
        Ctl(f, "txtBackup").Text = ruta
        ' Answers OK, Yes, the right key "123456", and OK for the final error message.
        Dim textos = Pulsar(f, "Button2", "OK", "Yes", "123456", "OK")
        Assert.Equal(4, textos.Count)
        ' The fourth dialog is the connection error, and its text mentions Kerberos.
        Assert.Contains("Kerberos", textos(3))
        Assert.Equal({"Restaurar copia", True}, {Ctl(f, "Button2").Text, Ctl(f, "Button2").Enabled})
        f.Close()
    End Sub
End Class
