''' <summary>
''' Compares the raw-material lines of finished production orders with the kardex rows posted for
''' them, and lets the user act on the orders that have no matching row. listar fills the grid: each
''' order line is looked up in kardex, and the result goes into columns 5 to 7, so a blank column 5
''' marks a missing posting. Button1 uses those blanks to delete the order's ORDPROD rows in bodega
''' '3'. Button2 inserts the missing rows inside one transaction. Both buttons rely on the grid as
''' last filled by listar, and each one calls listar again afterwards.
''' </summary>
Public Class Frmkardexvsproducc
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloads first so the blank-column test below works on the current database state, not on
        ' a stale grid.
        listar()
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim i As Long
        For i = 1 To grilla.Rows - 1
            ' A blank column 5 means listar found no kardex row matching quantity, cost, code,
            ' bodega and order number for this line.
            If grilla.TextMatrix(i, 5) = "" Then
                MsgBox(grilla.TextMatrix(i, 0))
                ' The delete filters only by order number, type and bodega '3', not by material
                ' code, so one unmatched line removes every ORDPROD row of that order in that
                ' bodega.
                cn.Execute("DELETE FROM KARDEX WHERE REFERENCIA='" & Replace(grilla.TextMatrix(i, 0), "'", "''") & "' AND COMPRAOVENTA='ORDPROD' AND BODEGA='3'")
            End If
        Next
        cn.Close()
        listar()
    End Sub
    ''' <summary>
    ''' Fills the grid with one row per raw-material line of every FINALIZADO order, with the
    ''' matching kardex posting beside it when one exists.
    ''' </summary>
    Sub listar()

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Setting Rows to 1 keeps only the header row, which clears the results of any earlier
        ' load.
        grilla.Rows = 1
        grilla.FormatString = "NUMERO                     |CODIGO MP     |CANTIDAD MP  |COSTO MP                  | KARDEX-> |CODIGO    | EGRESO      | COSTO                     |FECHA           |DIF   "
        Dim i As Long


        Dim rs As New ADODB.Recordset
        rs.Open("select cab.fecha,pf.bodegamp,pf.numeroord,pf.codigomp,pf.cantidadmp,pf.costomp from ordenproddetmp pf,ordenprodcab cab where pf.numeroord=cab.numeroord and cab.estado='FINALIZADO'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs("numeroord").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs("codigomp").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs("cantidadmp").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = rs("costomp").Value
            grilla.TextMatrix(grilla.Rows - 1, 8) = rs("fecha").Value
            Dim rssub As New ADODB.Recordset
            ' A kardex row matches only when egreso and costo equal the order's quantity and cost
            ' exactly and codigo, bodega and referencia also agree; if several match, only the
            ' first is shown.
            rssub.Open("select * from kardex where egreso=" & rs("cantidadmp").Value & " and costo=" & rs("costomp").Value & " and compraoventa='ORDPROD' and codigo='" & Replace(rs("codigomp").Value.ToString(), "'", "''") & "' and bodega='" & Replace(rs("bodegamp").Value.ToString(), "'", "''") & "' and referencia='" & Replace(rs("numeroord").Value.ToString(), "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rssub.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 5) = rssub("codigo").Value
                grilla.TextMatrix(grilla.Rows - 1, 6) = rssub("egreso").Value
                grilla.TextMatrix(grilla.Rows - 1, 7) = rssub("costo").Value
            End If
            rssub.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        cn.Close()
        For i = 1 To grilla.Rows - 1
            ' This is a text comparison of ordered quantity against kardex egreso; lines with no
            ' kardex match have a blank column 6, so they are always flagged DIF.
            If grilla.TextMatrix(i, 2) <> grilla.TextMatrix(i, 6) Then
                grilla.TextMatrix(i, 9) = "DIF"
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the grid with the same order query and kardex lookup as listar.
    ''' </summary>
    Sub listaranterior()

        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        grilla.Rows = 1
        grilla.FormatString = "NUMERO                     |CODIGO MP     |CANTIDAD MP  |COSTO MP                  | KARDEX-> |CODIGO    | EGRESO      | COSTO                     |FECHA           |DIF   "
        Dim i As Long


        Dim rs As New ADODB.Recordset
        rs.Open("select cab.fecha,pf.bodegamp,pf.numeroord,pf.codigomp,pf.cantidadmp,pf.costomp from ordenproddetmp pf,ordenprodcab cab where pf.numeroord=cab.numeroord and cab.estado='FINALIZADO'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs("numeroord").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs("codigomp").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs("cantidadmp").Value
            grilla.TextMatrix(grilla.Rows - 1, 3) = rs("costomp").Value
            grilla.TextMatrix(grilla.Rows - 1, 8) = rs("fecha").Value
            Dim rssub As New ADODB.Recordset
            rssub.Open("select * from kardex where egreso=" & rs("cantidadmp").Value & " and costo=" & rs("costomp").Value & " and compraoventa='ORDPROD' and codigo='" & Replace(rs("codigomp").Value.ToString(), "'", "''") & "' and bodega='" & Replace(rs("bodegamp").Value.ToString(), "'", "''") & "' and referencia='" & Replace(rs("numeroord").Value.ToString(), "'", "''") & "'", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rssub.EOF = False Then
                grilla.TextMatrix(grilla.Rows - 1, 5) = rssub("codigo").Value
                grilla.TextMatrix(grilla.Rows - 1, 6) = rssub("egreso").Value
                grilla.TextMatrix(grilla.Rows - 1, 7) = rssub("costo").Value
            End If
            rssub.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        cn.Close()
        For i = 1 To grilla.Rows - 1
            If grilla.TextMatrix(i, 2) <> grilla.TextMatrix(i, 6) Then
                grilla.TextMatrix(grilla.Rows - 1, 9) = "DIF"
            End If
        Next
    End Sub

    Private Sub Frmkardexvsproducc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Posts a kardex egreso row for each grid line that has no matching kardex entry, then commits
    ''' all of them together.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
            cn.BeginTrans()
            Dim i As Long
            For i = 1 To grilla.Rows - 1
                If grilla.TextMatrix(i, 5) = "" Then
                    Dim rs As New ADODB.Recordset
                    ' Numbers come from MAX(NUMERO)+1 read on the same connection inside the
                    ' transaction, so each insert sees the earlier ones; with a maximum of 120,
                    ' two missing lines get 121 and 122.
                    rs.Open("select MAX(NUMERO) AS NUMMAXIMO FROM KARDEX", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Dim num As Long
                    If rs.EOF = False Then
                        num = rs("NUMMAXIMO").Value + 1
                    End If
                    rs.Close()
                    ' Falls back to bodega '3' when the order detail has no row for this order
                    ' number and material code.
                    Dim bod As String = "3"
                    rs = ComandoConParametros(cn, "select bodegamp from ordenproddetmp where numeroord=? and codigomp=?", grilla.TextMatrix(i, 0), grilla.TextMatrix(i, 1)).Execute()
                    If rs.EOF = False Then
                        bod = rs("bodegamp").Value.ToString()
                    End If
                    rs.Close()
                    ' The movement date is the order date from column 8, formatted with FORMATF
                    ' between sigfech marks. Column 3 cost fills both costo and precio, column 2
                    ' quantity becomes egreso, and ingreso, saldo and saldoanterior are written as
                    ' 0.
                    cn.Execute("insert into kardex(numero,fecha,referencia,concepto,codigo,bodega,descripcion,saldoanterior,costo,precio,hora,minuto,fechacreacion,ingreso,egreso,saldo,compraoventa,horacompleta) values(" & num & "," & sigfech & Format(DateValue(grilla.TextMatrix(i, 8)), FORMATF) & sigfech & ",'" & Replace(grilla.TextMatrix(i, 0), "'", "''") & "','ORDEN PRODUCCION MP','" & Replace(grilla.TextMatrix(i, 1), "'", "''") & "','" & Replace(bod, "'", "''") & "','DESC'," & 0 & "," & Val(grilla.TextMatrix(i, 3)) & "," & Val(grilla.TextMatrix(i, 3)) & "," & Now.Hour & "," & Now.Minute & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ",0," & Val(grilla.TextMatrix(i, 2)) & "," & 0 & ",'ORDPROD','" & TimeString & "')")
                End If
            Next
            cn.CommitTrans()
            cn.Close()
            MsgBox("listo", MsgBoxStyle.Information, "Informacion")
            ' The grid is refilled just before the form closes.
            listar()
            Me.Close()
        Catch ex As Exception
            ' Rolls back only while the connection is still open; an error raised after the commit
            ' and close therefore skips the rollback.
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then
                cn.RollbackTrans()
                cn.Close()
            End If
            MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
        End Try
    End Sub

End Class
