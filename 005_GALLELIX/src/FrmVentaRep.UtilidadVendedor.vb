' Builds a tab-separated profit report with one row per invoice for the dtdesde–dthasta date
' range, and puts it on the clipboard for pasting into a spreadsheet. The click handler opens a
' client-side ADO connection and runs one grouped query over invoice header and detail rows joined
' to clients. For each invoice it runs a second lookup on the same connection to get the
' salesperson's name. The text builds up in ou and is copied only after the Finally block has
' closed the recordsets and the connection.
Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    Private Sub btn_rep_util_por_vendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rep_util_por_vendedor.Click

        Dim oconec As New ADODB.Connection
        Dim orst As New ADODB.Recordset
        Dim ors As New ADODB.Recordset
        Dim ou As String = ""
        ' The cursor location must be set before Open for the connection to use client-side
        ' cursors.
        oconec.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oconec.Open(NombreCONEXION)
        Try
        Dim sql As String = ""
        ' Cost, price and profit are sums of quantity times unit value over the invoice's detail
        ' lines. For example, 3 units at cost 2 and price 5 give cost 6, price 15 and profit 9.
        ' Both date bounds are inclusive, and rows in state ELIMINADO are left out.
        sql = "SELECT EGRESOCAB.REFEGRESO AS factura, EGRESOCAB.FECHA AS fecha_factura, " & _
              "EGRESOCAB.CLIENTE AS cliente_ruc, CLIENTES.NOMBRE AS cliente_nombre, " & _
              "EGRESOCAB.VENDEDOR AS codigo_vendedor, " & _
              "SUM(EGRESODET.CANTIDAD * EGRESODET.COSTO) AS costo_total, " & _
              "SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) AS precio_total, " & _
              "SUM(EGRESODET.CANTIDAD * EGRESODET.PRECIO) - " & _
              "SUM(EGRESODET.CANTIDAD * EGRESODET.COSTO) AS utilidad_total " & _
              "FROM EGRESOCAB INNER JOIN EGRESODET ON EGRESOCAB.REFEGRESO = EGRESODET.REFEGRESO " & _
              "INNER JOIN CLIENTES ON EGRESOCAB.CLIENTE = CLIENTES.RUC " & _
              "Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND EGRESOCAB.ESTADO<>'ELIMINADO' AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & " GROUP BY " & _
              "EGRESOCAB.REFEGRESO, EGRESOCAB.CLIENTE, " & _
              "EGRESOCAB.VENDEDOR, EGRESOCAB.FECHA, CLIENTES.NOMBRE"

        orst.Open(sql, oconec, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v As String = ""
        ou = "Factura" & vbTab & "Fecha" & vbTab & "Ruc Cliente" & vbTab & "Nombre cliente" & vbTab & "Codigo Vendedor" & vbTab & "Nombre Vendedor" & vbTab & "Costo" & vbTab & "Precio" & vbTab & "Utilidad" & vbNewLine
        Do While Not orst.EOF
            ' One lookup runs per invoice row, and the name stays empty when no salesperson
            ' matches the code.
            ors.Open("select nombre from vendedores where codigo=" & orst.Fields("codigo_vendedor").Value, oconec, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not ors.EOF Then
                v = ors.Fields("nombre").Value
            Else
                v = ""
            End If
            ' ors must be closed here so that the same object can be opened again on the next row.
            ors.Close()
            ' The leading apostrophe makes the spreadsheet treat the client RUC as text. Each row
            ' ends with a trailing tab before its newline.
            ou = ou & orst.Fields("factura").Value & vbTab & _
            orst.Fields("fecha_factura").Value & vbTab & _
            "'" & orst.Fields("cliente_ruc").Value & vbTab & _
            orst.Fields("cliente_nombre").Value & vbTab & _
            orst.Fields("codigo_vendedor").Value & vbTab & v & vbTab & Format(orst.Fields("costo_total").Value, "0.00") & vbTab & Format(orst.Fields("precio_total").Value, "0.00") & vbTab & Format(orst.Fields("utilidad_total").Value, "0.00") & vbTab

            ou = ou + vbNewLine
            orst.MoveNext()
        Loop
        orst.Close()
        oconec.Close()
        Finally
            ' State is checked because the normal path has usually closed these objects already.
            If (ors.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then ors.Close()
            If (orst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then orst.Close()
            If (oconec.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then oconec.Close()
        End Try

        ' If the query throws, the exception leaves after Finally, so the clipboard and message
        ' are skipped.
        Clipboard.Clear()
        Clipboard.SetText(ou)
        MsgBox("Se exportó el reporte al portapapeles correctamente, para pegarlo en Excel presione Ctrl-V o seleccione el menu Pegar")
    End Sub


End Class
