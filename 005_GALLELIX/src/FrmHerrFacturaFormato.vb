Public Class FrmHerrFacturaFormato

    Private Sub FrmHerrFacturaFormato_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview lets the form see the Up and Down arrows first, and
        ' each press moves the number box by one pixel.
        If e.KeyCode = Keys.Up Then
            txtnumero.Top = txtnumero.Top - 1
        End If
        If e.KeyCode = Keys.Down Then
            txtnumero.Top = txtnumero.Top + 1
        End If

    End Sub


    Private Sub FrmHerrFacturaFormato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler papel.Paint, AddressOf papel_DibujarCuadricula
        papel.Invalidate()

    End Sub


    Private Sub papel_DibujarCuadricula(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim x As Long
        ' Grid lines are 10 units apart, at 10 to 160.
        For i As Long = 1 To 16
            x = i * 10 'pulgadas
            e.Graphics.DrawLine(Pens.Black, 0, x, 1000, x)
            e.Graphics.DrawLine(Pens.Black, x, 0, x, 1500)
        Next

    End Sub


End Class
