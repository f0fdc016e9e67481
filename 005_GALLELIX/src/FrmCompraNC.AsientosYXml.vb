' Gives the purchase credit-note form its journal-entry report buttons, its provider lookup, its
' total recalculation and its XML import. Buttons 15, 16 and 18 share one flow: they map the
' cmbtipodoc text to a prefix, look up an entry code for the selected grid row, refresh the
' accounting for the current month, store the working directory setting and then start an external
' report program with that code. The XML import fills the date, authorization and concept fields.
' It reads each value with recuperarvalorcampoXML, which finds the tag by plain text search and
' rereads the file on every call.
Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim tipo As String
        ' This is the default prefix, so any cmbtipodoc text other than the four listed keeps
        ' "CND-".
        tipo = "CND-"
        Dim IMPRESO As String = cmbtipodoc.Text
        If IMPRESO = "FACTURA" Then
            tipo = "CND-"
        ElseIf IMPRESO = "NVENTA" Then
            tipo = "CNDNV-"
        ElseIf IMPRESO = "NENTREGA" Then
            tipo = "CNDNE-"
        ElseIf IMPRESO = "LCOMPRA" Then
            tipo = "CNDLC-"
        End If
        Dim codigo As Long
        ' Column 0 of the selected g2 row is the key passed with the prefix, and the returned Long
        ' goes to the report program as a command-line argument.
        codigo = VerAsientoCompraVenta(tipo, g2.TextMatrix(g2.Row, 0))
        ' This uses the year and month of the current date, not the document date.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The setting is written before the program starts, and Shell returns without waiting for
        ' it to finish.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & codigo, vbNormalFocus)

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim tipo As String
        tipo = "CND-"
        Dim IMPRESO As String = cmbtipodoc.Text
        If IMPRESO = "FACTURA" Then
            tipo = "CND-"
        ElseIf IMPRESO = "NVENTA" Then
            tipo = "CNDNV-"
        ElseIf IMPRESO = "NENTREGA" Then
            tipo = "CNDNE-"
        ElseIf IMPRESO = "LCOMPRA" Then
            tipo = "CNDLC-"
        End If
        Dim codigo As Long
        ' This follows the same flow as Button15_Click, but uses the selected row of g3.
        codigo = VerAsientoCompraVenta(tipo, g3.TextMatrix(g3.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & codigo, vbNormalFocus)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim tipo As String
        tipo = "CND-"
        Dim IMPRESO As String = cmbtipodoc.Text
        If IMPRESO = "FACTURA" Then
            tipo = "CND-"
        ElseIf IMPRESO = "NVENTA" Then
            tipo = "CNDNV-"
        ElseIf IMPRESO = "NENTREGA" Then
            tipo = "CNDNE-"
        ElseIf IMPRESO = "LCOMPRA" Then
            tipo = "CNDLC-"
        End If
        Dim codigo As Long
        ' This follows the same flow as Button15_Click, but uses the selected row of g4.
        codigo = VerAsientoCompraVenta(tipo, g4.TextMatrix(g4.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & codigo, vbNormalFocus)

    End Sub

    Private Sub txtproveedor_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens a list of providers ordered by name, and the choice comes back through the
            ' shared CodigoSeleccionado and DescripcionSeleccionado values.
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                txtnombreproveedor.Text = DescripcionSeleccionado
                ' Both shared values are cleared so that a later list cannot be mistaken for this
                ' selection.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub

    Private Sub txtcodsust_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodsust.TextChanged

    End Sub

    Private Sub TXTICE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTICE.TextChanged
        ' Totals are recomputed on every text change, including partial input.
        Totales()
    End Sub

    Private Sub lbltotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltotal.TextChanged

    End Sub

    Private Sub txttransporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttransporte.TextChanged
        Totales()
    End Sub

    Private Sub btn_xml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_xml.Click
        '' leer datos del xml
        On Error GoTo termina
        If filexml.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        Dim ruta As String = filexml.FileName
        If ruta = "OpenFileDialog1" Then
            Exit Sub
        End If
        ' Each call reopens and rescans the whole file for one tag.
        Dim autorizaxml As String = recuperarvalorcampoXML(ruta, "numeroAutorizacion")
        ' Val drops the leading zeros, so estab "001", ptoEmi "002" and secuencial "000000123"
        ' give "001-002-123".
        Dim conceptoxml As String = recuperarvalorcampoXML(ruta, "estab") & "-" & recuperarvalorcampoXML(ruta, "ptoEmi") & "-" & Val(recuperarvalorcampoXML(ruta, "secuencial"))
        ' DateValue parses the text according to the system's date settings.
        Dim fechaxml As Date = DateValue(recuperarvalorcampoXML(ruta, "fechaEmision"))
        dtfecha.Value = fechaxml
        txtautoriza.Text = autorizaxml
        txtconcepto.Text = conceptoxml

        Dim serie As Object, serie1 As String
        serie = recuperarvalorcampoXML(ruta, "numDocModificado")
        ' A value of "001-002-000000045" keeps "001-002-" and adds Val of "000000045", giving
        ' "001-002-45". serie1 is built the same way from txtnum fields "001", "002" and "0045".
        serie = Mid(serie, 1, 8) & Val(Mid(serie, 9, 10))
        serie1 = txtnum1.Text & "-" & txtnum2.Text & "-" & Trim(Str(Val(txtnum3.Text)))
        ' A mismatch only shows a warning, and the date, authorization and concept already written
        ' stay in place.
        If serie <> serie1 Then
            MsgBox("El numero de la factura a seleccionada no coincide con el numero de la factura a afectar en el XML")
        End If

        Exit Sub
' Any failure above ends the handler with a message, before any field is changed.
termina:
        MsgBox("Imposible recuperar datos del XML, no se modifico ningun campo")

    End Sub

    Public Function recuperarvalorcampoXML(ByVal archivo As String, ByVal nombrecampo As String) As String
        On Error GoTo termina
        Dim cadena As String = LeerDeArchivoTexto(archivo)
        Dim codigo As String = nombrecampo
        Dim f As Long, posfin As Long, pos As Long, total As Long
        ' The 2 counts "<" and ">". For "estab" f is 7, so an opening tag found at 10 puts the
        ' value at 17, and a closing tag at 20 gives 20-10-7 = 3 characters.
        f = Len(codigo) + 2
        ' vbTextCompare makes the tag match case-insensitive, and only the first occurrence is
        ' used.
        pos = InStr(cadena, "<" & codigo & ">", vbTextCompare)
        posfin = InStr(cadena, "</" & codigo & ">", vbTextCompare)
        total = posfin - pos - f
        recuperarvalorcampoXML = Mid(cadena, pos + f, total)
        Exit Function
termina:
        ' After this message the function ends without assigning its result.
        MsgBox("El formato de xml no es el estandar usado en INFACO, imposible recuperar datos")

    End Function

End Class
