' Lets the user pick two company entries and read back each one's directory code. On load, it
' fills both combo boxes with the same list of names from the empresas table. EncontrarNumeroLocal
' then turns a chosen name into its directorio value. Each method opens, uses and closes its own
' ADODB connection, built from the NOMBREODBC, ODBCUID and ODBCCLAVE values, so there is no shared
' database state between calls.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSRIunirempresas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkcontable = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmblocal2 = New System.Windows.Forms.ComboBox()
        Me.cmblocal1 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'chkcontable
        '
        Me.chkcontable.AutoSize = True
        Me.chkcontable.Checked = True
        Me.chkcontable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcontable.ForeColor = System.Drawing.Color.Black
        Me.chkcontable.Location = New System.Drawing.Point(158, 212)
        Me.chkcontable.Name = "chkcontable"
        Me.chkcontable.Size = New System.Drawing.Size(105, 17)
        Me.chkcontable.TabIndex = 23
        Me.chkcontable.Text = "Unir contabilidad"
        Me.chkcontable.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(86, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Local2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(86, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Local1"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(277, 204)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(147, 31)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "Pasar Datos"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmblocal2
        '
        Me.cmblocal2.FormattingEnabled = True
        Me.cmblocal2.Location = New System.Drawing.Point(158, 72)
        Me.cmblocal2.Name = "cmblocal2"
        Me.cmblocal2.Size = New System.Drawing.Size(193, 21)
        Me.cmblocal2.TabIndex = 19
        '
        'cmblocal1
        '
        Me.cmblocal1.FormattingEnabled = True
        Me.cmblocal1.Location = New System.Drawing.Point(158, 41)
        Me.cmblocal1.Name = "cmblocal1"
        Me.cmblocal1.Size = New System.Drawing.Size(193, 21)
        Me.cmblocal1.TabIndex = 18
        '
        'FrmSRIunirempresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 305)
        Me.Controls.Add(Me.chkcontable)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmblocal2)
        Me.Controls.Add(Me.cmblocal1)
        Me.Name = "FrmSRIunirempresas"
        Me.Text = "Unir información de sucursales ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkcontable As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmblocal2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmblocal1 As System.Windows.Forms.ComboBox

    Private Sub FrmSRIunirempresas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dRecSet As ADODB.Recordset
        Dim conexion As ADODB.Connection
        conexion = New ADODB.Connection
        conexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexion.Open("Provider=MSDataShape;" & "DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        dRecSet = New ADODB.Recordset
        ' Rows whose DIRECTORIO is '99' are left out, and ordering by name gives both lists the
        ' same order. A forward-only, read-only cursor is enough because each row is read just
        ' once.
        dRecSet.Open("select nombre from empresas WHERE DIRECTORIO<>'99' order by nombre;", conexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
        While Not dRecSet.EOF
            ' The same value goes into both combo boxes, so their entries match index for index.
            cmblocal1.Items.Add(dRecSet.Fields("nombre").Value)
            cmblocal2.Items.Add(dRecSet.Fields("nombre").Value)
            dRecSet.MoveNext()
        End While
        dRecSet.Close()
        conexion.Close()

    End Sub

    Function EncontrarNumeroLocal(ByVal nombre As String) As String
        Dim dRecSet As ADODB.Recordset
        Dim conexion As ADODB.Connection
        Dim numero As String = ""
        conexion = New ADODB.Connection
        conexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexion.Open("Provider=MSDataShape;" & "DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        dRecSet = New ADODB.Recordset
        ' Doubling single quotes keeps the literal intact, so a name A'B is sent as 'A''B'.
        dRecSet.Open("select directorio from empresas where nombre='" & Replace(nombre, "'", "''") & "';", conexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
        ' When no row matches, the function returns an empty string. When several rows match, only
        ' the first row's directorio is used.
        If Not dRecSet.EOF Then
            numero = dRecSet.Fields("directorio").Value
        End If
        dRecSet.Close()
        conexion.Close()
        Return numero
    End Function


End Class
