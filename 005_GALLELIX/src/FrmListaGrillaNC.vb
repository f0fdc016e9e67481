' Lookup form that lists records from the table named by tablaventanc, joined to CLIENTES and
' filtered by the text typed in text1. The form then hands back the chosen record's number through
' CodigoSeleccionado. Loading the form and every edit of text1 call Presentardatos, which rebuilds
' the grid. A double-click or Enter in the grid calls ACEPTAR, which stores the value and closes
' the form.
Imports System.Data.OleDb
Imports GALLELIX.Mdlprincipal

Public Class FrmListaGrillaNC

    Private Sub FrmListaGrillaNC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmListaGrillaNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        text1.Focus()
        Presentardatos()

        Me.ActiveControl = text1


    End Sub


    Private Sub text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(text1.Text) <> "" Then
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' Down arrow moves focus to the next control in tab order.
        If e.KeyCode = Keys.Down Then SendKeys.Send("{TAB}")

    End Sub


    Private Sub text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text1.TextChanged
        Presentardatos()


    End Sub

    Public Sub Presentardatos()


        ' Each space in the search text becomes a % wildcard, so "ana per" becomes "ana%per" and
        ' then "%ana%per%", matching both words in that order with anything between them. Empty
        ' text gives "%%", which matches every row.
        Dim cadena As String = Nothing
        Dim i As Long = 1
        While i <= Len(text1.Text)
            Dim letras As String = Mid(text1.Text, i, 1)
            If letras <> " " Then
                cadena = cadena & letras
            Else
                cadena = cadena & "%"
            End If
            i = i + 1
        End While
        With DataGridView1
            .DataSource = Nothing
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim Conexion As New OleDbConnection
            Conexion.ConnectionString = Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd
            Dim ds As New DataSet
            Dim dt As New DataTable
            ' OleDb binds ? placeholders by position, so the two AddWithValue calls must stay in
            ' this order. The table name is spliced into the string because it cannot be a
            ' parameter.
            Dim Da As New OleDbDataAdapter("select refegreso,refegreso+' '+NOMBRE from " & tablaventanc & " CAB,CLIENTES C where CAB.CLIENTE=C.RUC AND CAB.estado<>'ELIMINADO' and  (nombre like ? OR REFEGRESO LIKE ?) order by REFEGRESO DESC", Conexion)
            Da.SelectCommand.Parameters.AddWithValue("@nombre", "%" & cadena & "%")
            Da.SelectCommand.Parameters.AddWithValue("@refegreso", "%" & cadena & "%")
            Try
                Conexion.Open()
                Da.Fill(dt)
                .DataSource = dt
            Finally
                Conexion.Close()
            End Try
            ' These settings assume the query returns exactly two columns.
            .Columns(0).Width = 120
            .Columns(1).Width = 400
            .Columns(0).HeaderText = "NUMERO"
            .Columns(1).HeaderText = "NOMBRE"
            .VirtualMode = True
        End With

        Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ACEPTAR()
    End Sub

    Public Sub ACEPTAR()
        If DataGridView1.SelectedCells.Count = 0 Then Exit Sub
        ' Reads the first column of the row holding the first selected cell.
        CodigoSeleccionado = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(0).Value.ToString
        ' Clearing the text raises TextChanged, which reruns the query once more before the form
        ' closes.
        text1.Text = ""
        Me.Close()

    End Sub


    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ACEPTAR()
        End If
    End Sub
End Class
