' Lists every account in a grid and lets the user type a new code for a row by double-clicking it.
' Button2 then renames each chosen code in cuentas, transacciones and the four COMPROBANTE detail
' tables. The rename runs in two passes over the grid on one connection. The first pass moves each
' code to a "~"-prefixed value, and the second strips the prefix through EjecutarMdl. The grid is
' then updated to match.
Imports ADODB
Public Class FrmCuentaactualizacodigo

    Private Sub FrmCuentaactualizacodigo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        g.Rows = 1
        Me.Top = 1
        Me.Left = 1
        ' Each caption's padded length sets its column width; column 3 starts blank and holds the
        ' pending new code for its row.
        g.FormatString = "CUENTA                |NOMBRE                                                                                   |TIPO                    |NUEVO CODIGO DE CUENTA "
        Dim oconsulta As New ADODB.Connection
        Dim rs As ADODB.Recordset
        oconsulta.CursorLocation = CursorLocationEnum.adUseClient
        oconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        ' Hiding the grid while rows are added keeps it from redrawing once per record.
        g.Visible = False
        rs = New ADODB.Recordset
        rs.Open("select CUENTA,NOMBRECUENTA,tipo from cuentas order by cuenta", oconsulta, ADODB.CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        Do While rs.EOF = False
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = rs.Fields("cuenta").Value
            g.TextMatrix(g.Rows - 1, 1) = rs.Fields("NOMBRECUENTA").Value
            g.TextMatrix(g.Rows - 1, 2) = rs.Fields("TIPO").Value

            rs.MoveNext()
        Loop
        rs.Close()
        oconsulta.Close()
        g.Visible = True

    End Sub

    Private Sub g_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.DblClick
        Dim nuevocodigo As String = ""
        ' The prompt starts with the row's current code, and a cancelled prompt returns an empty
        ' string, which clears any pending code because both update loops skip blank rows.
        nuevocodigo = InputBox("Ingrese nuevo codigo de cuenta contable", , g.TextMatrix(g.Row, 0))
        g.TextMatrix(g.Row, 3) = nuevocodigo
    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("Se actualizaran las cuentas a los nuevos codigos digitados")
        Dim oconsulta As New ADODB.Connection
        Dim rs As ADODB.Recordset
        oconsulta.CursorLocation = CursorLocationEnum.adUseClient
        oconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        ' Answering No closes the connection before any update has run, so nothing is renamed.
        If MsgBox("Actualizar codigos de cuentas", vbYesNo) = vbNo Then
            oconsulta.Close()
            Exit Sub
        End If
        For I As Long = 1 To g.Rows - 1
            If Trim(g.TextMatrix(I, 3)) <> "" Then
                ' Doubling single quotes keeps a quote in a code from ending the SQL string
                ' literal. A new code may be the current code of a row renumbered later, so this
                ' pass gives the account "~" and its new code, and the next pass drops the "~".
                Dim nuevo As String = "~" & Replace(g.TextMatrix(I, 3), "'", "''")
                Dim anterior As String = Replace(g.TextMatrix(I, 0), "'", "''")
                oconsulta.Execute("update cuentas set cuenta='" & nuevo & "' where cuenta='" & anterior & "'")
                oconsulta.Execute("update transacciones set cuenta='" & nuevo & "' where cuenta='" & anterior & "'")
                oconsulta.Execute("update COMPROBANTECAJAD set codigo='" & nuevo & "' where codigo='" & anterior & "'")
                oconsulta.Execute("update COMPROBANTEEGRD set codigo='" & nuevo & "' where codigo='" & anterior & "'")
                oconsulta.Execute("update COMPROBANTEINGD set codigo='" & nuevo & "' where codigo='" & anterior & "'")
                oconsulta.Execute("update COMPROBANTEDIARIOD set codigo='" & nuevo & "' where codigo='" & anterior & "'")
            End If
        Next I
        ' Swap example: if row A gets new code B and row B gets new code A, pass one writes ~B and
        ' ~A, and this pass turns them into B and A without two accounts ever sharing a code.
        For I As Long = 1 To g.Rows - 1
            If Trim(g.TextMatrix(I, 3)) <> "" Then
                ' EjecutarMdl receives the SQL with ? placeholders followed by the values in
                ' placeholder order: the new code, then its "~" form.
                EjecutarMdl(oconsulta, "update cuentas set cuenta=? where cuenta=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                EjecutarMdl(oconsulta, "update transacciones set cuenta=? where cuenta=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                EjecutarMdl(oconsulta, "update COMPROBANTECAJAD set codigo=? where codigo=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                EjecutarMdl(oconsulta, "update COMPROBANTEEGRD set codigo=? where codigo=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                EjecutarMdl(oconsulta, "update COMPROBANTEINGD set codigo=? where codigo=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                EjecutarMdl(oconsulta, "update COMPROBANTEDIARIOD set codigo=? where codigo=?", g.TextMatrix(I, 3), "~" & g.TextMatrix(I, 3))
                ' Copying the new code into column 0 makes it the current code if the button is
                ' pressed again, and clearing column 3 stops that row from being renamed twice.
                g.TextMatrix(I, 0) = g.TextMatrix(I, 3)
                g.TextMatrix(I, 3) = ""
            End If
        Next I
        oconsulta.Close()
        MsgBox("Listo")
    End Sub
End Class
