''' <summary>
''' Credit cards (tarjetas): the sale's F1 card list, its commission and withholding percentages
''' and the ledger account of the card line of its journal entry; the issuer's RUC is the supplier
''' of the card receipt a purchase takes. One grid row a card; a click shows it.
''' </summary>
Public Class FrmBancoTarjCred

    ''' <summary>
    ''' Places the window at the top-left corner and fills the card list.
    ''' </summary>
    Private Sub FrmBancoTarjCred_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        CargarTarjetas()
    End Sub

    Private Sub CargarTarjetas()
        ' The caption string has one pipe-separated header for each of the six selected fields, in
        ' the same order.
        LlenarGrilla(grilla, BaseEmpresa(), "select nombre,ruc,cuenta,porcentajecomision,retencioniva,retencionrenta from tarjetas order by nombre", "TARJETA                     |RUC                     |CUENTA            |% COMISION  |% RET IVA  |% RET RENTA ")
    End Sub

    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        ' Row 0 is the header row, so a click there does nothing.
        If grilla.Row < 1 Then Exit Sub
        Dim cajas() As TextBox = {txtnombre, txtruc, txtcuenta, txtcomision, txtretiva, txtretrenta}
        ' Grid columns 0 to 5 follow the select order, so each box receives its own field.
        For c As Integer = 0 To 5
            cajas(c).Text = grilla.TextMatrix(grilla.Row, c)
        Next
    End Sub

    Private Sub txtcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        ' F1 opens the list of posting accounts and puts the chosen one in txtcuenta.
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcuenta, ListaCuentasMovimiento, "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A card needs both a name and an account before it is saved.
        If Trim(txtnombre.Text) = "" Or Trim(txtcuenta.Text) = "" Then
            MsgBox("Ingrese la tarjeta y su cuenta contable", MsgBoxStyle.Information, "Tarjetas")
            Exit Sub
        End If
        ' The row is keyed by the trimmed name, so saving an existing name replaces its values.
        ' Percentages go through Val: "12,5" stops at the comma and saves 12, and non-numeric text
        ' saves 0.
        Reemplazar(BaseEmpresa(), "tarjetas", "nombre", "ruc,cuenta,porcentajecomision,retencioniva,retencionrenta", Trim(txtnombre.Text), Trim(txtruc.Text), Trim(txtcuenta.Text), Val(txtcomision.Text), Val(txtretiva.Text), CStr(Val(txtretrenta.Text)))
        MsgBox("Tarjeta guardada " & txtnombre.Text, MsgBoxStyle.Information, "Tarjetas")
        CargarTarjetas()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(txtnombre.Text) = "" Then Exit Sub
        ' The box offers only Yes and No, so any answer but No deletes.
        If MsgBox("Eliminar la tarjeta " & txtnombre.Text, MsgBoxStyle.YesNo, "Tarjetas") = MsgBoxResult.No Then Exit Sub
        Borrar(BaseEmpresa(), "tarjetas", "nombre", Trim(txtnombre.Text))
        ' Clears the boxes so the deleted card is no longer shown.
        Limpiar_Textos(Me)
        CargarTarjetas()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Limpiar_Textos(Me)
        txtnombre.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
