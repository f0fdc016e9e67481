' A Windows Forms designer partial class for a touch-driven form: it declares the form's controls
' and timers as WithEvents fields, holds private per-form state, and releases the component
' container on disposal. The constructor runs InitializeComponent, so code that touches the
' control fields must run after construction. Dispose frees owned components first and then hands
' off to the base Form, in that order.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVentaTouch
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is disposed even if disposing the container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), not
            ' from finalization, and is skipped while the field is still Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and child controls, so this call must run
            ' last and always.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, Handles clauses can attach event handlers to them.
    ''' Friend scope lets other code in the same assembly reach the controls.
    ''' </summary>
    Friend WithEvents btn_color_letras_herramientas As System.Windows.Forms.Button
    Friend WithEvents btn_color_letras_catalogo As System.Windows.Forms.Button
    Friend WithEvents chk_borde_catalogo As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_aviso As System.Windows.Forms.Label
    Friend WithEvents txt_clv_salir As System.Windows.Forms.TextBox
    Friend WithEvents txt_clv_configuracion As System.Windows.Forms.TextBox
    Friend WithEvents Panel_clave As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_clave_ingresada As System.Windows.Forms.TextBox
    Friend WithEvents btn_verificar_clave As System.Windows.Forms.Button
    Friend WithEvents btn_cancelar_verificacion_clave As System.Windows.Forms.Button
    Friend WithEvents lbl_tipo_clave As System.Windows.Forms.Label
    Friend WithEvents lbl_aviso_clave_no_coincide As System.Windows.Forms.Label
    Friend WithEvents chk_mostrar_stock As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_calculadora_etiqueta As System.Windows.Forms.Label
    Friend WithEvents chk_controlar_stock As System.Windows.Forms.CheckBox
    Friend WithEvents lst_codigos As System.Windows.Forms.ListBox
    Friend WithEvents lst_cantidades As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer_aparece_item As System.Windows.Forms.Timer
    Friend WithEvents lbl_menos As System.Windows.Forms.Label
    Friend WithEvents lbl_mas As System.Windows.Forms.Label
    Friend WithEvents btn_vaciar_carrito As System.Windows.Forms.Button
    Friend WithEvents btn_exportar_seleccion As System.Windows.Forms.Button
    Friend WithEvents btn_sin_foto As System.Windows.Forms.Button
    Friend WithEvents Panel_numero_sei As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lbl_numero_seleccion As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_aceptar_numero_SEI As System.Windows.Forms.Button
    Friend WithEvents btn_fondo_carrito As System.Windows.Forms.Button
    Friend WithEvents Timer_inactividad As System.Windows.Forms.Timer
    Friend WithEvents Timer_abre_pantalla As System.Windows.Forms.Timer
    Friend WithEvents Timer_cierra_pantalla As System.Windows.Forms.Timer
    Friend WithEvents Timer_mostrar_producto As System.Windows.Forms.Timer
    Friend WithEvents lst_fotos_protector As System.Windows.Forms.ListBox
    Friend WithEvents pic_imagenes_protector As System.Windows.Forms.PictureBox
    Friend WithEvents chk_protector As System.Windows.Forms.CheckBox
    Friend WithEvents btn_mano_icono As System.Windows.Forms.Button
    Friend WithEvents Timer_cambiar_imagen_categorias As System.Windows.Forms.Timer

    ''' <summary>
    ''' Private state fields start at 0, Nothing or 0.0 until code assigns them, so an empty string
    ''' must not be assumed.
    ''' </summary>
    Private G_pics_numero As Integer
    Private G_pics_x As Integer
    Private G_pics_y As Integer
    Private G_tipo As String
    Private G_pantalla_numero As Integer
    Private G_categoria As String
    Private G_descripcion_producto_elejido As String
    Private G_transparencia_sei As Double

    Private xr As Integer
    Private yr As Integer
    Private pos_inicial_boton_x As Integer
    Private pos_inicial_boton_y As Integer
    ''' <summary>
    ''' Starts False, so the form begins in the not-dragging state.
    ''' </summary>
    Private arrastrando_producto As Boolean = False

    Private G_nombre_boton_animacion As String
    Private G_contador_segundos_inactividad As Integer
    Private G_saliendo_protector As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here. Until it does, every WithEvents control field is Nothing.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

End Class
