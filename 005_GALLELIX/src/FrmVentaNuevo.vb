' Declares the controls and a few working fields of a Windows Forms sales form, as one half of a
' designer partial class. The fields name each control so the form's event handlers can reach it.
' The controls include text boxes, labels, combo boxes, date pickers, radio and check buttons,
' group boxes, a four-page tab control, four DataGridView grids, ActiveX MSFlexGrid wrappers and
' two PrintDocument objects. Every control field is Friend WithEvents, so handlers attach to it
' with Handles clauses. The constructor must run InitializeComponent before any control field
' holds an object.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports ADODB
Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only this form.
    ''' WithEvents makes Visual Basic detach and reattach the Handles-bound handlers whenever the
    ''' field is assigned, so replacing or clearing a control field changes which object raises its
    ''' events.
    ''' </summary>
    Friend WithEvents lbleliminado As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' A DateTimePicker's Value is a DateTime structure, so a date read from this control is never
    ''' empty, unlike a date typed into a text box.
    ''' </summary>
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lblcant As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' Percentages, amounts and totals in this form live in text boxes, so their values are
    ''' strings. An empty box yields an empty string, not zero, and any arithmetic needs an explicit
    ''' conversion that can fail on non-numeric text.
    ''' </summary>
    Friend WithEvents txtivaporc As System.Windows.Forms.TextBox
    Friend WithEvents txtdescuentoporc As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtvaloriva As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtiva0 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtdescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtsubtotal As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtbanco As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtnumcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtcredito As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtcontado As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 while nothing is chosen, so reading SelectedItem
    ''' before the user picks an entry returns Nothing.
    ''' </summary>
    Friend WithEvents cmbtipopago As System.Windows.Forms.ComboBox
    Friend WithEvents cmbplazo As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents g As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tab control owns four pages. Controls placed on a page that is not selected still exist
    ''' and keep their values, so a field on an unseen page can be read or written at any time.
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
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtvalorretiva As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtvalorretrenta As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtporciva As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtporcrenta As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Radio buttons that share one parent container form a single choice group: checking one
    ''' automatically clears the others, so at most one of these options is checked within a group.
    ''' </summary>
    Friend WithEvents optpvp As System.Windows.Forms.RadioButton
    Friend WithEvents optpreciomay As System.Windows.Forms.RadioButton
    Friend WithEvents optprecio3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ToolTip component shows text only for controls registered with it through SetToolTip, and
    ''' one ToolTip instance can serve many controls.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txttransporte As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents frameTarjeta As System.Windows.Forms.GroupBox
    Friend WithEvents txtnlote As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbtipopagotarjeta As System.Windows.Forms.ComboBox
    Friend WithEvents txtmeses As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtnombretarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtvalortarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtvendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents textodescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each DataGridView holds its own rows and columns. Its CurrentRow is Nothing while the grid
    ''' has no rows, so selection-based code must check for that case first.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtanticipo As System.Windows.Forms.TextBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    ''' <summary>
    ''' CheckBox.Checked is a Boolean. Its CheckedChanged event fires on every change, including
    ''' changes made from code, not only user clicks.
    ''' </summary>
    Friend WithEvents chkvisibleguia As System.Windows.Forms.CheckBox
    Friend WithEvents chkconguia As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Enabled or Visible on a GroupBox applies to every child control inside it, so a
    ''' whole block of fields can be switched on or off through this one field.
    ''' </summary>
    Friend WithEvents groupguiaremision As System.Windows.Forms.GroupBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents txtplacas As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txttransruc As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txttransnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtpuntollegada As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtpuntopartida As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtmotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents dtfechafin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents dtfechainicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents dtfechaemiteguia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtnumguia As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents chkseleccNE As System.Windows.Forms.CheckBox
    Friend WithEvents chkparafacturar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' An AxMSFlexGrid is an ActiveX control hosted through an AxHost wrapper. Creating it needs
    ''' the MSFlexGrid COM component registered on the machine, and its grid properties are
    ''' unavailable until the wrapper has created the underlying control.
    ''' </summary>
    Friend WithEvents gne As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TXTDESC0 As System.Windows.Forms.TextBox
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txttipoflujo As System.Windows.Forms.TextBox
    Friend WithEvents lbleliminado1 As System.Windows.Forms.Label
    Friend WithEvents txtruta As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtcodigoestablecimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtdocaduanero As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Label64 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox shows whatever Image is assigned to it. The image object stays alive until it
    ''' is replaced or disposed.
    ''' </summary>
    Friend WithEvents picCaptura As System.Windows.Forms.PictureBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lbladeuda As System.Windows.Forms.Label
    Friend WithEvents txtvuelto As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtrecibe As System.Windows.Forms.TextBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    ''' <summary>
    ''' A PrintDocument raises PrintPage once per page. The handler draws on the Graphics object it
    ''' receives and sets HasMorePages to True to request another page; otherwise printing ends
    ''' after that page.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents txttipopagosri As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label70 As Label
    ''' <summary>
    ''' Another MSFlexGrid wrapper, with the same COM registration requirement as the grids above.
    ''' </summary>
    Friend WithEvents grillatipopagosri As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Label71 As Label
    Friend WithEvents cmbmes As ComboBox
    Friend WithEvents Label72 As Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents lbldescuento As System.Windows.Forms.Label
    Friend WithEvents btn_SEI_seleccion As Button
    Friend WithEvents btn_SEI As Button
    Friend WithEvents TXTANTICIPONUMERO As TextBox
    Friend WithEvents txttotalanterior As TextBox
    Friend WithEvents txtusuarioanterior As TextBox
    Friend WithEvents chkmodificadas As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtemail As TextBox
    Friend WithEvents PD As System.Drawing.Printing.PrintDocument
    Friend WithEvents lbl_codigo_detalle As Label
    Friend WithEvents lbl_detalle As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents txtpropina As TextBox
    Friend WithEvents txtpropinaporcentaje As TextBox
    Friend WithEvents Label73 As Label
    Friend WithEvents btncartera As Button
    Friend WithEvents LBLTOTALNC As Label

    ''' <summary>
    ''' A class-level Dim is Private, so these fonts are visible only inside this class. They start
    ''' as Nothing and must be assigned before any drawing uses them. Font holds GDI resources and
    ''' implements IDisposable.
    ''' </summary>
    Dim printFont As Font
    Dim printFont_peq As Font
    Dim printFont_gra As Font
    ''' <summary>
    ''' Field initializers run inside the constructor, after the base Form constructor and before
    ''' InitializeComponent. This flag is therefore already False when the controls are built and
    ''' when any event raised during that setup reaches a handler.
    ''' </summary>
    Dim cambio_de_columna As Boolean = False
    ''' <summary>
    ''' A Long is a 64-bit integer and starts at 0 in each new form instance until code assigns it.
    ''' </summary>
    Dim numeroegreso As Long

    ''' <summary>
    ''' The constructor's only step is InitializeComponent, the designer routine that creates and
    ''' lays out the controls. Without this call every WithEvents control field above stays Nothing,
    ''' and the first access to one raises a NullReferenceException. Any added setup that touches
    ''' controls must come after this line.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
