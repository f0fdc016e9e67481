Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports iTextSharp.text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any other code in the constructor, because every control
    ''' field below is Nothing until it has been called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no non-visual components, so it is
            ' tested first. When disposing is False the call comes from the finalizer, and other
            ' managed objects must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component registered in it, while child
                ' controls in the Controls collection are released by the base call in the Finally
                ' block instead, so each kind is freed exactly once.
                components.Dispose()
            End If
        Finally
            ' Finally makes the base class release the window handle and child controls even if
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls. WithEvents wires any
    ''' handler declared with a Handles clause to whatever instance the field currently holds.
    ''' Assigning a new control to one of these fields moves the handlers to the new instance, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label64 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button fields carry only a number, so nothing in the name ties a button to its task;
    ''' searching for Handles clauses that name the field is the way to find what it triggers before
    ''' renaming or removing one.
    ''' </summary>
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtanticipo and TXTANTICIPONUMERO are two separate boxes with related names; code that reads
    ''' one must not be pointed at the other by mistake.
    ''' </summary>
    Friend WithEvents txtanticipo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' lbleliminado1 and lbleliminado are distinct labels, so setting Text or Visible on one leaves
    ''' the other unchanged.
    ''' </summary>
    Friend WithEvents lbleliminado1 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TXTNUMRECIBOTARJETA As System.Windows.Forms.TextBox
    Friend WithEvents txttipopagosri As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txttipoflujo As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is True or False, but when ThreeState is enabled CheckState can also be
    ''' Indeterminate, which Checked reports as True.
    ''' </summary>
    Friend WithEvents chkret2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no entry is chosen, so code that reads
    ''' the choice has to handle that case before using the item.
    ''' </summary>
    Friend WithEvents cmbtipocompra As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbleliminado As System.Windows.Forms.Label
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is always a String, and conversion treats an empty box differently by function:
    ''' CDbl("") throws InvalidCastException, while Val("") returns 0, so a blank field silently
    ''' becomes zero only under Val.
    ''' </summary>
    Friend WithEvents txtvalorretiva As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtvalorretrenta As System.Windows.Forms.TextBox
    Friend WithEvents txtnumret As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons exclude each other only within the same parent container, so optionservicio
    ''' and optionbien form one choice, and they stay separate from optionservicio2 and optionbien2
    ''' only if the two pairs sit in different containers.
    ''' </summary>
    Friend WithEvents optionservicio As System.Windows.Forms.RadioButton
    Friend WithEvents optionbien As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtporciva As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtporcrenta As System.Windows.Forms.TextBox
    Friend WithEvents txtcodsust As System.Windows.Forms.TextBox
    Friend WithEvents txtcodret As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value of a DateTimePicker carries a time of day as well as the date, so comparing it with a
    ''' stored date can differ even when the calendar day is the same.
    ''' </summary>
    Friend WithEvents dtfechacaduca As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtautoriza As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttelf As System.Windows.Forms.TextBox
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtruc As System.Windows.Forms.TextBox
    Friend WithEvents txtnum3 As System.Windows.Forms.TextBox
    Friend WithEvents txtnum2 As System.Windows.Forms.TextBox
    Friend WithEvents txtnum1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtconcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    ''' <summary>
    ''' The controls ending in 2 repeat the names of the bien/servicio options and the retention
    ''' code, percentage and value fields above. A change to one set usually needs the same change
    ''' in the other.
    ''' </summary>
    Friend WithEvents optionservicio2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Because these controls repeat the first set, a handler attached to optionbien fires for that
    ''' button only; the second button needs its own handler or its own Handles entry.
    ''' </summary>
    Friend WithEvents optionbien2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtcodret2 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents valorretiva2 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents valorretrta2 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents porcretiva2 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents porcretrenta2 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents valoriva2 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents baseimp2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Assigning a new Image does not dispose the one it replaces, so code that loads images
    ''' repeatedly into this box must dispose the old one itself to release its memory and any file
    ''' lock.
    ''' </summary>
    Friend WithEvents picCaptura As System.Windows.Forms.PictureBox
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents lblcant As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtivaporc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Val reads only the leading numeric part and always uses a dot as the decimal separator:
    ''' Val("12,5") returns 12, whereas CDbl("12,5") follows the current culture and may return
    ''' 12.5.
    ''' </summary>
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
    ''' Until the user picks an entry, SelectedIndex is -1; setting SelectedIndex from code also
    ''' raises SelectedIndexChanged, so handlers run during programmatic loading too.
    ''' </summary>
    Friend WithEvents cmbtipopago As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A DropDown style lets the user type text that matches no item, in which case Text holds the
    ''' typed value and SelectedIndex stays -1.
    ''' </summary>
    Friend WithEvents cmbplazo As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txttransporte As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TXTICE As System.Windows.Forms.TextBox
    Friend WithEvents g As AxMSFlexGridLib.AxMSFlexGrid
    ''' <summary>
    ''' SelectedIndex of the TabControl follows the order of TabPages in its collection, so
    ''' reordering pages changes which index code sees for each page.
    ''' </summary>
    Friend WithEvents tabcontrol As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button31 As System.Windows.Forms.Button
    ''' <summary>
    ''' When AllowUserToAddRows is True, Rows.Count includes the empty new-row placeholder, so a
    ''' grid showing three data rows reports four; loops over rows must skip IsNewRow.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    ''' <summary>
    ''' Nothing forces dthasta to be later than dtdesde; a range with the dates reversed reaches any
    ''' code that uses them exactly as entered.
    ''' </summary>
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtnombreproveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtproveedor As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtnumfactbusq As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txthasta As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' Range limits typed as text compare as strings unless converted first, which orders "10"
    ''' before "9"; converting both with a numeric function gives 9 before 10.
    ''' </summary>
    Friend WithEvents txtdesde As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' DataGridView4 is a separate grid from the other three, so column setup, sorting and
    ''' selection on it do not carry over to them.
    ''' </summary>
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtdescripcionprod As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip instance serves any number of controls through SetToolTip, each with its own
    ''' text, so a new control needs its own call to show a hint.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file; after Cancel,
    ''' FileName keeps whatever value it held before, so it is meaningful only after an OK result.
    ''' </summary>
    Friend WithEvents filexml As System.Windows.Forms.OpenFileDialog
    Friend WithEvents textodescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    ''' <summary>
    ''' The page is drawn by a handler of this document's PrintPage event. Because the field is
    ''' WithEvents, that handler is attached as soon as the designer assigns the instance.
    ''' </summary>
    Friend WithEvents hoja_LC As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Being a Label, this control takes no input, so any state it shows is set from code.
    ''' </summary>
    Friend WithEvents LBL_REIMPRIME_LC As System.Windows.Forms.Label
    ''' <summary>
    ''' Entries are indexed from zero, so the first item has SelectedIndex 0; code that maps an
    ''' entry to a number must add any offset it needs.
    ''' </summary>
    Friend WithEvents cmbmes As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtcodcompra As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TXTANTICIPONUMERO As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckedChanged fires both when the user clicks and when code sets Checked, so handlers run
    ''' during programmatic setup as well.
    ''' </summary>
    Friend WithEvents chklistadocomprassinretencion As System.Windows.Forms.CheckBox
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents lblpuntoemisionretencion As System.Windows.Forms.Label
    ''' <summary>
    ''' PerformClick raises the same Click event as a mouse click, so code can reuse the handler of
    ''' this button without calling it directly.
    ''' </summary>
    Friend WithEvents btn_listar As System.Windows.Forms.Button
    Friend WithEvents btn_borrar As System.Windows.Forms.Button
    Friend WithEvents btn_detalle_producto As System.Windows.Forms.Button
    Friend WithEvents btncartera As System.Windows.Forms.Button
    ''' <summary>
    ''' Labels do not wrap by default when AutoSize is True, so a long amount or message widens the
    ''' label instead of breaking onto a new line.
    ''' </summary>
    Friend WithEvents lbladeuda As System.Windows.Forms.Label
    Friend WithEvents LBLTOTALNC As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, unlike the Friend controls. They belong to
    ''' this form instance only and are Nothing until some code assigns them.
    ''' </summary>
    Dim gastocuenta12 As String
    ''' <summary>
    ''' While a String field is Nothing, calling .Length on it throws NullReferenceException,
    ''' whereas Len returns 0 for it, so reads of gastocuenta12 or gastocuenta0 before assignment
    ''' behave differently by method.
    ''' </summary>
    Dim gastocuenta0 As String
    ''' <summary>
    ''' Declaring the flag False repeats the default Boolean value. Each new form instance starts
    ''' with it cleared.
    ''' </summary>
    Dim cambio_de_columna As Boolean = False

End Class
