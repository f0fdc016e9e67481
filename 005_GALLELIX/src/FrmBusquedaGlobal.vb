''' <summary>
''' Search results form: Escape closes it, and double-clicking a row in grilla copies that row's
''' identifier to the clipboard, closes the form and opens the matching entry form as a child of
''' mdimenu. The row's category label in column 0 picks both the form and the column to copy.
''' Entities and sales copy column 1, and purchases copy column 5. A label matching no branch copies
''' nothing and opens nothing, though the notice still appears.
''' </summary>
Public Class FrmBusquedaGlobal

    Private Sub FrmBusquedaGlobal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmBusquedaGlobal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub grilla_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.DblClick
        ' The notice appears before the category is checked, so it shows on every double-click,
        ' even when nothing is copied.
        MsgBox("Copiado a portapapeles numero de documento o codigo de cliente/proveedor/vendedor/cuenta")
        Dim databusqueda As String
        ' The label is compared exactly against each string below, so a label with other spacing
        ' or casing falls through every branch.
        databusqueda = grilla.TextMatrix(grilla.Row, 0)
        If databusqueda = "CLIENTES" Then
            ' The clipboard is cleared first so that only the copied identifier stays on it;
            ' SetText raises an error if the cell text is empty.
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            ' The search form closes before the target opens, and the user pastes the copied value
            ' into the newly shown form.
            Me.Close()
            FrmCliNuevo.MdiParent = mdimenu
            FrmCliNuevo.Show()

        ElseIf databusqueda = "PROVEEDORES" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmProvNuevo.MdiParent = mdimenu
            FrmProvNuevo.Show()

        ElseIf databusqueda = "PRODUCTOS" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmProdNuevo.MdiParent = mdimenu
            FrmProdNuevo.Show()

        ElseIf databusqueda = "VENDEDORES" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmVendNuevo.MdiParent = mdimenu
            FrmVendNuevo.Show()

        ElseIf databusqueda = "CUENTAS" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmCuentaNuevo.MdiParent = mdimenu
            FrmCuentaNuevo.Show()

        ElseIf databusqueda = "VENTAS FAC" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmVentaNuevo.MdiParent = mdimenu
            FrmVentaNuevo.Show()

        ElseIf databusqueda = "VENTAS NV" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmVentaNuevo.MdiParent = mdimenu
            FrmVentaNuevo.Show()

        ElseIf databusqueda = "VENTAS NE" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmVentaNuevo.MdiParent = mdimenu
            FrmVentaNuevo.Show()

        ElseIf databusqueda = "PROFORMA" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 1))
            Me.Close()
            FrmVentaNuevo.MdiParent = mdimenu
            FrmVentaNuevo.Show()

        ElseIf databusqueda = "COMPRAS FAC" Then
            Clipboard.Clear()
            ' Purchase rows copy column 5 instead of column 1, so the purchase identifier is read
            ' from a different position in the grid.
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 5))
            Me.Close()
            FrmCompraNuevo1.MdiParent = mdimenu
            FrmCompraNuevo1.Show()

        ElseIf databusqueda = "COMPRAS NV" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 5))
            Me.Close()
            FrmCompraNuevo1.MdiParent = mdimenu
            FrmCompraNuevo1.Show()

        ElseIf databusqueda = "COMPRAS NE" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 5))
            Me.Close()
            FrmCompraNuevo1.MdiParent = mdimenu
            FrmCompraNuevo1.Show()

        ElseIf databusqueda = "LCOMPRA" Then
            Clipboard.Clear()
            Clipboard.SetText(grilla.TextMatrix(grilla.Row, 5))
            Me.Close()
            FrmCompraNuevo1.MdiParent = mdimenu
            FrmCompraNuevo1.Show()

        End If

    End Sub

    Private Sub grilla_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.Enter

    End Sub
End Class
