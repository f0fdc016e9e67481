Imports ADODB
Partial Public Class FrmVentaNC
    ''' <summary>
    ''' Grid keys (the handler was missing): F1 lists the lines of the chosen document still open
    ''' (work table productosFactura, built by CargarProductosdeFactura) and fills the current row
    ''' with warehouse, code, description, price, open quantity, VAT flag, unit and conversion;
    ''' Enter goes to the next row, adding one after a row with a quantity; Supr clears the cell.
    ''' </summary>
    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        If e.keyCode = 112 Then
            PresentarLista("select codigo,descripcion from productosFactura order by descripcion", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                Dim cn As New Connection
                cn.CursorLocation = CursorLocationEnum.adUseClient
                cn.Open(NombreCONEXION & NombreBD & contraseñabd)
                Dim cmd As New Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "select * from productosFactura where codigo=?"
                cmd.Parameters.Append(cmd.CreateParameter("codigo", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, CodigoSeleccionado))
                Dim rs As Recordset = cmd.Execute()
                If rs.EOF = False Then
                    g.TextMatrix(g.Row, 0) = rs.Fields("cbodega").Value & ""
                    g.TextMatrix(g.Row, 1) = rs.Fields("codigo").Value & ""
                    g.TextMatrix(g.Row, 2) = Trim(rs.Fields("descripcion").Value & "")
                    g.TextMatrix(g.Row, 4) = Val(rs.Fields("precio").Value & "")
                    g.TextMatrix(g.Row, 6) = Val(rs.Fields("stock").Value & "")
                    g.TextMatrix(g.Row, 7) = Trim(rs.Fields("conosiniva").Value & "")
                    g.TextMatrix(g.Row, 8) = rs.Fields("eti1").Value & ""
                    g.TextMatrix(g.Row, 9) = IIf(Val(rs.Fields("unid1").Value & "") <= 0, 1, Val(rs.Fields("unid1").Value & ""))
                    g.Col = 3
                End If
                rs.Close()
                cn.Close()
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                Totales()
            End If
        End If
        If e.keyCode = 46 Then
            g.Text = ""
            Totales()
        End If
        If e.keyCode = 13 And g.TextMatrix(g.Row, 3) <> "" Then
            If g.Row = g.Rows - 1 Then g.Rows = g.Rows + 1
            g.Row = g.Row + 1
            g.Col = 1
        End If
    End Sub
End Class
