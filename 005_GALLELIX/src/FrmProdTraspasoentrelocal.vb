''' <summary>
''' Moves stock of the listed products from the current company's warehouse (CODIGOBODEGA) to
''' warehouse 1 or 2 of another company, whose database is reached through the ODBC DSN formed by
''' NOMBREODBC plus that company's directorio, and it can also reprint or display earlier transfers.
''' The grid is filled by typing or by a lookup list; PresentarProductoOrigen then shows origin and
''' destination stock, and the shared grid helpers at the end handle keys, quantities and repeated
''' codes. On save, Button2 first runs CrearProducto so that each code exists in the destination
''' warehouse. It then opens one transaction on each database and, per grid line, writes two journal
''' lines on each side, a transferencialocal row, a kardex line on each side and both stock updates.
''' lblnumero carries the transfer number from NumeroTransferencia into every row written.
''' CodigoSeleccionado and DescripcionSeleccionado are the channel through which PresentarLista
''' returns a pick.
''' </summary>
Public Class FrmProdTraspasoentrelocal

    ''' <summary>
    ''' Prepares the form: the two accounts, the default destination warehouse, the list of past
    ''' transfer numbers, the grid header, the next transfer number and the list of destination
    ''' companies.
    ''' </summary>
    Private Sub FrmProdTraspasoentrelocal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim conn As ADODB.Connection
        Dim rec As ADODB.Recordset
        ' The account saved by this form's F1 lookup takes priority, then the general FCVTACUENTA
        ' setting, then empty. Button2 refuses an empty account.
        txtcuentaegreso.Text = GetSetting(NOMBREINFACO, "TRASPASO LOCAL CUENTA EGRESO", "VALOR", GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA", ""))
        txtcuentaingreso.Text = GetSetting(NOMBREINFACO, "TRASPASO LOCAL CUENTA INGRESO", "VALOR", GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCVTACUENTA", ""))
        ' The destination warehouse starts as the origin's own code, but Button2 only accepts "1"
        ' or "2".
        txtbodega.Text = CODIGOBODEGA
        cargartransferencias()
        Me.Top = 1
        Me.Left = 1
        dtfecha.Value = Now.Date
        ' Column positions that every method indexes by: 0 code, 1 description, 2 quantity, 3
        ' origin stock, 4 destination stock.
        GRILLA.FormatString = "CODIGO    | DESCRIPCION                                                 |" & _
            "CANT. A ENVIAR | STOCK ORIGEN  | STOCK DESTINO "
        NumeroTransferencia()


        conn = New ADODB.Connection
        conn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' This DSN carries no directory suffix; it holds the empresas table that maps company
        ' names to their directorio.
        conn.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        rec = New ADODB.Recordset
        ' The current company is left out, so the destination list offers only other companies.
        rec.Open("select nombre from empresas where nombre<>'" & EMPRESAACTUAL & "' order by nombre;", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While rec.EOF = False
            cmblocal2.Items.Add(rec.Fields("nombre").Value)
            rec.MoveNext()
        End While
        rec.Close()
        conn.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form without saving; nothing has been written before Button2 runs.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A result of 1 means the month of the chosen date is locked, and nothing is written.
        If verificarmesaniobloqueo(Month(dtfecha.Value), Year(dtfecha.Value)) = 1 Then
            MsgBox("Este mes esta bloqueado por seguridad, imposible continuar")
            Exit Sub
        End If
        ' These two checks only warn about warehouse "99"; unlike the checks below, they do not
        ' stop the save.
        If txtbodega.Text = "99" Then
            MsgBox("PRECAUCION: LA BODEGA ACTUAL ES EXCLUSIVO DE GASTOS, VERIFIQUE A QUE BODEGA DESEA REGISTRAR ESTA TRANSACCION", MsgBoxStyle.Critical)
        End If
        If CODIGOBODEGA = "99" Then
            MsgBox("PRECAUCION: LA BODEGA ACTUAL ES EXCLUSIVO DE GASTOS, VERIFIQUE A QUE BODEGA DESEA REGISTRAR ESTA TRANSACCION", MsgBoxStyle.Critical)
        End If
        If txtcuentaegreso.Text = "" Then
            MsgBox("Ingrese la cuenta contable Egreso/ Costo de ventas")
            Exit Sub
        End If
        If txtcuentaingreso.Text = "" Then
            MsgBox("Ingrese la cuenta contable Ingreso/ Proveedor ")
            Exit Sub
        End If
        If txtbodega.Text = "" Then
            MsgBox("digite bodega destino")
            Exit Sub
        End If
        ' Any value other than "1" or "2" stops here. For example, "01" is refused because the
        ' comparison is by text.
        If txtbodega.Text <> "1" And txtbodega.Text <> "2" Then
            MsgBox("Bodega solo puede ser 1 o 2")
            Exit Sub
        End If
        Dim tra As String
        Dim aux As Long
        Dim indice As Long
        Dim sql As String

        Dim indicador As Long
        indicador = 0
        ' Every data row must have a non-zero quantity. Val("") is 0, so an empty row added with
        ' Enter blocks the save until it is removed: quantities 5 and "" give indicador 1.
        For indice = 1 To GRILLA.Rows - 1
            If Val(GRILLA.TextMatrix(indice, 2)) = 0 Then indicador = 1
        Next indice
        If indicador = 1 Then
            MsgBox("No se permiten cantidades 0 en transferencia", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        'transaccion de un local a otro
        Dim CONEXION As New ADODB.Connection
        CONEXION.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            CONEXION.Open(NombreCONEXION & UNIDADoRED & "\GALLELIX\USUARIOS.MDB;" & CONTRASEÑABDUSUARIO)
        Else
            CONEXION.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If

        ' tra is stored in compraotransfer on each transferencialocal row written below.
        If opttransferencia.Checked = True Then
            tra = "TRANSFER"
        Else
            tra = "COMPRA"
        End If

        CONEXION.Close()
        ' A grid that holds only its blank first line sends focus back to the code column.
        If GRILLA.Rows = 2 And Trim(GRILLA.TextMatrix(1, 0)) = "" Then
            GRILLA.Col = 0
            GRILLA.Focus()
            Exit Sub
        End If

        ' Answering No leaves the grid as it is, and nothing has been written at this point.
        If MsgBox("Desea registrar esta transferencia de local", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Información") = MsgBoxResult.No Then Exit Sub
        '**********************************
        'creacion de productos
        CrearProducto()
        '*****************************'
        If Trim(cmblocal2.Text) = "" Then
            ' An empty destination stops here, before either transaction is opened.
            MsgBox("Ingrese Local destino", MsgBoxStyle.Critical, "Informacion")
            cmblocal2.Focus()
            Exit Sub
        End If
        If Trim(txtconcep1.Text) = "" Then
            MsgBox("Ingrese concepto", MsgBoxStyle.Critical, "Informacion")
            txtconcep1.Focus()
            Exit Sub
        End If
        ' The number is recalculated at save time as MAX(numero)+1, instead of reusing the value
        ' shown since Load.
        NumeroTransferencia()
        Dim conexion4 As New ADODB.Connection
        conexion4.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' conexion4 is this company's database. conexion3, below, is the destination company's
        ' database.
        conexion4.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim conexion3 As New ADODB.Connection
        conexion3.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The DSN name is NOMBREODBC with the destination's directorio appended: with NOMBREODBC
        ' "BASE" and directorio "02" it is "BASE02". When the name is not found, the suffix is
        ' empty.
        conexion3.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        Dim res As ADODB.Recordset

        Try
            ' There are two independent transactions. They are committed one after the other at
            ' the end, and the Catch rolls both back.
            conexion4.BeginTrans()
            conexion3.BeginTrans()

            'Actualizar saldos del origen
            Dim i As Object
            Dim nombre, nombre2 As String
            Dim saldoa, cosa As Object
            res = New ADODB.Recordset
            ' A missing account only shows a message; the line keeps "Cuenta no existe" as its
            ' provisional name until the closing UPDATE join replaces the names of accounts that
            ' exist.
            res.Open("select nombrecuenta from cuentas where cuenta='" & txtcuentaegreso.Text.Replace("'", "''") & "'", conexion4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If res.EOF = False Then
                nombre = res.Fields("nombrecuenta").Value
            Else
                MsgBox("No se encontro cuenta origen")
                nombre = "Cuenta no existe"
            End If
            res.Close()

            'destino
            res = New ADODB.Recordset
            ' The same lookup against the destination database supplies the provisional name for
            ' the destination's first journal line.
            res.Open("select nombrecuenta from cuentas where cuenta='" & txtcuentaegreso.Text.Replace("'", "''") & "'", conexion3, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If res.EOF = False Then
                nombre2 = res.Fields("nombrecuenta").Value
            Else
                MsgBox("No se encontro cuenta origen")
                nombre2 = "Cuenta no existe"
            End If
            res.Close()

            '**************************************************************
            'Obtener numeros de kardex
            Dim fact2 As New ADODB.Recordset
            Dim numero2, numero4 As Long
            numero2 = 0
            ' Read once per transfer, so every origin kardex line of this transfer shares numero2
            ' (and every destination line shares numero4). An empty table gives 1, and a maximum
            ' of 57 gives 58.
            fact2.Open("select max(numero) as num from kardex;", conexion4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If fact2.EOF = False Then
                numero2 = IIf(IsDBNull(fact2.Fields("num").Value), 1, fact2.Fields("num").Value + 1)
            End If
            fact2.Close()
            '**************************************************************
            fact2.Open("select max(numero) as num from kardex;", conexion3, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If fact2.EOF = False Then
                numero4 = IIf(IsDBNull(fact2.Fields("num").Value), 1, fact2.Fields("num").Value + 1)
            End If
            fact2.Close()
            '**************************************************************

            For i = 1 To GRILLA.Rows - 1
                Dim factdetalle2 As New ADODB.Recordset
                ' Only lines whose code exists in the origin warehouse are processed. A code
                ' missing there is skipped without any entry, kardex line or stock change.
                factdetalle2.Open("select productos.codigo,costo,precio,stock,CONOSINIVA from productos WHERE CBODEGA='" & CODIGOBODEGA & "' AND codigo='" & TextoSql(GRILLA.TextMatrix(i, 0)) & "'", conexion4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If factdetalle2.EOF = False Then
                    'numero de diario
                    Dim numdiario As New ADODB.Recordset
                    ' Each grid line gets its own diario number: the counter is read, increased by
                    ' one and written back. NUMERO 340 gives entries under 341, and the counter is
                    ' left at 341. With no DIARIO row, aux is 1 and the UPDATE changes nothing.
                    numdiario.Open("select NUMERO from numeracion where documento='DIARIO'", conexion4, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If numdiario.EOF = False Then
                        aux = If(IsDBNull(numdiario.Fields("NUMERO").Value), 1, numdiario.Fields("NUMERO").Value + 1)
                    Else
                        aux = 1
                    End If
                    numdiario.Close()
                    conexion4.Execute("UPDATE NUMERACION SET NUMERO=" & aux & " WHERE documento='DIARIO'")

                    ' Origin pair: the egreso account gets quantity × cost rounded to 2 decimals,
                    ' and the merchandise account (FINVMERCUENTA) gets the same amount negated.
                    ' Quantity 3 at cost 2.456 gives 3 × 2.46 = 7.38 and -7.38.
                    sql = "insert into transacciones(diario,orden,cuenta,nombrecuenta,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(" & CStr(aux) & ",1,'" & TextoSql(txtcuentaegreso.Text) & "','" & TextoSql(nombre) & "','" & "Traspaso Local " & TextoSql(lblnumero.Text) & "','" & "TRASPL-" & TextoSql(lblnumero.Text) & "','EGR'," & Month(dtfecha.Value) & ","
                    sql = sql & Val(GRILLA.TextMatrix(i, 2)) * Math.Round(factdetalle2.Fields("COSTO").Value, 2) & ",'" & Format(DateValue(dtfecha.Value), FORMATF) & "','REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')"
                    conexion4.Execute(sql)
                    ' The name is left as a blank, to be filled by the closing UPDATE join from
                    ' cuentas.
                    sql = "insert into transacciones(diario,orden,cuenta,nombrecuenta,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(" & CStr(aux) & ",1,'" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", "") & "',' ','" & "Traspaso Local " & lblnumero.Text & "','" & "TRASPL-" & lblnumero.Text & "','EGR'," & Month(dtfecha.Value) & ","
                    sql = sql & Val(GRILLA.TextMatrix(i, 2)) * Math.Round(factdetalle2.Fields("COSTO").Value, 2) * -1 & ",'" & Format(DateValue(dtfecha.Value), FORMATF) & "','REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')"
                    conexion4.Execute(sql)
                    '**************************************************************************************
                    numdiario = New ADODB.Recordset
                    ' The destination has its own DIARIO counter; aux is overwritten with the
                    ' destination number.
                    numdiario.Open("select NUMERO from numeracion where documento='DIARIO'", conexion3, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If numdiario.EOF = False Then
                        aux = If(IsDBNull(numdiario.Fields("NUMERO").Value), 1, numdiario.Fields("NUMERO").Value + 1)
                    Else
                        aux = 1
                    End If
                    numdiario.Close()
                    conexion3.Execute("UPDATE NUMERACION SET NUMERO=" & aux & " WHERE documento='DIARIO'")
                    ' Destination mirror of the origin pair, with the signs swapped: the ingreso
                    ' account gets -7.38 and the merchandise account gets 7.38 in the example
                    ' above.
                    sql = "insert into transacciones(diario,orden,cuenta,nombrecuenta,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(" & CStr(aux) & ",1,'" & TextoSql(txtcuentaingreso.Text) & "','" & TextoSql(nombre2) & "','" & "Traspaso Local " & TextoSql(lblnumero.Text) & "','" & "TRASPL-" & TextoSql(lblnumero.Text) & "','EGR'," & Month(dtfecha.Value) & ","
                    sql = sql & Val(GRILLA.TextMatrix(i, 2)) * Math.Round(factdetalle2.Fields("COSTO").Value, 2) * -1 & ",'" & Format(DateValue(dtfecha.Value), FORMATF) & "','REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')"
                    conexion3.Execute(sql)
                    sql = "insert into transacciones(diario,orden,cuenta,nombrecuenta,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values(" & CStr(aux) & ",1,'" & GetSetting(NOMBREINFACO, "DATOSBASICOS", "FINVMERCUENTA", "") & "',' ','" & "Traspaso Local " & lblnumero.Text & "','" & "TRASPL-" & lblnumero.Text & "','EGR'," & Month(dtfecha.Value) & ","
                    sql = sql & Val(GRILLA.TextMatrix(i, 2)) * Math.Round(factdetalle2.Fields("COSTO").Value, 2) & ",'" & Format(DateValue(dtfecha.Value), FORMATF) & "','REGISTRO'," & Now.Hour & "," & Now.Minute & ",'" & usuario & "')"
                    conexion3.Execute(sql)
                    ' saldoa is the origin stock before this line's UPDATE, and cosa is the
                    ' quantity. The origin kardex saldo is their difference: stock 10, quantity 3
                    ' gives 7.
                    saldoa = factdetalle2.Fields("stock").Value
                    cosa = Val(GRILLA.TextMatrix(i, 2))
                    ' One row per grid line under the same number. These rows are what
                    ' NumeroTransferencia, cargartransferencias, the view mode and the print
                    ' command read.
                    conexion4.Execute("insert into transferencialocal(numero,fecha,concepto,localorigen,localdestino,codigo,cantidad,responsable,compraotransfer)values(" & Val(lblnumero.Text) & "," & sigfech & Format(dtfecha.Value, FORMATF) & sigfech & ",'" & txtconcep1.Text.Replace("'", "''") & "','" & TextoSql(EMPRESAACTUAL) & "','" & cmblocal2.Text.Replace("'", "''") & "','" & TextoSql(GRILLA.TextMatrix(i, 0)) & "'," & Val(GRILLA.TextMatrix(i, 2)) & ",'" & TextoSql(usuario) & "','" & tra & "')")
                    ' Origin kardex line: egreso equals the quantity and ingreso is 0. The saldo
                    ' is computed from the stock value read before the decrement on the next line.
                    conexion4.Execute("insert into kardex(numero,fecha,referencia,concepto,bodega,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,hora,minuto,fechacreacion)values(" & numero2 & "," & sigfech & (Format(dtfecha.Value, FORMATF)) & sigfech & ",'" & Val(lblnumero.Text) & "','" & txtconcep1.Text.Replace("'", "''") & "','" & CODIGOBODEGA & "','" & TextoSql(factdetalle2.Fields("codigo").Value) & "',' '," & factdetalle2.Fields("stock").Value & ",0," & Val(GRILLA.TextMatrix(i, 2)) & "," & saldoa - cosa & "," & factdetalle2.Fields("costo").Value & "," & factdetalle2.Fields("precio").Value & ",'TRANSFERENCIA'," & Val(Now.Hour) & "," & Val(Now.Minute) & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ")")
                    ' The stock is decreased relative to its current value, in the origin
                    ' warehouse only.
                    conexion4.Execute("UPDATE PRODUCTOS SET STOCK=STOCK-" & Val(GRILLA.TextMatrix(i, 2)) & " WHERE CODIGO='" & TextoSql(GRILLA.TextMatrix(i, 0)) & "' and cbodega='" & CODIGOBODEGA & "'")
                    'factoriva
                    Dim factoriva, preciosinivapro As Double
                    ' CIVA is a percentage, 12 by default, which gives a factor of 1.12. For a
                    ' product marked "*" the price includes tax and is divided by the factor:
                    ' 11.20 becomes 10.00.
                    factoriva = (Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")) / 100) + 1
                    If factdetalle2.Fields("conosiniva").Value = "*" Then
                        preciosinivapro = factdetalle2.Fields("precio").Value / factoriva
                    Else
                        preciosinivapro = factdetalle2.Fields("precio").Value
                    End If
                    ' The branch's kardex runs on from the branch's own stock (saldoa is this company's).
                    Dim stockdestino As ADODB.Recordset = ComandoConParametros(conexion3, "select coalesce(sum(stock),0) as stock from productos where codigo=? and cbodega=?", factdetalle2.Fields("codigo").Value & "", txtbodega.Text).Execute()
                    ' Destination kardex line: saldoanterior is the destination stock and saldo is
                    ' that stock plus the quantity (4 + 3 = 7). The price is stored without tax.
                    conexion3.Execute("insert into kardex(numero,fecha,referencia,concepto,bodega,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,hora,minuto,fechacreacion)values(" & numero4 & "," & sigfech & (Format(dtfecha.Value, FORMATF)) & sigfech & ",'" & Val(lblnumero.Text) & "','" & txtconcep1.Text.Replace("'", "''") & "','" & TextoSql(txtbodega.Text) & "','" & TextoSql(factdetalle2.Fields("codigo").Value) & "',' '," & stockdestino.Fields("stock").Value & "," & Val(GRILLA.TextMatrix(i, 2)) & ",0," & stockdestino.Fields("stock").Value + cosa & "," & factdetalle2.Fields("costo").Value & "," & preciosinivapro & ",'TRANSFERENCIA'," & Val(Now.Hour) & "," & Val(Now.Minute) & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ")")
                    stockdestino.Close()
                    ' Rows absent from the destination warehouse were inserted with stock 0 by
                    ' CrearProducto before the transactions began.
                    conexion3.Execute("UPDATE PRODUCTOS SET STOCK=STOCK+" & Val(GRILLA.TextMatrix(i, 2)) & " WHERE CODIGO='" & TextoSql(GRILLA.TextMatrix(i, 0)) & "' and cbodega='" & TextoSql(txtbodega.Text) & "'")
                    factdetalle2.MoveNext()
                End If
                factdetalle2.Close()
            Next i
            ' Zero-valued journal lines, such as those from products with cost 0, are deleted. The
            ' account names are then copied from cuentas into every TRANSACCIONES row whose
            ' account matches, not only the rows just inserted.
            conexion4.Execute("delete from TRANSACCIONES WHERE VALOR=0")
            If TipoBase = "ACCESS" Then
                ' Access needs the multi-table UPDATE form; the other branch uses the UPDATE …
                ' FROM form.
                conexion4.Execute("UPDATE TRANSACCIONES,CUENTAS SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")
            Else
                conexion4.Execute("UPDATE TRANSACCIONES SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA from TRANSACCIONES,CUENTAS WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")
            End If
            conexion3.Execute("delete from TRANSACCIONES WHERE VALOR=0")
            If TipoBase = "ACCESS" Then
                conexion3.Execute("UPDATE TRANSACCIONES,CUENTAS SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")
            Else
                conexion3.Execute("UPDATE TRANSACCIONES SET TRANSACCIONES.NOMBRECUENTA=CUENTAS.NOMBRECUENTA from TRANSACCIONES,CUENTAS WHERE TRANSACCIONES.CUENTA=CUENTAS.CUENTA")
            End If
            ' The origin is committed first, then the destination.
            conexion4.CommitTrans()
            conexion3.CommitTrans()
            conexion4.Close()
            conexion3.Close()
            MsgBox("Procesada transferencia a local", MsgBoxStyle.Information, "Informacion")
            ' The external print program receives the transfer number on its command line. These
            ' registry settings are written before it is started.
            SaveSetting(NOMBREINFACO, "BODEGA", "CODIGO", CODIGOBODEGA)
            If MsgBox("Desea imprimir la transferencia", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPTRANSF " & Val(lblnumero.Text), AppWinStyle.NormalFocus)
            End If
            ' A second prompt offers a copy and launches the same command again.
            If MsgBox("imprimir copia transferencia", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
                SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPTRANSF " & Val(lblnumero.Text), AppWinStyle.NormalFocus)
            End If

            '************************************************************
            GRILLA.Rows = 2
            GRILLA.TextMatrix(1, 0) = ""
            GRILLA.TextMatrix(1, 1) = ""
            GRILLA.TextMatrix(1, 2) = ""
            GRILLA.TextMatrix(1, 3) = ""
            GRILLA.TextMatrix(1, 4) = ""
            txtconcep1.Text = ""
            cmblocal2.Text = ""
            NumeroTransferencia()
            cargartransferencias()
        Catch
            ' Both transactions are rolled back only while conexion4 is still open. Once the
            ' success path has closed the connections, an error in printing or resetting rolls
            ' nothing back.
            If conexion4.State = ADODB.ObjectStateEnum.adStateOpen Then
                conexion4.RollbackTrans()
                conexion3.RollbackTrans()
                conexion4.Close()
                conexion3.Close()
            End If
            MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
        End Try
    End Sub
    ''' <summary>
    ''' Shows in lblnumero the next transfer number: 1 when transferencialocal is empty, otherwise
    ''' MAX(NUMERO)+1 (a maximum of 12 shows 13). Button2 saves every row under Val(lblnumero.Text).
    ''' </summary>
    Public Sub NumeroTransferencia()
        Dim con As New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset
        Dim existe As Long
        Dim nu As Long
        nu = 0
        rs = New ADODB.Recordset
        ' This first query only tests whether the table has any row.
        rs.Open("select top 1 * from transferencialocal", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rs.EOF = True Then
            nu = 1
            existe = 1
        End If
        If nu = 0 Then
            rs = New ADODB.Recordset
            rs.Open("select MAX(NUMERO) AS MAXIMONUM from transferencialocal", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                existe = IIf(IsDBNull(rs.Fields("MAXIMONUM").Value), 1, rs.Fields("MAXIMONUM").Value + 1)
            End If
        End If
        lblnumero.Text = existe
        rs.Close()
        con.Close()
    End Sub
    Private Sub GRILLA_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRILLA.Enter

    End Sub

    Private Sub GRILLA_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles GRILLA.KeyDownEvent
        ' Key code 112 in the code column opens the product list. The destination must be chosen
        ' first, because PresentarProductoOrigen reads the destination stock from that company's
        ' database.
        If e.keyCode = 112 And GRILLA.Col = 0 Then
            If Trim(cmblocal2.Text) = "" Then
                MsgBox("Ingrese Local destino", MsgBoxStyle.Critical, "Informacion")
                cmblocal2.Focus()
                Exit Sub
            End If
            ' The list is limited to products of the origin warehouse.
            PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS where cbodega='" & CODIGOBODEGA & "' order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                                           ", NombreBD, contraseñabd)

            If CodigoSeleccionado <> "" Then
                GRILLA.TextMatrix(GRILLA.Row, 0) = CodigoSeleccionado
                GRILLA.TextMatrix(GRILLA.Row, 1) = DescripcionSeleccionado
                ' The shared selection variables are cleared after use, so a later list closed
                ' without a pick is not taken as a new selection.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarProductoOrigen()
            End If
        End If
        ' The generic grid keys are handled for every key and every column, including after a
        ' lookup.
        TeclaGrilla(GRILLA, e.keyCode)
    End Sub

    Private Sub GRILLA_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles GRILLA.KeyPressEvent
        ' TeclearCantidad runs first and only acts in the quantity column.
        TeclearCantidad(GRILLA, e.keyAscii)
        If GRILLA.Col = 0 Then
            If Trim(cmblocal2.Text) = "" Then
                MsgBox("Ingrese Local destino", MsgBoxStyle.Critical, "Informacion")
                cmblocal2.Focus()
                Exit Sub
            End If
            ' Every key press in the code column reloads the product for the current cell.
            PresentarProductoOrigen()
        End If
    End Sub
    Public Sub PresentarProductoOrigen()
        'este es un metodo que presenta en ves de los nombres, la descripcion de los productos
        If InStr(1, GRILLA.TextMatrix(GRILLA.Row, 0), "'") <> 0 Then
            Exit Sub
        End If
        Dim con As ADODB.Connection
        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rec, pre As ADODB.Recordset
        rec = New ADODB.Recordset

        rec.Open("SELECT * From productos Where CBODEGA='" & CODIGOBODEGA & "' AND CODIGO='" & GRILLA.TextMatrix(GRILLA.Row, 0) & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rec.EOF = False Then
            ' The code is rewritten as stored in the database, and the origin stock goes to column
            ' 3. TeclearCantidad compares quantities against column 3.
            GRILLA.TextMatrix(GRILLA.Row, 0) = rec.Fields("codigo").Value
            GRILLA.TextMatrix(GRILLA.Row, 1) = rec.Fields("descripcion").Value
            GRILLA.TextMatrix(GRILLA.Row, 3) = rec.Fields("STOCK").Value
            If rec.Fields("costo").Value = 0 Then
                MsgBox("No esta registrado el costo para este producto", vbInformation)
            End If
            ' The cursor moves to the quantity column, and that cell is cleared for a fresh entry.
            GRILLA.Col = 2
            GRILLA.Text = ""
        End If
        rec.Close()
        'inicio procesos 16 agosto 2010 presenta valores de stock y precios para el traspaso a local
        pre = New ADODB.Recordset

        pre.Open("select * from PRODUCTOS where CODIGO='" & GRILLA.TextMatrix(GRILLA.Row, 0) & "' and cbodega='" & CODIGOBODEGA & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If pre.EOF = False Then
            ' This is only a warning, shown when MINIMO is positive and stock is below it: minimum
            ' 5 with stock 3 warns, while minimum 0 never does.
            If pre.Fields("STOCK").Value < pre.Fields("MINIMO").Value And pre.Fields("MINIMO").Value > 0 Then
                MsgBox("Producto por debajo de lo minimo", vbInformation, "ADVERTENCIA")
            End If
        End If

        pre.Close()
        con.Close()

        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The destination database is chosen exactly as in Button2, through the selected company's
        ' directorio.
        con.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        rec = New ADODB.Recordset

        rec.Open("SELECT * From productos Where CBODEGA='" & TextoSql(txtbodega.Text) & "' AND CODIGO='" & TextoSql(GRILLA.TextMatrix(GRILLA.Row, 0)) & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rec.EOF = False Then
            ' When the destination warehouse has no such code, column 4 keeps whatever value it
            ' had.
            GRILLA.TextMatrix(GRILLA.Row, 4) = rec.Fields("STOCK").Value
        End If
        rec.Close()
        con.Close()
        'terminar transferencia 16 agosto 2010
        QuitarRepetido(GRILLA)
    End Sub
    ''' <summary>
    ''' Prepares a value for a quoted SQL literal. Nothing and DBNull become "", and each apostrophe
    ''' is doubled: D'AGUA becomes D''AGUA.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Returns the directorio of the company with this name from the central DSN, or "" when no
    ''' company matches. The callers append the result to NOMBREODBC to build the destination DSN.
    ''' </summary>
    Public Function EncontrarNumeroLocal(ByVal nombre As String) As String
        EncontrarNumeroLocal = ""
        Dim CONN As ADODB.Connection
        Dim rcs As ADODB.Recordset
        CONN = New ADODB.Connection
        CONN.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CONN.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        rcs = New ADODB.Recordset
        rcs.Open("select directorio from empresas where nombre='" & Replace(nombre, "'", "''") & "';", CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If rcs.EOF = False Then
            EncontrarNumeroLocal = rcs.Fields("directorio").Value
        End If
        rcs.Close()
        CONN.Close()
    End Function

    Private Sub cmblocal2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblocal2.SelectedIndexChanged
        ' Proposes a default concept naming origin and destination, for example "De:X A: Y". The
        ' user can still edit it before saving.
        txtconcep1.Text = "De:" & EMPRESAACTUAL & " A: " & cmblocal2.Text
    End Sub
    ''' <summary>
    ''' Fills the reprint and view list with each transfer number once, taken from this company's
    ''' transferencialocal.
    ''' </summary>
    Public Sub cargartransferencias()
        cmbtransferencias.Items.Clear()
        Dim con As New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        cmbtransferencias.Items.Clear()
        Dim outputAcc As New ADODB.Recordset
        outputAcc.Open("select distinct numero from transferencialocal", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While outputAcc.EOF = False
            cmbtransferencias.Items.Add(outputAcc.Fields("numero").Value)
            outputAcc.MoveNext()
        End While
        outputAcc.Close()
        con.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Precaucion : Esta imprimiendo copias que no son originales y no es recomendable
        'imprimir diferentes a las originales
        SaveSetting(NOMBREINFACO, "BODEGA", "CODIGO", CODIGOBODEGA)
        If MsgBox("Desea reimprimir la transferencia", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            ' The number comes from the combo; Val of an empty selection gives 0.
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPTRANSF " & Val(cmbtransferencias.Text), AppWinStyle.NormalFocus)
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when any line asks for more than the origin warehouse holds and the CONTROLSTOCK
    ''' setting is 1 (its default); otherwise it returns 0. For example, stock 4 with quantity 6
    ''' shows the message and returns 1, but returns 0 when CONTROLSTOCK is 0.
    ''' </summary>
    Public Function VerificaStockDeProductos() As Long
        'verifica que si hay stock en el inventario
        VerificaStockDeProductos = 0
        Dim i As Long
        Dim con As ADODB.Connection
        Dim rec As ADODB.Recordset
        con = New ADODB.Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        For i = 1 To GRILLA.Rows - 1
            rec = New ADODB.Recordset
            rec.Open("SELECT stock From productos where cbodega='" & CODIGOBODEGA & "' and codigo='" & TextoSql(Trim(GRILLA.TextMatrix(i, 0))) & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rec.EOF = False Then
                If Val(GRILLA.TextMatrix(i, 2)) > rec.Fields("stock").Value Then
                    If Val(GetSetting("GALLELIXLH", "PARAMETROS", "CONTROLSTOCK", 1)) = 1 Then
                        MsgBox("La cantidad digitada del codigo " & GRILLA.TextMatrix(i, 0) & " no esta disponible en stock, maximo: " & rec.Fields("stock").Value, MsgBoxStyle.Information, "Información")

                        VerificaStockDeProductos = 1
                    End If
                End If
            End If
            rec.Close()
        Next i
        con.Close()
    End Function
    ''' <summary>
    ''' For each non-blank code, copies the origin product into the destination warehouse when it is
    ''' missing there. The copy gets stock 0 and a zero-quantity "Inventario Inicial" kardex line,
    ''' so the transfer's later stock UPDATE finds a row to increase.
    ''' </summary>
    Public Sub CrearProducto()
        Dim cuentacontable, etiqueta As String
        Dim codigouno As Object = ""
        Dim etiqueta2 As Object = ""
        Dim preciom, stockuno, costouno As Object
        Dim porcpvp, porcmay As Double
        Dim minimouno, maximouno As Object
        Dim categoria, conosiniva As Object
        Dim precio3Uno As Double
        Dim saldoa, cosa As Object
        costouno = 0
        stockuno = 0
        preciom = 0
        categoria = ""
        maximouno = 0
        minimouno = 0
        conosiniva = ""
        'inicio de creacion de producto en el local destino
        Dim conexionuno As New ADODB.Connection
        conexionuno.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexionuno.Open(NombreCONEXION)

        Dim conexiontres As New ADODB.Connection
        conexiontres.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' conexiontres is used for the product check and insert, and conexiondos for the kardex
        ' number and line; both point to the destination database.
        conexiontres.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        Dim conexiondos As New ADODB.Connection
        conexiondos.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexiondos.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        '************************************************************************************************
        Dim numerodos As ADODB.Recordset
        Dim factdetalle, renun As ADODB.Recordset
        Dim numero2, numeroUNO As Long
        numerodos = New ADODB.Recordset

        ' An empty kardex gives 1; otherwise MAX(numero)+1 is read once, so every initial line
        ' written in this run shares numeroUNO.
        numerodos.Open("select TOP 1 * from kardex", conexiondos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If numerodos.EOF Then
            numero2 = 1
            numeroUNO = 1
        End If
        numerodos.Close()
        If numero2 = 0 Then
            numerodos = New ADODB.Recordset
            numerodos.Open("select max(numero) as num from kardex;", conexiondos, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If numerodos.EOF = False Then
                numeroUNO = IIf(IsDBNull(numerodos.Fields("num").Value), 1, numerodos.Fields("num").Value + 1)
            End If
            numerodos.Close()
        End If
        Dim i As Object
        For i = 1 To GRILLA.Rows - 1
            If Trim(GRILLA.TextMatrix(i, 0)) <> "" Then
                factdetalle = New ADODB.Recordset
                factdetalle.Open("select porcpvp,porcmay,etiqueta,codigocuenta,precio3,productos.codigo,conosiniva,DESCRIPCION,CATEGORIA,MINIMO,MAXIMO,costo,precio,preciom,stock from productos WHERE CBODEGA='" & CODIGOBODEGA & "' AND codigo='" & TextoSql(GRILLA.TextMatrix(i, 0)) & "'", conexionuno, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If factdetalle.EOF = False Then
                    codigouno = factdetalle.Fields("codigo").Value
                    etiqueta2 = factdetalle.Fields("descripcion").Value
                    costouno = factdetalle.Fields("costo").Value
                    ' stockuno is loaded from the precio column and is written as the new
                    ' product's precio.
                    stockuno = factdetalle.Fields("precio").Value
                    preciom = factdetalle.Fields("preciom").Value
                    categoria = factdetalle.Fields("categoria").Value
                    minimouno = factdetalle.Fields("minimo").Value
                    maximouno = factdetalle.Fields("maximo").Value
                    conosiniva = factdetalle.Fields("conosiniva").Value
                    precio3Uno = factdetalle.Fields("precio3").Value
                    porcpvp = factdetalle.Fields("porcpvp").Value
                    porcmay = factdetalle.Fields("porcmay").Value
                    etiqueta = factdetalle.Fields("etiqueta").Value
                    cuentacontable = factdetalle.Fields("codigocuenta").Value
                End If
                factdetalle.Close()
                renun = New ADODB.Recordset
                renun.Open("select * from productos WHERE CBODEGA='" & TextoSql(txtbodega.Text) & "' AND codigo='" & TextoSql(GRILLA.TextMatrix(i, 0)) & "'", conexiontres, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' Only codes absent from the destination warehouse are created; existing products
                ' are never modified here.
                If renun.EOF = True Then
                    ' The new product starts with stock and stockinicial 0, fixed unit fields and
                    ' estado_desactivado 'NO'. The origin's cost, prices, limits, tax flag and
                    ' account are copied into it.
                    conexiontres.Execute("insert into productos(codigo,cbodega,categoria,descripcion,costo,precio,preciom,stock,minimo,maximo,fechacreacion,stockinicial,conosiniva,eti1,eti2,unid1,unid2,precio3,porc3,FOTO,porcpvp,porcmay,etiqueta,codigocuenta,estado_desactivado) values('" & TextoSql(GRILLA.TextMatrix(i, 0)) & "','" & TextoSql(txtbodega.Text) & "','" & TextoSql(categoria) & "','" & TextoSql(etiqueta2) & "'," & costouno & "," & stockuno & "," & preciom & ",0," & minimouno & "," & maximouno & "," & sigfech & (Format(DateValue(Now.Date), FORMATF)) & sigfech & ",0,'" & TextoSql(conosiniva) & "','UNID',' ',1,0," & precio3Uno & ",0,'OpenFileDialog1'," & porcpvp & "," & porcmay & ",'" & TextoSql(etiqueta) & "','" & TextoSql(cuentacontable) & "','NO')")
                    Dim factoriva, preciosinivapro2 As Double
                    ' The same tax factor as in Button2 is used: with CIVA 12, a taxed price of
                    ' 11.20 is stored in kardex as 10.00.
                    factoriva = (Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIVA", "12")) / 100) + 1
                    If conosiniva = "*" Then
                        preciosinivapro2 = stockuno / factoriva
                    Else
                        preciosinivapro2 = stockuno
                    End If
                    'kardex de la bodega destino
                    saldoa = 0
                    cosa = 0
                    ' The initial kardex line has all quantities and balances at 0, referencia '0'
                    ' and compraoventa 'INICIAL'. It is written outside Button2's transactions, so
                    ' it remains even if the transfer later fails.
                    conexiondos.Execute("insert into kardex(numero,fecha,referencia,concepto,bodega,codigo,descripcion,saldoanterior,ingreso,egreso,saldo,costo,precio,compraoventa,ORDEN,hora,minuto,fechacreacion)values(" & numeroUNO & "," & sigfech & Format(Now.Date, FORMATF) & sigfech & ",'" & "0" & "','" & "Inventario Inicial" & "','" & TextoSql(txtbodega.Text) & "','" & TextoSql(GRILLA.TextMatrix(i, 0)) & "',' ',0,0,0,0," & costouno & "," & preciosinivapro2 & ",'" & "INICIAL" & "',1," & Now.Hour & "," & Now.Minute & "," & sigfech & Format(DateValue(Now.Date), FORMATF) & sigfech & ")")
                End If
                renun.Close()
            End If
        Next i
        conexiontres.Close()
    End Sub

    Private Sub txtcuentaegreso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuentaegreso.KeyDown
        ' F1 lists accounts of tipo 'M' from the accounting database. The field is then saved as
        ' this form's default, even when nothing was picked.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CUENTA,NOMBRECUENTA from cuentas where tipo='M' order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txtcuentaegreso.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
            End If
            SaveSetting(NOMBREINFACO, "TRASPASO LOCAL CUENTA EGRESO", "VALOR", txtcuentaegreso.Text)
        End If
    End Sub

    Private Sub txtcuentaegreso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuentaegreso.TextChanged

    End Sub

    Private Sub txtcuentaingreso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuentaingreso.KeyDown
        ' Same lookup for the ingreso account, saved under its own key that Load reads back.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CUENTA,NOMBRECUENTA from cuentas where tipo='M' order by cuenta", "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txtcuentaingreso.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
            End If
            SaveSetting(NOMBREINFACO, "TRASPASO LOCAL CUENTA INGRESO", "VALOR", txtcuentaingreso.Text)
        End If
    End Sub

    Private Sub txtcuentaingreso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuentaingreso.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads a saved transfer into the form for viewing. It hides the save button for the rest of
    ''' the form's life, so a new transfer needs the form reopened.
    ''' </summary>
    Private Sub cmbtransferencias_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtransferencias.SelectedIndexChanged
        Dim conexion As ADODB.Connection
        Dim i As Integer
        Dim registros, productos As ADODB.Recordset

        Dim ACCION As Integer
        ACCION = MsgBox("¿Desea ingresar a modo visualizar transferencias?", MsgBoxStyle.YesNo)
        If ACCION = vbNo Then
            Exit Sub
        Else
            MsgBox("Recuerde que esta en modo visualizacion, para registrar una nueva transferencia salga y vuelva a entrar a esta pantalla....")
            Button2.Visible = False 'este boton no puede estar en modo visualizacion
        End If
        conexion = New ADODB.Connection
        registros = New ADODB.Recordset
        conexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        conexion.Open(NombreCONEXION & NombreBD & contraseñabd)
        registros.Open("select * from transferencialocal where numero=" & Val(cmbtransferencias.Text), conexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' One header row plus one row per record. RecordCount is available because the connection
        ' uses a client-side cursor.
        GRILLA.Rows = registros.RecordCount + 1
        For i = 1 To registros.RecordCount
            If Not registros.EOF Then
                'armar el grid
                dtfecha.Value = registros.Fields("fecha").Value
                cmblocal2.Text = registros.Fields("localdestino").Value
                txtconcep1.Text = registros.Fields("concepto").Value
                GRILLA.TextMatrix(i, 0) = registros.Fields("codigo").Value
                productos = New ADODB.Recordset
                ' The description is looked up by code alone, without a warehouse filter, so the
                ' first matching product row supplies it.
                productos.Open("select descripcion from productos where codigo='" & TextoSql(registros.Fields("codigo").Value) & "'", conexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If productos.EOF = False Then
                    GRILLA.TextMatrix(i, 1) = productos.Fields("descripcion").Value
                End If
                productos.Close()
                ' Columns 3 and 4 are not refilled here, so stock values from earlier editing can
                ' remain beside the loaded quantities.
                GRILLA.TextMatrix(i, 2) = registros.Fields("cantidad").Value
                lblresponsable.Text = registros.Fields("responsable").Value
                registros.MoveNext()
            End If
        Next
        registros.Close()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' The transfer grid's keys (here and in FrmBodTraspaso): Delete empties the cell or drops an
    ''' empty line, Enter goes to the next line (a new one at the end), Backspace erases the last
    ''' character.
    ''' </summary>
    Public Shared Sub TeclaGrilla(ByVal GRILLA As AxMSFlexGridLib.AxMSFlexGrid, ByVal keyCode As Integer)
        Dim var
        If keyCode = 46 Then
            If Trim(GRILLA.Text) = "" Then
                ' Keeps at least one data row: with FixedRows 1 and Rows 2, an empty row is not
                ' removed.
                If GRILLA.Rows > GRILLA.FixedRows + 1 Then GRILLA.RemoveItem(GRILLA.Row)
                GRILLA.Focus()
            Else
                GRILLA.Text = ""
                GRILLA.Focus()
            End If
        End If
        If keyCode = 13 Then
            ' Enter on the last row appends a new row. If that row is left empty, Button2's
            ' zero-quantity check refuses the save.
            If GRILLA.Row = GRILLA.Rows - 1 Then
                GRILLA.Col = 0
                GRILLA.Rows = GRILLA.Rows + 1
                GRILLA.Row = GRILLA.Rows - 1
            Else
                GRILLA.Col = 0
                GRILLA.Row = GRILLA.Row + 1
            End If
        End If
        If keyCode = 8 Then
            ' Backspace on an empty cell gives -1, so the method beeps instead of cutting.
            var = Len(GRILLA.Text) - 1
            If var < 0 Then
                Beep()
                Exit Sub
            End If
            Dim dirimp As Object
            dirimp = Mid(GRILLA.Text, 1, var)
            GRILLA.Text = dirimp
        End If
    End Sub

    ''' <summary>A key typed in the quantity column: more than the origin's stock is refused.</summary>
    Public Shared Sub TeclearCantidad(ByVal GRILLA As AxMSFlexGridLib.AxMSFlexGrid, ByVal keyAscii As Short)
        ' ASCII 8, 13 and 27 (backspace, carriage return, escape) are not appended. Any other key
        ' is added to the text only in the quantity column.
        If keyAscii <> 8 And keyAscii <> 13 And keyAscii <> 27 Then
            If GRILLA.Col = 2 Then
                GRILLA.Text = GRILLA.Text & Chr(keyAscii)
            End If
        End If
        If GRILLA.Col = 2 Then
            ' The quantity is compared with the origin stock in column 3. With stock 5, typing "1"
            ' then "2" gives 12, which clears the cell. An empty column 3 counts as 0, so any
            ' positive quantity is refused.
            If Val(GRILLA.TextMatrix(GRILLA.Row, 2)) > Val(GRILLA.TextMatrix(GRILLA.Row, 3)) Then
                MsgBox("No disponible", MsgBoxStyle.Information, "Información")
                GRILLA.TextMatrix(GRILLA.Row, 2) = ""
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>A code already on another line of the grid is cleared from this one.</summary>
    Public Shared Sub QuitarRepetido(ByVal GRILLA As AxMSFlexGridLib.AxMSFlexGrid)
        Dim i As Object
        ' Compares the current row's code with every other row. On a match, columns 0 to 3 of the
        ' current row are cleared, while the earlier row keeps the code.
        For i = GRILLA.Rows - 1 To 1 Step -1
            If GRILLA.TextMatrix(GRILLA.Row, 0) = GRILLA.TextMatrix(i, 0) And i <> GRILLA.Row Then
                MsgBox("El código del Item ya existe", vbInformation, "Informacion")
                GRILLA.TextMatrix(GRILLA.Row, 0) = ""
                GRILLA.TextMatrix(GRILLA.Row, 1) = ""
                GRILLA.TextMatrix(GRILLA.Row, 2) = ""
                GRILLA.TextMatrix(GRILLA.Row, 3) = ""
            End If
        Next i
        GRILLA.Focus()
    End Sub
End Class
