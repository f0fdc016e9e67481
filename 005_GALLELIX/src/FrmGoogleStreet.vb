Imports System.Net ' Para trabajar con internet
Public Class FrmGoogleStreet
    Public Property URLimagen As String
    ' Esta función devuelve un gráfico (UNA IMAGEN DE GOOGLE STREET VIEW)
    Public Function StreetView(ByVal direccion As String, ByVal tamañoImagen As Size, _
                               Optional ByVal GiroHorizontal As Integer = -1, _
                               Optional ByVal GiroVertical As Integer = 0, Optional _
                               ByVal zoom As Integer = 90)
        Dim img As New System.Drawing.Bitmap(tamañoImagen.Width, tamañoImagen.Height) ' Crear el objeto de imagen en blanco
        ' Width 600 and height 300 give "size=600x300", the first query parameter.
        Dim tamañoURL As String = ("size=" & tamañoImagen.Width & "x" & tamañoImagen.Height)
        ' The address is percent-encoded, spaces as "+", so every character reaches the query as a
        ' literal value.
        direccion = Uri.EscapeDataString(direccion).Replace("%20", "+")
        direccion = "&location=" & direccion
        ' The default of -1 leaves out the heading parameter entirely; any other value, such as
        ' 90, becomes "&heading=90".
        Dim giro As String = If(GiroHorizontal = -1, "", "&heading=" & GiroHorizontal)
        Dim pitch As String = "&pitch=" & GiroVertical
        Dim fov As String = "&fov=" & zoom
        ' "size=" follows the configured prefix directly, with no separator, so that setting must
        ' supply everything up to the start of the query string.
        Dim URL = My.Settings.DireccionStreetView & tamañoURL & direccion & giro & pitch & fov & "&sensor=false&key=YOUR_API_KEY"
        ' The URL is stored before the download so the caller can show the request even when no
        ' image comes back.
        URLimagen = URL
        ' This replaces the blank bitmap, and it is Nothing when the download or decoding failed.
        img = ImagenDesdeURL(URL)
        Return img
    End Function
    Public Function ImagenDesdeURL(ByVal URL As String)
        Dim OImagen As System.Drawing.Bitmap = Nothing
        Try
            Dim solicitud As System.Net.WebRequest
            Dim respuesta As System.Net.WebResponse
            Dim corrientedatos As IO.Stream
            solicitud = WebRequest.Create(URL)
            respuesta = solicitud.GetResponse()
            Using respuesta
                corrientedatos = respuesta.GetResponseStream()
                ' A bitmap read from a stream depends on that stream, which closes with the
                ' response, so a copy is kept and the original is disposed.
                Using original As New Bitmap(corrientedatos)
                    OImagen = New Bitmap(original)
                End Using
            End Using
        Catch ex As Exception
            ' Ocurrió un error, devolver una imagen nula.
        End Try
        ' This stays Nothing whenever the request, the response or the decoding threw.
        Return OImagen
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The up-down values are Decimal and are converted for Size, while the three scroll bars
        ' supply heading, pitch and field of view.
        PictureBox1.Image = StreetView(txtDireccion.Text, New Size(Convert.ToInt32(nupAncho.Value), Convert.ToInt32(nupAlto.Value)), HShorizontal.Value, HsVertical.Value, HsZoom.Value)
        txtURL.Text = URLimagen
    End Sub

    ''' <summary>
    ''' The label tracks the bar while it is dragged, and the other two bars do the same for their
    ''' labels.
    ''' </summary>
    Private Sub HsVertical_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HsVertical.Scroll
        lblvert.Text = HsVertical.Value
    End Sub

    Private Sub HShorizontal_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HShorizontal.Scroll
        lblhoriz.Text = HShorizontal.Value
    End Sub

    Private Sub HsZoom_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HsZoom.Scroll
        lblzoom.Text = HsZoom.Value
    End Sub

    Private Sub FrmGoogleStreet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
