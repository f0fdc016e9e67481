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
        txtminimo.Text = "" : txtmaximo.Text = "" : txtcategoria.Text = "" : txtfoto.Text = ""
        txtpreciom.Text = "" : txtprecio3.Text = "" : txtcodigocuenta.Text = ""
        txtcodigo.Focus()
    End Sub

    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        ' Enter shows the product of that code, when it exists in the current warehouse.
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        Dim fila As DataRow = FilaDe(BaseEmpresa, "select descripcion,costo,precio,conosiniva,minimo,maximo,categoria,foto,preciom,precio3,codigocuenta from productos where codigo=? and cbodega=?", txtcodigo.Text, CODIGOBODEGA & "")
        If fila IsNot Nothing Then
            txtdescripcion.Text = fila("descripcion") & ""
            txtcosto.Text = fila("costo") & ""
            txtprecio.Text = fila("precio") & ""
            chkiva.Checked = (fila("conosiniva") & "" = "*")
            txtminimo.Text = fila("minimo") & "" : txtmaximo.Text = fila("maximo") & "" : txtcategoria.Text = Trim(fila("categoria") & "")
            txtfoto.Text = fila("foto") & "" : txtpreciom.Text = fila("preciom") & "" : txtprecio3.Text = fila("precio3") & ""
            txtcodigocuenta.Text = fila("codigocuenta") & ""
        End If
        txtdescripcion.Focus()
    End Sub

    Private Sub txtcategoria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategoria.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcategoria, "select categoria,categoria from categorias order by categoria", "CATEGORIA                          |  CATEGORIA                          ", NombreBD, contraseñabd)
    End Sub

    Private Sub txtcodigocuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigocuenta.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcodigocuenta, ListaCuentasMovimiento, "CUENTA                     |  NOMBRE DE CUENTA                                  ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    ' The picture file, chosen in the file dialog; with none the dialog's own name stays, as the
    ' pictures list and the touch catalogue expect.
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then txtfoto.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(txtcodigo.Text) = "" Or Trim(txtdescripcion.Text) = "" Then
            MsgBox("Ingrese el codigo y la descripcion", MsgBoxStyle.Information, "Productos")
            Exit Sub
        End If
        Dim existe As Boolean = FilaDe(BaseEmpresa, "select codigo from productos where codigo=? and cbodega=?", Trim(txtcodigo.Text), CODIGOBODEGA & "") IsNot Nothing
        Dim sql As String
        If existe Then
            sql = "update productos set descripcion=?,costo=?,precio=?,conosiniva=?,minimo=?,maximo=?,categoria=?,FOTO=?,preciom=?,precio3=?,codigocuenta=? where codigo=? and cbodega=?"
        Else
            ' The other columns start as a product moved in from another branch does; without an
            ' account of its own a purchase takes the document type's expense account.
            sql = "insert into productos(descripcion,costo,precio,conosiniva,minimo,maximo,categoria,FOTO,preciom,precio3,codigocuenta,codigo,cbodega,fechacreacion,stock,stockinicial,eti1,eti2,unid1,unid2,porc3,porcpvp,porcmay,etiqueta,estado_desactivado) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,'UNID',' ',1,0,0,0,0,' ','NO')"
        End If
        ' Without a wholesale price or third price they are the price, as before those fields.
        Dim valores As New List(Of Object) From {Trim(txtdescripcion.Text), Val(txtcosto.Text), Val(txtprecio.Text), IIf(chkiva.Checked, "*", " "), Val(txtminimo.Text), Val(txtmaximo.Text),
                   IIf(Trim(txtcategoria.Text) = "", " ", Trim(txtcategoria.Text)), IIf(Trim(txtfoto.Text) = "", "OpenFileDialog1", Trim(txtfoto.Text)),
                   Val(IIf(Trim(txtpreciom.Text) = "", txtprecio.Text, txtpreciom.Text)), Val(IIf(Trim(txtprecio3.Text) = "", txtprecio.Text, txtprecio3.Text)), Trim(txtcodigocuenta.Text),
                   Trim(txtcodigo.Text), CODIGOBODEGA & ""}
        If Not existe Then valores.Add(Now.Date)
        EjecutarEn(BaseEmpresa, sql, valores.ToArray())
        MsgBox("Producto guardado", MsgBoxStyle.Information, "Productos")
    End Sub
End Class
