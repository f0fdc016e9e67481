' Product lookup dialog that lists active products from PRODUCTOS for the warehouse in
' CODIGOBODEGA. Each edit of text1 reruns Presentardatos, which filters by code prefix when
' CheckBox1 is checked and otherwise by description. Enter in text1 or the grid, or a
' double-click, calls ACEPTAR. ACEPTAR copies the first column of the selected row into the shared
' CodigoSeleccionado and closes the form, so the caller reads the choice from that variable.
Imports System.Data.OleDb
Public Class FrmListaGrillaProd
    Private Sub FrmListaGrillaProd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmListaGrillaProd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = Nothing
        text1.Text = ""
        text1.Focus()
        Me.ActiveControl = text1
    End Sub

    Private Sub text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Blank text does nothing; otherwise the selection comes from the grid's current row,
            ' not from the typed text.
            If Trim(text1.Text) <> "" Then ACEPTAR()
        End If
        If e.KeyCode = Keys.Escape Then
            text1.Text = ""
            Me.Close()
        End If
        If e.KeyCode = Keys.Down Then
            ' Sending Tab moves focus to the next control in tab order, so arrow-down leaves the
            ' search box.
            SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text1.TextChanged
        ' Every keystroke requeries the database and rebinds the grid.
        Call Presentardatos()
    End Sub
    Public Sub Presentardatos()
        Dim cadena As String = ""
        Dim variableDescripcion As String = ""
        Dim i As Long = 1
        Dim long_nombrecliente As Long = Len(text1.Text)
        ' Spaces become % wildcards so the words match in order with anything between them, e.g.
        ' "tor 3" becomes "tor%3" and, wrapped as "%tor%3%", matches "TORNILLO GALV 3/8".
        For i = 1 To long_nombrecliente
            cadena = Mid(text1.Text, i, 1)
            If Not cadena = " " Then
                variableDescripcion = variableDescripcion + cadena
            Else
                variableDescripcion = variableDescripcion + "%"
            End If
        Next
        With DataGridView1
            .DataSource = Nothing
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim cn As New OleDbConnection
            cn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim ds As DataSet = New DataSet
            Dim dsClientes As DataTable = New DataTable

            Dim sql As String
            Dim filtro As String
            Dim cadenacampo As String = " descripcion "
            ' Code search is a prefix match on the raw text with spaces kept, e.g. "AB" becomes
            ' "AB%"; description search uses the wildcarded text on both sides.
            If CheckBox1.Checked = True Then
                sql = "SELECT CODIGO, DESCRIPCION,STOCK,preciom,PRECIO,precio3 From PRODUCTOS WHERE estado_desactivado='no' and cbodega=? and codigo  like ? ORDER BY CODIGO desc,CBODEGA"
                filtro = text1.Text & "%"
            Else
                sql = "SELECT CODIGO, DESCRIPCION,STOCK,preciom,PRECIO,precio3 From PRODUCTOS WHERE estado_desactivado='no' and cbodega=? and descripcion LIKE ? ORDER BY CODIGO desc,CBODEGA"
                filtro = "%" & variableDescripcion & "%"
            End If
            Dim DACliente As OleDbDataAdapter
            DACliente = New OleDbDataAdapter(sql, cn)
            ' OleDb parameters bind by position, so these two calls must stay in the order of the
            ' ? marks: warehouse first, then filter. A Nothing warehouse code is sent as an empty
            ' string.
            DACliente.SelectCommand.Parameters.AddWithValue("?", If(CODIGOBODEGA, ""))
            DACliente.SelectCommand.Parameters.AddWithValue("?", filtro)
            Try
                cn.Open()
                DACliente.Fill(dsClientes)
                .DataSource = dsClientes
            Finally
                cn.Close()
            End Try
            ' Columns are addressed by index, so they depend on the column order in both SELECT
            ' statements.
            .Columns(0).Width = 100
            .Columns(1).Width = 250
            .Columns(2).Width = 80
            .Columns(3).Width = 80

            .Columns(0).HeaderText = "CODIGO"
            .Columns(1).HeaderText = "DESCRIPCION"
            .Columns(2).HeaderText = "STOCK"
            .Columns(3).HeaderText = "PRECIO M"
            .Columns(4).HeaderText = "PVP     "
            .Columns(5).HeaderText = "PRECIO 3"

            .VirtualMode = True
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
        End With
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.SystemColors.ControlLight
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Call ACEPTAR()
    End Sub
    Public Sub ACEPTAR()
        ' If no cell is selected or the code cell is null, the error skips the assignment,
        ' CodigoSeleccionado keeps its previous value, and the form still closes.
        On Error Resume Next
        CodigoSeleccionado = DataGridView1.SelectedCells(0).OwningRow.Cells(0).Value.ToString()
        ' Clearing text1 raises TextChanged, which runs one more query before the form closes.
        text1.Text = ""
        Me.Close()
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ACEPTAR()
        End If
    End Sub
End Class
