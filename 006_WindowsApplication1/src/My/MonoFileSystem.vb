' Stand-in for My.Computer.FileSystem (Microsoft.VisualBasic.MyServices.FileSystemProxy) under Mono:
' Mono's proxy CopyFile(source, destination, showUI, onUserCancel) copies a directory instead of the file.
' A copied .exe gets the execute bit (rwxr-xr-x), so the program's final Shell can start it.
' The members the program uses forward to Microsoft.VisualBasic.FileIO.FileSystem, as the .NET proxy does.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem() As MonoFileSystem
            Get
                Return New MonoFileSystem
            End Get
        End Property
    End Class

    Friend Class MonoFileSystem
        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String, ByVal showUI As FileIO.UIOption, ByVal onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, showUI, onUserCancel)
            If destinationFileName.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then chmod(destinationFileName.Replace("\"c, "/"c), &O755)
        End Sub

        <Runtime.InteropServices.DllImport("libc")>
        Private Shared Function chmod(ByVal path As String, ByVal mode As UInteger) As Integer
        End Function

        Public Sub DeleteFile(ByVal file As String)
            FileIO.FileSystem.DeleteFile(file)
        End Sub

        Public Sub DeleteDirectory(ByVal directory As String, ByVal showUI As FileIO.UIOption, ByVal recycle As FileIO.RecycleOption)
            FileIO.FileSystem.DeleteDirectory(directory, showUI, recycle)
        End Sub
    End Class
End Namespace
