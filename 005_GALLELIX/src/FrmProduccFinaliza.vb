''' <summary>
''' Finalizar orden: a production order still in REGISTRO becomes FINALIZADO, after which the order
''' screen opens it read-only and refuses to save it again (FrmProduccOrden). Its raw materials
''' leave their warehouses' stock and its finished products enter theirs, each with its kardex
''' ORDPROD row (referencia the order's number), as Frmkardexvsproducc reads them.
''' </summary>
Public Class FrmProduccFinaliza

    Private Sub FrmProduccFinaliza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepararMantenimiento(Me, Nothing, AddressOf Finalizar, Nothing)
        ListarOrdenes()
    End Sub

    Private Sub ListarOrdenes()
        Listar(DataGridView1, BaseEmpresa, "select numeroord as ORDEN,fecha as FECHA,responsable as RESPONSABLE from ordenprodcab where estado='REGISTRO' order by numeroord")
        txtnumero.Text = ""
        Me.ActiveControl = txtnumero
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
    End Sub

    Private Sub Finalizar()
        If TextoDe(BaseEmpresa, "select numeroord from ordenprodcab where numeroord=? and estado='REGISTRO'", Val(txtnumero.Text)) = "" Then
            MsgBox("No existe una orden registrada con el numero " & txtnumero.Text, MsgBoxStyle.Information, "Finalizar orden")
            Exit Sub
        End If
        If MsgBox("Finalizar la orden " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Finalizar orden") = MsgBoxResult.No Then Exit Sub
        EjecutarEn(BaseEmpresa, "update ordenprodcab set estado='FINALIZADO' where numeroord=?", Val(txtnumero.Text))
        For Each mp As DataRow In TablaDe(BaseEmpresa, "select codigomp,bodegamp,cantidadmp,costomp from ordenproddetmp where numeroord=? and codigomp<>'' and cantidadmp<>0", Val(txtnumero.Text)).Rows
            MoverStock(Now.Date, Val(txtnumero.Text), "ORDEN PRODUCCION MP", mp("codigomp") & "", mp("bodegamp") & "", 0, mp("cantidadmp"), mp("costomp"), "ORDPROD")
        Next
        For Each pt As DataRow In TablaDe(BaseEmpresa, "select codigopt,bodegapt,cantidadpt,costopt from ordenproddet where numeroord=? and codigopt<>'' and cantidadpt<>0", Val(txtnumero.Text)).Rows
            MoverStock(Now.Date, Val(txtnumero.Text), "ORDEN PRODUCCION PT", pt("codigopt") & "", pt("bodegapt") & "", pt("cantidadpt"), 0, pt("costopt"), "ORDPROD")
        Next
        RegistrarAuditoria(txtnumero.Text, "FINALIZAR ORDEN PRODUCCION", "PRODUCCION", usuario)
        MsgBox("Orden " & Val(txtnumero.Text) & " finalizada", MsgBoxStyle.Information, "Finalizar orden")
        ListarOrdenes()
    End Sub
End Class
