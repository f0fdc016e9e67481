Partial Public Class mdimenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when MdlEmpresaSelecc shows the menu after login (company, user and connection already
    ''' set): the session's warehouse, the inventory/e-invoicing switches of the company, the user's
    ''' modules and menu items, and the opening cash entry and the chat when configured.
    ''' </summary>
    Private Sub mdimenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = NOMBREINFACO & " - " & EMPRESAACTUAL
        tstusuario.Text = usuario
        lblpc.Text = COMPUTADORACTUAL
        CrearBodega()
        TLblBodega.Text = "BODEGA: " & DESCRIPCIONBODEGA
        VerSiesInvoServicios()
        crearPEmisionsinoexiste()
        RestriccionesDeUsuario()
        ' Same walk as the user-permissions screen: menu_actual names the top menu whose items are
        ' checked.
        For Each vLocOneMenu As ToolStripItem In MenuStrip.Items
            If TypeOf vLocOneMenu Is ToolStripMenuItem AndAlso vLocOneMenu.Available Then
                If CType(vLocOneMenu, ToolStripMenuItem).DropDownItems.Count > 0 Then
                    menu_actual = UCase(vLocOneMenu.Text).Replace("&", "")
                    desactivarMenus(CType(vLocOneMenu, ToolStripMenuItem).DropDownItems)
                End If
            End If
        Next
        registraringresoDiacaja()
        ' The Inicio tab's "chat" option (FrmHerrParam Button10) starts the chat with the menu.
        If Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "INICIARCHAT", "0")) <> 0 Then FrmChat.Show()
    End Sub

End Class
