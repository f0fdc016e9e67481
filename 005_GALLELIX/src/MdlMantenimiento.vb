''' <summary>
''' What the table maintenance screens (vendedores, transportistas, anticipos de clientes,
''' retenciones a factura, bodegas, formulas, ordenes, categorias, marcaciones y rol) share:
''' statements with their values as parameters, on the company database or the payroll one
''' (the same DSN on the SQL branch), and their lists.
''' </summary>
Module MdlMantenimiento

    Public Function BaseEmpresa() As String
        Return NombreCONEXION & NombreBD & contraseñabd
    End Function

    Public Function BaseRol() As String
        Return NombreCONEXION & NombreBDROL & CONTRASEÑABDROL
    End Function

    Public Sub EjecutarEn(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(base)
        ComandoConParametros(cn, sql, valores).Execute()
        cn.Close()
    End Sub

    ' Las filas de la consulta: para las listas y para leer un registro.
    Public Function TablaDe(ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim da As New OleDb.OleDbDataAdapter(sql, base)
        For Each valor As Object In valores
            da.SelectCommand.Parameters.AddWithValue("?", valor)
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    ' La lista toma los nombres de columna de la consulta como titulos.
    Public Sub Listar(ByVal lista As DataGridView, ByVal base As String, ByVal sql As String, ByVal ParamArray valores() As Object)
        lista.DataSource = TablaDe(base, sql, valores)
    End Sub

    ' Confirmacion antes de eliminar, como en las otras pantallas de mantenimiento.
    Public Function ConfirmaEliminar() As Boolean
        Return MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes
    End Function
End Module
