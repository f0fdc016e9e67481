''' <summary>
''' Herramientas › Bloquear mes: the months of table bloqueomes, in which verificarmesaniobloqueo
''' refuses documents ("Este mes esta bloqueado por seguridad").
''' </summary>
Public Class FrmHerrBloquearMes

    Private Sub FrmHerrBloquearMes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SelectedIndex is zero-based, so the current month number minus one selects it: month 3
        ' selects index 2.
        cmbmes.SelectedIndex = Month(Now.Date) - 1
        txtanio.Text = Year(Now.Date)
        CargarBloqueos()
    End Sub

    ''' <summary>
    ''' Rebuilds the list as year-month entries with a two-digit month (month 3 shows as 03), the
    ''' form the selection handler splits back apart.
    ''' </summary>
    Sub CargarBloqueos()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select anio,mes from bloqueomes order by anio,mes")
        lstbloqueos.Items.Clear()
        While rs.EOF = False
            lstbloqueos.Items.Add(Trim(rs.Fields("anio").Value) & "-" & Format(rs.Fields("mes").Value, "00"))
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub

    Private Sub lstbloqueos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstbloqueos.SelectedIndexChanged
        If lstbloqueos.SelectedIndex < 0 Then Exit Sub
        ' The part before "-" goes to the year; the part after, minus one, becomes the month
        ' index, so "03" selects index 2.
        txtanio.Text = Split(lstbloqueos.Text, "-")(0)
        cmbmes.SelectedIndex = Val(Split(lstbloqueos.Text, "-")(1)) - 1
    End Sub

    ' Bloquear (Button1) and Desbloquear (Button3) of the month and year shown.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button3.Click
        If Val(txtanio.Text) = 0 Then MsgBox("Ingrese el año", MsgBoxStyle.Information, "Informacion") : Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' Both buttons delete the month first, so Bloquear never leaves two rows for one month,
        ' and Desbloquear stops after this delete.
        EjecutarMdl(cn, "delete from bloqueomes where anio=? and mes=?", CStr(Val(txtanio.Text)), cmbmes.SelectedIndex + 1)
        If sender Is Button1 Then EjecutarMdl(cn, "insert into bloqueomes(anio,mes) values(?,?)", CStr(Val(txtanio.Text)), cmbmes.SelectedIndex + 1)
        cn.Close()
        ' Reloads the list so it shows the table after the change.
        CargarBloqueos()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
