' Runs the updater by its start command (../start.sh: Form1 → Timer1_Tick under mono) against a pyftpdlib
' server on 127.0.0.1, working directory = a temp folder that holds c:/<folder>/.
Public Class ActualizacionTests
    Implements IDisposable

    Private Const Carpeta As String = "GAL"
    Private Const Revision As String = "rev1"
    ''' <summary>
    ''' Each test object gets its own root under the temp folder, named with a fresh GUID, so tests
    ''' do not share files; Dispose removes the whole tree.
    ''' </summary>
    Private ReadOnly raiz As String = Path.Combine(Path.GetTempPath(), "upd006-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly work As String = Path.Combine(raiz, "work")
    ''' <summary>
    ''' On Unix "c:" is an ordinary folder name, so inst is work/c:/GAL, the place the updater
    ''' reaches from its working directory work.
    ''' </summary>
    Private ReadOnly inst As String = Path.Combine(work, "c:", Carpeta)
    ' the program the updater starts: a stand-in that leaves started.txt in its working directory
    Private Const Programa As String = "#!/bin/sh" & vbLf & "echo ok > started.txt" & vbLf

    ''' <summary>
    ''' Returns the gzip form of the UTF-8 bytes of texto. The GZipStream is closed before
    ''' ms.ToArray because it writes its last block and trailer only on close; reading earlier would
    ''' give a truncated archive.
    ''' </summary>
    Private Shared Function Gz(ByVal texto As String) As Byte()
        Using ms As New MemoryStream()
            Using z As New Compression.GZipStream(ms, Compression.CompressionMode.Compress)
                Dim b = Text.Encoding.UTF8.GetBytes(texto)
                z.Write(b, 0, b.Length)
            End Using
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Starts a program directly, without a shell, in dir. The pairs in entorno are set on top of
    ''' the inherited environment. The caller owns the returned Process and decides whether to wait
    ''' for it.
    ''' </summary>
    Private Shared Function Ejecutar(ByVal archivo As String, ByVal argumentos As String, ByVal dir As String, Optional ByVal entorno As Dictionary(Of String, String) = Nothing) As Process
        Dim psi As New ProcessStartInfo(archivo, argumentos) With {.UseShellExecute = False, .WorkingDirectory = dir}
        If entorno IsNot Nothing Then
            For Each kv In entorno
                psi.EnvironmentVariables(kv.Key) = kv.Value
            Next
        End If
        Return Process.Start(psi)
    End Function

    ' Serves ftp/updates/ (only the files given) and runs the updater with datos.txt listing the names given;
    ' the program is installed beforehand unless the update carries it.
    Private Sub Actualizar(ByVal servidos As Dictionary(Of String, String), ByVal listados As String())
        ' The served folder is emptied on every call, so a second call in one test serves only its
        ' own files. app and inst are kept and reused.
        Dim ftp = Path.Combine(raiz, "ftp", "updates"), app = Path.Combine(raiz, "app")
        If Directory.Exists(ftp) Then Directory.Delete(ftp, True)
        Directory.CreateDirectory(ftp) : Directory.CreateDirectory(app)
        For Each kv In servidos
            ' Names ending in .gz are served gzip-compressed and others as their plain UTF-8
            ' bytes; for example, "uno.txt.gz" with "primero" is served as the compressed form of
            ' primero.
            File.WriteAllBytes(Path.Combine(ftp, kv.Key), If(kv.Key.EndsWith(".gz"), Gz(kv.Value), Text.Encoding.UTF8.GetBytes(kv.Value)))
        Next
        ' bin is the folder of the test assembly, where start.sh and WindowsApplication1.exe are
        ' found. Every file whose name starts with the exe's name, plus the System.*.dll files, is
        ' copied into app, overwriting earlier copies.
        Dim bin = Path.GetDirectoryName(New Uri(GetType(ActualizacionTests).Assembly.CodeBase).LocalPath)
        For Each f In Directory.GetFiles(bin, "System.*.dll").Concat(Directory.GetFiles(bin, "WindowsApplication1.exe*"))
            File.Copy(f, Path.Combine(app, Path.GetFileName(f)), True)
        Next
        File.WriteAllText(Path.Combine(app, "directorio.txt"), Carpeta & vbCrLf)
        Directory.CreateDirectory(Path.Combine(inst, "actualizaciones"))
        File.WriteAllText(Path.Combine(inst, "actualizaciones", "datos.txt"), Revision & vbCrLf & "1" & vbCrLf & "2" & vbCrLf & "3" & vbCrLf & String.Join(vbCrLf, listados) & vbCrLf)
        ' The program is installed beforehand only when the update does not carry GAL.exe, so in
        ' ArrancaElProgramaQueTraeLaActualizacion the started program can only come from the
        ' update.
        If Not servidos.Keys.Any(Function(n) n.StartsWith(Carpeta & ".exe")) Then
            File.WriteAllText(Path.Combine(inst, Carpeta & ".exe"), Programa)
            ' The program is a shell script and must be executable to be started; chmod runs to
            ' completion before the updater starts.
            Ejecutar("chmod", "+x """ & Path.Combine(inst, Carpeta & ".exe") & """", work).WaitForExit()
        End If

        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Binding to port 0 lets the system pick a free port; the listener is stopped at once so
        ' that the FTP server can take that port.
        l.Start() : Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        Dim python = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        ' exec makes python replace the shell, so Kill in the Finally block stops the FTP server
        ' itself; its error output is discarded. -d serves raiz/ftp, so the files appear under
        ' /updates/.
        Dim servidor = Ejecutar("/bin/sh", String.Format("-c ""exec {0} -m pyftpdlib -i 127.0.0.1 -p {1} -u upd -P clave -d '{2}' 2>/dev/null""", python, puerto, Path.Combine(raiz, "ftp")), raiz)
        Try
            Dim espera = Stopwatch.StartNew()
            ' Waits until the server accepts a TCP connection, retrying every 200 ms; after 15 s
            ' the last SocketException is rethrown and the test fails.
            Do
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", puerto)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException
                    If espera.Elapsed.TotalSeconds > 15 Then Throw
                    Threading.Thread.Sleep(200)
                End Try
            Loop
            Dim entorno As New Dictionary(Of String, String) From {
                {"FTP_URL", "ftp://127.0.0.1:" & puerto & "/updates/"}, {"FTP_USER", "upd"}, {"FTP_PASSWORD", "clave"}}
            ' start.sh gets the app folder as its argument and runs in work with the FTP settings
            ' in its environment; the updater must exit with code 0 within 120 s.
            Using p = Ejecutar("/bin/sh", """" & Path.Combine(bin, "start.sh") & """ """ & app & """", work, entorno)
                Assert.True(p.WaitForExit(120000), "the updater did not end")
                Assert.Equal(0, p.ExitCode)
            End Using
        Finally
            ' The server is killed and waited for even when an assertion fails, so its process
            ' does not outlive the call.
            servidor.Kill()
            servidor.WaitForExit()
        End Try
    End Sub

    Private Function Iniciado() As Boolean
        Dim espera = Stopwatch.StartNew()
        ' Polls for up to 10 s, since the program may start after the updater has exited; the test
        ' expects started.txt in work.
        Do Until File.Exists(Path.Combine(work, "started.txt")) OrElse espera.Elapsed.TotalSeconds > 10
            Threading.Thread.Sleep(100)
        Loop
        Return File.Exists(Path.Combine(work, "started.txt"))
    End Function

    <Fact>
    Public Sub InstalaLaActualizacionYArrancaElPrograma()
        Actualizar(New Dictionary(Of String, String) From {{"uno.txt.gz", "primero"}, {"dos.dat.gz", "segundo"}, {"tres.txt", "tercero" & vbLf}},
                   {"uno.txt.gz", "dos.dat.gz", "tres.txt"})
        ' A .gz file is installed decompressed, under its name without .gz.
        Assert.Equal("primero", File.ReadAllText(Path.Combine(inst, "uno.txt")))
        Assert.Equal("segundo", File.ReadAllText(Path.Combine(inst, "dos.dat")))
        Assert.Equal("tercero" & vbLf, File.ReadAllText(Path.Combine(inst, "tres.txt"))) ' byte for byte: the download is binary (an ASCII transfer sends CR LF)
        Dim rev = Path.Combine(inst, "actualizaciones", Revision)
        ' The revision folder under actualizaciones holds the downloaded files under their
        ' installed names, without .gz; sorting makes the check independent of directory order.
        Assert.Equal({"dos.dat", "tres.txt", "uno.txt"}, Directory.GetFiles(rev).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.True(Iniciado(), "the installed program was not started")
    End Sub

    <Fact>
    Public Sub UnArchivoQueFaltaEnElServidorNoDetieneLaActualizacion()
        ' falta.txt is listed in datos.txt but not served; the update must still install the other
        ' files and start the program.
        Actualizar(New Dictionary(Of String, String) From {{"uno.txt.gz", "primero"}, {"tres.txt", "tercero"}},
                   {"uno.txt.gz", "falta.txt", "tres.txt"})
        Assert.Equal("primero", File.ReadAllText(Path.Combine(inst, "uno.txt")))
        Assert.Equal("tercero", File.ReadAllText(Path.Combine(inst, "tres.txt")))
        Assert.False(File.Exists(Path.Combine(inst, "falta.txt")))
        Assert.True(Iniciado(), "the installed program was not started")
    End Sub

    <Fact>
    Public Sub ArrancaElProgramaQueTraeLaActualizacion()
        ' Only GAL.exe.gz is served, so no program is installed beforehand; the updater must
        ' unpack it to GAL.exe and start it.
        Actualizar(New Dictionary(Of String, String) From {{Carpeta & ".exe.gz", Programa}}, {Carpeta & ".exe.gz"})
        Assert.Equal(Programa, File.ReadAllText(Path.Combine(inst, Carpeta & ".exe")))
        Assert.True(Iniciado(), "the program the update carries was not started")
    End Sub

    <Fact>
    Public Sub OtraVezLaMismaRevisionNoDejaArchivosDeLaAnterior()
        ' The first run of rev1 installs viejo.txt, which is then deleted. rev1 then runs again
        ' with only uno.txt.gz listed, and viejo.txt must not come back from the files kept for
        ' the earlier run.
        Actualizar(New Dictionary(Of String, String) From {{"viejo.txt", "antes"}, {"uno.txt.gz", "primero"}}, {"viejo.txt", "uno.txt.gz"})
        File.Delete(Path.Combine(inst, "viejo.txt"))
        Actualizar(New Dictionary(Of String, String) From {{"uno.txt.gz", "otra vez"}}, {"uno.txt.gz"})
        Assert.Equal("otra vez", File.ReadAllText(Path.Combine(inst, "uno.txt")))
        Assert.False(File.Exists(Path.Combine(inst, "viejo.txt")), "a file of the earlier run was installed again")
        ' After the second run the revision folder holds exactly uno.txt, so the earlier run's
        ' files were removed from it.
        Assert.Equal({"uno.txt"}, Directory.GetFiles(Path.Combine(inst, "actualizaciones", Revision)).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar("rm", "-rf """ & raiz & """", Path.GetTempPath()).WaitForExit() ' names with backslashes: not Directory.Delete under MONO_IOMAP
    End Sub
End Class
