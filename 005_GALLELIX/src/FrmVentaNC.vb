' Declares the controls of a Windows Forms window as fields and handles the form's construction
' and disposal. The DesignerGenerated attribute marks the class as maintained by the Windows Forms
' Designer, which can regenerate these declarations and overwrite hand edits made to them. Every
' control field is Friend and WithEvents, so handlers in this class can attach to their events
' with Handles clauses, and other code in the same assembly can read and set the controls
' directly. These declarations do not create any control, so each field stays Nothing until
' InitializeComponent runs in the constructor. Disposal releases the components container before
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The three radio buttons are declared as separate fields. Code that needs the chosen option
    ''' must test each button's Checked property in turn.
    ''' </summary>
    Friend WithEvents optprecio3 As System.Windows.Forms.RadioButton
    Friend WithEvents optpreciomay As System.Windows.Forms.RadioButton
    Friend WithEvents optpvp As System.Windows.Forms.RadioButton
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtvalorretiva As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtvalorretrenta As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtporciva As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtporcrenta As System.Windows.Forms.TextBox
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lbleliminado As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttelf As System.Windows.Forms.TextBox
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtruc As System.Windows.Forms.TextBox
    Friend WithEvents txtconcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' g is an ActiveX MSFlexGrid reached through its interop wrapper, so the MSFlexGrid COM
    ''' control must be registered on the machine or the form fails when the grid is created.
    ''' </summary>
    Friend WithEvents g As AxMSFlexGridLib.AxMSFlexGrid
    ''' <summary>
    ''' The TabControl and its four TabPage fields only group the other controls visually. A
    ''' control's page does not change its field name or how code reaches it.
    ''' </summary>
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtnombreproveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtproveedor As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txthasta As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtdesde As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtdescripcionprod As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' g1 through g4 use the same ActiveX grid type as g, so they have the same COM registration
    ''' requirement. Each has its own WithEvents binding, so a handler written for one grid does not
    ''' fire for the others.
    ''' </summary>
    Friend WithEvents g1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents g2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents g3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents g4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtnumfactura As System.Windows.Forms.TextBox
    ''' <summary>
    ''' lbltotal and lblfechafactura are TextBox controls, not labels, despite their prefix. Code
    ''' reads and writes them through Text like any other text box.
    ''' </summary>
    Friend WithEvents lbltotal As System.Windows.Forms.TextBox
    Friend WithEvents lblfechafactura As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents lbleliminado1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txttransporte As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbplazo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbtipopago As System.Windows.Forms.ComboBox
    Friend WithEvents txtcontado As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtcredito As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtnumcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtbanco As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The subtotal, discount, tax and percentage fields are plain TextBox controls. Their contents
    ''' are strings, so code must parse them before any arithmetic and format the result when
    ''' writing it back.
    ''' </summary>
    Friend WithEvents txtsubtotal As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtdescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtiva0 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtvaloriva As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentoporc As System.Windows.Forms.TextBox
    Friend WithEvents txtivaporc As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblcant As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

    ''' <summary>
    ''' At class level, Dim makes this field Private to the form. It starts at 0 and keeps its value
    ''' for the lifetime of the form instance, where every method of the form shares it.
    ''' </summary>
    Dim numeroegreso As Long

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default. The
    ''' InitializeComponent call must come before any code touches a control field, or that code
    ''' meets Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, and other managed
            ' objects must not be touched. components is Nothing when no component was ever added
            ' to the container, so the check prevents a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose releases the window handle and disposes the child controls in the
            ' form's Controls collection, so those controls need no separate release here.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
