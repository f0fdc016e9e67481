Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the purchase credit note (Button1 and F12): a new note takes the next number of its
    ''' series first; an existing one is updated after confirmation.
    ''' </summary>
    Public Sub Boton_click()
        If Button1.Text = "Guardar" Then
            NumeroND()
            GuardarND(0)
        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarND(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' «Presentar» of the Fecha, Proveedor and Número tabs (Button10, 11, 12): the notes of the
    ''' document type (notadebitocab, nv, ne, lc) whose header meets condicion, newest first, with
    ''' the columns of the product tab (Button13_Click); a double-click on a row opens it.
    ''' </summary>
    Private Sub ListarNotas(ByVal grilla As AxMSFlexGridLib.AxMSFlexGrid, ByVal condicion As String, ByVal ParamArray valores() As Object)
        Dim tabla As String = "notadebito" & Choose(Array.IndexOf({"NVENTA", "NENTREGA", "LCOMPRA"}, cmbtipodoc.Text) + 2, "", "nv", "ne", "lc") & "cab"
        LlenarGrilla(grilla, BaseEmpresa(), "select cab.refingreso,descripcion,fecha,cab.estado,facturaproveedor,proveedor,nombre,tsubtotalsiniva,tsubtotalconiva,transporte,iva,tvaloriva,ttotal,retencionimpuesto,retencioniva,cab.numeroretencion from " & tabla & " cab,proveedores p where cab.proveedor=p.ruc and " & condicion & " order by cab.refingreso desc",
                     "REF  |DESCRIPCION                                                    | FECHA        |ESTADO               | # FAC PROVEED.         |   RUC PROVEEDOR     |NOMBRE                                                                             |SUBT. IVA 0%    |SUBT. IVA %     |TRANSPORTE | IVA %   |IVA      | TOTAL     | RET IMPTO | RET IVA  |NUM.RETENCION", valores)
    End Sub
End Class
