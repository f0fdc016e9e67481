Imports System.IO.Compression

Public Class Form1Tests
    ''' <summary>
    ''' Writes the text as UTF-8 inside gzip, always as informe.txt.gz, so the program's output is
    ''' informe.txt in the same folder.
    ''' </summary>
    Private Shared Function EscribirGz(carpeta As String, contenido As String) As String
        Directory.CreateDirectory(carpeta)
        Dim ruta = Path.Combine(carpeta, "informe.txt.gz")
        ' The two Using resources are disposed in reverse order: the GZipStream closes first and
        ' writes its ending before the file closes.
        Using f = File.Create(ruta), gz As New GZipStream(f, CompressionMode.Compress)
            Dim bytes = Text.Encoding.UTF8.GetBytes(contenido)
            gz.Write(bytes, 0, bytes.Length)
        End Using
        Return ruta
    End Function

    ' Buscar (Button3) on a new window, its file dialog answered with gz and every other dialog
    ' closed; the texts the dialogs showed are kept.
    Private Shared Function Buscar(gz As String) As Dialogos
        Dim frm As New espacio.Form1
        frm.Show()
        ' The file dialog is recognised by its title "Open". The path goes into its editable combo
        ' box, then Open is clicked; every other form is closed without pressing any button.
        Dim dialogos As New Dialogos(Sub(f)
                                         If f.Text = "Open" Then
                                             f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = gz
                                             f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                         Else
                                             f.Close()
                                         End If
                                     End Sub)
        ' Finally stops the timer and closes the window even if the click throws.
        Try
            frm.Button3.PerformClick()
        Finally
            dialogos.Detener()
            frm.Close()
        End Try
        ' Textos stays readable after Detener.
        Return dialogos
    End Function

    <Fact>
    Public Sub ConLaRutaEnLaLineaDeComandosDescomprimeYTermina()
        ' A unique folder for each test, so output files never collide.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "espacio-" & Guid.NewGuid().ToString("N"))
        Dim gz = EscribirGz(carpeta, "linea uno")
        Dim exe = GetType(espacio.Form1).Assembly.Location
        ' Runs the program as a separate mono process with the .gz path as its only argument, and
        ' allows it 60 s to exit.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & gz & """") With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(60000), "el programa no termino")
        Assert.Equal("linea uno", File.ReadAllText(Path.Combine(carpeta, "informe.txt")))
    End Sub

    <Fact>
    Public Sub BuscarDescomprimeElArchivoElegido()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "espacio-" & Guid.NewGuid().ToString("N"))
        Dim gz = EscribirGz(carpeta, "linea dos")
        Dim dialogos = Buscar(gz)
        Assert.Equal("linea dos", File.ReadAllText(Path.Combine(carpeta, "informe.txt")))
        Assert.Contains(dialogos.Textos, Function(t) t.Contains("Archivo descomprimido..."))
    End Sub

    <Fact>
    Public Sub ConUnaRutaRelativaDescomprime()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "espacio-" & Guid.NewGuid().ToString("N"))
        EscribirGz(carpeta, "linea tres")
        Dim exe = GetType(espacio.Form1).Assembly.Location
        ' The path is relative, so it only resolves against WorkingDirectory, the temporary
        ' folder.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Path.GetFileName(carpeta) & "/informe.txt.gz") With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
        Assert.True(p.WaitForExit(60000), "el programa no termino")
        Assert.Equal("linea tres", File.ReadAllText(Path.Combine(carpeta, "informe.txt")))
    End Sub

    <Fact>
    Public Sub BuscarUnArchivoQueNoEsGzipAvisaYDejaElArchivoPrevio()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "espacio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Dim gz = Path.Combine(carpeta, "informe.txt.gz")
        ' The file has the .gz name but not gzip content.
        File.WriteAllText(gz, "no es gzip")
        ' This earlier output must survive the failed decompression.
        File.WriteAllText(Path.Combine(carpeta, "informe.txt"), "previo")
        Dim dialogos = Buscar(gz)
        Assert.Contains(dialogos.Textos, Function(t) t.Contains("no es un archivo gzip"))
        Assert.Equal("previo", File.ReadAllText(Path.Combine(carpeta, "informe.txt")))
    End Sub
End Class
