' Shows the open payable balances of the supplier whose identifier is in txtruc, in the grid of
' the FrmPantallaCuentaCli dialog. The click handler first reads unpaid COMPRA entries from five
' ledger tables into grid rows, one row per entry, and tags each row in column 5 with the table it
' came from. A second pass uses that tag to pick the table again and sums debits and payments for
' each entry into columns 3 and 4. Rows whose balance is zero are then removed, and the dialog
' opens modally. A single ADODB connection serves every query; it is closed before the row
' cleanup, and it is also closed if a query fails.
Imports ADODB
Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    Private Sub btncartera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncartera.Click
        ' Access SQL has no CASE, so IIf is used there instead; both forms count debe on every row
        ' except those described as ABONO, which count as 0 in the balance pass further down.
        If TipoBase = "ACCESS" Then
            condiciif = "iif(descripcion='ABONO',0,debe)"
        Else
            condiciif = "case when descripcion='ABONO' then 0 else debe end"
        End If
        Dim conbDBF As New ADODB.Connection
        conbDBF.CursorLocation = CursorLocationEnum.adUseClient
        conbDBF.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Any runtime error from here up to the On Error Resume Next jumps to CerrarConexion,
        ' which closes the connection and throws the error back to the caller.
        On Error GoTo CerrarConexion
        Dim cartera As Double
        Dim rs As ADODB.Recordset
        Dim rsc As ADODB.Recordset
        ' Cuts the grid down to its header row so that rows from an earlier opening of the dialog
        ' are dropped; column 2, which holds the document number, is widened.
        FrmPantallaCuentaCli.grilla.Rows = 1
        FrmPantallaCuentaCli.grilla.set_ColWidth(2, 2000)
        FrmPantallaCuentaCli.grilla.Rows = 1
        Dim i As Object
        Dim DEBE, pagado As Double
        ' Single quotes are doubled so the identifier can sit inside the quoted SQL literals used
        ' by every query below.
        Dim ruc As String = Replace(txtruc.Text, "'", "''")
        rs = New ADODB.Recordset
        ' First source is PROVEEDORCUENTA: COMPRA entries where debe differs from paga, ordered by
        ' date and then ingreso, each tagged FACTURA. Column 0 gets the date and column 1 gets the
        ' ingreso number.
        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTA Where PROVEEDOR='" & ruc & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF = True
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0, rs.Fields("FECHA").Value)
            ' Column 1 is the key for the balance pass, which reads it back with Val to find the
            ' ledger rows of this entry.
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1, Math.Round(rs.Fields("INGRESO").Value, 2))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5, "FACTURA")
            rsc = New ADODB.Recordset
            ' ingreso is concatenated without quotes, so it is taken as a number. When a header
            ' row exists, column 2 gets its facturaproveedor.
            rsc.Open("SELECT facturaproveedor from ingresocab where refingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("facturaproveedor").Value)
            End If
            rsc.Close()
            rsc = New ADODB.Recordset
            ' When this ledger lookup also returns a row, its documento overwrites column 2, so
            ' documento takes precedence over facturaproveedor. The lookup filters on ingreso only
            ' and reads the first row returned.
            rsc.Open("SELECT documento from proveedorcuenta where ingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("documento").Value)
            End If
            rsc.Close()
            rs.MoveNext()
        Loop
        rs.Close()

        rs = New ADODB.Recordset
        ' Same steps for PROVEEDORCUENTANV, tagged NVENTA, with ingresonvcab as the header table.
        ' These rows are appended after the FACTURA rows, so the grid is grouped by source and
        ' sorted by date only within each group.
        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTANV Where PROVEEDOR='" & ruc & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF = True
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0, rs.Fields("FECHA").Value)
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1, Math.Round(rs.Fields("INGRESO").Value, 2))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5, "NVENTA")
            rsc = New ADODB.Recordset
            rsc.Open("SELECT facturaproveedor from ingresonvcab where refingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("facturaproveedor").Value)
            End If
            rsc.Close()
            rsc = New ADODB.Recordset
            rsc.Open("SELECT documento from proveedorcuentanv where ingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("documento").Value)
            End If
            rsc.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' Same steps for PROVEEDORCUENTAne, tagged NENTREGA, with ingresonecab as the header
        ' table.
        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAne Where PROVEEDOR='" & ruc & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF = True
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0, rs.Fields("FECHA").Value)
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1, Math.Round(rs.Fields("INGRESO").Value, 2))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5, "NENTREGA")
            rsc = New ADODB.Recordset
            rsc.Open("SELECT facturaproveedor from ingresonecab where refingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("facturaproveedor").Value)
            End If
            rsc.Close()
            rsc = New ADODB.Recordset
            rsc.Open("SELECT documento from proveedorcuentane where ingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("documento").Value)
            End If
            rsc.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' Same steps for PROVEEDORCUENTAlc, tagged LCOMPRA, with lcompracab as the header table.
        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAlc Where PROVEEDOR='" & ruc & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF = True
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0, rs.Fields("FECHA").Value)
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1, Math.Round(rs.Fields("INGRESO").Value, 2))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5, "LCOMPRA")
            rsc = New ADODB.Recordset
            rsc.Open("SELECT facturaproveedor from lcompracab where refingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("facturaproveedor").Value)
            End If
            rsc.Close()
            rsc = New ADODB.Recordset
            rsc.Open("SELECT documento from proveedorcuentalc where ingreso=" & rs.Fields("ingreso").Value, conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsc.EOF = True Then
                FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rsc.Fields("documento").Value)
            End If
            rsc.Close()
            rs.MoveNext()
        Loop
        rs.Close()
        rs = New ADODB.Recordset
        ' Debit notes have no header lookup, so column 2 simply repeats the ingreso number.
        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From proveedorcuentanotadebito Where PROVEEDOR='" & ruc & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF = True
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0, rs.Fields("FECHA").Value)
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1, Math.Round(rs.Fields("INGRESO").Value, 2))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5, "NDEBITO")
            FrmPantallaCuentaCli.grilla.set_TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2, rs.Fields("INGRESO").Value)
            rs.MoveNext()
        Loop
        rs.Close()

        ' Balance pass. It starts at row 1 to skip the header. Each data row was tagged with one
        ' of the five values tested below, so rs is always opened before the loop reads EOF.
        For i = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
            DEBE = 0
            pagado = 0
            rs = New ADODB.Recordset
            If FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 5) = "FACTURA" Then
                ' Sums every ledger row for this supplier and ingreso. Example: a COMPRA row with
                ' debe 100 and paga 0, plus an ABONO row with debe 40 and paga 40, gives DEB 100 +
                ' 0 = 100 and paid 0 + 40 = 40, so the balance is 60.
                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuenta WHERE proveedor='" & ruc & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 1)), conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 5) = "NVENTA" Then
                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentanv WHERE proveedor='" & ruc & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 1)), conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 5) = "NENTREGA" Then
                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentane WHERE proveedor='" & ruc & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 1)), conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 5) = "LCOMPRA" Then
                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentalc WHERE proveedor='" & ruc & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 1)), conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 5) = "NDEBITO" Then
                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentanotadebito WHERE proveedor='" & ruc & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 1)), conbDBF, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            Do While rs.EOF = False
                DEBE = DEBE + rs.Fields("DEB").Value
                pagado = pagado + rs.Fields("PAGA").Value
                rs.MoveNext()
            Loop
            rs.Close()
            ' DEBE and pagado are reset on each row, so every balance covers only its own entry.
            cartera = DEBE - pagado
            ' The same balance, rounded to 3 decimals, is written to both columns 3 and 4; the
            ' removal test below needs both to be zero.
            FrmPantallaCuentaCli.grilla.set_TextMatrix(i, 3, Math.Round(cartera, 3))
            FrmPantallaCuentaCli.grilla.set_TextMatrix(i, 4, Math.Round(cartera, 3))
        Next i
        FrmPantallaCuentaCli.Text = "DATOS DEL PROVEEDOR [CUENTAS]"
        ' The connection is closed here, and errors after this point are skipped rather than sent
        ' to CerrarConexion, so the dialog still opens if a cell does not convert or a row cannot
        ' be removed.
        conbDBF.Close()
        On Error Resume Next
        ' The loop runs bottom-up so that removing a row does not shift rows that are still to be
        ' checked.
        For i = FrmPantallaCuentaCli.grilla.Rows - 1 To 1 Step -1
            If CDbl(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 3)) = 0 And CDbl(FrmPantallaCuentaCli.grilla.get_TextMatrix(i, 4)) = 0 Then
                FrmPantallaCuentaCli.grilla.RemoveItem(i)
            End If
        Next i
        ' If one zero-balance data row is left in place, Rows is set to 1 so only the header
        ' remains. When the grid already has only its header, reading row 1 fails, and that error
        ' is skipped.
        If FrmPantallaCuentaCli.grilla.get_TextMatrix(1, 3) = 0 And FrmPantallaCuentaCli.grilla.get_TextMatrix(1, 4) = 0 And FrmPantallaCuentaCli.grilla.Rows = 2 Then
            FrmPantallaCuentaCli.grilla.Rows = 1
        End If
        ' The grid is disabled so the balances are only shown and cannot be edited; ShowDialog
        ' blocks until the user closes the window.
        FrmPantallaCuentaCli.grilla.Enabled = False
        FrmPantallaCuentaCli.ShowDialog()
        Exit Sub
CerrarConexion:
        ' The exception is captured first, then the connection is closed, and then the exception
        ' is thrown again so the caller sees the original failure.
        Dim errorConsulta As Exception = Err.GetException()
        conbDBF.Close()
        Throw errorConsulta
    End Sub
End Class
