' Gives a form for backing up, restoring and creating a SQL Server database, with the instance,
' database name and backup paths kept in per-user registry settings. On load it makes sure the
' staging folder C:\RESTAURAMM exists and fills the text boxes from the saved settings. The
' server/terminal choice, saved the same way, enables either the backup or the restore button. A
' backup is written to C:\RESTAURAMM\BASE.BAK and then copied to the chosen path. A restore copies
' the chosen file into that folder and runs RESTORE from it through master.
Imports System.IO
Imports System.Data.SqlClient
Public Class FrmHerrRespaldo
    Private Sub FrmHerrRespaldo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both backup and restore move BASE.BAK through this folder, so it has to exist before
        ' either action runs.
        If Directory.Exists("C:\RESTAURAMM") Then

        Else
            MkDir("C:\RESTAURAMM")
        End If

        ' Only the exact saved values SERVIDOR or TERMINAL change the buttons; with no saved value
        ' both tests fail and the designer state stays.
        If GetSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL", "") = "SERVIDOR" Then
            Button1.Enabled = True
            Button2.Enabled = False
            RadioButton1.Checked = True
            TabControl1.SelectedIndex = 0
        End If
        If GetSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL", "") = "TERMINAL" Then
            Button1.Enabled = False
            Button2.Enabled = True
            RadioButton2.Checked = True
            TabControl1.SelectedIndex = 1
        End If

        ' These defaults show only until one of the actions saves the text boxes back into the
        ' settings.
        txtServidor.Text = GetSetting("FICHAPJV", "DATOSBASICOS", "INSTANCIASERVIDOR", "SERVIDOR\SQL2008")
        txtbase.Text = GetSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL", "FICHAPJV")

        txtBackup.Text = GetSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDO", "C:\RESPALDO.bak")
        txtBackupcopia.Text = GetSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDOCOPIA", "C:\RESPALDOcopia.bak")


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        RESPALDARBASE()

    End Sub


    ''' <summary>
    ''' BACKUP returns no rows, so Fill only serves to run the statement and the dataset stays
    ''' empty. Doubling ] and ' keeps the name and path inside the identifier and string literals.
    ''' </summary>
    Public Sub otraformarespaldar()
        Dim cn As New System.Data.SqlClient.SqlConnection("Data Source = sqlhost.example\SQL2008; Initial Catalog = " & txtbase.Text & "; User Id=" & My.Settings.UsuarioSQL & "; Password=" & My.Settings.ClaveSQL)

        Dim da As System.Data.SqlClient.SqlDataAdapter
        da = New System.Data.SqlClient.SqlDataAdapter("BACKUP DATABASE [" & Replace(txtbase.Text, "]", "]]") & "] TO DISK ='" & Replace(txtBackup.Text, "'", "''") & "' WITH INIT , NOUNLOAD , NAME ='" & Replace(txtBackup.Text, "'", "''") & "', NOSKIP , STATS = 10, NOFORMAT", cn)

        Dim ds As New DataSet

        da.Fill(ds)
        MessageBox.Show("SE CREO EL BACKUP CORRECTAMENTE")
    End Sub


    ''' <summary>
    ''' The order is save the settings, delete the old files, back up to the staging file, then copy
    ''' it to the chosen path. BACKUP writes the file on the machine running SQL Server, while
    ''' CopyFile reads the same path on this machine.
    ''' </summary>
    Public Sub RESPALDARBASE()
        SaveSetting("FICHAPJV", "DATOSBASICOS", "INSTANCIASERVIDOR", txtServidor.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL", txtbase.Text)

        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDO", txtBackup.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDOCOPIA", txtBackupcopia.Text)

        ' BACKUP without INIT appends a new backup set to an existing file, so deleting the
        ' staging file first leaves it with only this backup.
        borrarbaserespaldo()

        ' Any error from here on jumps to L0, which shows the message and skips the copy and the
        ' success message.
        On Error GoTo L0
        NombreCONEXION = "Provider=MSDataShape;DSN=" & txtbase.Text & ";uid=sa;pwd="
        Dim DB As New ADODB.Connection
        DB.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        DB.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' The timeout is in seconds, so a backup may run up to 800 seconds before the command
        ' fails.
        DB.CommandTimeout = 800
        DB.Execute("BACKUP DATABASE [" & Replace(txtbase.Text, "]", "]]") & "] TO DISK='C:\RESTAURAMM\BASE.BAK'")
        DB.Close()

        ' True allows an overwrite, although borrarbaserespaldo has already tried to delete the
        ' destination.
        My.Computer.FileSystem.CopyFile("C:\RESTAURAMM\BASE.BAK", txtBackup.Text, True)

        MsgBox("Respaldada informacion " & txtBackup.Text)
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    Public Sub borrarbaserespaldo()
        ' Errors are ignored, so a missing or locked file does not stop the backup that follows.
        On Error Resume Next

        Kill(txtBackup.Text)
        Kill("C:\RESTAURAMM\BASE.BAK")

    End Sub

    ''' <summary>
    ''' Backs up straight to the copy path, with no staging file and no copy step. The old copy is
    ''' deleted right before BACKUP, so the new file holds one backup set.
    ''' </summary>
    Public Sub RESPALDARBASECOPIA()
        SaveSetting("FICHAPJV", "DATOSBASICOS", "INSTANCIASERVIDOR", txtServidor.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL", txtbase.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDO", txtBackup.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDOCOPIA", txtBackupcopia.Text)

        On Error GoTo L0
        NombreCONEXION = "Provider=MSDataShape;DSN=" & txtbase.Text & ";uid=sa;pwd="
        Dim DB As New ADODB.Connection
        DB.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        DB.Open(NombreCONEXION & NombreBD & contraseñabd)
        DB.CommandTimeout = 800
        borrarbaserespaldocopia()
        DB.Execute("BACKUP DATABASE [" & Replace(txtbase.Text, "]", "]]") & "] TO DISK='" & Replace(txtBackupcopia.Text, "'", "''") & "'")
        DB.Close()

        MsgBox("Respaldada informacion de copia " & txtBackupcopia.Text)
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' The delete is a local file operation; under Resume Next a failed open or a missing file is
    ''' passed over silently.
    ''' </summary>
    Public Sub borrarbaserespaldocopia()
        On Error Resume Next
        Dim DB As New ADODB.Connection
        DB.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        DB.Open(NombreCONEXION & NombreBD & contraseñabd)

        Kill(txtBackupcopia.Text)

        DB.Close()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RESTAURARBASE()
    End Sub

    Public Sub RESTAURARBASE()
        SaveSetting("FICHAPJV", "DATOSBASICOS", "INSTANCIASERVIDOR", txtServidor.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "BASEDESQL", txtbase.Text)
        SaveSetting("FICHAPJV", "DATOSBASICOS", "ARCHIVORESPALDO", txtBackup.Text)

        MsgBox("Precaucion: Opcion de restaurar base en proceso", MsgBoxStyle.Critical)

        Dim bck As String

        ' Answering No ends the method with nothing copied or restored.
        If MsgBox("La informacion se sobreescribira con la copia que le haya realizado, Esta seguro de restaurar la base de datos en este computador s/n?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        Else

            ' The copy runs before the key check, so the staging file is replaced even when the
            ' restore is then refused.
            My.Computer.FileSystem.CopyFile(txtBackup.Text, "C:\RESTAURAMM\BASE.BAK", True)

            bck = InputBox("Ingrese clave 1....6")

            ' IsNumeric is checked first so that CDbl never sees text such as the empty string a
            ' cancelled InputBox returns; anything but the fixed value ends the method.
            If Not IsNumeric(bck) OrElse CDbl(bck) <> 123456 Then Exit Sub

            Dim cadenadefinitiva As String

            ' The restore runs on the UI thread, so Refresh repaints the button before the form
            ' blocks.
            Button2.Enabled = False
            Button2.Text = "Restaurando..."
            Button2.Refresh()

            ' WITH REPLACE lets the restore overwrite an existing database of that name.
            cadenadefinitiva = "RESTORE DATABASE [" & Replace(txtbase.Text, "]", "]]") & "] FROM DISK = 'C:\RESTAURAMM\BASE.BAK' WITH REPLACE"

            Dim objConexion As New SqlClient.SqlConnectionStringBuilder
            objConexion.DataSource = txtServidor.Text
            objConexion.InitialCatalog = ("master") 'usamos master ya que durante la restauracion del backup 
            'se debe estar ejecutando una base de datos que no sea la que se va a restaurar
            objConexion.IntegratedSecurity = True
            ' Using disposes the connection on both success and failure; integrated security logs
            ' in with the current Windows account.
            Using conexion As New SqlClient.SqlConnection(objConexion.ConnectionString)
                Try 'Error Handling con Try y Catch
                    conexion.Open()
                    Dim comando As New SqlClient.SqlCommand(cadenadefinitiva, conexion)
                    comando.ExecuteNonQuery()
                    MessageBox.Show("Se ha restaurado la copia de la base de datos.", "Restaurar base de datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    conexion.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message(), "Error al restaurar la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using

            ' The button gets back its label and state after both success and error, since the
            ' Catch does not leave the method.
            Button2.Text = "Restaurar copia"
            Button2.Enabled = True
            Button2.Refresh()
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        file.Filter = " (*.bak)|*.bak"
        file.ShowDialog()
        ' When FileName still holds the text OpenFileDialog1, the text box keeps its current path.
        If file.FileName = "OpenFileDialog1" Then
        Else
            txtBackup.Text = file.FileName
        End If
    End Sub

    ''' <summary>
    ''' The choice is saved so the next load selects the same tab and buttons.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        SaveSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL", "SERVIDOR")
        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        SaveSetting("GALLELIXSOCIO", "RESPALDORECUPERA", "SERVIDORTERMINAL", "TERMINAL")
        Button1.Enabled = False
        Button2.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        crearbase()

    End Sub


    ''' <summary>
    ''' Creates the database, then the Contactos table on the same connection, with USE switching
    ''' the batch into the new database. If the database already exists, the first command throws
    ''' and the table step is skipped.
    ''' </summary>
    Public Sub crearbase()

        NombreCONEXION = "Provider=MSDataShape;DSN=" & txtbase.Text & ";uid=sa;pwd="

        ' Initial Catalog is empty, so the connection opens in the login's default database, which
        ' CREATE DATABASE needs.
        Dim connection As New OleDb.OleDbConnection("Provider=SQLOLEDB.1;Integrated Security=SSPI; " & "Persist Security Info=False;User ID=usuario;Initial Catalog=;Data Source=" & txtServidor.Text)

        Try
            connection.Open()
            Dim sql = "create database [" & Replace(txtbase.Text, "]", "]]") & "]"

            Dim command As New OleDb.OleDbCommand(sql, connection)
            command.ExecuteNonQuery()

            sql = "USE [" & Replace(txtbase.Text, "]", "]]") & "]" & vbCrLf & _
             "CREATE TABLE Contactos (" & _
             "Nombre NVarChar(30) NOT NULL," & _
             "Apellido NVarChar(15) NOT NULL," & _
             "Email NVarChar(50))"


            command.CommandText = sql
            command.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the connection after both success and failure, but only if Open had
            ' succeeded.
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try


    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Rundll32 with Control_RunDLL and no applet name opens the Windows Control Panel.
        Shell("Rundll32.exe shell32.dll,Control_RunDLL")
    End Sub
End Class
