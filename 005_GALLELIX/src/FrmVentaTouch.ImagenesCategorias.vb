' Handles the screen-saver and inactivity events of the touch sales form and rotates the pictures
' on its category buttons. Mouse moves and checkbox changes reset the shared inactivity counter,
' and clicking the protector image sets the exit flag and turns both lock buttons green. In
' category mode, each timer tick picks one grid button at random. A random photo from that
' button's category in the current warehouse then replaces the button's background.
Imports System.IO
Imports System.Math
Imports System.text
Partial Public Class FrmVentaTouch
    Inherits System.Windows.Forms.Form

    Private Sub pic_imagenes_protector_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_imagenes_protector.Click
        G_saliendo_protector = True
        btn_bloquea_pantalla_arriba.BackColor = Color.Green
        btn_bloquea_pantalla_abajo.BackColor = Color.Green
    End Sub

    Private Sub FrmVentaTouch_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        G_contador_segundos_inactividad = 0
    End Sub

    Private Sub chk_volver_menu_categorias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_volver_menu_categorias.CheckedChanged
        G_contador_segundos_inactividad = 0
    End Sub

    Private Sub chk_protector_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_protector.CheckedChanged
        G_contador_segundos_inactividad = 0
    End Sub

    Private Sub Timer_cambiar_imagen_categorias_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_cambiar_imagen_categorias.Tick
        ' When any statement fails, execution skips it and continues with the next one, so the
        ' tick handler does not stop.
        On Error Resume Next
        Dim vcategoria As String
        Dim Cn_foto As ADODB.Connection
        Dim Rst_foto As ADODB.Recordset
        Dim l_x As System.Random = New System.Random()
        ' Both variables refer to the same Random instance, so the row and column picks come from
        ' one sequence.
        Dim l_y As System.Random = l_x
        Dim vnumero_x As Integer
        Dim vnumero_y As Integer
        Dim vnumero_foto As Integer
        Dim vnumero_entra_foto As Integer
        If G_tipo = "Categorias" Then
            ' The upper bound of Next is exclusive, so with G_pics_x = 4 the pick is 1 to 4.
            vnumero_x = l_x.Next(1, G_pics_x + 1)
            vnumero_y = l_y.Next(1, G_pics_y + 1)
            Cn_foto = New ADODB.Connection
            Cn_foto.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Cn_foto.Open(NombreCONEXION & NombreBD & contraseñabd)
            ' Button names join the two indexes with no separator, so x=1 and y=2 gives "boton12".
            ' The button's Tag holds its category.
            vcategoria = Me.Controls.Item("boton" & vnumero_x & vnumero_y).Tag
            Rst_foto = New ADODB.Recordset
            ' Doubling single quotes keeps a category such as O'Neil inside the SQL literal.
            Rst_foto.Open("SELECT FOTO FROM PRODUCTOS WHERE foto <> 'OpenFileDialog1' AND CATEGORIA = '" & Replace(vcategoria, "'", "''") & "' and cbodega=" & CODIGOBODEGA, Cn_foto, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If Rst_foto.EOF = False Then
                ' The client-side cursor makes RecordCount available, so with 3 rows the pick is 1
                ' to 3.
                vnumero_foto = l_x.Next(1, Rst_foto.RecordCount + 1)
                For vnumero_entra_foto = 1 To Rst_foto.RecordCount
                    If vnumero_foto = vnumero_entra_foto Then

                        If System.IO.File.Exists(Rst_foto!foto) = True Then
                            Dim l_anterior As Image = Me.Controls.Item("boton" & vnumero_x & vnumero_y).BackgroundImage
                            Me.Controls.Item("boton" & vnumero_x & vnumero_y).BackgroundImage = Image.FromFile(Rst_foto!foto)
                            ' The old image is disposed only when it is neither the shared
                            ' no-photo image nor the image that was just set.
                            If l_anterior IsNot Nothing AndAlso l_anterior IsNot btn_sin_foto.BackgroundImage AndAlso l_anterior IsNot Me.Controls.Item("boton" & vnumero_x & vnumero_y).BackgroundImage Then l_anterior.Dispose()
                        Else
                            ' A missing file falls back to the shared placeholder image.
                            Me.Controls.Item("boton" & vnumero_x & vnumero_y).BackgroundImage = btn_sin_foto.BackgroundImage
                        End If

                    End If
                    Rst_foto.MoveNext()
                Next

            End If
            Rst_foto.Close()
            Cn_foto.Close()
        End If
    End Sub
End Class
