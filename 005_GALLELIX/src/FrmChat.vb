''' <summary>
''' A small network chat between computers, kept in two databases. Load fills combo1 with the other
''' machines listed in the PCSENRED table. Sending adds a row to the mensajes table, with this
''' computer's name as origen and the combo text as destino. On each Timer3 tick, the form reads the
''' rows addressed to this computer, appends them to the history and deletes them. Every database
''' step opens and closes its own ADODB connection: an Access .mdb file when TipoBase is "ACCESS",
''' otherwise an ODBC DSN through the MSDataShape provider.
''' </summary>
Public Class FrmChat
    Dim espera As Long

    Private Sub FrmChat_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmChat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close request from the user is cancelled, so the chat window stays open for the life of the
        ' application.
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True

    End Sub

    Private Sub FrmChat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then

        End If
    End Sub

    Private Sub FrmChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' listadopcs runs before positioning, so the machine list is ready first. The window sits
        ' 10 pixels from the right edge and 70 from the bottom: on a 1920x1080 monitor, a 300x400
        ' form gets Left 1610 and Top 610.
        Dim sz As Size = System.Windows.Forms.SystemInformation.PrimaryMonitorSize
        listadopcs()
        Me.Left = sz.Width - (Me.Width + 10)
        Me.Top = sz.Height - (Me.Height + 70)

    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        espera = 1

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        enviarmensaje()
    End Sub
    Public Sub enviarmensaje()
        ' Both sounds play on every call, including calls that then fail validation.
        System.Media.SystemSounds.Beep.Play()
        Beep()
        ' Trim makes a destination of only spaces count as empty, so the method returns before any
        ' database work.
        If Trim(combo1.Text) = "" Then
            combo1.Focus()
            MsgBox("Ingrese el destino", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Informacion")
            Exit Sub
        End If
        If Trim(Me.txtorigen.Text) = "" Then
            txtorigen.Focus()
            MsgBox("Ingrese el mensaje", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Informacion")
            Exit Sub
        End If

        Dim Tabla As New ADODB.Recordset
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        ' Outgoing messages go to ayuda.mdb, the same store that Timer3 reads on the receiving
        ' machine.
        If TipoBase = "ACCESS" Then
            Cnn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\ayuda.mdb;")
        Else
            Cnn.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If


        ' A static cursor with optimistic locking lets AddNew and Update write; top 1 keeps the fetch small
        ' because the row set is only used to append.
        Try
        Tabla.Open("select top 1 * from mensajes", Cnn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Tabla.AddNew()
        ' The receiver's Timer3 query matches destino against its own computer name.
        Tabla.Fields("origen").Value = My.Computer.Name
        Tabla.Fields("destino").Value = combo1.Text
        Tabla.Fields("mensaje").Value = txtorigen.Text
        Tabla.Update()
        Finally
            If Tabla.State = ADODB.ObjectStateEnum.adStateOpen Then Tabla.Close()
            Cnn.Close()
        End Try


        ' This line is reached only after Update succeeds, because an exception leaves the method
        ' first. Selecting the end of the text and scrolling to the caret keeps the newest line in
        ' view.
        txthistorial.Text = txthistorial.Text & " [" & My.Computer.Name & "] " & txtorigen.Text & vbCrLf
        txthistorial.Select(txthistorial.Text.Length, 0)
        txthistorial.ScrollToCaret()

        txtorigen.Text = ""
        txtorigen.Focus()


    End Sub

   
    ''' <summary>
    ''' Timer1 and Timer2 stop while the window is minimized; Timer3 keeps polling either way.
    ''' </summary>
    Private Sub FrmChat_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Timer1.Enabled = False
            Timer2.Enabled = False
        Else
            Timer1.Enabled = True
            Timer2.Enabled = True
        End If

    End Sub

    

    Public Sub creartablapcsenred()
        ' On Error Resume Next lets the CREATE TABLE fail quietly once PCSENRED exists, so running
        ' this on every load creates the table only the first time. With a non-Access TipoBase,
        ' only the Close runs, and its error is ignored too.
        On Error Resume Next
        Dim Tabla As New ADODB.Recordset
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        If TipoBase = "ACCESS" Then
            Cnn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
            Cnn.Execute("create table PCSENRED(PC text(50),USUARIO text(50),FECHA datetime,HORA text(50))")
        End If


        Cnn.Close()
       

    End Sub
    ''' <summary>
    ''' Items are appended without clearing combo1, so a second call would list each machine twice.
    ''' </summary>
    Public Sub listadopcs()
        Call creartablapcsenred()
        Dim Tabla As New ADODB.Recordset
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        If TipoBase = "ACCESS" Then
            Cnn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            Cnn.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If


        ' Doubling single quotes keeps the name a valid SQL literal: a name O'NEIL becomes
        ' 'O''NEIL'.
        Tabla.Open("select * from pcsenred where pc<>'" & Replace(My.Computer.Name, "'", "''") & "'", Cnn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not Tabla.EOF

            combo1.Items.Add(Tabla.Fields("pc").Value)

            Tabla.MoveNext()
        Loop


        Tabla.Close()
        Cnn.Close()

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim Tabla As New ADODB.Recordset
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        If TipoBase = "ACCESS" Then
            Cnn.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\ayuda.mdb;")
        Else
            Cnn.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If
        Try
        Tabla.Open("select * from mensajes where destino='" & Replace(My.Computer.Name, "'", "''") & "'", Cnn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not Tabla.EOF
            ' txtdestino shows only the latest message of the tick, while txthistorial accumulates
            ' all of them.
            txtdestino.Text = ("MENSAJE DE:") & Tabla.Fields("ORIGEN").Value & vbCrLf & Tabla.Fields("mensaje").Value
            txthistorial.Text = txthistorial.Text & txtdestino.Text & vbCrLf
            txthistorial.Select(txthistorial.Text.Length, 0)
            txthistorial.ScrollToCaret()
            ' Restoring a minimized window makes incoming messages visible, and the Resize handler
            ' then turns Timer1 and Timer2 back on.
            Me.WindowState = FormWindowState.Normal
            ' Each row shown is removed, so none is shown again; one that arrives meanwhile waits
            ' for the next tick.
            Tabla.Delete()
            Tabla.MoveNext()
        Loop
        Finally
            If Tabla.State = ADODB.ObjectStateEnum.adStateOpen Then Tabla.Close()
            Cnn.Close()
        End Try

    End Sub

    Private Sub txtorigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtorigen.Click
        ' Clicking, typing or changing the destination sets espera to 1; each Timer2 tick sets it
        ' back to 0.
        espera = 1
    End Sub


    Private Sub txtorigen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtorigen.KeyDown
        ' If validation fails on the destination, enviarmensaje returns early, but the typed text
        ' is still cleared here.
        If e.KeyCode = Keys.Enter Then
            enviarmensaje()
            txtorigen.Text = ""
            txtorigen.Clear()
        End If
    End Sub

    Private Sub txtorigen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtorigen.TextChanged
        espera = 1
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If espera = 0 Then

        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        espera = 0
    End Sub
End Class
