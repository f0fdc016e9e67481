' Lets the user pick a client by searching the clientes table. Each edit of text1 runs a query
' that matches NOMBRE or razon against the typed text and binds the result to DataGridView1. Enter
' or a double click calls ACEPTAR, which copies the ruc and the combined name of the selected row
' into CodigoSeleccionado and DescripcionSeleccionado and then closes the form.
Imports System.Data.OleDb


Public Class FrmListaGrillaCli


    Private Sub FrmListaGrillaCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmListaGrillaCli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid starts unbound, and rows appear once the text changes.
        Me.DataGridView1.DataSource = Nothing
        text1.Text = ""
        text1.Focus()
        Me.ActiveControl = Me.text1
    End Sub

    Public Sub Presentardatos()

        Dim strCampos As String, i As Long, strValor As String

        ' Each space becomes the SQL wildcard %, so "JUAN PE" becomes "JUAN%PE" and matches "JUAN
        ' CARLOS PEREZ". Empty text yields "%%", which matches every client.
        For i = 1 To Len(Me.text1.Text)
            strValor = Mid(Me.text1.Text, i, 1)
            If strValor <> " " Then
                strCampos = strCampos & strValor
            Else
                strCampos = strCampos & "%"
            End If
        Next i

        With Me.DataGridView1

            .DataSource = Nothing
            .VirtualMode = False
            .ForeColor = Color.Black

            Dim conexa As New OleDbConnection
            conexa.ConnectionString = NombreCONEXION & NombreBD & contraseñabd

            Dim DS As New DataSet
            Dim dt As New DataTable
            ' Column 1 shows "NOMBRE (razon)". OleDb parameters are positional, so the two
            ' AddWithValue calls below fill the two ? placeholders in order.
            Dim MiCMD As New OleDb.OleDbDataAdapter("SELECT ruc,NOMBRE + ' (' + razon + ')' AS nombre, DIRECCION, TELEFONO, email From clientes WHERE NOMBRE LIKE ? or razon like ? ORDER BY nombre", conexa)
            MiCMD.SelectCommand.Parameters.AddWithValue("?", "%" & strCampos & "%")
            MiCMD.SelectCommand.Parameters.AddWithValue("?", "%" & strCampos & "%")
            Try
                conexa.Open()
                MiCMD.Fill(dt)


                .DataSource = dt
            Finally
                ' Finally closes the connection even when Fill throws, and the exception still
                ' propagates to the caller.
                conexa.Close()
            End Try
            ' The columns exist only after the DataSource is bound, so the widths and headers must
            ' be set after the Try block.
            .Columns(0).Width = 100
            .Columns(1).Width = 400
            .Columns(0).HeaderText = "CLIENTE"
            .Columns(1).HeaderText = "NOMBRE"
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight

        End With

    End Sub


    Private Sub text1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        If e.KeyCode = Keys.Down Then
            SendKeys.Send("{TAB}")
        End If
        ' Enter with blank text does nothing.
        If e.KeyCode = Keys.Enter And Trim(text1.Text) <> "" Then
            ACEPTAR()
        End If
    End Sub

    Private Sub text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text1.TextChanged
        Presentardatos()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ACEPTAR()
    End Sub

    Public Sub ACEPTAR()
        ' With no selected cell, or with an empty cell value, the failing assignment is skipped
        ' and the form still closes, so the earlier selected value stays in place.
        On Error Resume Next

        CodigoSeleccionado = Me.DataGridView1.SelectedCells(0).OwningRow.Cells(0).Value.ToString
        DescripcionSeleccionado = Me.DataGridView1.SelectedCells(0).OwningRow.Cells(1).Value.ToString

        ' Clearing text1 raises TextChanged, which runs the query once more before the form
        ' closes.
        text1.Text = ""
        Me.Close()
    End Sub


    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ACEPTAR()
        End If
    End Sub
End Class
