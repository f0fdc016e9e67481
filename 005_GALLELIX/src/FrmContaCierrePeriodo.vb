''' <summary>
''' Contabilidad › Cierre de periodo: the closed years of table cierreperiodo, in which
''' VerificarCierre refuses documents ("Este año esta cerrado").
''' </summary>
Public Class FrmContaCierrePeriodo

    Private Sub FrmContaCierrePeriodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Proposes the previous calendar year as the year to close.
        txtanio.Text = Year(Now.Date) - 1
        CargarCierres()
    End Sub

    ''' <summary>
    ''' Refills the list with every year in cierreperiodo in ascending order. Each row there is one
    ''' closed year.
    ''' </summary>
    Sub CargarCierres()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select anio from cierreperiodo order by anio")
        lstanios.Items.Clear()
        While rs.EOF = False
            lstanios.Items.Add(Trim(rs.Fields("anio").Value))
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub

    Private Sub lstanios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstanios.SelectedIndexChanged
        If lstanios.SelectedIndex >= 0 Then txtanio.Text = lstanios.Text
    End Sub

    ' Cerrar (Button1) and Abrir (Button3) the year shown.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button3.Click
        If Val(txtanio.Text) = 0 Then MsgBox("Ingrese el año", MsgBoxStyle.Information, "Informacion") : Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' The delete runs first for both buttons, so Cerrar never stores a year twice and Abrir
        ' removes the year. Val normalises the text; for example, "12abc" becomes 12.
        EjecutarMdl(cn, "delete from cierreperiodo where anio=?", CStr(Val(txtanio.Text)))
        If sender Is Button1 Then EjecutarMdl(cn, "insert into cierreperiodo(anio) values(?)", CStr(Val(txtanio.Text)))
        cn.Close()
        ' Reloads the list so it shows the table after the change.
        CargarCierres()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
