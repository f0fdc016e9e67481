''' <summary>
''' Ventas › Bloquear facturas para no modificar: the date in table bloqueoventa up to which
''' verbloqueoventa keeps sales from being modified.
''' </summary>
Public Class FrmVentaBloquear

    Private Sub FrmVentaBloquear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtfecha.Value = Now.Date
        PresentarBloqueo()
    End Sub

    Sub PresentarBloqueo()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select max(fecha) as fecha from bloqueoventa")
        lblbloqueo.Text = "Sin bloqueo"
        If Not IsDBNull(rs.Fields("fecha").Value) Then lblbloqueo.Text = "Facturas bloqueadas hasta el " & Format(rs.Fields("fecha").Value, "dd/MM/yyyy")
        rs.Close()
        cn.Close()
    End Sub

    ' Bloquear (Button1) moves the lock to the date chosen; Desbloquear (Button3) removes it.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button3.Click
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        EjecutarMdl(cn, "delete from bloqueoventa")
        If sender Is Button1 Then EjecutarMdl(cn, "insert into bloqueoventa(fecha) values(?)", DateValue(dtfecha.Value))
        cn.Close()
        PresentarBloqueo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
