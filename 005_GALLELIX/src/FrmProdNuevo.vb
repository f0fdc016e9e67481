''' <summary>
''' Product maintenance of the current warehouse (productos). The menu and the global search show it
''' as an MDI child; the purchase notes open it with F2 as a modal dialog to create a product while
''' typing a purchase.
''' </summary>
Public Class FrmProdNuevo

    ''' <summary>
    ''' The purchase notes call ShowDialog on the default instance, which the menu may already show
    ''' as an MDI child; a child cannot be modal, so a second window opens modally instead, with the
    ''' same code.
    ''' </summary>
    Public Shadows Function ShowDialog() As System.Windows.Forms.DialogResult
        If Me.MdiParent IsNot Nothing Then
            Using modal As New FrmProdNuevo
                Return modal.ShowDialog()
            End Using
        End If
        Return MyBase.ShowDialog()
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        txtcodigo.Text = ""
        txtdescripcion.Text = ""
        txtcosto.Text = ""
        txtprecio.Text = ""
        chkiva.Checked = True
        txtcodigo.Focus()
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        ' Enter shows the product of that code, when it exists in the current warehouse.
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        cmd.ActiveConnection = cn
        cmd.CommandText = "select descripcion,costo,precio,conosiniva from productos where codigo=? and cbodega=?"
        cmd.Parameters.Append(cmd.CreateParameter("codigo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtcodigo.Text))
        cmd.Parameters.Append(cmd.CreateParameter("cbodega", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CODIGOBODEGA & ""))
        rs.Open(cmd)
        If Not rs.EOF Then
            txtdescripcion.Text = rs.Fields("descripcion").Value & ""
            txtcosto.Text = rs.Fields("costo").Value & ""
            txtprecio.Text = rs.Fields("precio").Value & ""
            chkiva.Checked = (rs.Fields("conosiniva").Value & "" = "*")
        End If
        rs.Close()
        cn.Close()
        txtdescripcion.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtcodigo.Text) = "" Or Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese el codigo y la descripcion", MsgBoxStyle.Information, "Productos")
            Exit Sub
        End If
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        Dim existe As Boolean
        Dim iva As String = IIf(chkiva.Checked, "*", " ")
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        cmd.ActiveConnection = cn
        cmd.CommandText = "select codigo from productos where codigo=? and cbodega=?"
        cmd.Parameters.Append(cmd.CreateParameter("codigo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Trim(txtcodigo.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("cbodega", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CODIGOBODEGA & ""))
        rs.Open(cmd)
        existe = Not rs.EOF
        rs.Close()
        cmd = New ADODB.Command
        cmd.ActiveConnection = cn
        If existe Then
            cmd.CommandText = "update productos set descripcion=?,costo=?,precio=?,conosiniva=? where codigo=? and cbodega=?"
        Else
            ' The other columns start as a product moved in from another branch does; no ledger account
            ' of its own, so a purchase takes the document type's expense account.
            cmd.CommandText = "insert into productos(descripcion,costo,precio,conosiniva,codigo,cbodega,categoria,preciom,stock,minimo,maximo,fechacreacion,stockinicial,eti1,eti2,unid1,unid2,precio3,porc3,FOTO,porcpvp,porcmay,etiqueta,codigocuenta,estado_desactivado) values(?,?,?,?,?,?,' ',?,0,0,0,?,0,'UNID',' ',1,0,?,0,'OpenFileDialog1',0,0,' ','','NO')"
        End If
        cmd.Parameters.Append(cmd.CreateParameter("descripcion", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Trim(txtdescripcion.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("costo", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtcosto.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("precio", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtprecio.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("conosiniva", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, iva))
        cmd.Parameters.Append(cmd.CreateParameter("codigo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Trim(txtcodigo.Text)))
        cmd.Parameters.Append(cmd.CreateParameter("cbodega", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CODIGOBODEGA & ""))
        If Not existe Then
            cmd.Parameters.Append(cmd.CreateParameter("preciom", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtprecio.Text)))
            cmd.Parameters.Append(cmd.CreateParameter("fechacreacion", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , Now.Date))
            cmd.Parameters.Append(cmd.CreateParameter("precio3", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(txtprecio.Text)))
        End If
        cmd.Execute()
        cn.Close()
        MsgBox("Producto guardado", MsgBoxStyle.Information, "Productos")
    End Sub
End Class
