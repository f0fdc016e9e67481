Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the purchase credit note (Button1 and F12): a new note takes the next number of its
    ''' series first; an existing one is updated after confirmation.
    ''' </summary>
    Public Sub Boton_click()
        If Button1.Text = "Guardar" Then
            NumeroND()
            GuardarND(0)
        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarND(1)
            End If
        End If
    End Sub
End Class
