''' <summary>
''' Output choice before a report. The caller reads IndicaImpresion after ShowDialog: 1 pantalla,
''' 2 impresora, 3 archivo, 4 cancelled (Cancelar or the close box).
''' </summary>
Public Class FrmImprimir

    Private Sub FrmImprimir_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each showing starts cancelled; only Aceptar sets the choice.
        If Me.Visible Then
            IndicaImpresion = 4
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If option1.Checked Then
            IndicaImpresion = 1
        ElseIf option2.Checked Then
            IndicaImpresion = 2
        Else
            IndicaImpresion = 3
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
