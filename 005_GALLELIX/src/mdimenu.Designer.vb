<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdimenu
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Variable del diseñador requerida.
    '''</summary>
    Private components As System.ComponentModel.IContainer

    '''<summary>
    '''Limpiar los recursos que se estén utilizando.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnubodegas = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MnuInventarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeBodegasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductosPorBodegaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSri = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConciliacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRol = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarInventarioInicialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizacionMasivaDePrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjusteDeInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TomaFisicaDeInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioValorizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KardexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDeCreditoAFacturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetencionAFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarDatosDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodigosDeSustentoTributarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodigosDeRetencionImpuestoRentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriaEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrarNuevaCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrosDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldosInicialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentasPorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCuentasPorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeCuentasPorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDeCreditoAFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManteinimientoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldosIncialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentasPorCobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCuentasPorCobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmisionDeChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoDeEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcacionDePersonlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarDatosInicialesDeExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IngresoDeActivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepreciacionDeActivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroDiarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroMayorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadosFinancierosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CierreDePeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.IndicesFinancierosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalisisVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoDePerdidasYGananciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldosDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerBodegaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasosDeBodegaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLblBodega = New System.Windows.Forms.ToolStripLabel()
        Me.CrearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasoDeInformacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tblempresa = New System.Windows.Forms.ToolStripLabel()
        Me.GestionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstusuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroAuxiliarDeBancosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeCuentasPorCObrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblpc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNURegistrarSistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnularChequesEmitidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.IngresarChequesRecibidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IngresarChequesDebitadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IngresarChequesAcreditadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MantenimientoManualDeChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IngresarDocumentosDebitocreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantenimientoDocumentosDebitocreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarChequesADepositosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbdireccionip = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbconexion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasAdicionalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CierreDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDiaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepaldarInformacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProduccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirCentrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesDeProducciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalizarOrdenesDeProducciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteMMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCierreDiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasosInicialesParaEmpezarConINFACOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvioMasivoDeCorreoAClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroDeEventosDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChuequesProtestadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechasDeDeclaracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VentanasEnCascadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Formulario104AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivarDesactivarProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListarMenusYSubmenusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtorgarPermisoDeAdminitradorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BloquearMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearFacturasParaNoModificarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProduccionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalizarOrdenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificaInformacionDeArchivoSRIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AntiguedadDelInventarioSinRotaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CantonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProvinciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParroquiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosDeCuentasPorMesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RutaGoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldosNegativosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TablaCalculoImpuestoALaRentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TablaCalculoRIMPEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.MnuInventarios, Me.Mnubodegas, Me.MnuCompras, Me.MnuVentas, Me.ProduccionToolStripMenuItem1, Me.ProduccionToolStripMenuItem, Me.MnuConciliacion, Me.MnuContabilidad, Me.MnuRol, Me.MnuSri, Me.MnuHerramientas})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'NuevaVentaToolStripMenuItem
        '
        Me.NuevaVentaToolStripMenuItem.Name = "NuevaVentaToolStripMenuItem"
        Me.NuevaVentaToolStripMenuItem.Text = "Nueva venta"
        '
        'NuevaCompraToolStripMenuItem
        '
        Me.NuevaCompraToolStripMenuItem.Name = "NuevaCompraToolStripMenuItem"
        Me.NuevaCompraToolStripMenuItem.Text = "Nueva compra"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Text = "Nuevo producto"
        '
        'RepaldarInformacionToolStripMenuItem
        '
        Me.RepaldarInformacionToolStripMenuItem.Name = "RepaldarInformacionToolStripMenuItem"
        Me.RepaldarInformacionToolStripMenuItem.Text = "Repaldar informacion"
        '
        'VentanasEnCascadaToolStripMenuItem
        '
        Me.VentanasEnCascadaToolStripMenuItem.Name = "VentanasEnCascadaToolStripMenuItem"
        Me.VentanasEnCascadaToolStripMenuItem.Text = "Ventanas en cascada"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Abrir"
        Me.OpenToolStripMenuItem.Visible = False
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Guardar"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Guardar &como"
        Me.SaveAsToolStripMenuItem.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Text = "&Deshacer"
        Me.UndoToolStripMenuItem.Visible = False
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "&Pegar"
        Me.PasteToolStripMenuItem.Visible = False
        '
        'SalirDelSistemaToolStripMenuItem
        '
        Me.SalirDelSistemaToolStripMenuItem.Name = "SalirDelSistemaToolStripMenuItem"
        Me.SalirDelSistemaToolStripMenuItem.Text = "Salir del sistema"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaVentaToolStripMenuItem, Me.NuevaCompraToolStripMenuItem, Me.ToolStripMenuItem28, Me.ToolStripSeparator1, Me.RepaldarInformacionToolStripMenuItem, Me.VentanasEnCascadaToolStripMenuItem, Me.ToolStripSeparator2, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.UndoToolStripMenuItem, Me.PasteToolStripMenuItem, Me.SalirDelSistemaToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'MantenimientoToolStripMenuItem
        '
        Me.MantenimientoToolStripMenuItem.Name = "MantenimientoToolStripMenuItem"
        Me.MantenimientoToolStripMenuItem.Text = "Mantenimiento"
        '
        'CategoriasToolStripMenuItem
        '
        Me.CategoriasToolStripMenuItem.Name = "CategoriasToolStripMenuItem"
        Me.CategoriasToolStripMenuItem.Text = "Categorias"
        '
        'CargarInventarioInicialToolStripMenuItem
        '
        Me.CargarInventarioInicialToolStripMenuItem.Name = "CargarInventarioInicialToolStripMenuItem"
        Me.CargarInventarioInicialToolStripMenuItem.Text = "Cargar inventario inicial"
        '
        'ActualizacionMasivaDePrToolStripMenuItem
        '
        Me.ActualizacionMasivaDePrToolStripMenuItem.Name = "ActualizacionMasivaDePrToolStripMenuItem"
        Me.ActualizacionMasivaDePrToolStripMenuItem.Text = "Actualizacion masiva de precios"
        '
        'ActivarDesactivarProductosToolStripMenuItem
        '
        Me.ActivarDesactivarProductosToolStripMenuItem.Name = "ActivarDesactivarProductosToolStripMenuItem"
        Me.ActivarDesactivarProductosToolStripMenuItem.Text = "Activar / desactivar productos"
        '
        'AjusteDeInventariosToolStripMenuItem
        '
        Me.AjusteDeInventariosToolStripMenuItem.Name = "AjusteDeInventariosToolStripMenuItem"
        Me.AjusteDeInventariosToolStripMenuItem.Text = "Ajuste de inventarios"
        '
        'TomaFisicaDeInventariosToolStripMenuItem
        '
        Me.TomaFisicaDeInventariosToolStripMenuItem.Name = "TomaFisicaDeInventariosToolStripMenuItem"
        Me.TomaFisicaDeInventariosToolStripMenuItem.Text = "Toma fisica de inventarios"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Text = "Traspaso entre locales"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "Codigos de barras"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "Listado de imagenes"
        '
        'InventarioValorizadoToolStripMenuItem
        '
        Me.InventarioValorizadoToolStripMenuItem.Name = "InventarioValorizadoToolStripMenuItem"
        Me.InventarioValorizadoToolStripMenuItem.Text = "Inventario valorizado"
        '
        'KardexToolStripMenuItem
        '
        Me.KardexToolStripMenuItem.Name = "KardexToolStripMenuItem"
        Me.KardexToolStripMenuItem.Text = "Kardex"
        '
        'AntiguedadDelInventarioSinRotaciónToolStripMenuItem
        '
        Me.AntiguedadDelInventarioSinRotaciónToolStripMenuItem.Name = "AntiguedadDelInventarioSinRotaciónToolStripMenuItem"
        Me.AntiguedadDelInventarioSinRotaciónToolStripMenuItem.Text = "Antiguedad del inventario sin rotación"
        '
        'MnuInventarios
        '
        Me.MnuInventarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MantenimientoToolStripMenuItem, Me.CategoriasToolStripMenuItem, Me.CargarInventarioInicialToolStripMenuItem, Me.ActualizacionMasivaDePrToolStripMenuItem, Me.ActivarDesactivarProductosToolStripMenuItem, Me.AjusteDeInventariosToolStripMenuItem, Me.TomaFisicaDeInventariosToolStripMenuItem, Me.ToolStripMenuItem32, Me.ToolStripMenuItem11, Me.ToolStripMenuItem13, Me.ToolStripSeparator3, Me.InventarioValorizadoToolStripMenuItem, Me.KardexToolStripMenuItem, Me.AntiguedadDelInventarioSinRotaciónToolStripMenuItem})
        Me.MnuInventarios.Name = "MnuInventarios"
        Me.MnuInventarios.Text = "&Inventarios"
        '
        'MantenimientoToolStripMenuItem3
        '
        Me.MantenimientoToolStripMenuItem3.Name = "MantenimientoToolStripMenuItem3"
        Me.MantenimientoToolStripMenuItem3.Text = "Mantenimiento"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "Nueva bodega"
        '
        'EstablecerBodegaToolStripMenuItem
        '
        Me.EstablecerBodegaToolStripMenuItem.Name = "EstablecerBodegaToolStripMenuItem"
        Me.EstablecerBodegaToolStripMenuItem.Text = "Establecer bodega"
        '
        'TraspasosDeBodegaToolStripMenuItem
        '
        Me.TraspasosDeBodegaToolStripMenuItem.Name = "TraspasosDeBodegaToolStripMenuItem"
        Me.TraspasosDeBodegaToolStripMenuItem.Text = "Traspasos de bodega"
        '
        'ListadoDeBodegasToolStripMenuItem
        '
        Me.ListadoDeBodegasToolStripMenuItem.Name = "ListadoDeBodegasToolStripMenuItem"
        Me.ListadoDeBodegasToolStripMenuItem.Text = "Listado de bodegas"
        '
        'ProductosPorBodegaToolStripMenuItem
        '
        Me.ProductosPorBodegaToolStripMenuItem.Name = "ProductosPorBodegaToolStripMenuItem"
        Me.ProductosPorBodegaToolStripMenuItem.Text = "Productos por bodega"
        '
        'ReportesToolStripMenuItem3
        '
        Me.ReportesToolStripMenuItem3.Name = "ReportesToolStripMenuItem3"
        Me.ReportesToolStripMenuItem3.Text = "Reportes"
        '
        'Mnubodegas
        '
        Me.Mnubodegas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MantenimientoToolStripMenuItem3, Me.NewToolStripMenuItem, Me.EstablecerBodegaToolStripMenuItem, Me.TraspasosDeBodegaToolStripMenuItem, Me.ToolStripSeparator4, Me.ListadoDeBodegasToolStripMenuItem, Me.ProductosPorBodegaToolStripMenuItem, Me.ReportesToolStripMenuItem3})
        Me.Mnubodegas.Name = "Mnubodegas"
        Me.Mnubodegas.Text = "&Bodegas"
        '
        'FacturaToolStripMenuItem
        '
        Me.FacturaToolStripMenuItem.Name = "FacturaToolStripMenuItem"
        Me.FacturaToolStripMenuItem.Text = "Factura"
        '
        'NotasDeCreditoAFacturasToolStripMenuItem
        '
        Me.NotasDeCreditoAFacturasToolStripMenuItem.Name = "NotasDeCreditoAFacturasToolStripMenuItem"
        Me.NotasDeCreditoAFacturasToolStripMenuItem.Text = "Notas de credito a facturas"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Text = "Notas de debito"
        '
        'ModificarDatosDeComprasToolStripMenuItem
        '
        Me.ModificarDatosDeComprasToolStripMenuItem.Name = "ModificarDatosDeComprasToolStripMenuItem"
        Me.ModificarDatosDeComprasToolStripMenuItem.Text = "Modificar datos de compras"
        '
        'MantenimientoToolStripMenuItem2
        '
        Me.MantenimientoToolStripMenuItem2.Name = "MantenimientoToolStripMenuItem2"
        Me.MantenimientoToolStripMenuItem2.Text = "Mantenimiento"
        '
        'SaldosInicialesToolStripMenuItem
        '
        Me.SaldosInicialesToolStripMenuItem.Name = "SaldosInicialesToolStripMenuItem"
        Me.SaldosInicialesToolStripMenuItem.Text = "Saldos iniciales"
        '
        'CuentasPorPagarToolStripMenuItem
        '
        Me.CuentasPorPagarToolStripMenuItem.Name = "CuentasPorPagarToolStripMenuItem"
        Me.CuentasPorPagarToolStripMenuItem.Text = "Cuentas por pagar"
        '
        'EliminarCuentasPorPagarToolStripMenuItem
        '
        Me.EliminarCuentasPorPagarToolStripMenuItem.Name = "EliminarCuentasPorPagarToolStripMenuItem"
        Me.EliminarCuentasPorPagarToolStripMenuItem.Text = "Eliminar cuentas por pagar"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Text = "Anticipos a proveedores"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MantenimientoToolStripMenuItem2, Me.SaldosInicialesToolStripMenuItem, Me.CuentasPorPagarToolStripMenuItem, Me.EliminarCuentasPorPagarToolStripMenuItem, Me.ToolStripMenuItem29})
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Compras"
        '
        'ProveedoresToolStripMenuItem1
        '
        Me.ProveedoresToolStripMenuItem1.Name = "ProveedoresToolStripMenuItem1"
        Me.ProveedoresToolStripMenuItem1.Text = "Proveedores"
        '
        'ListadoDeCuentasPorPagarToolStripMenuItem
        '
        Me.ListadoDeCuentasPorPagarToolStripMenuItem.Name = "ListadoDeCuentasPorPagarToolStripMenuItem"
        Me.ListadoDeCuentasPorPagarToolStripMenuItem.Text = "Listado de cuentas por pagar"
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ProveedoresToolStripMenuItem1, Me.ListadoDeCuentasPorPagarToolStripMenuItem})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Text = "Reportes"
        '
        'MnuCompras
        '
        Me.MnuCompras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturaToolStripMenuItem, Me.NotasDeCreditoAFacturasToolStripMenuItem, Me.ToolStripMenuItem19, Me.ModificarDatosDeComprasToolStripMenuItem, Me.ToolStripSeparator5, Me.ProveedoresToolStripMenuItem, Me.ReportesToolStripMenuItem})
        Me.MnuCompras.Name = "MnuCompras"
        Me.MnuCompras.Text = "&Compras"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "Factura"
        '
        'NotasDeCreditoAFacturaToolStripMenuItem
        '
        Me.NotasDeCreditoAFacturaToolStripMenuItem.Name = "NotasDeCreditoAFacturaToolStripMenuItem"
        Me.NotasDeCreditoAFacturaToolStripMenuItem.Text = "Notas de credito a factura"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = "Notas de debito"
        '
        'RetencionAFacturaToolStripMenuItem
        '
        Me.RetencionAFacturaToolStripMenuItem.Name = "RetencionAFacturaToolStripMenuItem"
        Me.RetencionAFacturaToolStripMenuItem.Text = "Retencion a factura"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Text = "Retenciones en ventas"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Text = "Modificar datos de ventas"
        '
        'BloquearFacturasParaNoModificarToolStripMenuItem
        '
        Me.BloquearFacturasParaNoModificarToolStripMenuItem.Name = "BloquearFacturasParaNoModificarToolStripMenuItem"
        Me.BloquearFacturasParaNoModificarToolStripMenuItem.Text = "Bloquear facturas para no modificar"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Text = "Transportistas"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Text = "Ordenes de trabajo"
        '
        'ManteinimientoToolStripMenuItem
        '
        Me.ManteinimientoToolStripMenuItem.Name = "ManteinimientoToolStripMenuItem"
        Me.ManteinimientoToolStripMenuItem.Text = "Manteinimiento"
        '
        'SaldosIncialesToolStripMenuItem
        '
        Me.SaldosIncialesToolStripMenuItem.Name = "SaldosIncialesToolStripMenuItem"
        Me.SaldosIncialesToolStripMenuItem.Text = "Saldos inciales"
        '
        'CuentasPorCobrarToolStripMenuItem
        '
        Me.CuentasPorCobrarToolStripMenuItem.Name = "CuentasPorCobrarToolStripMenuItem"
        Me.CuentasPorCobrarToolStripMenuItem.Text = "Cuentas por cobrar"
        '
        'EliminarCuentasPorCobrarToolStripMenuItem
        '
        Me.EliminarCuentasPorCobrarToolStripMenuItem.Name = "EliminarCuentasPorCobrarToolStripMenuItem"
        Me.EliminarCuentasPorCobrarToolStripMenuItem.Text = "Eliminar cuentas por cobrar"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "Anticipos de clientes"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Cobros con tarjeta"
        '
        'ChuequesProtestadosToolStripMenuItem
        '
        Me.ChuequesProtestadosToolStripMenuItem.Name = "ChuequesProtestadosToolStripMenuItem"
        Me.ChuequesProtestadosToolStripMenuItem.Text = "Chueques protestados"
        '
        'SaldosNegativosToolStripMenuItem
        '
        Me.SaldosNegativosToolStripMenuItem.Name = "SaldosNegativosToolStripMenuItem"
        Me.SaldosNegativosToolStripMenuItem.Text = "Saldos negativos"
        '
        'EnvioMasivoDeCorreoAClientesToolStripMenuItem
        '
        Me.EnvioMasivoDeCorreoAClientesToolStripMenuItem.Name = "EnvioMasivoDeCorreoAClientesToolStripMenuItem"
        Me.EnvioMasivoDeCorreoAClientesToolStripMenuItem.Text = "Envio masivo de correo a clientes"
        '
        'RegistroDeEventosDeClientesToolStripMenuItem
        '
        Me.RegistroDeEventosDeClientesToolStripMenuItem.Name = "RegistroDeEventosDeClientesToolStripMenuItem"
        Me.RegistroDeEventosDeClientesToolStripMenuItem.Text = "Registro de eventos de clientes"
        '
        'RutaGoogleToolStripMenuItem
        '
        Me.RutaGoogleToolStripMenuItem.Name = "RutaGoogleToolStripMenuItem"
        Me.RutaGoogleToolStripMenuItem.Text = "Ruta google"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Text = "Ubicacion en el mapa"
        '
        'ClienteToolStripMenuItem
        '
        Me.ClienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManteinimientoToolStripMenuItem, Me.SaldosIncialesToolStripMenuItem, Me.CuentasPorCobrarToolStripMenuItem, Me.EliminarCuentasPorCobrarToolStripMenuItem, Me.ToolStripMenuItem14, Me.ToolStripMenuItem10, Me.ChuequesProtestadosToolStripMenuItem, Me.SaldosNegativosToolStripMenuItem, Me.EnvioMasivoDeCorreoAClientesToolStripMenuItem, Me.RegistroDeEventosDeClientesToolStripMenuItem, Me.RutaGoogleToolStripMenuItem, Me.EliminarToolStripMenuItem})
        Me.ClienteToolStripMenuItem.Name = "ClienteToolStripMenuItem"
        Me.ClienteToolStripMenuItem.Text = "Clientes"
        '
        'VendedoresToolStripMenuItem
        '
        Me.VendedoresToolStripMenuItem.Name = "VendedoresToolStripMenuItem"
        Me.VendedoresToolStripMenuItem.Text = "Vendedores"
        '
        'CierreDeCajaToolStripMenuItem
        '
        Me.CierreDeCajaToolStripMenuItem.Name = "CierreDeCajaToolStripMenuItem"
        Me.CierreDeCajaToolStripMenuItem.Text = "Cierre de caja"
        '
        'ReporteDiaToolStripMenuItem1
        '
        Me.ReporteDiaToolStripMenuItem1.Name = "ReporteDiaToolStripMenuItem1"
        Me.ReporteDiaToolStripMenuItem1.Text = "Reporte dia"
        '
        'EliminarCierreDiaToolStripMenuItem
        '
        Me.EliminarCierreDiaToolStripMenuItem.Name = "EliminarCierreDiaToolStripMenuItem"
        Me.EliminarCierreDiaToolStripMenuItem.Text = "Eliminar cierre dia"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Ventas"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'ListadoDeCuentasPorCObrarToolStripMenuItem
        '
        Me.ListadoDeCuentasPorCObrarToolStripMenuItem.Name = "ListadoDeCuentasPorCObrarToolStripMenuItem"
        Me.ListadoDeCuentasPorCObrarToolStripMenuItem.Text = "Listado de cuentas por cobrar"
        '
        'EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem
        '
        Me.EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem.Name = "EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem"
        Me.EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem.Text = "Estadisticas de ventas por producto entre fechas"
        '
        'ReportesToolStripMenuItem1
        '
        Me.ReportesToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ClientesToolStripMenuItem, Me.ListadoDeCuentasPorCObrarToolStripMenuItem, Me.EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem})
        Me.ReportesToolStripMenuItem1.Name = "ReportesToolStripMenuItem1"
        Me.ReportesToolStripMenuItem1.Text = "Reportes"
        '
        'MnuVentas
        '
        Me.MnuVentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.NotasDeCreditoAFacturaToolStripMenuItem, Me.ToolStripMenuItem18, Me.RetencionAFacturaToolStripMenuItem, Me.ToolStripMenuItem34, Me.ToolStripMenuItem37, Me.BloquearFacturasParaNoModificarToolStripMenuItem, Me.ToolStripMenuItem30, Me.ToolStripMenuItem42, Me.ToolStripSeparator6, Me.ClienteToolStripMenuItem, Me.VendedoresToolStripMenuItem, Me.ToolStripSeparator7, Me.CierreDeCajaToolStripMenuItem, Me.ReporteDiaToolStripMenuItem1, Me.EliminarCierreDiaToolStripMenuItem, Me.ToolStripSeparator8, Me.ReportesToolStripMenuItem1})
        Me.MnuVentas.Name = "MnuVentas"
        Me.MnuVentas.Text = "&Ventas"
        '
        'FormulacionToolStripMenuItem
        '
        Me.FormulacionToolStripMenuItem.Name = "FormulacionToolStripMenuItem"
        Me.FormulacionToolStripMenuItem.Text = "Formulacion"
        '
        'OrdenesToolStripMenuItem
        '
        Me.OrdenesToolStripMenuItem.Name = "OrdenesToolStripMenuItem"
        Me.OrdenesToolStripMenuItem.Text = "Ordenes"
        '
        'FinalizarOrdenToolStripMenuItem
        '
        Me.FinalizarOrdenToolStripMenuItem.Name = "FinalizarOrdenToolStripMenuItem"
        Me.FinalizarOrdenToolStripMenuItem.Text = "Finalizar orden"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Text = "Calculo de costos"
        '
        'ReportesToolStripMenuItem6
        '
        Me.ReportesToolStripMenuItem6.Name = "ReportesToolStripMenuItem6"
        Me.ReportesToolStripMenuItem6.Text = "Reportes"
        '
        'ProduccionToolStripMenuItem1
        '
        Me.ProduccionToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormulacionToolStripMenuItem, Me.OrdenesToolStripMenuItem, Me.FinalizarOrdenToolStripMenuItem, Me.ToolStripMenuItem40, Me.ReportesToolStripMenuItem6})
        Me.ProduccionToolStripMenuItem1.Name = "ProduccionToolStripMenuItem1"
        Me.ProduccionToolStripMenuItem1.Text = "&Produccion"
        '
        'DefinirCentrosToolStripMenuItem
        '
        Me.DefinirCentrosToolStripMenuItem.Name = "DefinirCentrosToolStripMenuItem"
        Me.DefinirCentrosToolStripMenuItem.Text = "Definir centros"
        '
        'FormulaciónToolStripMenuItem
        '
        Me.FormulaciónToolStripMenuItem.Name = "FormulaciónToolStripMenuItem"
        Me.FormulaciónToolStripMenuItem.Text = "Formulación"
        '
        'OrdenesDeProducciónToolStripMenuItem
        '
        Me.OrdenesDeProducciónToolStripMenuItem.Name = "OrdenesDeProducciónToolStripMenuItem"
        Me.OrdenesDeProducciónToolStripMenuItem.Text = "Ordenes de producción"
        '
        'ProcesosToolStripMenuItem
        '
        Me.ProcesosToolStripMenuItem.Name = "ProcesosToolStripMenuItem"
        Me.ProcesosToolStripMenuItem.Text = "Procesos"
        '
        'FinalizarOrdenesDeProducciónToolStripMenuItem
        '
        Me.FinalizarOrdenesDeProducciónToolStripMenuItem.Name = "FinalizarOrdenesDeProducciónToolStripMenuItem"
        Me.FinalizarOrdenesDeProducciónToolStripMenuItem.Text = "Finalizar ordenes de producción"
        '
        'ProduccionToolStripMenuItem
        '
        Me.ProduccionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirCentrosToolStripMenuItem, Me.FormulaciónToolStripMenuItem, Me.OrdenesDeProducciónToolStripMenuItem, Me.ProcesosToolStripMenuItem, Me.FinalizarOrdenesDeProducciónToolStripMenuItem})
        Me.ProduccionToolStripMenuItem.Name = "ProduccionToolStripMenuItem"
        Me.ProduccionToolStripMenuItem.Text = "Produccion"
        Me.ProduccionToolStripMenuItem.Visible = False
        '
        'BancosToolStripMenuItem1
        '
        Me.BancosToolStripMenuItem1.Name = "BancosToolStripMenuItem1"
        Me.BancosToolStripMenuItem1.Text = "Bancos"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Text = "Tarjetas de credito"
        '
        'EmisionDeChequesToolStripMenuItem
        '
        Me.EmisionDeChequesToolStripMenuItem.Name = "EmisionDeChequesToolStripMenuItem"
        Me.EmisionDeChequesToolStripMenuItem.Text = "Emision de cheques"
        '
        'AnularChequesEmitidosToolStripMenuItem
        '
        Me.AnularChequesEmitidosToolStripMenuItem.Name = "AnularChequesEmitidosToolStripMenuItem"
        Me.AnularChequesEmitidosToolStripMenuItem.Text = "Anular cheques emitidos"
        '
        'IngresarChequesRecibidosToolStripMenuItem
        '
        Me.IngresarChequesRecibidosToolStripMenuItem.Name = "IngresarChequesRecibidosToolStripMenuItem"
        Me.IngresarChequesRecibidosToolStripMenuItem.Text = "Ingresar cheques recibidos"
        '
        'IngresarChequesDebitadosToolStripMenuItem
        '
        Me.IngresarChequesDebitadosToolStripMenuItem.Name = "IngresarChequesDebitadosToolStripMenuItem"
        Me.IngresarChequesDebitadosToolStripMenuItem.Text = "Ingresar cheques debitados"
        '
        'IngresarChequesAcreditadosToolStripMenuItem
        '
        Me.IngresarChequesAcreditadosToolStripMenuItem.Name = "IngresarChequesAcreditadosToolStripMenuItem"
        Me.IngresarChequesAcreditadosToolStripMenuItem.Text = "Ingresar cheques acreditados"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Text = "Cheques depositados en banco"
        '
        'MantenimientoManualDeChequesToolStripMenuItem
        '
        Me.MantenimientoManualDeChequesToolStripMenuItem.Name = "MantenimientoManualDeChequesToolStripMenuItem"
        Me.MantenimientoManualDeChequesToolStripMenuItem.Text = "Mantenimiento manual de cheques"
        '
        'AsignarChequesADepositosToolStripMenuItem
        '
        Me.AsignarChequesADepositosToolStripMenuItem.Name = "AsignarChequesADepositosToolStripMenuItem"
        Me.AsignarChequesADepositosToolStripMenuItem.Text = "Asignar cheques a depositos"
        '
        'ChequesToolStripMenuItem
        '
        Me.ChequesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmisionDeChequesToolStripMenuItem, Me.AnularChequesEmitidosToolStripMenuItem, Me.IngresarChequesRecibidosToolStripMenuItem, Me.IngresarChequesDebitadosToolStripMenuItem, Me.IngresarChequesAcreditadosToolStripMenuItem, Me.ToolStripMenuItem21, Me.ToolStripSeparator9, Me.MantenimientoManualDeChequesToolStripMenuItem, Me.AsignarChequesADepositosToolStripMenuItem})
        Me.ChequesToolStripMenuItem.Name = "ChequesToolStripMenuItem"
        Me.ChequesToolStripMenuItem.Text = "Cheques"
        '
        'IngresarDocumentosDebitocreditoToolStripMenuItem
        '
        Me.IngresarDocumentosDebitocreditoToolStripMenuItem.Name = "IngresarDocumentosDebitocreditoToolStripMenuItem"
        Me.IngresarDocumentosDebitocreditoToolStripMenuItem.Text = "Ingresar documentos debito/credito"
        '
        'MantenimientoDocumentosDebitocreditoToolStripMenuItem
        '
        Me.MantenimientoDocumentosDebitocreditoToolStripMenuItem.Name = "MantenimientoDocumentosDebitocreditoToolStripMenuItem"
        Me.MantenimientoDocumentosDebitocreditoToolStripMenuItem.Text = "Mantenimiento documentos debito/credito"
        '
        'DocumentosToolStripMenuItem
        '
        Me.DocumentosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IngresarDocumentosDebitocreditoToolStripMenuItem, Me.MantenimientoDocumentosDebitocreditoToolStripMenuItem})
        Me.DocumentosToolStripMenuItem.Name = "DocumentosToolStripMenuItem"
        Me.DocumentosToolStripMenuItem.Text = "Documentos"
        '
        'RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem
        '
        Me.RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem.Name = "RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem"
        Me.RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem.Text = "Registrar saldos segun libro auxiliar"
        '
        'LibroAuxiliarDeBancosToolStripMenuItem
        '
        Me.LibroAuxiliarDeBancosToolStripMenuItem.Name = "LibroAuxiliarDeBancosToolStripMenuItem"
        Me.LibroAuxiliarDeBancosToolStripMenuItem.Text = "Libro auxiliar de bancos"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Text = "Conciliacion bancaria"
        '
        'ReportesToolStripMenuItem4
        '
        Me.ReportesToolStripMenuItem4.Name = "ReportesToolStripMenuItem4"
        Me.ReportesToolStripMenuItem4.Text = "Reportes"
        '
        'MnuConciliacion
        '
        Me.MnuConciliacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BancosToolStripMenuItem1, Me.ToolStripMenuItem20, Me.ChequesToolStripMenuItem, Me.DocumentosToolStripMenuItem, Me.ToolStripSeparator10, Me.RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem, Me.LibroAuxiliarDeBancosToolStripMenuItem, Me.ToolStripMenuItem22, Me.ReportesToolStripMenuItem4})
        Me.MnuConciliacion.Name = "MnuConciliacion"
        Me.MnuConciliacion.Text = "Ba&ncos"
        '
        'RegistrarNuevaCuentaToolStripMenuItem
        '
        Me.RegistrarNuevaCuentaToolStripMenuItem.Name = "RegistrarNuevaCuentaToolStripMenuItem"
        Me.RegistrarNuevaCuentaToolStripMenuItem.Text = "Registrar nueva cuenta"
        '
        'ModificarCuentaToolStripMenuItem
        '
        Me.ModificarCuentaToolStripMenuItem.Name = "ModificarCuentaToolStripMenuItem"
        Me.ModificarCuentaToolStripMenuItem.Text = "Modificar cuenta"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Text = "Actualizar codigo de cuenta"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Text = "Tipos de flujo de efectivo"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Comprobantes de ingreso / egreso"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Text = "Comprobantes"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = "Asientos contables"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Text = "Asiento de cierre"
        '
        'LibroDiarioToolStripMenuItem
        '
        Me.LibroDiarioToolStripMenuItem.Name = "LibroDiarioToolStripMenuItem"
        Me.LibroDiarioToolStripMenuItem.Text = "Libro diario"
        '
        'LibroMayorToolStripMenuItem
        '
        Me.LibroMayorToolStripMenuItem.Name = "LibroMayorToolStripMenuItem"
        Me.LibroMayorToolStripMenuItem.Text = "Libro mayor"
        '
        'MovimientosDeCuentasPorMesToolStripMenuItem
        '
        Me.MovimientosDeCuentasPorMesToolStripMenuItem.Name = "MovimientosDeCuentasPorMesToolStripMenuItem"
        Me.MovimientosDeCuentasPorMesToolStripMenuItem.Text = "Movimientos de cuentas por mes"
        '
        'IngresoDeActivosToolStripMenuItem
        '
        Me.IngresoDeActivosToolStripMenuItem.Name = "IngresoDeActivosToolStripMenuItem"
        Me.IngresoDeActivosToolStripMenuItem.Text = "Ingreso de activos"
        '
        'DepreciacionDeActivosToolStripMenuItem
        '
        Me.DepreciacionDeActivosToolStripMenuItem.Name = "DepreciacionDeActivosToolStripMenuItem"
        Me.DepreciacionDeActivosToolStripMenuItem.Text = "Depreciacion de activos"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Reporte de activos"
        '
        'SaldosDeCuentasToolStripMenuItem
        '
        Me.SaldosDeCuentasToolStripMenuItem.Name = "SaldosDeCuentasToolStripMenuItem"
        Me.SaldosDeCuentasToolStripMenuItem.Text = "Saldos de cuentas"
        '
        'BalancesToolStripMenuItem
        '
        Me.BalancesToolStripMenuItem.Name = "BalancesToolStripMenuItem"
        Me.BalancesToolStripMenuItem.Text = "Balances"
        '
        'EstadoDePerdidasYGananciasToolStripMenuItem
        '
        Me.EstadoDePerdidasYGananciasToolStripMenuItem.Name = "EstadoDePerdidasYGananciasToolStripMenuItem"
        Me.EstadoDePerdidasYGananciasToolStripMenuItem.Text = "Estado de perdidas y ganancias"
        '
        'AnalisisVerticalToolStripMenuItem
        '
        Me.AnalisisVerticalToolStripMenuItem.Name = "AnalisisVerticalToolStripMenuItem"
        Me.AnalisisVerticalToolStripMenuItem.Text = "Analisis vertical"
        '
        'IndicesFinancierosToolStripMenuItem
        '
        Me.IndicesFinancierosToolStripMenuItem.Name = "IndicesFinancierosToolStripMenuItem"
        Me.IndicesFinancierosToolStripMenuItem.Text = "Indices financieros"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Plan de cuentas"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Text = "Notas adicionales a los estados"
        '
        'NotasAdicionalesToolStripMenuItem
        '
        Me.NotasAdicionalesToolStripMenuItem.Name = "NotasAdicionalesToolStripMenuItem"
        Me.NotasAdicionalesToolStripMenuItem.Text = "Reporte de notas adicionales"
        '
        'EstadosFinancierosToolStripMenuItem
        '
        Me.EstadosFinancierosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaldosDeCuentasToolStripMenuItem, Me.BalancesToolStripMenuItem, Me.EstadoDePerdidasYGananciasToolStripMenuItem, Me.AnalisisVerticalToolStripMenuItem, Me.IndicesFinancierosToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem23, Me.NotasAdicionalesToolStripMenuItem})
        Me.EstadosFinancierosToolStripMenuItem.Name = "EstadosFinancierosToolStripMenuItem"
        Me.EstadosFinancierosToolStripMenuItem.Text = "Estados financieros"
        '
        'CierreDePeriodoToolStripMenuItem
        '
        Me.CierreDePeriodoToolStripMenuItem.Name = "CierreDePeriodoToolStripMenuItem"
        Me.CierreDePeriodoToolStripMenuItem.Text = "Cierre de periodo"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Text = "Repartir utilidades"
        '
        'MnuContabilidad
        '
        Me.MnuContabilidad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistrarNuevaCuentaToolStripMenuItem, Me.ModificarCuentaToolStripMenuItem, Me.ToolStripMenuItem41, Me.ToolStripMenuItem24, Me.ToolStripSeparator11, Me.ToolStripMenuItem1, Me.ToolStripMenuItem33, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.LibroDiarioToolStripMenuItem, Me.LibroMayorToolStripMenuItem, Me.MovimientosDeCuentasPorMesToolStripMenuItem, Me.ToolStripSeparator12, Me.IngresoDeActivosToolStripMenuItem, Me.DepreciacionDeActivosToolStripMenuItem, Me.ToolStripMenuItem5, Me.EstadosFinancierosToolStripMenuItem, Me.ToolStripSeparator13, Me.CierreDePeriodoToolStripMenuItem, Me.ToolStripMenuItem39})
        Me.MnuContabilidad.Name = "MnuContabilidad"
        Me.MnuContabilidad.Text = "C&ontabilidad"
        '
        'CategoriaEmpleadosToolStripMenuItem
        '
        Me.CategoriaEmpleadosToolStripMenuItem.Name = "CategoriaEmpleadosToolStripMenuItem"
        Me.CategoriaEmpleadosToolStripMenuItem.Text = "Categoria empleados"
        '
        'MantenimientoDeEmpleadosToolStripMenuItem
        '
        Me.MantenimientoDeEmpleadosToolStripMenuItem.Name = "MantenimientoDeEmpleadosToolStripMenuItem"
        Me.MantenimientoDeEmpleadosToolStripMenuItem.Text = "Mantenimiento de empleados"
        '
        'MarcacionDePersonlToolStripMenuItem
        '
        Me.MarcacionDePersonlToolStripMenuItem.Name = "MarcacionDePersonlToolStripMenuItem"
        Me.MarcacionDePersonlToolStripMenuItem.Text = "Marcacion de personl"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Ingresos"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Descuentos"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "Vacaciones"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Generar rol"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "Bloquear rol"
        '
        'ReportesToolStripMenuItem2
        '
        Me.ReportesToolStripMenuItem2.Name = "ReportesToolStripMenuItem2"
        Me.ReportesToolStripMenuItem2.Text = "Reportes"
        '
        'MnuRol
        '
        Me.MnuRol.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategoriaEmpleadosToolStripMenuItem, Me.MantenimientoDeEmpleadosToolStripMenuItem, Me.MarcacionDePersonlToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuItem7, Me.ToolStripMenuItem6, Me.ToolStripMenuItem15, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ReportesToolStripMenuItem2})
        Me.MnuRol.Name = "MnuRol"
        Me.MnuRol.Text = "&Rol de pagos"
        '
        'CodigosDeSustentoTributarioToolStripMenuItem
        '
        Me.CodigosDeSustentoTributarioToolStripMenuItem.Name = "CodigosDeSustentoTributarioToolStripMenuItem"
        Me.CodigosDeSustentoTributarioToolStripMenuItem.Text = "Codigos de sustento tributario"
        '
        'CodigosDeRetencionImpuestoRentaToolStripMenuItem
        '
        Me.CodigosDeRetencionImpuestoRentaToolStripMenuItem.Name = "CodigosDeRetencionImpuestoRentaToolStripMenuItem"
        Me.CodigosDeRetencionImpuestoRentaToolStripMenuItem.Text = "Codigos de retencion impuesto renta"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Text = "Codigos de comprobantes de compra"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Text = "Tipos de pago"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Text = "Anexo transaccional simplificado"
        '
        'Formulario104AToolStripMenuItem
        '
        Me.Formulario104AToolStripMenuItem.Name = "Formulario104AToolStripMenuItem"
        Me.Formulario104AToolStripMenuItem.Text = "Formulario 104A"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Text = "Unir empresas"
        '
        'VerificaInformacionDeArchivoSRIToolStripMenuItem
        '
        Me.VerificaInformacionDeArchivoSRIToolStripMenuItem.Name = "VerificaInformacionDeArchivoSRIToolStripMenuItem"
        Me.VerificaInformacionDeArchivoSRIToolStripMenuItem.Text = "Verifica informacion de archivo SRI"
        '
        'FechasDeDeclaracionToolStripMenuItem
        '
        Me.FechasDeDeclaracionToolStripMenuItem.Name = "FechasDeDeclaracionToolStripMenuItem"
        Me.FechasDeDeclaracionToolStripMenuItem.Text = "Fechas de declaracion"
        '
        'TablaCalculoImpuestoALaRentaToolStripMenuItem
        '
        Me.TablaCalculoImpuestoALaRentaToolStripMenuItem.Name = "TablaCalculoImpuestoALaRentaToolStripMenuItem"
        Me.TablaCalculoImpuestoALaRentaToolStripMenuItem.Text = "Tabla calculo impuesto a la renta"
        '
        'TablaCalculoRIMPEToolStripMenuItem
        '
        Me.TablaCalculoRIMPEToolStripMenuItem.Name = "TablaCalculoRIMPEToolStripMenuItem"
        Me.TablaCalculoRIMPEToolStripMenuItem.Text = "Tabla calculo RIMPE"
        '
        'ProvinciasToolStripMenuItem
        '
        Me.ProvinciasToolStripMenuItem.Name = "ProvinciasToolStripMenuItem"
        Me.ProvinciasToolStripMenuItem.Text = "Provincias"
        '
        'CantonesToolStripMenuItem
        '
        Me.CantonesToolStripMenuItem.Name = "CantonesToolStripMenuItem"
        Me.CantonesToolStripMenuItem.Text = "Cantones"
        '
        'ParroquiasToolStripMenuItem
        '
        Me.ParroquiasToolStripMenuItem.Name = "ParroquiasToolStripMenuItem"
        Me.ParroquiasToolStripMenuItem.Text = "Parroquias"
        '
        'MnuSri
        '
        Me.MnuSri.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CodigosDeSustentoTributarioToolStripMenuItem, Me.CodigosDeRetencionImpuestoRentaToolStripMenuItem, Me.ToolStripMenuItem38, Me.ToolStripMenuItem26, Me.ToolStripSeparator15, Me.ToolStripMenuItem36, Me.Formulario104AToolStripMenuItem, Me.ToolStripMenuItem25, Me.VerificaInformacionDeArchivoSRIToolStripMenuItem, Me.FechasDeDeclaracionToolStripMenuItem, Me.TablaCalculoImpuestoALaRentaToolStripMenuItem, Me.TablaCalculoRIMPEToolStripMenuItem, Me.ProvinciasToolStripMenuItem, Me.CantonesToolStripMenuItem, Me.ParroquiasToolStripMenuItem})
        Me.MnuSri.Name = "MnuSri"
        Me.MnuSri.Text = "&SRI"
        '
        'ParametrosDelSistemaToolStripMenuItem
        '
        Me.ParametrosDelSistemaToolStripMenuItem.Name = "ParametrosDelSistemaToolStripMenuItem"
        Me.ParametrosDelSistemaToolStripMenuItem.Text = "Parametros del sistema"
        '
        'CrearToolStripMenuItem
        '
        Me.CrearToolStripMenuItem.Name = "CrearToolStripMenuItem"
        Me.CrearToolStripMenuItem.Text = "Crear"
        '
        'TraspasoDeInformacionToolStripMenuItem
        '
        Me.TraspasoDeInformacionToolStripMenuItem.Name = "TraspasoDeInformacionToolStripMenuItem"
        Me.TraspasoDeInformacionToolStripMenuItem.Text = "Traspaso de informacion"
        '
        'EmpresaToolStripMenuItem
        '
        Me.EmpresaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearToolStripMenuItem, Me.TraspasoDeInformacionToolStripMenuItem})
        Me.EmpresaToolStripMenuItem.Name = "EmpresaToolStripMenuItem"
        Me.EmpresaToolStripMenuItem.Text = "Empresa"
        '
        'GestionToolStripMenuItem
        '
        Me.GestionToolStripMenuItem.Name = "GestionToolStripMenuItem"
        Me.GestionToolStripMenuItem.Text = "Mantenimiento"
        '
        'ListarMenusYSubmenusToolStripMenuItem
        '
        Me.ListarMenusYSubmenusToolStripMenuItem.Name = "ListarMenusYSubmenusToolStripMenuItem"
        Me.ListarMenusYSubmenusToolStripMenuItem.Text = "Listar menus y submenus"
        '
        'OtorgarPermisoDeAdminitradorToolStripMenuItem
        '
        Me.OtorgarPermisoDeAdminitradorToolStripMenuItem.Name = "OtorgarPermisoDeAdminitradorToolStripMenuItem"
        Me.OtorgarPermisoDeAdminitradorToolStripMenuItem.Text = "Otorgar permiso de administrador"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionToolStripMenuItem, Me.ListarMenusYSubmenusToolStripMenuItem, Me.OtorgarPermisoDeAdminitradorToolStripMenuItem})
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Text = "Usuarios"
        '
        'BloquearSistemaToolStripMenuItem
        '
        Me.BloquearSistemaToolStripMenuItem.Name = "BloquearSistemaToolStripMenuItem"
        Me.BloquearSistemaToolStripMenuItem.Text = "Bloquear sistema"
        '
        'BloquearMesToolStripMenuItem
        '
        Me.BloquearMesToolStripMenuItem.Name = "BloquearMesToolStripMenuItem"
        Me.BloquearMesToolStripMenuItem.Text = "Bloquear mes"
        '
        'InformacionToolStripMenuItem
        '
        Me.InformacionToolStripMenuItem.Name = "InformacionToolStripMenuItem"
        Me.InformacionToolStripMenuItem.Text = "Respaldar informacion"
        '
        'ImportarDatosInicialesDeExcelToolStripMenuItem
        '
        Me.ImportarDatosInicialesDeExcelToolStripMenuItem.Name = "ImportarDatosInicialesDeExcelToolStripMenuItem"
        Me.ImportarDatosInicialesDeExcelToolStripMenuItem.Text = "Importar datos iniciales de excel"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Text = "Exportar datos a Excel"
        '
        'DescarToolStripMenuItem
        '
        Me.DescarToolStripMenuItem.Name = "DescarToolStripMenuItem"
        Me.DescarToolStripMenuItem.Text = "Descargar archivo"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "Analisis global"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Text = "Auditoria"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Text = "Vision rapida de la empresa"
        '
        'ReportesToolStripMenuItem5
        '
        Me.ReportesToolStripMenuItem5.Name = "ReportesToolStripMenuItem5"
        Me.ReportesToolStripMenuItem5.Text = "Reportes"
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Text = "Calculadora"
        '
        'ActualizarSistemaToolStripMenuItem
        '
        Me.ActualizarSistemaToolStripMenuItem.Name = "ActualizarSistemaToolStripMenuItem"
        Me.ActualizarSistemaToolStripMenuItem.Text = "Actualizar sistema"
        '
        'MNURegistrarSistema
        '
        Me.MNURegistrarSistema.Name = "MNURegistrarSistema"
        Me.MNURegistrarSistema.Text = "Registrar sistema"
        '
        'SoporteMMToolStripMenuItem1
        '
        Me.SoporteMMToolStripMenuItem1.Name = "SoporteMMToolStripMenuItem1"
        Me.SoporteMMToolStripMenuItem1.Text = "Soporte"
        '
        'ManualDelSistemaToolStripMenuItem
        '
        Me.ManualDelSistemaToolStripMenuItem.Name = "ManualDelSistemaToolStripMenuItem"
        Me.ManualDelSistemaToolStripMenuItem.Text = "Manual del sistema"
        '
        'PasosInicialesParaEmpezarConINFACOToolStripMenuItem
        '
        Me.PasosInicialesParaEmpezarConINFACOToolStripMenuItem.Name = "PasosInicialesParaEmpezarConINFACOToolStripMenuItem"
        Me.PasosInicialesParaEmpezarConINFACOToolStripMenuItem.Text = "Pasos iniciales"
        '
        'MnuHerramientas
        '
        Me.MnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParametrosDelSistemaToolStripMenuItem, Me.EmpresaToolStripMenuItem, Me.UsuariosToolStripMenuItem, Me.BloquearSistemaToolStripMenuItem, Me.BloquearMesToolStripMenuItem, Me.ToolStripSeparator16, Me.InformacionToolStripMenuItem, Me.ImportarDatosInicialesDeExcelToolStripMenuItem, Me.ToolStripMenuItem31, Me.DescarToolStripMenuItem, Me.ToolStripSeparator17, Me.ToolStripMenuItem12, Me.ToolStripMenuItem27, Me.ToolStripMenuItem35, Me.ReportesToolStripMenuItem5, Me.CalculadoraToolStripMenuItem, Me.ToolStripSeparator18, Me.ActualizarSistemaToolStripMenuItem, Me.MNURegistrarSistema, Me.SoporteMMToolStripMenuItem1, Me.ManualDelSistemaToolStripMenuItem, Me.PasosInicialesParaEmpezarConINFACOToolStripMenuItem})
        Me.MnuHerramientas.Name = "MnuHerramientas"
        Me.MnuHerramientas.Text = "&Herramientas"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Acerca de"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Respaldar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "Manual"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Acerca de"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "Salir"
        '
        'TLblBodega
        '
        Me.TLblBodega.Name = "TLblBodega"
        Me.TLblBodega.Text = "BODEGA"
        '
        'tblempresa
        '
        Me.tblempresa.Name = "tblempresa"
        Me.tblempresa.Text = "EMPRESA"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Usuario:"
        '
        'tstusuario
        '
        Me.tstusuario.Name = "tstusuario"
        Me.tstusuario.Text = ""
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "PC:"
        '
        'lblpc
        '
        Me.lblpc.Name = "lblpc"
        Me.lblpc.Text = ""
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = "IP:"
        '
        'tlbdireccionip
        '
        Me.tlbdireccionip.Name = "tlbdireccionip"
        Me.tlbdireccionip.Text = ""
        '
        'tlbconexion
        '
        Me.tlbconexion.Name = "tlbconexion"
        Me.tlbconexion.Text = ""
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel4, Me.PrintToolStripButton, Me.ToolStripSeparator19, Me.ToolStripLabel3, Me.ToolStripSeparator20, Me.TLblBodega, Me.ToolStripSeparator21, Me.tblempresa})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip.TabIndex = 1
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tstusuario, Me.ToolStripStatusLabel2, Me.lblpc, Me.ToolStripStatusLabel3, Me.tlbdireccionip, Me.tlbconexion})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 718)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(800, 672)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Notas"
        Me.Label1.TabIndex = 3
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(800, 690)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(210, 20)
        Me.TextBox1.TabIndex = 4
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'mdimenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdimenu"
        Me.Text = "GALLELIX"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnubodegas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuInventarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCompras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeBodegasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductosPorBodegaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuConciliacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuContabilidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarInventarioInicialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizacionMasivaDePrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AjusteDeInventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TomaFisicaDeInventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventarioValorizadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KardexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasDeCreditoAFacturasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetencionAFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarDatosDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodigosDeSustentoTributarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodigosDeRetencionImpuestoRentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriaEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrarNuevaCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametrosDelSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldosInicialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentasPorPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarCuentasPorPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedoresToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeCuentasPorPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasDeCreditoAFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManteinimientoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldosIncialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentasPorCobrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarCuentasPorCobrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmisionDeChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoDeEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcacionDePersonlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarDatosInicialesDeExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculadoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpresaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents IngresoDeActivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepreciacionDeActivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroDiarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroMayorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadosFinancierosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreDePeriodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IndicesFinancierosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalisisVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadoDePerdidasYGananciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldosDeCuentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerBodegaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraspasosDeBodegaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLblBodega As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CrearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraspasoDeInformacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tblempresa As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GestionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstusuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrarSaldosSegunLibroAuxiliarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroAuxiliarDeBancosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeCuentasPorCObrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblpc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNURegistrarSistema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnularChequesEmitidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IngresarChequesRecibidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IngresarChequesDebitadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IngresarChequesAcreditadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MantenimientoManualDeChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IngresarDocumentosDebitocreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantenimientoDocumentosDebitocreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsignarChequesADepositosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbdireccionip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbconexion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasAdicionalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDiaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevaVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevaCompraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepaldarInformacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirDelSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProduccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirCentrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormulaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenesDeProducciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalizarOrdenesDeProducciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoporteMMToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarCierreDiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasosInicialesParaEmpezarConINFACOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvioMasivoDeCorreoAClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroDeEventosDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChuequesProtestadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechasDeDeclaracionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VentanasEnCascadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripMenuItem31 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As ToolStripMenuItem
    Friend WithEvents Formulario104AToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As ToolStripMenuItem
    Friend WithEvents ActivarDesactivarProductosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListarMenusYSubmenusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OtorgarPermisoDeAdminitradorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents BloquearMesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As ToolStripMenuItem
    Friend WithEvents BloquearFacturasParaNoModificarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As ToolStripMenuItem
    Friend WithEvents ProduccionToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FormulacionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OrdenesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FinalizarOrdenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As ToolStripMenuItem
    Friend WithEvents VerificaInformacionDeArchivoSRIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AntiguedadDelInventarioSinRotaciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CantonesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProvinciasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParroquiasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MovimientosDeCuentasPorMesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EstadisticasDeVentasPorProductoEntreFechasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RutaGoogleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManualDelSistemaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As ToolStripMenuItem
    Friend WithEvents SaldosNegativosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TablaCalculoImpuestoALaRentaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TablaCalculoRIMPEToolStripMenuItem As ToolStripMenuItem
End Class
