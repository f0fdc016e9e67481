' Stand-in for the outside programs GALLELIX and FichaRespaldo start with Shell / Process.Start:
' c:\GALLELIX\PrParametros.exe (reports, print layouts, configuration), Facturacion-E.exe
' (e-document PDF/ticket), respaldar.exe, MMdescarga.exe, generadorreportes.exe, Rundll32
' (control panel), calc and the PDF reader. Those are other programs; this one only records what
' it was asked: it appends to programas.log in the working directory a line
' "<own name>|<arguments>" followed by the "VB and VBA Program Settings" registry values the
' caller left for it (lines "  APP/SECTION/KEY=value", the keys PrParametros and respaldar read),
' then a blank line. instalar.sh copies it under each name. When a script <name>.sh lies beside
' it (e.g. PrParametros.sh -> 005_GALLELIX/db/prparametros.sh, which serves /CREAROBDC), it hands
' the call on to that script and returns its exit code.
Module Programas
    Function Main(ByVal args() As String) As Integer
        Dim propio = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim nombre = propio.Substring(Math.Max(propio.LastIndexOf("\"c), propio.LastIndexOf("/"c)) + 1)
        Dim texto As New System.Text.StringBuilder
        texto.AppendLine(nombre & "|" & String.Join(" ", args))
        ' Mono keeps each key's values in <key>/values.xml under ~/.mono/registry; they are read from
        ' there, so that a file its caller is rewriting at this moment can be read again.
        Dim raiz = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".mono", "registry", "CurrentUser", "software", "vb and vba program settings")
        If Directory.Exists(raiz) Then Volcar(raiz, "", texto)
        texto.AppendLine()
        ' Calls started at the same moment take turns: the one that creates programas.lock writes
        ' (Mono's appends from several processes can overwrite each other).
        Dim turno As FileStream = Nothing
        For intento = 1 To 100
            Try
                turno = New FileStream("programas.lock", FileMode.CreateNew)
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(50)
            End Try
        Next
        File.AppendAllText("programas.log", texto.ToString())
        If turno IsNot Nothing Then
            turno.Dispose()
            File.Delete("programas.lock")
        End If

        Dim guion = Path.Combine(Path.GetDirectoryName(propio), Path.ChangeExtension(nombre, ".sh"))
        If Not File.Exists(guion) Then Return 0
        Dim inicio As New ProcessStartInfo("bash", """" & guion & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False}
        Using p = Process.Start(inicio)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Private Sub Volcar(ByVal carpeta As String, ByVal ruta As String, ByVal texto As System.Text.StringBuilder)
        Dim archivo = Path.Combine(carpeta, "values.xml")
        For intento = 1 To 40
            Try
                If File.Exists(archivo) Then texto.Append(String.Concat(System.Xml.Linq.XDocument.Load(archivo).Root.Elements("value").Select(Function(v) "  " & ruta & v.Attribute("name").Value & "=" & v.Value & vbLf)))
                Exit For
            Catch ex As System.Xml.XmlException When intento < 40
                Threading.Thread.Sleep(50)
            End Try
        Next
        For Each hija In Directory.GetDirectories(carpeta).OrderBy(Function(d) d)
            Volcar(hija, ruta & Path.GetFileName(hija) & "/", texto)
        Next
    End Sub
End Module
