' Decompresses one gzip file, picked either in an open-file dialog or given as the first
' command-line argument, and writes the result next to it under the same name minus its last
' extension. Both entry points list the file's folder and pass the matching FileInfo to
' Decompress. Decompress writes into a temporary file before copying over the target. A
' command-line run decompresses and then ends the application.
Imports System.IO
Imports System.IO.Compression

Public Class Form1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Decompress(ByVal fileToDecompress As FileInfo)

        ' Without an extension the output name would equal the input name, so such files are
        ' refused.
        If fileToDecompress.Extension = "" Then
            MsgBox("El archivo no tiene extensión: " & fileToDecompress.Name, MsgBoxStyle.OKOnly, "MM descompresor...")
            Exit Sub
        End If

        Using originalFileStream As FileStream = fileToDecompress.OpenRead()

            Dim currentFileName As String = fileToDecompress.FullName
            ' Only the last extension is cut, so "datos.txt.gz" becomes "datos.txt" in the same
            ' folder.
            Dim newFileName As String = currentFileName.Remove(currentFileName.Length - fileToDecompress.Extension.Length)

            Dim tempFileName As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

            Try
                ' The output goes to a temporary file first; File.Copy then overwrites any existing file with that name.
                Using decompressedFileStream As FileStream = File.Create(tempFileName)
                    Using decompressionStream As GZipStream = New GZipStream(originalFileStream, CompressionMode.Decompress)
                        decompressionStream.CopyTo(decompressedFileStream)
                    End Using
                End Using
                File.Copy(tempFileName, newFileName, True)
                Console.WriteLine("Decompressed: {0}", fileToDecompress.Name)
            Catch ex As Exception When TypeOf ex Is InvalidDataException OrElse TypeOf ex Is IOException
                MsgBox("El archivo no es un archivo gzip válido: " & fileToDecompress.Name, MsgBoxStyle.OKOnly, "MM descompresor...")
            Finally
                ' Runs after success and failure alike; File.Delete does not throw when the
                ' temporary file is absent.
                File.Delete(tempFileName)
            End Try
        End Using

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If

        Dim carpeta As String = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        If carpeta = "" Then
            Exit Sub
        End If

        Dim Directory As New DirectoryInfo(carpeta)
        For Each File As FileInfo In Directory.GetFiles()
            ' The folder listing only serves to obtain a FileInfo for the chosen path, with both
            ' sides trimmed before comparing.
            If Trim(File.FullName) = Trim(OpenFileDialog1.FileName) Then
                Decompress(File)
            End If
        Next
        MsgBox("Archivo descomprimido...", MsgBoxStyle.OKOnly, "MM descompresor...")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.CommandLineArgs.Count > 0 Then
            ' A bare file name has no folder part, so GetDirectoryName returns an empty string and
            ' the form opens as usual.
            Dim carpeta As String = IO.Path.GetDirectoryName(Trim(My.Application.CommandLineArgs.Item(0)))
            If carpeta = "" Then
                Exit Sub
            End If

            ' A relative argument is resolved against the current folder before matching.
            Dim archivo As String = IO.Path.GetFullPath(Trim(My.Application.CommandLineArgs.Item(0)))
            Dim Directory As New DirectoryInfo(carpeta)
            ' After this loop End terminates the application, so the form is never shown for such
            ' a run.
            For Each File As FileInfo In Directory.GetFiles()
                ' Only a file whose trimmed full path equals the resolved argument is decompressed.
                If Trim(File.FullName) = archivo Then
                    Decompress(File)
                End If
            Next
            End
        End If
    End Sub
End Class
