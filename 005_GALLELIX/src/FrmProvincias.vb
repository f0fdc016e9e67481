' Shows the provincias table in a flex grid and lets the user add and delete rows from the
' keyboard. On load it reads every codigo/nombre pair, ordered by codigo, into the grid, one row
' per record below the header. Insert prompts for a code and name, runs a parameterized insert,
' then appends the same values to the grid without reloading. Delete can blank the current cell,
' and if that cell is blank it confirms and deletes by the code in column 0. Each operation opens
' and closes its own connection built from the shared connection-string pieces.
Imports ADODB

Public Class FrmProvincias
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmProvincias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        ' The connection string is the concatenation of three module-level values.
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As New ADODB.Recordset
        Try
        rs.Open("select codigo,nombre from provincias ORDER BY codigo", cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        'luego agregamos los datos a la cuadricula
        GRILLA.FormatString = "CODIGO |CONCEPTO                                                                                                                                        "

        ' Resetting to the header row alone keeps a reload from duplicating rows.
        GRILLA.Rows = 1
        While Not rs.EOF
            GRILLA.Rows = GRILLA.Rows + 1
            GRILLA.TextMatrix(GRILLA.Rows - 1, 0) = rs.Fields("codigo").Value
            GRILLA.TextMatrix(GRILLA.Rows - 1, 1) = rs.Fields("nombre").Value
            rs.MoveNext()
        End While

        Finally
            ' The recordset is closed only if it is open, since rs.Open may have failed before
            ' opening it.
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            cn.Close()
        End Try
    End Sub

    Private Sub GRILLA_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRILLA.Enter
    End Sub


    Private Sub GRILLA_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles GRILLA.KeyDownEvent
        Dim CODIGO, NOMBRE As String
        If e.keyCode = Keys.Insert Then
            CODIGO = InputBox("Ingrese el codigo", "Codigo")
            NOMBRE = InputBox("Ingrese el nombre", "concepto")
            ' Only when both prompts are empty is the insert skipped, so one empty value is still
            ' inserted.
            If CODIGO = "" And NOMBRE = "" Then Exit Sub
            Dim cn As New ADODB.Connection
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)

            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "insert into provincias (codigo,nombre)values (?,?)"
            Try
            ' Math.Max keeps the declared parameter size at least 1, so an empty code gets size 1
            ' instead of 0.
            cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(CODIGO)), CODIGO))
            cmd.Parameters.Append(cmd.CreateParameter("nombre", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(NOMBRE)), NOMBRE))
            cmd.Execute()
            Finally
                cn.Close()
            End Try
            MsgBox("Registro Ingresado", MsgBoxStyle.Information, "")
            ' The new row is appended at the end and not re-sorted, so it can sit out of codigo
            ' order until the next load.
            GRILLA.Rows = GRILLA.Rows + 1
            GRILLA.TextMatrix(GRILLA.Rows - 1, 0) = CODIGO

            GRILLA.TextMatrix(GRILLA.Rows - 1, 1) = NOMBRE


        End If

        If e.keyCode = Keys.Delete Then
            ' Delete in the name column first blanks that cell, which lets the check below go on
            ' to the confirmation.
            If GRILLA.Col = 1 Then
                GRILLA.Text = ""
            End If
        End If
        If e.keyCode = Keys.Delete Then
            ' In the code column, deletion only proceeds if the cell was already blank.
            If Trim(GRILLA.TextMatrix(GRILLA.Row, GRILLA.Col)) = "" Then
                If MsgBox("Borrar registro", MsgBoxStyle.YesNo, "Informacion") = vbYes Then
                    Dim cn As New ADODB.Connection
                    cn.CursorLocation = CursorLocationEnum.adUseClient
                    cn.Open(NombreCONEXION & NombreBD & contraseñabd)

                    ' The key is always read from column 0 of the current row, whatever column is
                    ' selected.
                    Dim codigoBorrar As String = GRILLA.TextMatrix(GRILLA.Row, 0)
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = cn
                    cmd.CommandText = "delete from provincias where codigo=?"
                    Try
                    cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(codigoBorrar)), codigoBorrar))
                    cmd.Execute()
                    Finally
                        cn.Close()
                    End Try
                    MsgBox("Registro eliminado", MsgBoxStyle.Information, "")
                    ' When only one data row remains, the grid is shrunk to its fixed rows instead
                    ' of calling RemoveItem.
                    If GRILLA.Rows > GRILLA.FixedRows + 1 Then
                        GRILLA.RemoveItem(GRILLA.Row)
                    Else
                        GRILLA.Rows = GRILLA.FixedRows
                    End If
                Else
                End If
            End If
        End If


    End Sub

    Private Sub GRILLA_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles GRILLA.KeyPressEvent
        ' Typed characters go into the grid only, never the database; backspace, enter, escape,
        ' the bar and the apostrophe are ignored.
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If GRILLA.Col = 0 Or GRILLA.Col = 1 Then
                GRILLA.Text = GRILLA.Text + Chr(e.keyAscii)
            End If
        End If
    End Sub
End Class
