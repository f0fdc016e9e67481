' Collects a customer's unsettled invoices from four account tables into the grid of
' FrmPantallaCuentaCli, works out each one's outstanding balance, drops rows whose balance is zero
' and shows the grid in a modal dialog. Each table's rows are first appended with a source tag in
' column 5. A second pass reads that tag to decide which table to query again for the invoice's
' debit and payment totals. Pruning runs only after every balance is written, and the dialog opens
' last.
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    Private Sub btncartera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncartera.Click
        ' Rows described as ABONO count as zero debit, so only their PAGA lowers the balance.
        ' Access needs IIf, while other engines take the equivalent CASE expression.
        If TipoBase = "ACCESS" Then
            condiciif = "iif(descripcion='ABONO',0,debe)"
        Else
            condiciif = "case when descripcion='ABONO' then 0 else debe end"
        End If
        Dim CCLIENTE As New ADODB.Connection
        Dim CTRANSAC As ADODB.Recordset
        CCLIENTE.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CCLIENTE.Open(NombreCONEXION + NombreBD + contraseñabd)
        ' Rows = 1 keeps only the header row, so earlier results are cleared. Column 2 is hidden
        ' by giving it zero width.
        FrmPantallaCuentaCli.grilla.Rows = 1
        FrmPantallaCuentaCli.grilla.ColWidth(2) = 0
        Dim SALDOCLI, TDEBE, TPAGA As Double
        Dim item
        ' Single quotes are doubled so the customer id can sit inside the quoted SQL literals
        ' below.
        Dim RUCCLI As String = Replace(txtruc.Text, "'", "''")
        CTRANSAC = New ADODB.Recordset
        ' DEBE<>PAGA skips invoice rows whose own debit and payment already match. Each hit
        ' becomes a new grid row holding the date, the invoice number and the tag naming its
        ' source table.
        CTRANSAC.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTA Where CLIENTE='" & RUCCLI & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not CTRANSAC.EOF
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = CTRANSAC.Fields("FECHA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = CTRANSAC.Fields("FACTURA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "FACTURA"
            CTRANSAC.MoveNext()
        End While
        CTRANSAC.Close()
        CTRANSAC = New ADODB.Recordset
        ' Same pass over the second table, tagged NVENTA, so the balance step below queries this
        ' table again.
        CTRANSAC.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTENOTACUENTA Where CLIENTE='" & RUCCLI & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not CTRANSAC.EOF
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = CTRANSAC.Fields("FECHA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = CTRANSAC.Fields("FACTURA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NVENTA"
            CTRANSAC.MoveNext()
        End While
        CTRANSAC.Close()
        CTRANSAC = New ADODB.Recordset
        CTRANSAC.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTANE Where CLIENTE='" & RUCCLI & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not CTRANSAC.EOF
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = CTRANSAC.Fields("FECHA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = CTRANSAC.Fields("FACTURA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NENTREGA"
            CTRANSAC.MoveNext()
        End While
        CTRANSAC.Close()
        CTRANSAC = New ADODB.Recordset
        CTRANSAC.Open("SELECT CLIENTE, FECHA, FACTURA From clientecuentanotadebito Where CLIENTE='" & RUCCLI & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not CTRANSAC.EOF
            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = CTRANSAC.Fields("FECHA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = CTRANSAC.Fields("FACTURA").Value
            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NDEBITO"
            CTRANSAC.MoveNext()
        End While
        CTRANSAC.Close()
        ' Row 0 is the header, so data rows run from 1. For each row, DEB and PAGA are summed over
        ' every row of that invoice in the table named by its tag.
        For item = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
            TDEBE = 0
            TPAGA = 0
            ' A fresh recordset is made each iteration. Every tag written above matches exactly
            ' one of the four branches, so exactly one query opens it.
            CTRANSAC = New ADODB.Recordset
            If FrmPantallaCuentaCli.grilla.TextMatrix(item, 5) = "FACTURA" Then
                CTRANSAC.Open("select " & condiciif & " AS DEB,PAGA from clientecuenta WHERE cliente='" & RUCCLI & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(item, 1), "'", "''") & "'", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.TextMatrix(item, 5) = "NVENTA" Then
                CTRANSAC.Open("select " & condiciif & " AS DEB,PAGA from clientenotacuenta WHERE cliente='" & RUCCLI & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(item, 1), "'", "''") & "'", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.TextMatrix(item, 5) = "NENTREGA" Then
                CTRANSAC.Open("select " & condiciif & " AS DEB,PAGA from clientecuentane WHERE cliente='" & RUCCLI & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(item, 1), "'", "''") & "'", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            If FrmPantallaCuentaCli.grilla.TextMatrix(item, 5) = "NDEBITO" Then
                CTRANSAC.Open("select " & condiciif & " AS DEB,PAGA from clientecuentanotadebito WHERE cliente='" & RUCCLI & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(item, 1), "'", "''") & "'", CCLIENTE, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            While Not CTRANSAC.EOF
                TDEBE += CTRANSAC.Fields("DEB").Value
                TPAGA += CTRANSAC.Fields("PAGA").Value
                CTRANSAC.MoveNext()
            End While
            CTRANSAC.Close()
            ' Example: a FACTURA row with debe 100, paga 0 plus an ABONO row with debe 30, paga 30
            ' gives TDEBE 100 and TPAGA 30, so the balance is 70.
            SALDOCLI = TDEBE - TPAGA
            ' Columns 3 and 4 both start at the same balance, rounded to three decimals.
            FrmPantallaCuentaCli.grilla.TextMatrix(item, 3) = (Math.Round(SALDOCLI, 3))
            FrmPantallaCuentaCli.grilla.TextMatrix(item, 4) = (Math.Round(SALDOCLI, 3))
        Next
        FrmPantallaCuentaCli.Text = "DATOS DEL CLIENTE [CUENTAS]"
        ' The connection is no longer needed because the pruning below only touches the grid.
        CCLIENTE.Close()

        ' From here to the end, runtime errors do not stop the method.
        On Error Resume Next
        ' Rows are walked from the bottom up so that RemoveItem does not shift rows that have not
        ' been checked yet.
        For item = FrmPantallaCuentaCli.grilla.Rows - 1 To 1 Step -1
            If CDbl(FrmPantallaCuentaCli.grilla.TextMatrix(item, 3)) = 0 And CDbl(FrmPantallaCuentaCli.grilla.TextMatrix(item, 4)) = 0 Then
                FrmPantallaCuentaCli.grilla.RemoveItem(item)
            End If
        Next
        ' If a single zero-balance data row is still present, the grid is reset to the header row
        ' alone.
        If FrmPantallaCuentaCli.grilla.TextMatrix(1, 3) = 0 And FrmPantallaCuentaCli.grilla.TextMatrix(1, 4) = 0 And FrmPantallaCuentaCli.grilla.Rows = 2 Then
            FrmPantallaCuentaCli.grilla.Rows = 1
        End If
        ' The grid is disabled before showing, so the dialog is display-only. ShowDialog blocks
        ' until the user closes it.
        FrmPantallaCuentaCli.grilla.Enabled = False
        FrmPantallaCuentaCli.ShowDialog()
    End Sub

End Class
