' Message window that closes itself about two seconds after loading. Load starts Timer1, and its
' first tick disables it and closes the form.
Imports System.Data.OleDb
Public Class FrmMensajes

    Private Sub FrmMensajes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
        Timer1.Interval = 2000
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled before closing so that no further tick fires on the closing form.
        Timer1.Enabled = False
        Me.Close()

    End Sub

    Private Sub TXTMENSAJE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTMENSAJE.TextChanged

    End Sub

    Private Sub FrmMensajes_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PaddingChanged

    End Sub

    Private Sub FrmMensajes_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
