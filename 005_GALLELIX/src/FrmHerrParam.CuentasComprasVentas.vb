Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    ' The purchase and sales account boxes work like the other account boxes of this form:
    ' F1 (form KeyDown) lists the accounts, focus or a key takes the pick, hovering shows the
    ' account's name.

    Private Sub Txtctagastos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtctagastos.GotFocus
        ' CodigoSeleccionado is the one pending-pick field read by every account box in this file;
        ' a non-empty value means a pick is waiting. VB's <> on strings treats Nothing as equal to
        ' "", so an unset field also counts as no pick, and the box keeps whatever the user typed.
        If CodigoSeleccionado <> "" Then
            ' The pending code replaces the box's whole text, including anything typed before; it
            ' is never appended.
            Txtctagastos.Text = CodigoSeleccionado
            ' Clearing the field straight after the copy makes each pick land in exactly one box.
            ' For example, with a code waiting, focusing Txtctagastos fills it and empties the
            ' field, so tabbing on to txtctacompralc finds "" and leaves that box unchanged.
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' This handler uses the same consume-once step, so whichever box first gains focus after a
    ''' pick is the one that receives it.
    ''' </summary>
    Private Sub txtctacompralc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacompralc.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacompralc.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' GotFocus fires only when focus arrives, so a pick made while this box already has focus
    ''' would not reach it that way; any key pressed here also delivers the pending code.
    ''' </summary>
    Private Sub txtctacompralc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctacompralc.KeyDown
        ' e.Handled is left unset, so after the text is replaced the key still goes on to the
        ' TextBox's normal processing.
        If CodigoSeleccionado <> "" Then
            txtctacompralc.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' txtctacomprane takes a pick the same two ways as txtctacompralc: by gaining focus or by a
    ''' key press.
    ''' </summary>
    Private Sub txtctacomprane_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacomprane.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacomprane.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' If both handlers run for one pick, the first to fire clears the field, so the second sees ""
    ''' and does nothing; the box is written only once.
    ''' </summary>
    Private Sub txtctacomprane_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtctacomprane.KeyDown
        If CodigoSeleccionado <> "" Then
            txtctacomprane.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' The test-copy-clear order matters in every handler: clearing before the copy would write ""
    ''' into the box and lose the pick.
    ''' </summary>
    Private Sub txtctacompranv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacompranv.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacompranv.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' txtctacontado has both a focus handler and a hover handler; the hover step below reads the
    ''' text that this step may just have written.
    ''' </summary>
    Private Sub txtctacontado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacontado.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacontado.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' MouseMove fires many times while the pointer moves over the box, so the lookup runs once per
    ''' movement event with the current text, not once per hover. An empty box passes "" to
    ''' buscar_descripcion_cuenta.
    ''' </summary>
    Private Sub txtctacontado_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacontado.MouseMove
        buscar_descripcion_cuenta(txtctacontado.Text)
    End Sub

    ''' <summary>
    ''' txtctacontadov has a focus handler and a hover handler, like txtctacontado.
    ''' </summary>
    Private Sub txtctacontadov_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacontadov.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacontadov.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' The text is read at each event, so after a new pick the next mouse movement looks up the new
    ''' code.
    ''' </summary>
    Private Sub txtctacontadov_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacontadov.MouseMove
        buscar_descripcion_cuenta(txtctacontadov.Text)
    End Sub

    ''' <summary>
    ''' A pick waiting when this box gains focus overwrites its current account code without a
    ''' prompt.
    ''' </summary>
    Private Sub txtctacredito_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacredito.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacredito.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctacreditov_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctacreditov.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctacreditov.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' Hover passes the box's own text, so a code the user typed by hand is looked up just like a
    ''' picked one.
    ''' </summary>
    Private Sub txtctacreditov_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacreditov.MouseMove
        buscar_descripcion_cuenta(txtctacreditov.Text)
    End Sub

    Private Sub txtctadescuento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctadescuento.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctadescuento.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' A waiting pick is written here only if this box is the one that gains focus; other boxes
    ''' keep their values.
    ''' </summary>
    Private Sub txtctadescuentov_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctadescuentov.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctadescuentov.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' The lookup sends buscar_descripcion_cuenta the raw text, unchanged, each time the pointer
    ''' moves.
    ''' </summary>
    Private Sub txtctadescuentov_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctadescuentov.MouseMove
        buscar_descripcion_cuenta(txtctadescuentov.Text)
    End Sub

    ''' <summary>
    ''' txtctadevcompra has a focus handler and a hover handler in this file.
    ''' </summary>
    Private Sub txtctadevcompra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctadevcompra.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctadevcompra.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctadevcompra_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctadevcompra.MouseMove
        buscar_descripcion_cuenta(txtctadevcompra.Text)
    End Sub

    ''' <summary>
    ''' txtctadevventa works the same way: a pick fills it on focus, and hovering looks up its text.
    ''' </summary>
    Private Sub txtctadevventa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctadevventa.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctadevventa.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctadevventa_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctadevventa.MouseMove
        buscar_descripcion_cuenta(txtctadevventa.Text)
    End Sub

    ''' <summary>
    ''' Once a focus handler has run, the field is "", so focusing txtctaiva0 next leaves that box
    ''' alone.
    ''' </summary>
    Private Sub txtctaiva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaiva.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaiva.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaiva0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaiva0.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaiva0.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' Each handler names its own box directly rather than using sender, so copying one for a new
    ''' box means changing both the Handles clause and the box it writes.
    ''' </summary>
    Private Sub txtctaretiva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaretiva.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaretiva.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaretivav_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaretivav.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaretivav.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaretrta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaretrta.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaretrta.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' The pending code goes only into the box that has just gained focus; no other box is touched.
    ''' </summary>
    Private Sub txtctaretrtav_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaretrtav.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaretrtav.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' After focus fills txtctavaliva, its hover handler looks up the new code on the next mouse
    ''' movement.
    ''' </summary>
    Private Sub txtctavaliva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctavaliva.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctavaliva.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctavaliva_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctavaliva.MouseMove
        buscar_descripcion_cuenta(txtctavaliva.Text)
    End Sub

    ''' <summary>
    ''' txtctavaloriva has a focus handler and a hover handler, like txtctavaliva.
    ''' </summary>
    Private Sub txtctavaloriva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctavaloriva.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctavaloriva.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctavaloriva_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctavaloriva.MouseMove
        buscar_descripcion_cuenta(txtctavaloriva.Text)
    End Sub

    ''' <summary>
    ''' txtctaventas0 takes a waiting pick when it gains focus and clears the field for the other
    ''' boxes.
    ''' </summary>
    Private Sub txtctaventas0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaventas0.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaventas0.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaventas0_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaventas0.MouseMove
        buscar_descripcion_cuenta(txtctaventas0.Text)
    End Sub

    ''' <summary>
    ''' A second focus on txtctaventas12 with no new pick finds "" and keeps the text.
    ''' </summary>
    Private Sub txtctaventas12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaventas12.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaventas12.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaventas12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaventas12.MouseMove
        buscar_descripcion_cuenta(txtctaventas12.Text)
    End Sub

    ''' <summary>
    ''' txtctaventasne takes a waiting pick on focus; its hover handler follows.
    ''' </summary>
    Private Sub txtctaventasne_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaventasne.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaventasne.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaventasne_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaventasne.MouseMove
        buscar_descripcion_cuenta(txtctaventasne.Text)
    End Sub

    ''' <summary>
    ''' txtctaventasnv is the last box here to take a pick on focus and clear the field.
    ''' </summary>
    Private Sub txtctaventasnv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaventasnv.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaventasnv.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' Hover here, like every hover handler in this file, calls the lookup on each mouse movement
    ''' and does not check whether the text changed.
    ''' </summary>
    Private Sub txtctaventasnv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaventasnv.MouseMove
        buscar_descripcion_cuenta(txtctaventasnv.Text)
    End Sub
End Class
