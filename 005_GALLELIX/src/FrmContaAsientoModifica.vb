''' <summary>
''' Edits the lines of an existing journal entry (transacciones of the accounting database).
''' FrmContaDiarios sets numerodiario and shows the form; Guardar writes the lines back with the
''' entry's other columns unchanged.
''' </summary>
Public Class FrmContaAsientoModifica
    ''' <summary>
    ''' Entry number bound as the diario parameter of every select, delete and insert this form
    ''' runs.
    ''' </summary>
    Private diario As Long
    ''' <summary>The columns of each line that the grid does not show, kept for the rewrite.</summary>
    Private lineas As New List(Of Object())

    Public Property numerodiario() As Long
        Get
            Return diario
        End Get
        Set(ByVal value As Long)
            diario = value
            ' An open window changes to the newly chosen entry.
            If Me.IsHandleCreated Then
                PresentarAsiento()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting numerodiario before the window is shown skips loading, so Load does the first load
    ''' and the entry is read once.
    ''' </summary>
    Private Sub FrmContaAsientoModifica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PresentarAsiento()
    End Sub

    ''' <summary>
    ''' Opens a client-side connection to the accounting database. Each caller closes it when it is
    ''' done.
    ''' </summary>
    Private Function Conectar() As ADODB.Connection
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Return cn
    End Function

    ''' <summary>
    ''' Reloads the grid and lineas together and refreshes the total. Load and the numerodiario
    ''' setter both call it.
    ''' </summary>
    Public Sub PresentarAsiento()
        Dim cn As ADODB.Connection = Conectar()
        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        ' Lines come back sorted by orden, so grid row i and lineas(i) describe the same line.
        ' Guardar relies on that pairing.
        cmd.CommandText = "select * from transacciones where diario=? order by orden"
        cmd.Parameters.Append(cmd.CreateParameter("diario", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , diario))
        rs.Open(cmd)
        lbldiario.Text = diario
        g.Rows.Clear()
        lineas.Clear()
        While Not rs.EOF
            ' Grid columns are account, account name, description and amount. Only these four can
            ' be edited.
            g.Rows.Add(rs.Fields("cuenta").Value & "", rs.Fields("nombrecuenta").Value & "", rs.Fields("descripcion").Value & "", rs.Fields("valor").Value)
            ' Hidden columns by index: 0 orden, 1 referencia, 2 origen, 3 periodo, 4
            ' fechareferencia, 5 estado.
            lineas.Add(New Object() {rs.Fields("orden").Value, rs.Fields("referencia").Value, rs.Fields("origen").Value, rs.Fields("periodo").Value, rs.Fields("fechareferencia").Value, rs.Fields("estado").Value})
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
        Totalizar()
    End Sub

    ''' <summary>
    ''' Sums the signed amounts, with blank cells counting as 0. A balanced entry shows 0.00; for
    ''' example, 100 and -90 show "Diferencia: 10.00".
    ''' </summary>
    Private Sub Totalizar()
        Dim total As Double = 0
        For Each fila As DataGridViewRow In g.Rows
            total += Val(fila.Cells(3).Value & "")
        Next
        lbltotal.Text = "Diferencia: " & Format(total, "0.00")
    End Sub

    ''' <summary>
    ''' Recomputes the difference after every cell edit, so the label follows the grid.
    ''' </summary>
    Private Sub g_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles g.CellEndEdit
        Totalizar()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty grid leaves the stored entry untouched instead of deleting all its lines.
        If g.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim cn As ADODB.Connection = Conectar()
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        ' Rewrites the entry by deleting all its lines and then inserting one line per grid row.
        cmd.CommandText = "delete from transacciones where diario=?"
        cmd.Parameters.Append(cmd.CreateParameter("diario", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , diario))
        cmd.Execute()
        For i = 0 To g.Rows.Count - 1
            ' Row i takes its hidden columns from lineas(i), so the grid must have no more rows
            ' than were loaded. A row beyond lineas makes this index fail.
            Dim l As Object() = lineas(i)
            cmd = New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd.Parameters.Append(cmd.CreateParameter("cuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, g.Rows(i).Cells(0).Value & ""))
            cmd.Parameters.Append(cmd.CreateParameter("nombrecuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, g.Rows(i).Cells(1).Value & ""))
            cmd.Parameters.Append(cmd.CreateParameter("diario", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , diario))
            ' Orden and the other hidden values are written back as loaded, which keeps the line
            ' order.
            cmd.Parameters.Append(cmd.CreateParameter("orden", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(l(0) & "")))
            cmd.Parameters.Append(cmd.CreateParameter("descripcion", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, g.Rows(i).Cells(2).Value & ""))
            cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, l(1) & ""))
            cmd.Parameters.Append(cmd.CreateParameter("origen", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, l(2) & ""))
            cmd.Parameters.Append(cmd.CreateParameter("periodo", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(l(3) & "")))
            cmd.Parameters.Append(cmd.CreateParameter("valor", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(g.Rows(i).Cells(3).Value & "")))
            cmd.Parameters.Append(cmd.CreateParameter("fechareferencia", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , l(4)))
            cmd.Parameters.Append(cmd.CreateParameter("estado", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, l(5) & ""))
            ' Hora, minuto and usuario record the time and user of this save, not the original
            ' values.
            cmd.Parameters.Append(cmd.CreateParameter("hora", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Now.Hour))
            cmd.Parameters.Append(cmd.CreateParameter("minuto", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Now.Minute))
            cmd.Parameters.Append(cmd.CreateParameter("usuario", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, usuario))
            cmd.Execute()
        Next
        cn.Close()
        MsgBox("Diario " & diario & " modificado", MsgBoxStyle.Information, "Diario")
    End Sub
End Class
