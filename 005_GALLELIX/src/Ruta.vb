Imports System.Net

Public Class Ruta
#Region "PROPIEDADES"

    Public Property Status As String
    Public Property Copyright As String
    ''' <summary>
    ''' Filled by CalcularRuta with the text of each waypoint_index node, in document order.
    ''' </summary>
    Public Property OrdenHitos As ArrayList = New ArrayList()
    Public Property TiempoTotal As ArrayList = New ArrayList()
    Public Property IDruta As String
    ''' <summary>
    ''' Per-leg distance values taken from leg/distance/value, one entry per leg node.
    ''' </summary>
    Public Property DistanciaTotal As ArrayList = New ArrayList()
    ''' <summary>
    ''' Per-leg duration values taken from leg/duration/value, one entry per leg node.
    ''' </summary>
    Public Property DuracionTotal As ArrayList = New ArrayList()
    ''' <summary>
    ''' Holds the full URL of the latest request. It is set before the request is sent, so it is
    ''' available even when the request fails.
    ''' </summary>
    Public Property PeticionHTTP As String

#End Region

    Public Sub New()
        ' Inicializa las prop.
        Dim property_ As Reflection.PropertyInfo = Nothing
        For Each property_ In Me.GetType().GetProperties()
            property_ = Nothing
        Next
    End Sub 'New

#Region "Enumerados"
    Public Enum TipoTransporte
        Coche = 0
        Andando = 1
        Bibicleta = 2
    End Enum
    Public Enum RestriccionesVias
        Sin_restricciones = 0
        Sin_Peajes = 1
        Sin_Autovias_Autopistas = 2
    End Enum
#End Region

    ''' <summary>
    ''' Returns the step fields grouped five per step: latitude, longitude, duration text, distance
    ''' text and instructions. On any exception it returns whatever Puntos holds at that point. That
    ''' is a one-element array with a Nothing slot if the failure came before the reply was parsed.
    ''' </summary>
    Public Function CalcularRuta(ByVal DireccionOrigen As String, ByVal DireccionDestino As String, Optional ByVal TipoTransport As TipoTransporte = TipoTransporte.Coche, Optional ByVal RestriccionesCarretera As RestriccionesVias = RestriccionesVias.Sin_restricciones, Optional ByVal Hitos As ArrayList = Nothing, Optional optimizar As Boolean = False, Optional region As String = "es", Optional idioma As String = "es") As String()

        ' A partir de las direcciones, devuelve un Array con las coordenadas de los hitos
        ' Si es circular se tiene que indicar la direccion de origen y destino repetida y selccionar la opcion circular.
        Dim DireccionOrg, DireccionDest, direccion_Hitos, opciones_HTML, Rest As String
        Dim Ruta_ As ArrayList
        opciones_HTML = TipoTransport
        ' Asignamos a las variables del transporte el parametro que se envia para la API
        Select Case TipoTransport
            Case 0
                opciones_HTML = "&mode=driving"
            Case 1
                opciones_HTML = "&mode=walking"
            Case 2
                opciones_HTML = "&mode=bicycling"
        End Select

        ' Asignamos a las DireccionOrg/Direccion_Dest el parametro que se envia para la API
        DireccionOrg = Uri.EscapeDataString(DireccionOrigen).Replace("%20", "+")
        DireccionOrg = "&origin=" & DireccionOrg

        DireccionDest = Uri.EscapeDataString(DireccionDestino).Replace("%20", "+")
        DireccionDest = "&destination=" & DireccionDest

        ' Asignamos a los HITOS el parametro que se envia para la API
        If optimizar = True Then
            ' Each waypoint is appended followed by |, so the list ends with a trailing separator.
            ' With optimize set, optimize:true comes first in the list.
            direccion_Hitos = "&waypoints=optimize:true|"
        Else
            direccion_Hitos = "&waypoints="
        End If

        If Hitos IsNot Nothing Then
            For Each Hito In Hitos
                Dim direccion As String
                direccion = Uri.EscapeDataString(Hito.ToString()).Replace("%20", "+")
                direccion_Hitos = direccion_Hitos & direccion & "|"
            Next
        Else
            ' Without waypoints the whole parameter is dropped, including any optimize prefix.
            direccion_Hitos = ""
        End If

        ' Asignamos a las restricciones el parametro que se envia para la API
        Rest = ""
        Select Case RestriccionesCarretera
            Case 0
                Rest = ""
            Case 1
                Rest = "&avoid=tolls"
            Case 2
                Rest = "&avoid=highways"
        End Select

        region = "&region=" & region

        idioma = "&language=" & idioma

        ' Creamos la URL
        Dim URL As String = My.Settings.DireccionRuta & DireccionOrg & DireccionDest & direccion_Hitos & opciones_HTML & Rest & idioma & region & "&sensor=false&key=YOUR_API_KEY"
        PeticionHTTP = URL
        Ruta_ = New ArrayList()
        Dim Puntos(0) As String

        ' Creamos la solicitud Web (WebRequest)
        Dim myReq As HttpWebRequest = DirectCast(HttpWebRequest.Create(URL), HttpWebRequest)
        ' The timeout is in milliseconds, so GetResponse gives up after five seconds and the
        ' exception goes to the Catch below.
        myReq.Timeout = 5000

        Try
            Using myResp As System.Net.WebResponse = myReq.GetResponse()
            ' Genera el manejador de respuestas
            Dim streamResponse As System.IO.Stream = myResp.GetResponseStream()
            ' Procesa la respuesta en el flujo
            Dim xmlReader As System.Xml.XPath.XPathDocument = New System.Xml.XPath.XPathDocument(streamResponse)
            ' Crea el objeto documento
            Dim xmlNav As System.Xml.XPath.XPathNavigator = xmlReader.CreateNavigator()
            ' Crear el objeto navegador

            Dim Estado, Puntox, Puntoy, DistanciaParaAlcanzarHito, DistanciaTotalXml, Copyrights, PuntosRuta, Hitosr, DuracionHaDestino, DuracionParaAlcanzarHito, Instrucciones, resumen, DuracionHaDestHito As String


            Estado = "DirectionsResponse/status"
            Puntox = "DirectionsResponse/route/leg/step/start_location/lat"
            Puntoy = "DirectionsResponse/route/leg/step/start_location/lng"
            DuracionParaAlcanzarHito = "DirectionsResponse/route/leg/step/duration/text"
            DistanciaParaAlcanzarHito = "DirectionsResponse/route/leg/step/distance/text"
            Instrucciones = "DirectionsResponse/route/leg/step/html_instructions"
            resumen = "DirectionsResponse/route/summary"
            Copyrights = "DirectionsResponse/route/copyrights"
            Hitosr = "DirectionsResponse/route/waypoint_index"
            DuracionHaDestino = "DirectionsResponse/route/leg/duration/value"
            DistanciaTotalXml = "DirectionsResponse/route/leg/distance/value"
            DuracionHaDestHito = "DirectionsResponse/route/leg/step/duration/value"
            PuntosRuta = "DirectionsResponse/route/leg/step/polyline/points"
            ' Direcciones XPath

            Dim nodeIter As System.Xml.XPath.XPathNodeIterator

            nodeIter = xmlNav.Select(Estado)
            While nodeIter.MoveNext()
                Status = nodeIter.Current.Value
            End While


            nodeIter = xmlNav.Select(Copyrights)
            While nodeIter.MoveNext()
                Copyright = nodeIter.Current.Value
            End While

            OrdenHitos.Clear()
            DuracionTotal.Clear()
            DistanciaTotal.Clear()
            nodeIter = xmlNav.Select(Hitosr)
            While nodeIter.MoveNext()
                ' These lists are cleared above, so each call on the same instance starts
                ' from empty.
                OrdenHitos.Add(nodeIter.Current.Value)
            End While

            nodeIter = xmlNav.Select(resumen)
            While nodeIter.MoveNext()
                IDruta = nodeIter.Current.Value
            End While

            nodeIter = xmlNav.Select(DuracionHaDestino)
            While nodeIter.MoveNext()
                DuracionTotal.Add(nodeIter.Current.Value)
            End While

            nodeIter = xmlNav.Select(DistanciaTotalXml)
            While nodeIter.MoveNext()
                DistanciaTotal.Add(nodeIter.Current.Value)
            End While

            Dim busqueda As String() = {Puntox, Puntoy, DuracionParaAlcanzarHito, DistanciaParaAlcanzarHito, Instrucciones}
            Dim flowers As New ArrayList(busqueda)

            ' The selectors run one after another. Ruta_ therefore holds all latitudes, then all
            ' longitudes, then the step duration texts, distance texts and instructions, each
            ' block in step order.
            For Each selector In flowers
                nodeIter = xmlNav.Select(CType(selector, String))
                While nodeIter.MoveNext()
                    Ruta_.Add(nodeIter.Current.Value)
                End While
            Next

            Dim long_ As Integer
            long_ = Ruta_.Count()

            ' With no step nodes, long_ is 0 and ReDim gives an empty array, so the loop below is
            ' skipped and an empty result is returned.
            ReDim Puntos(long_ - 1)

            Dim x As Integer
            x = 0


            ' part is the block length, which equals the step count when every selector matched
            ' once per step. Example: 3 steps give 15 values and part = 3; for i = 1, Ruta_(1),
            ' (4), (7), (10) and (13) go to Puntos(5) to Puntos(9), the second step's five fields.
            Dim part As Object = CInt(long_ / 5)

            For i As Long = 0 To part - 1
                Puntos(x) = Ruta_.Item(i)
                Puntos(x + 1) = Ruta_.Item(i + part)
                Puntos(x + 2) = Ruta_.Item(i + part + part)
                Puntos(x + 3) = Ruta_.Item(i + part + part + part)
                Puntos(x + 4) = Ruta_.Item(i + part + part + part + part)
                x = x + 5

            Next

            streamResponse.Close()
            End Using
        Catch ex As Exception
            ' Timeouts, network errors, XML parse errors and indexing errors all end up as this
            ' one status, and the exception itself is not kept.
            Status = "UNKNOWN_ERROR"
        End Try


        Return Puntos

    End Function


End Class
