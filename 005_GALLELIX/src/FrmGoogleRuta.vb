Public Class FrmGoogleRuta
    ' La ruta entre las dos direcciones segun el servicio de My.Settings.DireccionRuta (Ruta): un
    ' paso por linea (latitud, longitud, duracion, distancia, indicacion) y los totales, o el estado
    ' con que el servicio la rechaza.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim r As New Ruta()
        Dim puntos As String() = r.CalcularRuta(txtorigen.Text, txtdestino.Text)
        lstpuntos.Items.Clear()
        If r.Status <> "OK" Then
            lblresultado.Text = "Estado: " & r.Status
            Exit Sub
        End If
        For i As Integer = 0 To puntos.Length - 5 Step 5
            lstpuntos.Items.Add(puntos(i) & ", " & puntos(i + 1) & "   " & puntos(i + 2) & "   " & puntos(i + 3) & "   " & puntos(i + 4))
        Next
        lblresultado.Text = "Distancia total: " & r.DistanciaTotal.Cast(Of Object).Sum(Function(v) Val(v)) & " m   Duracion total: " & r.DuracionTotal.Cast(Of Object).Sum(Function(v) Val(v)) & " s"
    End Sub
End Class
