' Handles keys typed in txtfacturas: Enter moves focus on, and F1 fills the grid of
' FrmPantallaCuentaCli with the open documents of the customer or supplier whose identifier is in
' txtruc. The voucher type in cmbtipocomp picks the source. Income vouchers read four customer
' ledger tables. Egress vouchers read five supplier ledger tables, or for GASTO a table prepared
' by GenerarTablaPagosGastos. Journal vouchers read the single table named by cmbtipodoc, under
' optcli or optprov. Most branches first list documents whose DEBE and PAGA differ, then reopen
' the same table per row to total a balance; a final pass drops zero-balance rows before
' ElegirAbonos runs. One ADODB connection opened up front serves the branch that runs, which
' closes it.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Errors raised before the On Error Resume Next near the end are not caught in this method.
    ''' Row 0 of the target grid is treated as the header and data starts at row 1. The columns are
    ''' used as follows: 0 date, 1 document or INGRESO number, 2 supplier document, 3 and 4 the same
    ''' balance, and 5 a tag naming the source table.
    ''' </summary>
    Private Sub txtfacturas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfacturas.KeyDown
        ' SendKeys queues a Tab keystroke, so focus moves to the next control in tab order and
        ' Enter advances through the form.
        If e.KeyCode = Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If

        ' F1 rebuilds the pending-document grid from the database.
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ' While Button1 shows the caption Actualizar, F1 does nothing; the lookup only runs
            ' otherwise.
            If Button1.Text = "Actualizar" Then
            Else
                ' GrillaCliProv is emptied before any lookup, so its old rows are gone even if
                ' none of the branches below matches the voucher type.
                GrillaCliProv.Clear()
                ' condiciif is a form-level SQL fragment reused by all balance queries below.
                ' Access needs IIF and other engines take CASE; both yield 0 as DEB for rows whose
                ' descripcion is ABONO, so those rows add only their PAGA. Example: rows (FACTURA,
                ' debe 100, paga 0) and (ABONO, debe 40, paga 40) give DEB 100 and PAGA 40, a
                ' balance of 60. Counting the ABONO debe as well would give 100.
                If TipoBase = "ACCESS" Then
                    condiciif = "iif(descripcion='ABONO',0,debe)"
                Else
                    condiciif = "case when descripcion='ABONO' then 0 else debe end"
                End If
                Dim conectabase As New ADODB.Connection
                Dim rs As ADODB.Recordset
                Dim i
                ' Single quotes in the identifier are doubled so it can sit inside the quoted
                ' literals of each customer and supplier query. Document numbers read back from
                ' the grid are escaped the same way before reuse.
                Dim rucSql As String = Replace(txtruc.Text, "'", "''")

                ' The cursor is client-side, and each recordset below is opened forward-only and
                ' read-only on this one connection.
                conectabase.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                ' The connection string is built by joining three shared values.
                conectabase.Open(NombreCONEXION & NombreBD & contraseñabd)
                'VENTAS
                If cmbtipocomp.Text = "COMPROBANTE DE INGRESO" Then
                    ' Setting Rows to 1 keeps only the header. Column 2 is hidden because customer
                    ' rows carry no supplier document. Rows are then appended table by table, so
                    ' the grid is grouped by source table, ordered by date and number within each.
                    ' The column 5 tag lets the balance pass query the same table again.
                    FrmPantallaCuentaCli.grilla.Rows = 1
                    FrmPantallaCuentaCli.grilla.ColWidth(2) = 0

                    rs = New ADODB.Recordset
                    ' Only FACTURA rows whose DEBE still differs from PAGA are listed. Each one
                    ' appends a row, then fills it through Rows - 1, which is the row just added.
                    rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTA Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    While rs.EOF = False
                        FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("FACTURA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "FACTURA"
                        rs.MoveNext()
                    End While
                    rs.Close()
                    rs = New ADODB.Recordset
                    rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTENOTACUENTA Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    While rs.EOF = False
                        FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("FACTURA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NVENTA"
                        rs.MoveNext()
                    End While
                    rs.Close()
                    rs = New ADODB.Recordset
                    rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTANE Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    While rs.EOF = False
                        FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("FACTURA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NENTREGA"
                        rs.MoveNext()
                    End While
                    rs.Close()
                    rs = New ADODB.Recordset
                    ' The note, delivery and debit tables repeat the same listing, each with its
                    ' own tag in column 5.
                    rs.Open("SELECT CLIENTE, FECHA, FACTURA From clientecuentanotadebito Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha,factura", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    While rs.EOF = False
                        FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("FACTURA").Value
                        FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NDEBITO"
                        rs.MoveNext()
                    End While
                    rs.Close()
                    Dim xdebe As Double
                    Dim xpaga As Double
                    ' In the second pass, each listed row reopens its tagged table and sums every
                    ' record with that customer and document number, not only the FACTURA row, so
                    ' other records under the same number also count. xdebe and xpaga are reset
                    ' per row so totals do not carry over between documents.
                    For i = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
                        xdebe = 0
                        xpaga = 0
                        rs = New ADODB.Recordset
                        If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "FACTURA" Then
                            ' The document number comes back out of column 1 as text and is
                            ' quote-escaped again before going into the SQL literal.
                            rs.Open("select " & condiciif & " AS DEB,PAGA from clientecuenta WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NVENTA" Then
                            rs.Open("select " & condiciif & " AS DEB,PAGA from clientenotacuenta WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NENTREGA" Then
                            rs.Open("select " & condiciif & " AS DEB,PAGA from clientecuentane WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NDEBITO" Then
                            rs.Open("select " & condiciif & " AS DEB,PAGA from clientecuentanotadebito WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If

                        ' If no record matches, both totals stay 0 and the balance is 0, so the
                        ' cleanup at the end removes the row.
                        While rs.EOF = False
                            xdebe = xdebe + rs("DEB").Value
                            xpaga = xpaga + rs("PAGA").Value
                            rs.MoveNext()
                        End While
                        rs.Close()
                        Dim xsaldo As Double = xdebe - xpaga
                        ' The balance is xdebe minus xpaga, rounded to three decimals and written
                        ' to both column 3 and column 4. The cleanup requires both columns to be
                        ' zero before it drops a row.
                        FrmPantallaCuentaCli.grilla.TextMatrix(i, 3) = Math.Round(xsaldo, 3)
                        FrmPantallaCuentaCli.grilla.TextMatrix(i, 4) = Math.Round(xsaldo, 3)
                    Next

                    FrmPantallaCuentaCli.Text = "DATOS DEL CLIENTE [CUENTAS]"
                    conectabase.Close()
                    ' The branches after this one test other voucher types, so none of them
                    ' reaches the connection after it is closed here.
                    conectabase = Nothing
                End If

                'COMPRAS  
                If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Or cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA" Then
                    ' For suppliers, column 2 is shown at width 2000 because it carries the
                    ' supplier's own document number. For GASTO nothing is listed here and the
                    ' connection is left open; the block further down fills that case.
                    FrmPantallaCuentaCli.grilla.Rows = 1
                    FrmPantallaCuentaCli.grilla.ColWidth(2) = 2000
                    If cmbtipodoc.Text = "GASTO" Then
                    Else


                        FrmPantallaCuentaCli.grilla.Rows = 1
                        rs = New ADODB.Recordset
                        ' Supplier rows match DESCRIPCION COMPRA and are keyed by the numeric
                        ' INGRESO. It is rounded to two decimals and stored as text in column 1,
                        ' and the balance pass parses it back with Val.
                        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTA Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "FACTURA"
                            ' Column 2 first gets facturaproveedor from the header row whose
                            ' refingreso equals this INGRESO. If the ledger table also has a
                            ' documento for the same INGRESO, that value overwrites it, so
                            ' documento wins when both exist. INGRESO is placed in these queries
                            ' unquoted, as a number.
                            Dim rs2 As New ADODB.Recordset
                            rs2.Open("SELECT facturaproveedor from ingresocab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("facturaproveedor").Value
                            End If
                            rs2.Close()
                            rs2 = New ADODB.Recordset
                            rs2.Open("SELECT documento from proveedorcuenta where ingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("documento").Value
                            End If
                            rs2.Close()

                            rs.MoveNext()
                        End While
                        rs.Close()
                        rs = New ADODB.Recordset
                        ' The next three blocks repeat this pattern against the nv, ne and lc
                        ' pairs of header and ledger tables, tagged NVENTA, NENTREGA and LCOMPRA.
                        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTANV Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NVENTA"
                            Dim rs2 As New ADODB.Recordset
                            rs2.Open("SELECT facturaproveedor from ingresonvcab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("facturaproveedor").Value
                            End If
                            rs2.Close()
                            rs2 = New ADODB.Recordset

                            rs2.Open("SELECT documento from proveedorcuentanv where ingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("documento").Value
                            End If
                            rs2.Close()
                            rs.MoveNext()
                        End While
                        rs.Close()
                        rs = New ADODB.Recordset
                        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAne Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)

                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NENTREGA"
                            Dim rs2 As New ADODB.Recordset

                            rs2.Open("SELECT facturaproveedor from ingresonecab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("facturaproveedor").Value
                            End If
                            rs2.Close()
                            rs2 = New ADODB.Recordset

                            rs2.Open("SELECT documento from proveedorcuentane where ingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("documento").Value
                            End If
                            rs2.Close()
                            rs.MoveNext()
                        End While
                        rs.Close()
                        rs = New ADODB.Recordset
                        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAlc Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)

                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "LCOMPRA"
                            Dim rs2 As New ADODB.Recordset
                            rs2.Open("SELECT facturaproveedor from lcompracab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("facturaproveedor").Value
                            End If
                            rs2.Close()
                            rs2 = New ADODB.Recordset
                            rs2.Open("SELECT documento from proveedorcuentalc where ingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("documento").Value
                            End If
                            rs2.Close()
                            rs.MoveNext()
                        End While
                        rs.Close()
                        rs = New ADODB.Recordset
                        ' Debit-note rows get no header lookup; column 2 simply repeats the
                        ' INGRESO number.
                        rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From proveedorcuentanotadebito Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha,ingreso", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)

                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 5) = "NDEBITO"
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs("INGRESO").Value

                            rs.MoveNext()
                        End While
                        rs.Close()
                        Dim xdebe As Double
                        Dim xpaga As Double
                        ' This is the same balance pass as the customer branch, but it matches on
                        ' proveedor and on the number recovered from column 1 with Val. Example:
                        ' column 1 holding 1523 with tag NENTREGA sums DEB and PAGA over the
                        ' proveedorcuentane rows with ingreso=1523.
                        For i = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
                            xdebe = 0
                            xpaga = 0
                            rs = New ADODB.Recordset
                            If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "FACTURA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuenta WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NVENTA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentanv WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NENTREGA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentane WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "LCOMPRA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentalc WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If FrmPantallaCuentaCli.grilla.TextMatrix(i, 5) = "NDEBITO" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentanotadebito WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If

                            While rs.EOF = False
                                xdebe = xdebe + rs("DEB").Value
                                xpaga = xpaga + rs("PAGA").Value
                                rs.MoveNext()
                            End While
                            rs.Close()
                            Dim xsaldo As Double = xdebe - xpaga
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 3) = Math.Round(xsaldo, 3)
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 4) = Math.Round(xsaldo, 3)
                        Next

                        ' The caption marks the grid as supplier data.
                        FrmPantallaCuentaCli.Text = "DATOS DEL PROVEEDOR [CUENTAS]"
                        conectabase.Close()
                        conectabase = Nothing
                    End If
                End If


                ' This block handles the GASTO egress case. It runs after the block above, which
                ' skipped its listing for GASTO and left the connection open.
                If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Or cmbtipocomp.Text = "COMPROBANTE DE EGRESO DE CAJA" Then
                    If cmbtipodoc.Text = "GASTO" Then
                        ' GenerarTablaPagosGastos is called before repgastopago1 is read, and the
                        ' read depends on that order.
                        GenerarTablaPagosGastos()
                        ' Rows starts at 2 so row 1 is ready for the first record. Each record
                        ' fills the last row and then appends a new one, so one empty row is left
                        ' at the end.
                        FrmPantallaCuentaCli.grilla.Rows = 2
                        rs = New ADODB.Recordset
                        rs.Open("SELECT * From repgastopago1 order by fecha,numero", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        While rs.EOF = False
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("numero").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs("referencia").Value
                            ' No balance pass follows here: valor1 is taken directly as the
                            ' balance in columns 3 and 4, and no column 5 tag is written.
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 3) = Math.Round(rs("valor1").Value, 3)
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 4) = Math.Round(rs("valor1").Value, 3)
                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            rs.MoveNext()
                        End While
                        rs.Close()
                        FrmPantallaCuentaCli.Text = "DATOS DEL PROVEEDOR [CUENTAS]"
                        conectabase.Close()
                        conectabase = Nothing

                    End If
                End If

                ' Journal vouchers read only the table named by cmbtipodoc, for customers under
                ' optcli or suppliers under optprov. The fill works as in GASTO: write the last
                ' row, then append, leaving a trailing empty row that also goes through the
                ' balance pass. No column 5 tag is set; the table is picked from cmbtipodoc again.
                If cmbtipocomp.Text = "COMPROBANTE DE DIARIO" Then
                    If optcli.Checked Then
                        FrmPantallaCuentaCli.grilla.Rows = 2
                        FrmPantallaCuentaCli.grilla.ColWidth(2) = 0

                        rs = New ADODB.Recordset
                        ' If cmbtipodoc matches none of the three customer types, rs is never
                        ' opened; the State checks in the loops below keep them from reading it.
                        If cmbtipodoc.Text = "FACTURA" Then
                            rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTA Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If cmbtipodoc.Text = "NVENTA" Then
                            rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTENOTACUENTA Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If cmbtipodoc.Text = "NENTREGA" Then
                            rs.Open("SELECT CLIENTE, FECHA, FACTURA From CLIENTECUENTANE Where CLIENTE='" & rucSql & "' AND DESCRIPCION='FACTURA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        While rs.State = ADODB.ObjectStateEnum.adStateOpen AndAlso rs.EOF = False
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = rs("FACTURA").Value

                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            rs.MoveNext()
                        End While

                        Dim xdebe As Double
                        Dim xpaga As Double
                        ' The balance pass runs from row 1 to the last row, including the trailing
                        ' row left by the fill loop.
                        For i = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
                            xdebe = 0
                            xpaga = 0
                            rs = New ADODB.Recordset
                            If cmbtipodoc.Text = "FACTURA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from clientecuenta WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NVENTA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from clientenotacuenta WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NENTREGA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from clientecuentane WHERE cliente='" & rucSql & "' AND factura='" & Replace(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1), "'", "''") & "'", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If

                            While rs.State = ADODB.ObjectStateEnum.adStateOpen AndAlso rs.EOF = False
                                xdebe = xdebe + rs("DEB").Value
                                xpaga = xpaga + rs("PAGA").Value
                                rs.MoveNext()
                            End While
                            ' rs is closed only if an Open actually ran, since an unmatched type
                            ' leaves it unopened.
                            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                            Dim xsaldo As Double = xdebe - xpaga
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 3) = Math.Round(xsaldo, 3)
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 4) = Math.Round(xsaldo, 3)
                        Next
                        FrmPantallaCuentaCli.Text = "DATOS DEL CLIENTE [CUENTAS]"
                        conectabase.Close()
                        conectabase = Nothing
                    End If
                    ' In the supplier journal case, column 2's width is not set, so it keeps its
                    ' previous value. Column 2 gets only facturaproveedor from the header table;
                    ' there is no documento override in this branch.
                    If optprov.Checked Then
                        FrmPantallaCuentaCli.grilla.Rows = 2

                        rs = New ADODB.Recordset
                        If cmbtipodoc.Text = "FACTURA" Then
                            rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTA Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If cmbtipodoc.Text = "NVENTA" Then
                            rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAnv Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If cmbtipodoc.Text = "NENTREGA" Then
                            rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAne Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        If cmbtipodoc.Text = "LCOMPRA" Then
                            rs.Open("SELECT PROVEEDOR, FECHA, INGRESO From PROVEEDORCUENTAlc Where PROVEEDOR='" & rucSql & "' AND DESCRIPCION='COMPRA' AND DEBE<>PAGA order by fecha", conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        End If
                        While rs.State = ADODB.ObjectStateEnum.adStateOpen AndAlso rs.EOF = False
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 0) = rs("FECHA").Value
                            FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 1) = Math.Round(rs("INGRESO").Value, 2)

                            ' rs2 is opened only inside this loop, which runs only when rs opened.
                            ' That needs one of the same four types, so one of these Opens has run
                            ' before rs2.EOF is read.
                            Dim rs2 As New ADODB.Recordset
                            If cmbtipodoc.Text = "FACTURA" Then
                                rs2.Open("SELECT facturaproveedor from ingresocab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NVENTA" Then
                                rs2.Open("SELECT facturaproveedor from ingresonvcab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NENTREGA" Then
                                rs2.Open("SELECT facturaproveedor from ingresonecab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "LCOMPRA" Then
                                rs2.Open("SELECT facturaproveedor from lcompracab where refingreso=" & rs("ingreso").Value, conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If rs2.EOF = False Then
                                FrmPantallaCuentaCli.grilla.TextMatrix(FrmPantallaCuentaCli.grilla.Rows - 1, 2) = rs2("facturaproveedor").Value
                            End If
                            rs2.Close()

                            FrmPantallaCuentaCli.grilla.Rows = FrmPantallaCuentaCli.grilla.Rows + 1
                            rs.MoveNext()
                        End While
                        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                        Dim xdebe As Double
                        Dim xpaga As Double
                        ' This balance pass is the same as the egress one, with the ledger table
                        ' chosen from cmbtipodoc rather than from a column 5 tag.
                        For i = 1 To FrmPantallaCuentaCli.grilla.Rows - 1
                            xdebe = 0
                            xpaga = 0
                            rs = New ADODB.Recordset
                            If cmbtipodoc.Text = "FACTURA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuenta WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NVENTA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentanv WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "NENTREGA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentane WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            If cmbtipodoc.Text = "LCOMPRA" Then
                                rs.Open("select " & condiciif & " AS DEB,PAGA from proveedorcuentalc WHERE proveedor='" & rucSql & "' AND ingreso=" & Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 1)), conectabase, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            End If
                            While rs.State = ADODB.ObjectStateEnum.adStateOpen AndAlso rs.EOF = False
                                xdebe = xdebe + rs("DEB").Value
                                xpaga = xpaga + rs("PAGA").Value
                                rs.MoveNext()
                            End While
                            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                            Dim xsaldo As Double = xdebe - xpaga
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 3) = Math.Round(xsaldo, 3)
                            FrmPantallaCuentaCli.grilla.TextMatrix(i, 4) = Math.Round(xsaldo, 3)
                        Next

                        ' The caption marks the grid as supplier data before the connection is
                        ' released.
                        FrmPantallaCuentaCli.Text = "DATOS DEL PROVEEDOR [CUENTAS]"
                        conectabase.Close()
                        conectabase = Nothing
                    End If
                End If


                ' From here to the end, runtime errors are ignored and execution moves on, so the
                ' cleanup and the ElegirAbonos call are not stopped by a failing grid access.
                On Error Resume Next
                ' The walk goes bottom-up so removing a row does not shift the indices of rows not
                ' yet visited. A row is dropped when both balance columns parse to zero.
                For i = FrmPantallaCuentaCli.grilla.Rows - 1 To 1 Step -1
                    If Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 3)) = 0 And Val(FrmPantallaCuentaCli.grilla.TextMatrix(i, 4)) = 0 Then
                        FrmPantallaCuentaCli.grilla.RemoveItem(i)
                    End If
                Next
                ' If one zero-balance data row is still present, Rows is cut to 1 so only the
                ' header remains. When no data row exists, reading TextMatrix(1, ...) raises, and
                ' the error is ignored under the handler set above.
                If CDbl(FrmPantallaCuentaCli.grilla.TextMatrix(1, 3)) = 0 And CDbl(FrmPantallaCuentaCli.grilla.TextMatrix(1, 4)) = 0 And FrmPantallaCuentaCli.grilla.Rows = 2 Then
                    FrmPantallaCuentaCli.grilla.Rows = 1
                End If
                ' ElegirAbonos runs last, on the grid as it stands after the cleanup.
                ElegirAbonos()

            End If
        End If
    End Sub


End Class
