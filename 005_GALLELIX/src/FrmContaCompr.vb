' Windows Forms form class whose controls, dialogs and a few state fields are declared here, with
' the constructor running InitializeComponent before anything touches those fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose call; a False argument, as
            ' passed from finalization, leaves managed objects alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach automatically, and assigning a new
    ''' instance to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtproveedor As System.Windows.Forms.TextBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dtfechacheque As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtnombrebanco As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtdoc As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtedit As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtdif As System.Windows.Forms.TextBox
    Friend WithEvents chkdebitocreditobanc As System.Windows.Forms.CheckBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents picCaptura As System.Windows.Forms.PictureBox
    Friend WithEvents cmbmes As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents picfoto As System.Windows.Forms.PictureBox
    Friend WithEvents file_comprobante As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_ver_comprobante As System.Windows.Forms.Button
    Friend WithEvents btn_configurar_red As System.Windows.Forms.Button
    Friend WithEvents lbl_archivo_relacionado As Label
    Friend WithEvents picfotoresp As PictureBox
    Friend WithEvents dir_comprobantes As FolderBrowserDialog

    ''' <summary>
    ''' Dim at class level makes these fields Private.
    ''' </summary>
    Dim notaac As String
    Dim REFERENCIA As String
    Dim ComprobanteV As String
    ''' <summary>
    ''' Being Public, this total can be set or read by other code holding the form instance.
    ''' </summary>
    Public totalfac As Double
    Private numerogasto As Long
End Class
