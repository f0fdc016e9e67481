' Prepares a report filter screen. On load it moves itself to the top-left corner, sets both date
' pickers to today, fills the month list and loads the list of emission points from the egresocab
' table. That query uses its own ADODB connection, which is opened and closed inside the load
' handler, so the form holds no connection afterwards. Button5 closes the form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses such as Button5.Click attach handlers to these fields. The
    ''' load handler reads dtdesde, dthasta, cmbmes and cmbpuntoemision, so these fields must
    ''' already hold controls when Load fires.
    ''' </summary>
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtruc As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtvendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txttipopagosri As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cmbmes As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkcredito As System.Windows.Forms.CheckBox
    Friend WithEvents txtcodigoentidad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbpuntoemision As System.Windows.Forms.ComboBox
    Friend WithEvents btn_rep_util_por_vendedor As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button

    Private Sub FrmVentaRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        ' Now.Date drops the time of day, so by default both ends of the range are today's
        ' midnight.
        dtdesde.Value = Now.Date
        dthasta.Value = Now.Date

        ' Months are added in calendar order, so a month's list index is its number minus one. For
        ' example, MARZO is index 2.
        cmbmes.Items.Add("ENERO")
        cmbmes.Items.Add("FEBRERO")
        cmbmes.Items.Add("MARZO")
        cmbmes.Items.Add("ABRIL")
        cmbmes.Items.Add("MAYO")
        cmbmes.Items.Add("JUNIO")
        cmbmes.Items.Add("JULIO")
        cmbmes.Items.Add("AGOSTO")
        cmbmes.Items.Add("SEPTIEMBRE")
        cmbmes.Items.Add("OCTUBRE")
        cmbmes.Items.Add("NOVIEMBRE")
        cmbmes.Items.Add("DICIEMBRE")

        Dim cx As New ADODB.Connection
        ' The recordset is buffered on the client.
        cx.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the three values joined in this order with nothing between
        ' them, so any separators must already be part of those values.
        cx.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' Clearing first makes the list hold only the values returned by the query below.
        cmbpuntoemision.Items.Clear()
        Dim cadena As String

        Dim rx As New ADODB.Recordset
        ' Takes the first 8 characters of refegreso, so cadenamid must name a substring function
        ' taking (text, start, length). DISTINCT lists each point once; with no ORDER BY the list
        ' order is up to the database.
        rx.Open("select distinct " & cadenamid & "(refegreso,1,8) as pto from egresocab", cx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' The loop reads each row once, front to back, which is all a forward-only, read-only
        ' cursor allows. An empty egresocab leaves the list empty.
        Do While rx.EOF = False
            cmbpuntoemision.Items.Add(rx.Fields("pto").Value)
            rx.MoveNext()
        Loop
        ' The recordset is closed before the connection that it reads through.
        rx.Close()


        cx.Close()

    End Sub

    ''' <summary>
    ''' Closing here ends the form the same way the window's own close box does.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()

    End Sub

End Class
