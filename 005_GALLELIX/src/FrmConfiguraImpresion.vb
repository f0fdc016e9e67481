''' <summary>
''' Print-layout editor of a pre-printed form. The caller names the report in lbl_reporte, adds
''' each printable field with agregaitem (tipo "unico": printed once; "recursivo": once per detail
''' line), shows the form and calls presentar_campos. Positions are kept in the registry, section
''' "CONFIGURA IMPRESION " + report name, key = campo, value "x;y" in millimetres.
''' </summary>
Public Class FrmConfiguraImpresion
    Private campos As New List(Of String())

    Public Sub agregaitem(ByVal campo As String, ByVal etiqueta As String, ByVal tipo As String)
        ' Adding a field again replaces it, so a second opening does not repeat the list.
        For i = 0 To campos.Count - 1
            If campos(i)(0) = campo Then
                campos(i) = New String() {campo, etiqueta, tipo}
                Exit Sub
            End If
        Next
        campos.Add(New String() {campo, etiqueta, tipo})
    End Sub

    Public Sub presentar_campos()
        Dim posicion() As String
        grilla.Rows.Clear()
        For Each item As String() In campos
            posicion = Split(GetSetting(NOMBREINFACO, "CONFIGURA IMPRESION " & lbl_reporte.Text, item(0), "0;0") & ";0", ";")
            grilla.Rows.Add(item(0), item(1), item(2), Val(posicion(0)), Val(posicion(1)))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For Each fila As DataGridViewRow In grilla.Rows
            SaveSetting(NOMBREINFACO, "CONFIGURA IMPRESION " & lbl_reporte.Text, fila.Cells(0).Value, Val(fila.Cells(3).Value & "") & ";" & Val(fila.Cells(4).Value & ""))
        Next
        MsgBox("Configuración guardada", MsgBoxStyle.Information, "Impresión")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
