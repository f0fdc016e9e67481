' Before a payment is recorded, the code checks that no invoice listed in the grid has a date
' later than the payment date. It also lets the user attach a scanned voucher image, view it, and
' store a network folder for such images. The date check opens one ADODB connection for all rows
' and looks up each invoice header in the table that matches the voucher type. The image handlers
' share the picture box and the linked-file label, which the viewer button reads.
Imports ADODB
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 if any FACTURA row fails the date check, otherwise 0. A message is shown for each
    ''' failing row, and rows with no matching header pass.
    ''' </summary>
    Function verificarfechafacturaparaabono() As Long
        Dim cn As New Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
        Dim rs As recordset
        Dim cmd As Command
        Dim fechafact As Date
        Dim c As Long
        ' The loop starts at 1, so row 0 is never checked. Column 0 holds the reference and column
        ' 4 the document type.
        For c = 1 To GrillaCliProv.Rows - 1
            If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Then
                If GrillaCliProv.TextMatrix(c, 4) = "FACTURA" Then
                    rs = New Recordset
                    cmd = New Command
                    cmd.ActiveConnection = cn
                    cmd.CommandText = "select fecha from ingresocab where refingreso=?"
                    ' CDbl throws on a non-numeric reference cell. The Finally block still closes
                    ' the connection.
                    cmd.Parameters.Append(cmd.CreateParameter("refingreso", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, CDbl(GrillaCliProv.TextMatrix(c, 0))))
                    rs.Open(cmd, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    If rs.EOF = False Then
                        fechafact = CDate(rs.Fields("fecha").Value)
                        ' An invoice dated the 10th against a payment dated the 8th fails; equal
                        ' values pass.
                        If fechafact > dtfecha.Value Then
                            MsgBox("La fecha del abono es anterior a la fecha de registro de la compra, ERROR Imposible continuar", MsgBoxStyle.Critical)
                            verificarfechafacturaparaabono = 1
                        End If
                    End If
                    rs.Close()
                End If
            End If
            If cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Then
                If GrillaCliProv.TextMatrix(c, 4) = "FACTURA" Then
                    rs = New Recordset
                    cmd = New Command
                    cmd.ActiveConnection = cn
                    cmd.CommandText = "select fecha from egresocab where refegreso=?"
                    ' Here the reference is sent as text. Math.Max keeps the declared size at
                    ' least 1, so an empty cell still makes a valid parameter.
                    cmd.Parameters.Append(cmd.CreateParameter("refegreso", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(GrillaCliProv.TextMatrix(c, 0))), GrillaCliProv.TextMatrix(c, 0)))
                    rs.Open(cmd, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                    If rs.EOF = False Then
                        fechafact = CDate(rs.Fields("fecha").Value)
                        If fechafact > dtfecha.Value Then
                            MsgBox("La fecha del abono es anterior a la fecha de registro de la venta, ERROR Imposible continuar", MsgBoxStyle.Critical)
                            verificarfechafacturaparaabono = 1
                        End If
                    End If
                    rs.Close()
                End If
            End If
        Next
        Finally
            cn.Close()
        End Try
    End Function
    Private Sub picfoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfoto.Click
        file_comprobante.ShowDialog()
        Dim lugar As String = file_comprobante.FileName
        ' A FileName still equal to "OpenFileDialog1" is taken as no selection, so the current
        ' image and label are left unchanged.
        If lugar = "OpenFileDialog1" Then Exit Sub

        ' The file is read whole into memory, so it is not held open and the image keeps a live stream.
        picfoto.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(lugar)))
        lbl_archivo_relacionado.Text = file_comprobante.FileName
    End Sub

    Private Sub btn_ver_comprobante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ver_comprobante.Click
        ' The label text "vacio" marks that no file is linked.
        If lbl_archivo_relacionado.Text = "vacio" Then
            MsgBox("No hay archivo relacionado para presentar...")
        Else
            ' The viewer receives the same Image object shown here.
            frm_conta_ver_comprobante.picfoto.Image = picfoto.Image
            frm_conta_ver_comprobante.Show()
        End If
    End Sub

    Private Sub btn_configurar_red_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_configurar_red.Click

        dir_comprobantes.ShowDialog()
        ' An empty path, as after cancelling, is treated as a request to remove the stored folder.
        ' Answering Yes saves an empty value and greys the button.
        If dir_comprobantes.SelectedPath = "" Then
            Dim resp As Integer = MsgBox("Desea eliminar el link a la red para los documentos relacionados JPG?", MsgBoxStyle.YesNo)
            If resp = MsgBoxResult.Yes Then
                btn_configurar_red.BackColor = Color.Gray
                SaveSetting(NOMBREINFACO, "PATHRED", "COMPROBANTES_FISICOS", "")
            End If
            Exit Sub
        End If
        SaveSetting(NOMBREINFACO, "PATHRED", "COMPROBANTES_FISICOS", dir_comprobantes.SelectedPath)
        btn_configurar_red.BackColor = Color.LightGreen
        ' Clearing SelectedPath makes the next dialog start empty, so cancelling it leads to the
        ' removal prompt.
        dir_comprobantes.SelectedPath = Nothing

    End Sub
End Class
