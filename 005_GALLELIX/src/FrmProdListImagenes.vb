''' <summary>
''' Lists the active products of the current warehouse with their photos in a grid, and hands a
''' report of that listing to an external program. Button1 queries products over ADODB with the
''' warehouse code as a bound parameter, adding one tall row per product and drawing the picture
''' loaded from its stored file path. Button2 saves the warehouse code and current directory as
''' application settings, then launches the executable with a report switch.
''' </summary>
Public Class FrmProdListImagenes

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorCarga
        grilla.FormatString = "CODIGO     | DESCRIPCION                                                    |  FOTO                                        "
        Dim canal As New ADODB.Connection
        Dim res As New ADODB.Recordset
        canal.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        canal.Open(NombreCONEXION + NombreBD + contraseñabd)
        ' Drops every data row and keeps only the header, so repeated clicks rebuild the list.
        grilla.Rows = 1
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = canal
        cmd.CommandText = "select * from productos where estado_desactivado='no' and cbodega=? and foto <>'OpenFileDialog1'"
        ' Appending an empty string turns a Nothing warehouse code into an empty string.
        cmd.Parameters.Append(cmd.CreateParameter("cbodega", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CODIGOBODEGA & ""))
        res.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        While Not res.EOF
            grilla.Rows = grilla.Rows + 1
            grilla.RowHeight(grilla.Rows - 1) = 2500
            grilla.TextMatrix(grilla.Rows - 1, 0) = res.Fields("codigo").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = res.Fields("descripcion").Value
            ' The selected cell must be column 2 of the new row because CellPicture draws there.
            grilla.Row = grilla.Rows - 1
            grilla.Col = 2
            ' A missing or unreadable image file leaves the cell blank and the loop goes on; the
            ' next handler switch restores normal error reporting.
            On Error Resume Next
            If res.Fields("foto").Value <> "OpenFileDialog1" Then
                Dim foto As Image = Nothing
                foto = Image.FromFile(res.Fields("FOTO").Value)
                grilla.CellPicture = foto
                foto.Dispose()
            End If
            On Error GoTo ErrorCarga

            res.MoveNext()
        End While
        res.Close()
        canal.Close()
        Exit Sub
ErrorCarga:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveSetting(NOMBREINFACO, "REPINV", "CODIGOBODEGA", CODIGOBODEGA)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe" + " /" + "REPIMAGENES", vbNormalFocus)
    End Sub


End Class
