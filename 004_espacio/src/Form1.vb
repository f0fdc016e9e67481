Imports System.IO
Imports System.IO.Compression

Public Class Form1

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Decompress(ByVal fileToDecompress As FileInfo)

        Using originalFileStream As FileStream = fileToDecompress.OpenRead()

            Dim currentFileName As String = fileToDecompress.FullName
            ' Drops only the last extension, e.g. "C:\datos\informe.txt.gz" becomes
            ' "C:\datos\informe.txt".
            Dim newFileName As String = currentFileName.Remove(currentFileName.Length - fileToDecompress.Extension.Length)

            ' File.Create overwrites any existing file with that name.
            Using decompressedFileStream As FileStream = File.Create(newFileName)
                Using decompressionStream As GZipStream = New GZipStream(originalFileStream, CompressionMode.Decompress)
                    decompressionStream.CopyTo(decompressedFileStream)
                    Console.WriteLine("Decompressed: {0}", fileToDecompress.Name)
                End Using
            End Using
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
            If Trim(File.FullName) = Trim(OpenFileDialog1.FileName) Then
                Decompress(File)
            End If
        Next
        ' Shown after the loop even when no file matched the selection.
        MsgBox("Archivo descomprimido...", MsgBoxStyle.OKOnly, "MM descompresor...")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.CommandLineArgs.Count > 0 Then
            ' A bare file name with no folder gives an empty directory, so the sub exits and the
            ' form stays open.
            Dim carpeta As String = IO.Path.GetDirectoryName(Trim(My.Application.CommandLineArgs.Item(0)))
            If carpeta = "" Then
                Exit Sub
            End If

            Dim Directory As New DirectoryInfo(carpeta)
            For Each File As FileInfo In Directory.GetFiles()
                ' Only a file whose trimmed full path equals the trimmed argument is decompressed,
                ' so a relative path never matches.
                If Trim(File.FullName) = Trim(My.Application.CommandLineArgs.Item(0)) Then
                    Decompress(File)
                End If
            Next
            End
        End If
    End Sub
End Class
