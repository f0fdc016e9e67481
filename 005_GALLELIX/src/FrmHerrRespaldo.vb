''' <summary>
''' Backs up company databases: on SQL Server it runs BACKUP DATABASE statements that write .bak
''' files into one or two folders, and for Access it copies each .mdb file to a "bk" copy beside it.
''' The load handler reads the saved folders and the base database name from the registry and shows
''' only the controls that fit TipoBase. The Button1 handler saves those folders back, then builds
''' its backup statements with NombreSql and RutaSql. The other handlers pick the folders, copy the
''' link text, open the restore form or close the form.
''' </summary>
Public Class FrmHerrRespaldo
    ''' <summary>
    ''' Any TipoBase other than "ACCESS" counts as SQL here. Access backups go next to the
    ''' databases, so that case hides both folder pickers and shows the LBLETIQUETA paths instead.
    ''' </summary>
    Private Sub FrmHerrRespaldo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''ND&& INICIALIZACIONES DE BOTONES...
        If TipoBase = "ACCESS" Then
            Label138.Visible = False
            txtcarpetarespaldo.Visible = False
            Button37.Visible = False
            Label3.Visible = False
            txtcarpetaadicional.Visible = False
            Button3.Visible = False
        End If

        LinkLabel1.Text = "http://www.respaldosnube.example/MMbackup/bases.php?empresa=" + NOMBREINFACO

        ' If the registry has no value yet, the default is "C:\" plus NOMBREINFACO. For example,
        ' NOMBREINFACO "ABC" gives C:\ABC for both folders.
        txtcarpetarespaldo.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDO", "C:\" + NOMBREINFACO)
        txtcarpetaadicional.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDOADICIONAL", "C:\" + NOMBREINFACO)

        Me.Top = 1 : Me.Left = 1

        ' These labels show four of the six copy targets that the Access branch of Button1_Click
        ' writes. They must match those CopyFile destinations.
        LBLETIQUETA.Text = UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDINVbk.mdb"
        LBLETIQUETA2.Text = UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDKARbk.mdb"
        LBLETIQUETA3.Text = UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDCONbk.mdb"
        LBLETIQUETA4.Text = UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDROLbk.mdb"

        ' The current company's database name is this base name followed by DIRECTORIOACTUAL. The
        ' default base name is NOMBREODBC.
        txtbasesql.Text = GetSetting(NOMBREINFACO, "SQL", "BASEDATOS", NOMBREODBC)

        If TipoBase = "ACCESS" Then
            Label2.Visible = False
            txtbasesql.Visible = False
        Else
            LBLETIQUETA.Visible = False
            LBLETIQUETA2.Visible = False
            LBLETIQUETA3.Visible = False
            LBLETIQUETA4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Quotes a database name as a bracketed identifier and doubles any closing bracket, so "ab]c"
    ''' becomes "[ab]]c]".
    ''' </summary>
    Private Function NombreSql(ByVal nombre As String) As String
        Return "[" & Replace(nombre, "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Doubles single quotes so the path fits inside the '...' literal of TO DISK. For example,
    ''' C:\O'Neil becomes C:\O''Neil.
    ''' </summary>
    Private Function RutaSql(ByVal ruta As String) As String
        Return Replace(ruta, "'", "''")
    End Function

    ''' <summary>
    ''' The folders are saved before the error handler is set, so they persist even if the backup
    ''' fails. Any error raised before the later On Error Resume Next jumps to ErrorRespaldo, which
    ''' shows the message and leaves the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("Recuerde que MMbackup es un servicio adicional y no esta incluido como parte del sistema GALLELIX, por favor consulte la fecha de expiración de este servicio, por lo general 1 año desde la compra del sistema GALLELIX")

        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDO", txtcarpetarespaldo.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CARPETARESPALDOADICIONAL", txtcarpetaadicional.Text)
        ''RESPALDOS NUEVOS CON CORE
        On Error GoTo ErrorRespaldo
        If TipoBase = "SQL" Then

            Dim cnx, cnx2 As ADODB.Connection
            Dim rs As ADODB.Recordset

            cnx = New ADODB.Connection
            ' In ADO a timeout of 0 means no limit, so a long backup of a large database is not
            ' cut off.
            cnx.ConnectionTimeout = 0
            cnx.CommandTimeout = 0
            cnx.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            cnx.Open(NombreCONEXION & NombreBD & contraseñabd)
            ' By default BACKUP TO DISK appends to an existing file. Deleting the file first keeps
            ' a single backup per .bak file.
            If My.Computer.FileSystem.FileExists(txtcarpetarespaldo.Text & "\RESPALDO" & DIRECTORIOACTUAL & ".bak") Then Kill(txtcarpetarespaldo.Text & "\RESPALDO" & DIRECTORIOACTUAL & ".bak")

            ' With base "EMP", DIRECTORIOACTUAL "01" and folder D:\R, this runs: BACKUP DATABASE
            ' [EMP01] TO DISK='D:\R\RESPALDO01.bak'.
            cnx.Execute("BACKUP DATABASE " & NombreSql(txtbasesql.Text & DIRECTORIOACTUAL) & " TO DISK='" & RutaSql(txtcarpetarespaldo.Text & "\RESPALDO" & DIRECTORIOACTUAL) & ".bak'")
            cnx.Close()
            ' When DIRECTORIOACTUAL is empty, the step above already wrote RESPALDO.bak from the
            ' base database. Only a non-empty directory needs this extra backup of the unsuffixed
            ' base.
            If DIRECTORIOACTUAL <> "" Then
                cnx = New ADODB.Connection
                cnx.CommandTimeout = 0
                cnx.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
                cnx.Open(NombreCONEXION & NombreBD & contraseñabd)
                If My.Computer.FileSystem.FileExists(txtcarpetarespaldo.Text & "\RESPALDO" & ".bak") Then Kill(txtcarpetarespaldo.Text & "\RESPALDO" & ".bak")
                cnx.Execute("BACKUP DATABASE " & NombreSql(txtbasesql.Text) & " TO DISK='" & RutaSql(txtcarpetarespaldo.Text & "\RESPALDO") & ".bak'")
                cnx.Close()
            End If

            cnx = New ADODB.Connection
            cnx.CommandTimeout = 0

            cnx.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            cnx.Open(NombreCONEXION & NombreBD & contraseñabd)

            '-----explicarle al gerente que debe comprar mmbackup
            '-----para comprar el mmbackup y asi hacer el backup a la nube, es un servicio adicional.
            '-----en la instalacion hay que enviar email y mirar los datos de la conexion a sql
            If My.Computer.FileSystem.FileExists(txtcarpetaadicional.Text & "\RESPALDO" & DIRECTORIOACTUAL & ".bak") Then Kill(txtcarpetaadicional.Text & "\RESPALDO" & DIRECTORIOACTUAL & ".bak")

            cnx.Execute("BACKUP DATABASE " & NombreSql(txtbasesql.Text & DIRECTORIOACTUAL) & " TO DISK='" & RutaSql(txtcarpetaadicional.Text & "\RESPALDO" & DIRECTORIOACTUAL) & ".bak'")
            cnx.Close()

            ' EMPRESAS is read through the separate NombreCONEXIONUSUARIO connection. Every row
            ' whose DIRECTORIO differs from the current one gets its own backup, but only into the
            ' main folder.
            cnx2 = New ADODB.Connection
            cnx2.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            cnx2.Open(NombreCONEXIONUSUARIO)
            rs = New ADODB.Recordset
            rs.Open("select * from EMPRESAS", cnx2)

            While Not rs.EOF
                If rs!DIRECTORIO <> DIRECTORIOACTUAL Then

                    cnx = New ADODB.Connection
                    cnx.CommandTimeout = 0
                    cnx.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
                    ' Each company connects through a DSN named NOMBREODBC followed by that row's
                    ' DIRECTORIO, not through NombreCONEXION.
                    cnx.Open("Provider=MSDataShape" & ";DSN=" & NOMBREODBC & (rs!DIRECTORIO) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE & "")

                    If My.Computer.FileSystem.FileExists(txtcarpetarespaldo.Text & "\RESPALDO" & (rs!DIRECTORIO) & ".bak") Then Kill(txtcarpetarespaldo.Text & "\RESPALDO" & (rs!DIRECTORIO) & ".bak")
                    cnx.Execute("BACKUP DATABASE " & NombreSql(txtbasesql.Text & (rs!DIRECTORIO)) & " TO DISK='" & RutaSql(txtcarpetarespaldo.Text & "\RESPALDO" & (rs!DIRECTORIO)) & ".bak'")
                    cnx.Close()

                    ' One message box appears per other company, so the loop pauses until the user
                    ' dismisses each one.
                    MsgBox("Respaldada informacion " & txtcarpetarespaldo.Text & "\RESPALDO" & (rs!DIRECTORIO) & ".bak")
                End If
                rs.MoveNext()
            End While

            rs.Close()
            cnx2.Close()
            ' Records today's date as the last backup date. The Access branch writes the same key.
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FECHARESPALDOS", DateValue(Now.Date))

            MsgBox("Respaldada informacion " & txtcarpetarespaldo.Text & "\RESPALDO" & DIRECTORIOACTUAL & ".bak")
            ' These values name the company, the file and the folder of the current backup. They
            ' are written before the external executable is launched.
            SaveSetting("INFACO", "RESPALDOS", "EMPRESA", NOMBREINFACO)
            SaveSetting("INFACO", "RESPALDOS", "ARCHIVO", "RESPALDO" & DIRECTORIOACTUAL & ".bak")
            SaveSetting("INFACO", "RESPALDOS", "DIRECTORIO", txtcarpetarespaldo.Text & "\")
            SaveSetting("INFACO", "RESPALDOS", "IDEMPRESA", DIRECTORIOACTUAL)
            ' If the executable is missing or fails to start, the error is ignored. The SQL branch
            ' then exits with the form still open.
            On Error Resume Next
            Shell("c:\" & NOMBREINFACO & "\respaldos\respaldar.exe", AppWinStyle.Hide)
            Exit Sub

            ''----------------------------
        End If

        ' Each copy overwrites any previous bk file. If a copy fails, the earlier copies stay done
        ' and control jumps to ErrorRespaldo.
        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDINV.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDINVbk.mdb", True)

        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDkar.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDKARbk.mdb", True)

        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDCON.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDCONbk.mdb", True)

        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDROL.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDROLbk.mdb", True)

        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDConfigura.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\" & DIRECTORIOACTUAL & "\BDConfigurabk.mdb", True)

        ' BdEmpresas.MDB sits one level above the company directory, so it is shared by all
        ' companies.
        My.Computer.FileSystem.CopyFile(UNIDADoRED & "\" & NOMBREINFACO & "\BdEmpresas.MDB", UNIDADoRED & "\" & NOMBREINFACO & "\BdEmpresasbk.mdb", True)

        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FECHARESPALDOS", DateValue(Now.Date))
        MsgBox("Informacion respaldada", MsgBoxStyle.Information, "Respaldos")

        ' Only a successful Access backup closes the form. Exit Sub keeps execution from falling
        ' into the error handler.
        Me.Close()
        Exit Sub

ErrorRespaldo:
        MsgBox("No se pudo completar el respaldo: " & Err.Description, MsgBoxStyle.Critical, "Respaldos")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmHerrRestaurarbase.Show()
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text, including the NOMBREINFACO company parameter, replaces any clipboard
        ' content.
        Clipboard.Clear()
        Clipboard.SetText(LinkLabel1.Text)
        MsgBox("Copiado en portapapeles link de descargas de respaldo, pegue en su browser este enlace")
    End Sub

    ''' <summary>
    ''' The dialog starts at My Documents. A chosen folder only fills the text box; it reaches the
    ''' registry when Button1 is clicked.
    ''' </summary>
    Private Sub Button37_Click(sender As System.Object, e As System.EventArgs) Handles Button37.Click
        Try

            Dim result As DialogResult
            With Me.FolderBrowserDialog1

                .Reset()
                .Description = " Seleccionar una carpeta "
                .SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False

                result = .ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(.SelectedPath)
                    txtcarpetarespaldo.Text = .SelectedPath
                End If

                .Dispose()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Same as Button37_Click, but for the additional folder that receives the second copy of the
    ''' current company's backup.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try

            Dim result As DialogResult
            With Me.FolderBrowserDialog1

                .Reset()
                .Description = " Seleccionar una carpeta "
                .SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .ShowNewFolderButton = False

                result = .ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(.SelectedPath)
                    txtcarpetaadicional.Text = .SelectedPath
                End If

                .Dispose()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
