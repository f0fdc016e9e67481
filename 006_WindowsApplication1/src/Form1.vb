Imports System
Imports System.Net
Imports System.IO
Imports System.IO.Compression

Public Class Form1

    ''' <summary>
    ''' Load only switches Timer1 on, so the whole update runs on the first Tick after the form has
    ''' been created.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Downloads URI &amp; "/" &amp; Filename over FTP in binary mode into NewFileName, creating or
    ''' overwriting that file. Returns True after the copy and False if any exception occurs,
    ''' including connection or login failures.
    ''' </summary>
    Public Function DescargaArchivo(ByVal Filename As String, ByVal NewFileName As String, ByVal UserNameFtp As String, ByVal PassFTP As String, ByVal URI As String) As Boolean
        Dim Req As FtpWebRequest = DirectCast(WebRequest.Create(URI & "/" & Filename), FtpWebRequest)
        Req.Credentials = New NetworkCredential(UserNameFtp, PassFTP)
        Req.Method = WebRequestMethods.Ftp.DownloadFile
        Req.UseBinary = True
        Try
            Dim Resp As FtpWebResponse = DirectCast(Req.GetResponse, FtpWebResponse)
            Dim Sm As System.IO.Stream = Resp.GetResponseStream()
            Dim Fs As New System.IO.FileStream(NewFileName, IO.FileMode.Create)
            Dim Buffer As Byte() = New Byte(2047) {}
            Dim ReadCount As Integer = 0
            ' Copies the response in chunks of 2048 bytes until Read returns 0. The final Write
            ' with a count of 0 writes nothing.
            Do
                ReadCount = Sm.Read(Buffer, 0, Buffer.Length)
                Fs.Write(Buffer, 0, ReadCount)
            Loop While ReadCount <> 0
            Sm.Close()
            Fs.Flush()
            Fs.Close()
            Sm.Close()
            Resp.Close()
            Return True
        Catch Excep As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the gzip content beside the source file with only the last extension removed, e.g.
    ''' ...\lib.dll.gz becomes ...\lib.dll. File.Create replaces any existing file of that name.
    ''' </summary>
    Private Sub Decompress(ByVal fileToDecompress As FileInfo)
        Using originalFileStream As FileStream = fileToDecompress.OpenRead()
            Dim currentFileName As String = fileToDecompress.FullName
            Dim newFileName As String = currentFileName.Remove(currentFileName.Length - fileToDecompress.Extension.Length)

            Using decompressedFileStream As FileStream = File.Create(newFileName)
                Using decompressionStream As GZipStream = New GZipStream(originalFileStream, CompressionMode.Decompress)
                    decompressionStream.CopyTo(decompressedFileStream)
                    Console.WriteLine("Decompressed: {0}", fileToDecompress.Name)
                End Using
            End Using
        End Using
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes this handler run only once. The method ends the
        ' process when it finishes.
        Timer1.Enabled = False
        Dim src, srcCopia As String
        Dim src2 As String
        Dim dirInfo As IO.DirectoryInfo

        Dim readerN As New StreamReader(My.Application.Info.DirectoryPath & "\directorio.txt")
        Dim readerD As StreamReader
        Dim line As String = ""
        Dim directorio, src3 As String
        Dim cont As Long = 0
        ' Only the first line of directorio.txt is kept, in Label2. It names both the folder under
        ' c:\ and the executable started at the end. Later lines are read but ignored.
        Do
            line = readerN.ReadLine
            If Not line Is Nothing Then
                cont = cont + 1
                If cont = 1 Then
                    Label2.Text = line
                End If
            End If
        Loop Until line Is Nothing

        readerN.Close()

        readerD = New StreamReader("c:\" & Label2.Text & "\actualizaciones\datos.txt")
        Dim lineD As String = ""
        directorio = ""
        src3 = ""
        cont = 0
        Do
            lineD = readerD.ReadLine
            If Not lineD Is Nothing Then
                cont = cont + 1
                If cont = 1 Then
                    directorio = lineD
                    If System.IO.Directory.Exists("c:\" & Label2.Text & "\actualizaciones\" & directorio) Then
                        ' AllDialogs lets the shell show its confirmation and progress windows.
                        ' The old folder goes to the Recycle Bin and is then recreated empty.
                        My.Computer.FileSystem.DeleteDirectory("c:\" & Label2.Text & "\actualizaciones\" & directorio, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    End If
                    MkDir("c:\" & Label2.Text & "\actualizaciones\" & directorio)
                    src3 = directorio
                End If
                If cont > 4 And lineD <> "" Then
                    DescargaArchivo(lineD, "c:\" & Label2.Text & "\actualizaciones\" & src3 & "\" & lineD, My.Settings.UsuarioFTP, My.Settings.ClaveFTP, My.Settings.DireccionFTP)
                    ' Label4 shows the name of the most recent file requested.
                    Label4.Text = lineD
                End If

            End If

        Loop Until lineD Is Nothing

        readerD.Close()

        ' Descomprimiendo

        src2 = "c:\" & Label2.Text & "\actualizaciones\" & src3 & "\"
        dirInfo = New IO.DirectoryInfo(src2)

        ' Each .gz file in the subfolder is expanded in place first. The archives are then
        ' deleted, so the copy step below only sees the expanded files and the plain files.
        For Each fileToDecompressZip In dirInfo.GetFiles("*.gz")
            Decompress(fileToDecompressZip)
        Next fileToDecompressZip

        ' Eliminando archivos comprimidos

        src = "c:\" & Label2.Text & "\actualizaciones\" & src3 & "\"
        dirInfo = New IO.DirectoryInfo(src)
        For Each fileToDeleteZip In dirInfo.GetFiles("*.gz")
            My.Computer.FileSystem.DeleteFile(fileToDeleteZip.FullName)
        Next fileToDeleteZip

        srcCopia = "c:\" & Label2.Text & "\actualizaciones\" & src3 & "\"
        dirInfo = New IO.DirectoryInfo(srcCopia)
        ' Every remaining file is copied flat into c:\<Label2>\ under its own name. With
        ' OnlyErrorDialogs, the shell shows a window only when an error occurs.
        For Each fileToCopy In dirInfo.GetFiles("*.*")
            My.Computer.FileSystem.CopyFile(fileToCopy.FullName, "c:\" & Label2.Text & "\" & fileToCopy.Name, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        Next fileToCopy

        ' Starts c:\<name>\<name>.exe, e.g. a name of app gives c:\app\app.exe. End then
        ' terminates this program immediately.
        Shell("c:\" & Label2.Text & "\" & Label2.Text & ".exe", AppWinStyle.NormalFocus)
        End
    End Sub

End Class
