''' <summary>
''' Lists one month's purchase documents from the database into G so that their tax-authority fields
''' can be checked and edited, and writes the edits back. With chkventas checked it instead shows
''' per-client sales totals for the month, and saving is disabled. Button1 picks the table from
''' cmbtipodoc and the month and year from DTFECHA, adds one row per record, and colours the cells
''' that fail checks. The key and double-click handlers edit column 1 and columns 8 onward, sharing
''' valorcelda as an F4 paste buffer. Button2 checks column 1's format, then updates the table
''' chosen by cmbtipodoc one column at a time, keyed by columns 0 and 3, so cmbtipodoc must match
''' the type last loaded. Button3 copies authorization numbers from generados into ingresocab for
''' the selected month.
''' </summary>
Public Class FrmCompraModificaSRI

    ''' <summary>
    ''' Puts the form at the top-left corner, sets a starting header, today's date and FACTURA as
    ''' the default type, and shows Button3 only when FACELETRONICA is not 0.
    ''' </summary>
    Private Sub FrmCompraModificaSRI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = 1
        Left = 1
        ' Each '|' separates one column caption; Button1 replaces this header with the full
        ' 17-column or 7-column layout before it fills any rows.
        G.FormatString = "N.       |FACT.PROVEEDOR        |FECHA           |PROVEEDOR      |NOMBRE                        |TOTAL    |RET.RTA|RET.IVA|NUMERO AUTORIZACION                | COD.RETENCION |FECHA CADUCA  | NUM RET.| B/S"
        DTFECHA.Value = Now.Date
        cmbtipodoc.Text = "FACTURA"

        If FACELETRONICA = 0 Then Button3.Visible = False
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, e.g. A'B becomes
    ''' A''B; every text value this form puts between quotes in SQL passes through here.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Clears G to its header row, picks the query for the document type and month, adds one row
    ''' per record with colour marks, and hides G while filling; the Finally block shows G again and
    ''' closes the connection even if a query throws. Button2 is enabled here and disabled again in
    ''' sales mode.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Cn As ADODB.Connection, rec As ADODB.Recordset, sql As String, rec1 As ADODB.Recordset
        Dim restobusqueda1 As String, restobusqueda2 As String

        Button2.Enabled = True
        G.Visible = False

        ' Keeping only row 0 means data rows start at index 1, which both loops in Button2 depend
        ' on.
        G.Rows = 1
        ' 17 columns, indexed 0 to 16; every set_TextMatrix index below and in Button2 follows
        ' this order, so adding or moving a caption shifts all of them.
        G.FormatString = "N.       |FACT.PROVEEDOR        |FECHA           |PROVEEDOR      |NOMBRE                        |TOTAL    |RET.RTA|RET.IVA|NUMERO AUTORIZACION                                    | COD.RETENCION |FECHA CADUCA  | NUM RET.|COD.SUSTENTO |NUM.AUTORIZAC.RETENCION                    |B / S | COD RET 2 | TIPO DE PAGO SRI "
        If chkventas.Checked = True Then
            G.Cols = 7
            G.FormatString = "CLIENTE                       |NOMBRE                                                              |TIPO ID                       |TOTAL IVA %    |TOTAL IVA 0 % |VALOR IVA    | ESTADO                                              "
        End If
        ' An empty textbox leaves its variable Nothing, which concatenates as an empty string and
        ' adds no filter. The supplier filter matches exactly; the invoice filter matches a
        ' substring, e.g. 001- gives like '%001-%'.
        If txtproveedor.Text <> "" Then restobusqueda2 = " and proveedor='" & TextoSQL(txtproveedor.Text) & "'"
        If txtfactura.Text <> "" Then restobusqueda1 = " and facturaproveedor like '%" & TextoSQL(txtfactura.Text) & "%'"

        Cn = New ADODB.Connection
        Cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is built by joining the three shared values in this order.
        Cn.Open(NombreCONEXION + NombreBD + contraseñabd)
        Try
        ' Purchase branch: it opens a recordset for ingresocab, and each type test below that
        ' matches opens a new one in its place; rec then holds the last recordset opened.
        If chkventas.Checked = False Then
            rec = New ADODB.Recordset
            ' The month and year come from DTFECHA, so any day in March of a year selects all of
            ' March; rows marked ELIMINADO are left out and results are ordered by refingreso.
            rec.Open("SELECT tipopagoSRI,CODRET2,BIENOSERVICIO,FECHA,numeroautorizacionretencion,codigosustento,ingresocab.refingreso, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA+ TSUBTOTALCONIVA as total,retencionimpuesto,retencioniva,ingresocab.numeroautorizacion,ingresocab.codigoretencion,ingresocab.fechacaduca,numeroretencion From ingresocab,PROVEEDORES Where" & _
                        " INGRESOCAB.PROVEEDOR=PROVEEDORES.RUC AND ingresocab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda1 & " ORDER BY REFINGRESO", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' For FACTURA, rows whose descripcion is SALDO INICIAL are also excluded.
            If cmbtipodoc.Text = "FACTURA" Then
                rec = New ADODB.Recordset
                rec.Open("SELECT tipopagoSRI,CODRET2,BIENOSERVICIO,FECHA,numeroautorizacionretencion,codigosustento,ingresocab.refingreso, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA+ TSUBTOTALCONIVA as total,retencionimpuesto,retencioniva,ingresocab.numeroautorizacion,ingresocab.codigoretencion,ingresocab.fechacaduca,numeroretencion From ingresocab,PROVEEDORES Where" & _
                    " INGRESOCAB.descripcion<>'SALDO INICIAL' and  INGRESOCAB.PROVEEDOR=PROVEEDORES.RUC AND ingresocab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda1 & " ORDER BY REFINGRESO", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If

            ' numeroautorizacionretencion is selected as a blank literal because the loop reads
            ' that field for every type.
            If cmbtipodoc.Text = "NVENTA" Then
                rec = New ADODB.Recordset
                rec.Open("SELECT tipopagoSRI,CODRET2,BIENOSERVICIO,FECHA,' ' as numeroautorizacionretencion,codigosustento,ingresonvcab.refingreso, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA+ TSUBTOTALCONIVA as total,retencionimpuesto,retencioniva,ingresonvcab.numeroautorizacion,ingresonvcab.codigoretencion,ingresonvcab.fechacaduca,numeroretencion From ingresonvcab,PROVEEDORES Where" & _
                    " INGRESONVCAB.PROVEEDOR=PROVEEDORES.RUC AND ingresonvcab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda2 & restobusqueda1 & " ORDER BY REFINGRESO", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            ' gastos columns are aliased to the names the loop reads, and the fields gastos does
            ' not supply come back as ' '. The supplier and invoice filters are not added here,
            ' and NENTREGA documents are excluded.
            If cmbtipodoc.Text = "GASTOS" Then
                rec = New ADODB.Recordset
                rec.Open("SELECT ' ' as tipopagoSRI,' ' as CODRET2,' ' as BIENOSERVICIO,FECHA,' ' as numeroautorizacionretencion,codigosustento,numero as refingreso, referencia as facturaproveedor, rucPROVEEDOR as proveedor,NOMBREproveedor as nombre, subtotal as total,retencionrenta as retencionimpuesto,retencioniva,gastos.numeroautorizacion,codigoretencion,fechacaduca,numeroretencion From gastos Where estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & " AND TIPODOC<>'NENTREGA' ORDER BY numero", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            If cmbtipodoc.Text = "LCOMPRA" Then
                rec = New ADODB.Recordset
                rec.Open("SELECT tipopagoSRI,CODRET2,BIENOSERVICIO,FECHA,numeroautorizacionretencion,codigosustento,lcompracab.refingreso, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA+ TSUBTOTALCONIVA as total,retencionimpuesto,retencioniva,lcompracab.numeroautorizacion,lcompracab.codigoretencion,lcompracab.fechacaduca,numeroretencion From lcompracab,PROVEEDORES Where" & _
                    " lcompracab.PROVEEDOR=PROVEEDORES.RUC AND lcompracab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda1 & " ORDER BY REFINGRESO", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            ' No BIENOSERVICIO column is selected for notadebitocab, which is why the loop writes
            ' a space to column 14 for NCREDITO instead of reading that field.
            If cmbtipodoc.Text = "NCREDITO" Then
                rec = New ADODB.Recordset
                rec.Open("SELECT '  ' AS tipopagoSRI,' ' AS CODRET2,FECHA,numeroautorizacionretencion,codigosustento,notadebitocab.refingreso, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA+ TSUBTOTALCONIVA as total,retencionimpuesto,retencioniva,notadebitocab.numeroautorizacion,notadebitocab.codigoretencion,notadebitocab.fechacaduca,numeroretencion From notadebitocab,PROVEEDORES Where" & _
                    " notadebitocab.PROVEEDOR=PROVEEDORES.RUC AND notadebitocab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda1 & " ORDER BY REFINGRESO", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If

            ' Each record appends one row; G.Rows - 1 is the index of the row just added.
            While Not rec.EOF
                G.Rows = G.Rows + 1
                G.set_TextMatrix(G.Rows - 1, 0, rec.Fields("refingreso").Value)
                G.set_TextMatrix(G.Rows - 1, 1, rec.Fields("facturaproveedor").Value)
                ' 15 is the length of the 000-000-0000000 format that Button2 checks.
                If Len(rec.Fields("facturaproveedor").Value) <> 15 Then
                    G.Col = 1
                    G.Row = G.Rows - 1
                End If
                ' Setting Col and Row first makes CellForeColor apply to that single cell; here an
                ' authorization shorter than 10 characters turns column 8 red.
                If Len(rec.Fields("numeroautorizacion").Value) < 10 Then
                    G.Col = 8
                    G.Row = G.Rows - 1
                    G.CellForeColor = Color.Red
                End If

                ' A ValidaCIRuc result of 0 is treated as an invalid supplier id and shown in red
                ' in column 3.
                If ValidaCIRuc(rec.Fields("proveedor").Value) = 0 Then
                    G.Col = 3
                    G.Row = G.Rows - 1
                    G.CellForeColor = Color.Red
                End If
                ' Appending "" turns a DBNull field into an empty string rather than failing on
                ' assignment.
                G.set_TextMatrix(G.Rows - 1, 2, rec.Fields("fecha").Value & "")
                G.set_TextMatrix(G.Rows - 1, 3, rec.Fields("proveedor").Value & "")
                G.set_TextMatrix(G.Rows - 1, 4, rec.Fields("nombre").Value & "")
                G.set_TextMatrix(G.Rows - 1, 5, rec.Fields("total").Value & "")
                G.set_TextMatrix(G.Rows - 1, 6, rec.Fields("retencionimpuesto").Value & "")
                G.set_TextMatrix(G.Rows - 1, 7, rec.Fields("retencioniva").Value & "")
                G.set_TextMatrix(G.Rows - 1, 8, rec.Fields("numeroautorizacion").Value & "")
                G.set_TextMatrix(G.Rows - 1, 9, rec.Fields("codigoretencion").Value & "")
                G.set_TextMatrix(G.Rows - 1, 10, rec.Fields("fechacaduca").Value & "")
                G.set_TextMatrix(G.Rows - 1, 11, rec.Fields("numeroretencion").Value & "")
                G.set_TextMatrix(G.Rows - 1, 12, rec.Fields("codigosustento").Value & "")
                ' Column 13 starts from the stored value and stays blank when it is null.
                If IsDBNull(rec.Fields("numeroautorizacionretencion").Value) = True Then
                    G.set_TextMatrix(G.Rows - 1, 13, "")
                Else
                    G.set_TextMatrix(G.Rows - 1, 13, rec.Fields("numeroautorizacionretencion").Value)
                End If

                ' Runs one query per row for a RETENCION document whose number matches the row's
                ' numeroretencion; when one exists, its clave_acceso replaces column 13, so the
                ' electronic document's key takes precedence over the stored value.
                rec1 = New ADODB.Recordset
                rec1.Open("select * from Documentos_Electronicos where tipo_documento='RETENCION' and numero_documento='" & TextoSQL(rec.Fields("numeroretencion").Value & "") & "'", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rec1.EOF = False Then
                    G.set_TextMatrix(G.Rows - 1, 13, rec1.Fields("clave_acceso").Value)

                End If
                rec1.Close()


                ' Only NCREDITO lacks a BIENOSERVICIO field.
                If cmbtipodoc.Text <> "NCREDITO" Then
                    G.set_TextMatrix(G.Rows - 1, 14, rec.Fields("BIENOSERVICIO").Value & "")
                Else
                    G.set_TextMatrix(G.Rows - 1, 14, " ")
                End If

                G.set_TextMatrix(G.Rows - 1, 15, rec.Fields("CODRET2").Value & "")
                G.set_TextMatrix(G.Rows - 1, 16, rec.Fields("tipopagoSRI").Value & "")
                ' For invoices, a nonzero income or VAT withholding combined with a withholding
                ' number of "0" turns column 11 red, e.g. retencioniva 12.50 with numeroretencion
                ' 0.
                If cmbtipodoc.Text = "FACTURA" Then
                    If (rec.Fields("retencionimpuesto").Value <> 0 Or rec.Fields("retencioniva").Value <> 0) And rec.Fields("numeroretencion").Value & "" = "0" Then
                        G.Col = 11
                        G.Row = G.Rows - 1
                        G.CellForeColor = Color.Red
                    End If
                End If

                ' Columns 1, 8 to 10 and 12 to 16 get a yellow background; all of them fall within
                ' the columns the key handlers let the user edit.
                G.Col = 1
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 8
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 9
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 10
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 12
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 13
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow
                G.Col = 14
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow

                G.Col = 15
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow

                G.Col = 16
                G.Row = G.Rows - 1
                G.CellBackColor = Color.Yellow

                rec.MoveNext()
            End While
            rec.Close()

        End If
        ' Sales mode: one row per client with the month's sums of taxed and untaxed subtotals and
        ' of VAT; disabling Button2 keeps these rows from being saved.
        If chkventas.Checked = True Then
            Button2.Enabled = False
            G.Cols = 7
            G.FormatString = "CLIENTE                       |NOMBRE                                                              |TIPO ID                       |TOTAL IVA %    |TOTAL IVA 0 % |VALOR IVA    | ESTADO                                              "
            rec = New ADODB.Recordset
            rec.Open("SELECT CLIENTE,CLIENTES.TIPOID,CLIENTES.NOMBRE, SUM(TSUBTOTALCONIVA) as total,SUM(TSUBTOTALSINIVA) as total0,SUM(TVALORIVA) as totalVALORIVA From Egresocab,CLIENTES Where" & _
               " EGRESOCAB.CLIENTE=CLIENTES.RUC AND Egresocab.estado<>'ELIMINADO' and month(FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value) & restobusqueda2 & restobusqueda1 & " GROUP BY CLIENTE,NOMBRE,CLIENTES.TIPOID", Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rec.EOF
                G.Rows = G.Rows + 1
                G.set_TextMatrix(G.Rows - 1, 0, rec.Fields("CLIENTE").Value)
                G.set_TextMatrix(G.Rows - 1, 1, rec.Fields("NOMBRE").Value)
                G.set_TextMatrix(G.Rows - 1, 2, rec.Fields("TIPOID").Value)
                G.set_TextMatrix(G.Rows - 1, 3, rec.Fields("TOTAL").Value)
                G.set_TextMatrix(G.Rows - 1, 4, rec.Fields("TOTAL0").Value)
                G.set_TextMatrix(G.Rows - 1, 5, rec.Fields("totalVALORIVA").Value)
                ' Non-passport ids go through ValidaCIRuc; passport holders are instead checked
                ' for Ñ in the name. Each problem is written in column 6 and its cell is coloured
                ' red.
                If rec.Fields("TIPOID").Value <> "PASAPORTE" Then
                    If ValidaCIRuc(rec.Fields("CLIENTE").Value) = 0 Then
                        G.set_TextMatrix(G.Rows - 1, 6, "CEDULA/RUC  INCORRECTO")
                        G.Col = 0
                        G.Row = G.Rows - 1
                        G.CellForeColor = Color.Red
                    End If
                Else
                    ' UCase comes before Like, so a lowercase ñ is caught as well; the pattern
                    ' matches Ñ anywhere in the name.
                    If UCase(rec.Fields("NOMBRE").Value) Like ("*Ñ*") Then
                        G.set_TextMatrix(G.Rows - 1, 6, "ERROR Ñ DENTRO DEL NOMBRE")
                        G.Col = 1
                        G.Row = G.Rows - 1
                        G.CellForeColor = Color.Red

                    End If
                End If

                rec.MoveNext()
            End While
            rec.Close()


        End If
        Finally
            ' Runs even when a query or a field read throws, and the exception still propagates
            ' afterwards.
            Cn.Close()
            G.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, a first pass checks every row and leaves before any UPDATE if one row
    ''' fails; a second pass then writes each editable column as its own UPDATE, matching the record
    ''' by the number in column 0 and the supplier id in column 3.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Cn As ADODB.Connection, i, sql
        If MsgBox("Desea guardar los cambios", vbYesNo + vbInformation, "Informacion") = vbNo Then Exit Sub
        Cn = New ADODB.Connection
        Cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Cn.Open(NombreCONEXION + NombreBD + contraseñabd)

        ' Starts at 1 to skip the header row.
        For i = 1 To G.Rows - 1
            If Trim(G.get_TextMatrix(i, 1)) = "" Then

                MsgBox("Digite un numero de Factura")
                Cn.Close()
                Exit Sub
            End If
            If Trim(G.get_TextMatrix(i, 1)) <> "" Then
                ' Mid is 1-based, so this checks only that positions 4 and 8 are dashes:
                ' 001-002-0000123 passes, 0010020000123 fails at position 4. Digits and length are
                ' not checked. The connection is closed before leaving.
                If Mid(G.get_TextMatrix(i, 1), 4, 1) <> "-" Then

                    MsgBox("El formato de Factura es 000-000-0000000")
                    Cn.Close()
                    Exit Sub
                End If
                If Mid(G.get_TextMatrix(i, 1), 8, 1) <> "-" Then

                    MsgBox("El formato de Factura es 000-000-0000000")
                    Cn.Close()
                    Exit Sub
                End If
            End If

        Next
        For i = 1 To G.Rows - 1

            If cmbtipodoc.Text = "FACTURA" Then
                ' Val turns the column 0 text into a number, e.g. "125" gives 125 and non-numeric
                ' text gives 0, so the WHERE clause stays numeric.
                Cn.Execute("update ingresocab set facturaproveedor='" & TextoSQL(G.get_TextMatrix(i, 1)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set numeroautorizacion='" & TextoSQL(G.get_TextMatrix(i, 8)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set codigoretencion='" & TextoSQL(G.get_TextMatrix(i, 9)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set fechacaduca='" & TextoSQL(G.get_TextMatrix(i, 10)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set codigosustento='" & TextoSQL(G.get_TextMatrix(i, 12)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set numeroautorizacionretencion='" & TextoSQL(G.get_TextMatrix(i, 13)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set BIENOSERVICIO='" & TextoSQL(G.get_TextMatrix(i, 14)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set CODRET2='" & TextoSQL(G.get_TextMatrix(i, 15)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresocab set tipopagoSRI='" & TextoSQL(G.get_TextMatrix(i, 16)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
            End If
            ' Writes every edited column except column 13, which Button1 shows as a blank literal
            ' for this type.
            If cmbtipodoc.Text = "NVENTA" Then
                Cn.Execute("update ingresonvcab set facturaproveedor='" & TextoSQL(G.get_TextMatrix(i, 1)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set numeroautorizacion='" & TextoSQL(G.get_TextMatrix(i, 8)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set codigoretencion='" & TextoSQL(G.get_TextMatrix(i, 9)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set fechacaduca='" & TextoSQL(G.get_TextMatrix(i, 10)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set codigosustento='" & TextoSQL(G.get_TextMatrix(i, 12)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set BIENOSERVICIO='" & TextoSQL(G.get_TextMatrix(i, 14)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set CODRET2='" & TextoSQL(G.get_TextMatrix(i, 15)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update ingresonvcab set tipopagoSRI='" & TextoSQL(G.get_TextMatrix(i, 16)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
            End If
            ' gastos rows are matched by numero and rucproveedor, and only columns 8, 9, 10 and 12
            ' are written.
            If cmbtipodoc.Text = "GASTOS" Then
                Cn.Execute("update gastos set numeroautorizacion='" & TextoSQL(G.get_TextMatrix(i, 8)) & "' where numero=" & Val(G.get_TextMatrix(i, 0)) & " and rucproveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update gastos set codigoretencion='" & TextoSQL(G.get_TextMatrix(i, 9)) & "' where numero=" & Val(G.get_TextMatrix(i, 0)) & " and rucproveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update gastos set fechacaduca='" & TextoSQL(G.get_TextMatrix(i, 10)) & "' where numero=" & Val(G.get_TextMatrix(i, 0)) & " and rucproveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update gastos set codigosustento='" & TextoSQL(G.get_TextMatrix(i, 12)) & "' where numero=" & Val(G.get_TextMatrix(i, 0)) & " and rucproveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
            End If
            If cmbtipodoc.Text = "LCOMPRA" Then
                Cn.Execute("update lcompracab set FACTURAPROVEEDOR='" & TextoSQL(G.get_TextMatrix(i, 1)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set numeroautorizacion='" & TextoSQL(G.get_TextMatrix(i, 8)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set codigoretencion='" & TextoSQL(G.get_TextMatrix(i, 9)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set fechacaduca='" & TextoSQL(G.get_TextMatrix(i, 10)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set codigosustento='" & TextoSQL(G.get_TextMatrix(i, 12)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set numeroautorizacionretencion='" & TextoSQL(G.get_TextMatrix(i, 13)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set BIENOSERVICIO='" & TextoSQL(G.get_TextMatrix(i, 14)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update lcompracab set tipopagoSRI='" & TextoSQL(G.get_TextMatrix(i, 16)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
            End If

            If cmbtipodoc.Text = "NCREDITO" Then
                Cn.Execute("update notadebitocab set numeroautorizacion='" & TextoSQL(G.get_TextMatrix(i, 8)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update notadebitocab set codigoretencion='" & TextoSQL(G.get_TextMatrix(i, 9)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update notadebitocab set fechacaduca='" & TextoSQL(G.get_TextMatrix(i, 10)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                ' numeroretencion goes in without quotes through Val, so "00045" is stored as 45
                ' and non-numeric text as 0.
                Cn.Execute("update notadebitocab set numeroretencion=" & Val(G.get_TextMatrix(i, 11)) & " where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update notadebitocab set codigosustento='" & TextoSQL(G.get_TextMatrix(i, 12)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
                Cn.Execute("update notadebitocab set numeroautorizacionretencion='" & TextoSQL(G.get_TextMatrix(i, 13)) & "' where refingreso=" & Val(G.get_TextMatrix(i, 0)) & " and proveedor='" & TextoSQL(G.get_TextMatrix(i, 3)) & "'")
            End If

        Next
        Cn.Close()

        MsgBox("Cambios guardados con exito", vbInformation, "Informacion")
    End Sub
    ''' <summary>
    ''' Holds the text a cell had just before its last double-click edit; F4 in the key handler
    ''' pastes it into the current cell.
    ''' </summary>
    Dim valorcelda
    ''' <summary>
    ''' Edits column 1 or columns 8 onward through an input box that starts with the current text. A
    ''' cancelled box returns an empty string, which then clears the cell.
    ''' </summary>
    Private Sub G_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles G.DblClick
        If G.Col >= 8 Or G.Col = 1 Then
            valorcelda = G.get_TextMatrix(G.Row, G.Col)
            Dim nvalor
            nvalor = InputBox("Ingrese valor", " ", G.Text)
            G.Text = nvalor
        End If

    End Sub


    Private Sub G_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles G.Enter

    End Sub


    ''' <summary>
    ''' Handles keyboard editing of the cells: F4 pastes valorcelda, Delete clears, Backspace trims
    ''' the last character, and F1 opens a code list for columns 9 and 12. The checks use column 1
    ''' together with columns above 7 or from 8, which select the same cells.
    ''' </summary>
    Private Sub G_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles G.KeyDownEvent


        If e.keyCode = Keys.F4 Then
            If MsgBox("Pegar contenido " & valorcelda & " en celda actual", vbYesNo) = vbYes Then
                G.set_TextMatrix(G.Row, G.Col, valorcelda)
            End If

        End If



        If e.keyCode = Keys.Delete Then
            If G.Col > 7 Or G.Col = 1 Then
                G.Text = ""
            End If


        End If
        If e.keyCode = Keys.Back Then
            If G.Col >= 8 Or G.Col = 1 Then
                Dim ncadena, nulti
                ' For "ABC" this gives 2, keeping "AB"; an empty cell gives -1 and only beeps.
                ncadena = Len(G.Text) - 1
                If ncadena < 0 Then
                    Beep()
                Else
                    nulti = Mid(G.Text, 1, ncadena)
                    G.Text = nulti
                End If
            End If
        End If
        If G.Col = 9 Then
            If e.keyCode = Keys.F1 Then
                ' Lists income withholding codes with each percentage cast to text and joined to
                ' its concept. A chosen code arrives in the shared CodigoSeleccionado, which is
                ' reset afterwards so the next lookup starts empty.
                PresentarLista("select codigo,CAST(porcentaje AS NVARCHAR(10)) +'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                                                                                ", NombreBD, contraseñabd)
                If CodigoSeleccionado <> "" Then
                    G.set_TextMatrix(G.Row, 9, CodigoSeleccionado)
                    CodigoSeleccionado = ""
                    DescripcionSeleccionado = ""
                End If

            End If
        End If
        If G.Col = 12 Then
            If e.keyCode = Keys.F1 Then
                ' Same lookup pattern for the support codes, writing the chosen code into column
                ' 12.
                PresentarLista("select codigo,concepto from Tablacodigossustento order by codigo", "CODIGO  |  CONCEPTO                                                                                                ", NombreBD, contraseñabd)
                If CodigoSeleccionado <> "" Then
                    G.set_TextMatrix(G.Row, 12, CodigoSeleccionado)
                    CodigoSeleccionado = ""
                    DescripcionSeleccionado = ""
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Appends the typed character to the current cell in the editable columns. It skips Backspace,
    ''' Enter and Escape (handled as keys or not text), '|' (124, the column separator in
    ''' FormatString) and the apostrophe (39).
    ''' </summary>
    Private Sub G_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles G.KeyPressEvent
        If e.keyAscii <> Keys.Back And e.keyAscii <> Keys.Return And e.keyAscii <> Keys.Escape And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If G.Col >= 8 Or G.Col = 1 Then
                G.Text = G.Text & Chr(e.keyAscii)
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 lists suppliers by name; the chosen RUC fills the box, and Button1 then uses it as an
    ''' exact-match filter.
    ''' </summary>
    Private Sub txtproveedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproveedor.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select ruc,nombre from proveedores order by nombre", "RUC                     |  NOMBRE                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtproveedor.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If

        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub

    ''' <summary>
    ''' After confirmation, one UPDATE ... FROM join copies generados.numeroautoriza into ingresocab
    ''' wherever NUMERORETENCION equals generados.factura within DTFECHA's month and year. G is not
    ''' reloaded, so the user must press Button1 again to see the result.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Cn As ADODB.Connection, sql As String, rec As ADODB.Recordset
        ' MsgBox's result is stored as an Integer and compared with vbNo.
        Dim opc As Integer = MsgBox("Se procedera a actualizar los numeros de autorizacion de las retenciones electronicas en compras ¿desea continuar?", MsgBoxStyle.YesNo)
        If opc = vbNo Then Exit Sub

        Cn = New ADODB.Connection
        Cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Cn.Open(NombreCONEXION + NombreBD + contraseñabd)


        sql = "update ingresocab set ingresocab.numeroautorizacionretencion=generados.numeroautoriza FROM INGRESOCAB, generados where ingresocab.NUMERORETENCION = generados.factura and ingresocab.NUMERORETENCION IS NOT NULL and month(ingresocab.FECHA)=" & Month(DTFECHA.Value) & " and  year(fecha)=" & Year(DTFECHA.Value)
        rec = New ADODB.Recordset
        ' The UPDATE returns no rows; opening it through a Recordset only serves to run the
        ' statement.
        rec.Open(sql, Cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Cn.Close()
        MsgBox("Se actualizaron los numero de autorizacion de las retenciones en compras, para vizualizar los cambios presion el boton presentar registros....")


    End Sub

End Class
