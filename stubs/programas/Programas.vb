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
Imports Microsoft.Win32

Module Programas
    Function Main(ByVal args() As String) As Integer
        Dim propio = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim nombre = propio.Substring(Math.Max(propio.LastIndexOf("\"c), propio.LastIndexOf("/"c)) + 1)
        Dim texto As New System.Text.StringBuilder
        texto.AppendLine(nombre & "|" & String.Join(" ", args))
        Using raiz = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings")
            If raiz IsNot Nothing Then Volcar(raiz, "", texto)
        End Using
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

    Private Sub Volcar(ByVal clave As RegistryKey, ByVal ruta As String, ByVal texto As System.Text.StringBuilder)
        For Each valor In clave.GetValueNames()
            texto.AppendLine("  " & ruta & valor & "=" & Convert.ToString(clave.GetValue(valor)))
        Next
        For Each hija In clave.GetSubKeyNames()
            Using sub_ = clave.OpenSubKey(hija)
                Volcar(sub_, ruta & hija & "/", texto)
            End Using
        Next
    End Sub
End Module
