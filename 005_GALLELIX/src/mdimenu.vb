' Main MDI window of the application: its menu and toolbar handlers open the other forms as
' children by setting each form's default instance's MdiParent to Me before showing it.
' VerSiesInvoServicios reads the numeracion table to set the global asientocosto and FACELETRONICA
' values, and it trims the inventory menu when the inventory flag is off. Every close request on
' this window is cancelled, so leaving goes through the exit label handler. That handler writes an
' audit entry, may send the management report once per date, and then ends the process.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Data.DBConnections
Imports CrystalDecisions.ReportSource
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Windows.Forms.DialogResult
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic


Partial Public Class mdimenu
    Inherits System.Windows.Forms.Form


    Public Sub cambiarformatodecimales()

    End Sub
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub MantenimientoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoToolStripMenuItem.Click

        ' Calling Show and then Hide at once makes the FrmBloqueo default instance load and run
        ' its Load handler without staying on screen, and this happens before the product form
        ' opens.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()

        ' Setting MdiParent before Show opens the default instance as a child inside this window.
        ' A later click reuses that same instance as long as it has not been disposed.
        FrmProdNuevo.MdiParent = Me
        FrmProdNuevo.Show()
    End Sub

    Private Sub mdimenu_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    Private Sub mdimenu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Public Sub crearPEmisionsinoexiste()
        Exit Sub
        On Error Resume Next

        Dim sql As String



        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION + NombreBD + contraseñabd)
        If TipoBase = "ACCESS" Then
            sql = "DATE()"
        Else
            sql = "GETDATE()"
        End If

        Dim rs1 As New ADODB.Recordset
        rs1.Open("select * from PUNTOEMISION where TIPO='FAC' AND punto_de_venta='" & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-")) & "'", cn)

        If rs1.EOF Then
            cn.Execute("insert into puntoemision(tipo,punto_de_venta,numeracion,autorizacion,fechacaduca,numerohasta) values('FAC','" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-") & "',0,'.'," & sql & ",0)")

        End If
        rs1.Close()
        '-----------------------------

        rs1 = New ADODB.Recordset
        rs1.Open("select * from PUNTOEMISION where TIPO='NV' AND punto_de_venta='" & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-")) & "'", cn)

        If rs1.EOF Then
            cn.Execute("insert into puntoemision(tipo,punto_de_venta,numeracion,autorizacion,fechacaduca,numerohasta) values('NV','" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", "001-001-") & "',0,'.'," & sql & ",0)")

        End If
        rs1.Close()
        cn.Close()
    End Sub
    Public Sub VerSiesInvoServicios()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the three global values joined together, and the client-side
        ' cursor location is set before Open.
        cn.Open(NombreCONEXION + NombreBD + contraseñabd)

        Dim rs1 As New ADODB.Recordset
        rs1.Open("select * from numeracion where documento='CONINVENTARIO'", cn)
        ' When no CONINVENTARIO row exists, asientocosto and the inventory menu are left as they
        ' were.
        If rs1.EOF = False Then
            ' A numero of 1 turns inventory costing on. Any other value, for example 0 or 2, sets
            ' asientocosto to 0 and reduces the inventory menu.
            If rs1.Fields("numero").Value = 1 Then
                asientocosto = 1

            Else
                asientocosto = 0
                ' The menu is renamed and the adjustment, physical count, valued inventory, kardex
                ' and transfer entries are hidden, so their forms cannot be opened from this menu
                ' while the flag is off.
                Me.MnuInventarios.Text = "Items"
                Me.AjusteDeInventariosToolStripMenuItem.Visible = False
                Me.TomaFisicaDeInventariosToolStripMenuItem.Visible = False
                Me.InventarioValorizadoToolStripMenuItem.Visible = False
                Me.KardexToolStripMenuItem.Visible = False
                Me.TraspasosDeBodegaToolStripMenuItem.Visible = False



            End If

        End If
        rs1.Close()

        '-----------------------facturacion electronica---------

        rs1 = New ADODB.Recordset
        rs1.Open("select * from numeracion where documento='FACELECTRO'", cn)
        ' FACELETRONICA takes the NUMERO value of the FACELECTRO row as read. If the row is
        ' missing, the global keeps its previous value.
        If rs1.EOF = False Then FACELETRONICA = rs1.Fields("NUMERO").Value
        rs1.Close()

        cn.Close()
    End Sub

    Private Sub mdimenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling every close request keeps the main window open. The exit label handler ends
        ' the process with End, which does not raise this event.
        e.Cancel = True

    End Sub

    Private Sub mdimenu_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ImeModeChanged

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' This button and ToolStripLabel1 both open the same FrmAcercade instance.
        FrmAcercade.MdiParent = Me
        FrmAcercade.Show()

    End Sub

    Private Sub InventarioValorizadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventarioValorizadoToolStripMenuItem.Click
        FrmProdRepInv.MdiParent = Me
        FrmProdRepInv.Show()

    End Sub

    Private Sub KardexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KardexToolStripMenuItem.Click
        FrmProdRepKardex.MdiParent = Me
        FrmProdRepKardex.Show()


    End Sub

    Private Sub ManteinimientoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManteinimientoToolStripMenuItem.Click

        FrmCliNuevo.MdiParent = Me
        FrmCliNuevo.Show()

    End Sub

    Private Sub MantenimientoToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoToolStripMenuItem2.Click
        FrmProvNuevo.MdiParent = Me
        FrmProvNuevo.Show()

    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' This entry and MantenimientoToolStripMenuItem3 share FrmBodNuevo, so either one brings
        ' up the same form instance.
        FrmBodNuevo.MdiParent = Me
        FrmBodNuevo.Show()

    End Sub


    Private Sub MantenimientoToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MantenimientoToolStripMenuItem3.Click
        FrmBodNuevo.MdiParent = Me
        FrmBodNuevo.Show()

    End Sub


    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        FrmAcercade.MdiParent = Me
        FrmAcercade.Show()

    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        ' With Resume Next, a failure in the audit call, the registry reads or the report does not
        ' stop the exit. Execution moves to the next statement and the program still ends.
        On Error Resume Next


        ' Answering No leaves the method with no audit entry and no change to the settings.
        If MsgBox("Realmente desea salir?", vbYesNo, "Salir...") = vbYes Then
            RegistrarAuditoria("", "SALIR DEL SISTEMA", "INGRESO", usuario)
            ' The key is today's date as text under the CONTROLAR FECHAS section. A missing value
            ' means this date has not been marked yet, so the report step runs at most once per
            ' date.
            If GetSetting(NOMBREINFACO, "CONTROLAR FECHAS", Now.Date, "") = "" Then
                ' Val turns the stored text into a number. For example, "3" gives 3 and the report
                ' is sent, while "0" gives 0 and nothing is sent.
                If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", "")) <> 0 Then INFORMEGERENCIAL()

            Else

            End If
            ' Today's date is marked even when the report was skipped, so later exits on the same
            ' date skip the report check.
            SaveSetting(NOMBREINFACO, "CONTROLAR FECHAS", Now.Date, "SI")


            End
        End If
    End Sub

    Private Sub FacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturaToolStripMenuItem.Click
        ' This is the same load-then-hide of FrmBloqueo as in the product handler, done here
        ' before the purchase form opens.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()

        FrmCompraNuevo1.MdiParent = Me
        FrmCompraNuevo1.Show()

    End Sub

    Private Sub MantenimientoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub RegistrarNuevaCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarNuevaCuentaToolStripMenuItem.Click
        FrmCuentaNuevo.MdiParent = Me
        FrmCuentaNuevo.Show()

    End Sub

    Private Sub CodigosDeSustentoTributarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodigosDeSustentoTributarioToolStripMenuItem.Click
        FrmSRICodSustento.MdiParent = Me
        FrmSRICodSustento.Show()


    End Sub

    Private Sub CodigosDeRetencionImpuestoRentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodigosDeRetencionImpuestoRentaToolStripMenuItem.Click
        FrmSRICodRenta.MdiParent = Me
        FrmSRICodRenta.Show()


    End Sub

    Private Sub ParametrosDelSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametrosDelSistemaToolStripMenuItem.Click
        ' ShowDialog blocks until the warning is closed, so the parameters form opens only after
        ' the user dismisses it.
        FrmMensajes.LBLETIQUETA.Text = "PRECAUCION"
        FrmMensajes.TXTMENSAJE.Text = " Esta ingresando a las configuraciones del Sistema, esto solo lo debe hacer un Administrador  "
        FrmMensajes.ShowDialog()


        FrmHerrParam.MdiParent = Me
        FrmHerrParam.Show()


    End Sub


    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        ' Only the message text is set here. The label keeps whatever text the FrmMensajes default
        ' instance already holds, such as PRECAUCION after the parameters entry has been used.
        FrmMensajes.TXTMENSAJE.Text = "Se recomienda respaldar por lo menos 1 vez a la semana la informacion"
        FrmMensajes.ShowDialog()


        ' The backup form opens only after the reminder dialog returns.
        FrmHerrRespaldo.MdiParent = Me
        FrmHerrRespaldo.Show()


    End Sub

    Private Sub AjusteDeInventariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AjusteDeInventariosToolStripMenuItem.Click
        FrmProdAjusteInv.MdiParent = Me
        FrmProdAjusteInv.Show()

    End Sub

    Private Sub EstablecerBodegaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstablecerBodegaToolStripMenuItem.Click
        ' This entry and the TLblBodega label both open the same FrmBodEstablece instance.
        FrmBodEstablece.MdiParent = Me
        FrmBodEstablece.Show()


    End Sub

    Private Sub CuentasPorPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuentasPorPagarToolStripMenuItem.Click
        FrmProvxPagar.MdiParent = Me
        FrmProvxPagar.Show()


    End Sub

    Private Sub CuentasPorCobrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuentasPorCobrarToolStripMenuItem.Click
        FrmClixCobrar.MdiParent = Me
        FrmClixCobrar.Show()


    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' FrmBloqueo is loaded and hidden again before the sales form opens, in the same way as
        ' for purchases and products.
        FrmBloqueo.Show()
        FrmBloqueo.Hide()

        FrmVentaNuevo.MdiParent = Me
        FrmVentaNuevo.Show()
    End Sub

    Private Sub ModificarDatosDeComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarDatosDeComprasToolStripMenuItem.Click

        FrmCompraModificaSRI.MdiParent = Me
        FrmCompraModificaSRI.Show()

    End Sub

    Private Sub CrearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearToolStripMenuItem.Click
        FrmHerrEmpCrear.MdiParent = Me
        FrmHerrEmpCrear.Show()


    End Sub

    Private Sub TLblBodega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLblBodega.Click
        FrmBodEstablece.MdiParent = Me
        FrmBodEstablece.Show()


    End Sub

End Class
