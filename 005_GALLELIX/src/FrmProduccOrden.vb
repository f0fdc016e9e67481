''' <summary>
''' Records production orders. The user picks finished products into the grilla flex grid, and the
''' form fills gmprima with each product's raw materials from its formula. It prices material, labor
''' and indirect cost per row, then saves the order header, detail rows, material rows and up to six
''' journal entries in one ADO transaction. Saved orders are listed by date or number range in two
''' data grids and reloaded through PresentarOrden, which rebuilds both grids from stored rows.
''' totales and listarmateriaprima are rerun after grid edits because saving reads the labels and
''' cells they fill, and global settings such as CODIGOBODEGA decide which buttons stay enabled.
''' </summary>
Public Class FrmProduccOrden

    ''' <summary>
    ''' Starts a blank order first, then disables save and delete when the current warehouse code is
    ''' not "1". It also disables them when either cost account is missing from the registry. The
    ''' labor-account check exits before the indirect one, so at most one account message appears.
    ''' </summary>
    Private Sub FrmProduccOrden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NuevaOrden()
        If CODIGOBODEGA <> "1" Then
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
            MsgBox("LA BODEGA 1 ESTA DESTINADA PARA PRODUCTOS TERMINADOS, CAMBIE A ESTA BODEGA PARA HACER LAS ORDENES")
        End If

        ' GetSetting returns the empty default when the key is absent, so a missing key and a
        ' blank value are treated the same way.
        If GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOMOBRA", "") = "" Then
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
            MsgBox("No se ha configurado la cuenta de MANO OBRA", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOSINDIRECTOS", "") = "" Then
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
            MsgBox("No se ha configurado la cuenta de COSTOS INDIRECTOS", MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub

    Private Sub txtconcepto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtbatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtbatch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()


    End Sub

    ''' <summary>
    ''' Save handler. It validates, assigns a number to new orders, refuses finalized orders, then
    ''' replaces every stored row of the order and rewrites its journal entries inside one
    ''' transaction. totales must run before the zero-cost checks, because those checks read the
    ''' labels it fills.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The warehouse is checked again here because CODIGOBODEGA is global and may have changed
        ' after the form loaded.
        If CODIGOBODEGA <> "1" Then
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
            MsgBox("LA BODEGA 1 ESTA DESTINADA PARA PRODUCTOS TERMINADOS, CAMBIE A ESTA BODEGA PARA HACER LAS ORDENES")
            Exit Sub
        End If

        totales()

        ' Val of an empty or non-numeric label is 0, so a blank total blocks saving too. For
        ' example, products whose formulas carry no labor cost give 0.00 here and stop the save.
        If Val(lbltotalcostomobra.Text) = 0 Then
            MsgBox("No existe un valor para costo de mano de obra, imposible continuar", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Val(lbltotalcostosindirectos.Text) = 0 Then
            MsgBox("No existe un valor para costo indirecto, imposible continuar", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' A stock shortage is only a warning. Answering Yes saves the order even when the material
        ' needed exceeds stock.
        If validarstocksmp() <> "" Then
            If MsgBox("Continuar s/n " + vbCrLf + validarstocksmp(), MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' For a new order the number is recomputed as the current maximum plus one just before
        ' writing, replacing the number shown since NuevaOrden. In update mode the loaded number
        ' is kept.
        If Button1.Text = "Guardar" Then
            Call NumeroOrden()
        End If

        ' This single connection carries the existence check, the whole transaction and the
        ' journal-number lookup.
        Dim conx As New ADODB.Connection
        ' The Open calls below pass forward-only, read-only recordsets.
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim RSEXISTE As ADODB.Recordset

        RSEXISTE = New ADODB.Recordset
        ' Only a FINALIZADO header blocks the save. An order in REGISTRO state, or an order number
        ' not yet stored, falls through and is written.
        RSEXISTE.Open("select TOP 1 * from ordenprodcab WHERE estado=" & Chr(39) & "FINALIZADO" & Chr(39) & " and numeroord=" & Val(txtnumero.Text), conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not RSEXISTE.EOF Then
            MsgBox("Esta Orden ya esta finalizada", MsgBoxStyle.Critical)
            RSEXISTE.Close()
            conx.Close()
            Exit Sub

        End If
        RSEXISTE.Close()

        ' Everything from the deletes to the last journal row commits together. If any step fails,
        ' the Catch rolls back, so an updated order keeps its previous rows.
        Try
            'iniciamos una transaccion (inicio guardar)
            conx.BeginTrans()
            'eliminamos en caso de que esta exista
            conx.Execute("delete from ordenprodcab where numeroord=" & Val(txtnumero.Text) & "")
            ' Saving is delete-then-insert. The header, detail and material tables are all cleared
            ' for this number, so an update replaces the order's rows instead of merging with
            ' them.
            conx.Execute("delete from ordenproddet where numeroord=" & Val(txtnumero.Text) & "")
            conx.Execute("delete from ordenproddetmp where numeroord=" & Val(txtnumero.Text) & "")

            'comenzamos a insertar
            conx.Execute("insert into ordenprodcab(numeroord,estado,fecha,responsable,usuario,hora)values(" & Val(txtnumero.Text) & ",'REGISTRO'," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & Replace(txtresponsable.Text, "'", "''") & "','" & TextoSQL(usuario) & "','" & TimeString & "')")
            ' Row 0 of the flex grid is the header, so data starts at row 1. Columns used: 0
            ' warehouse, 1 product code, 3 quantity, 4 unit material cost, 6 and 7 unit labor and
            ' indirect cost.
            For i As Long = 1 To grilla.Rows - 1
                conx.Execute("insert into ordenproddet(numeroord,BODEGAPT,CODIGOPT,CANTIDADPT,COSTOPT,costosmobra,costosindirectos)values(" & Val(txtnumero.Text) & "," & Val(grilla.TextMatrix(i, 0)) & ",'" & TextoSQL(grilla.TextMatrix(i, 1)) & "'," & Val(grilla.TextMatrix(i, 3)) & "," & Val(grilla.TextMatrix(i, 4)) & "," & Val(grilla.TextMatrix(i, 6)) & "," & Val(grilla.TextMatrix(i, 7)) & ")")

            Next

            ' Material rows come from gmprima: column 0 product code, 1 material warehouse, 2
            ' material code, 4 total quantity for the order, 5 unit cost. The product warehouse is
            ' taken from the global CODIGOBODEGA rather than from the grid.
            For i As Long = 1 To gmprima.Rows - 1
                conx.Execute("insert into ordenproddetmp(numeroord,bodegapt,codigopt,bodegamp,codigomp,cantidadmp,costomp)values(" & Val(txtnumero.Text) & ",'" & TextoSQL(CODIGOBODEGA) & "','" & TextoSQL(gmprima.TextMatrix(i, 0)) & "','" & TextoSQL(gmprima.TextMatrix(i, 1)) & "','" & TextoSQL(gmprima.TextMatrix(i, 2)) & "'," & Val(gmprima.TextMatrix(i, 4)) & "," & Val(gmprima.TextMatrix(i, 5)) & ")")
            Next

            'actualizamos los detalles con costo de toda la materia prima de array en la tabla temporal para usar este costo en modificar costo
            For i As Long = 1 To grilla.Rows - 1
                ' Stamps every material row with its product's quantity and unit material cost.
                ' Later, obtenertotalcostomp in registered mode divides cantidadmp by this
                ' CANTIDADPT to get back the per-unit quantity. Example: 6 kg for 3 units at cost
                ' 2.5 gives 6/3*2.5 = 5 per unit.
                conx.Execute("UPDATE ordenproddetmp SET CANTIDADPT=" & Val(grilla.TextMatrix(i, 3)) & ",COSTOPT=" & Val(grilla.TextMatrix(i, 4)) & " WHERE NUMEROORD=" & Val(txtnumero.Text) & " AND BODEGAPT='" & TextoSQL(grilla.TextMatrix(i, 0)) & "' AND CODIGOPT='" & TextoSQL(grilla.TextMatrix(i, 1)) & "'")
            Next


            '(inicio transacciones)
            conx.Execute("delete from transacciones where referencia='OPr." & TextoSQL(txtnumero.Text) & "'")
            '(GENERAMOS EL NUMERO DE TRANSACCION con el rs EXISTE que ya lo hemos definido arriba)
            RSEXISTE = New ADODB.Recordset
            ' Old journal rows with reference "OPr.<number>" were just deleted, so each save
            ' leaves a single set. The journal number is NUMERO+1 from the DIARIO row, or 1 when
            ' that row is missing or NULL. Example: stored 41 means these entries use 42 and the
            ' counter becomes 42.
            RSEXISTE.Open("select NUMERO from numeracion where documento='DIARIO'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Dim NROTRANSACCION As Long

            If Not RSEXISTE.EOF Then
                NROTRANSACCION = If(IsDBNull(RSEXISTE.Fields("NUMERO").Value), 1, RSEXISTE.Fields("NUMERO").Value + 1)
            Else
                NROTRANSACCION = 1
            End If
            RSEXISTE.Close()
            ' The counter is written back inside the same transaction, so a rollback also undoes
            ' the increment. If no DIARIO row exists, this UPDATE touches nothing.
            conx.Execute("UPDATE NUMERACION SET NUMERO=" & NROTRANSACCION & " WHERE documento='" & "DIARIO" & "'")
            Dim rextotal As ADODB.Recordset

            '(debitamos la cuenta de productos en proceso) 
            'el que trabajara en sus costos con las contracuentas de cuenta de materia primas, presupuesto de mano de obra y de indirectos
            Dim CuentaProdenproceso As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTAPRODUCTOSENPROCESO", "")
            ' Each journal leg follows the same pattern: look the account up in CUENTAS and insert
            ' a row only if it is found, so a missing account silently drops that leg. Debits are
            ' positive and credits are negated. Period is the order date's month, and hour and
            ' minute are the save time. This first leg posts the labor total to the
            ' work-in-process account.
            rextotal = New ADODB.Recordset
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(CuentaProdenproceso) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lbltotalcostomobra.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If

            '(acreditamos a la cuenta de presupuesto de mano de obra)
            rextotal = New ADODB.Recordset
            ' Credits the labor account with the negated labor total, balancing the first leg.
            ' Example: labor 120.00 gives +120 on work-in-process and -120 here.
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOMOBRA", "")) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lbltotalcostomobra.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If

            '(debitamos cuenta de presupuesto indirectos)
            rextotal = New ADODB.Recordset
            ' Posts the indirect-cost total as a positive amount to the same work-in-process
            ' account.
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(CuentaProdenproceso) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lbltotalcostosindirectos.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If
            '(acreditamos a la cuenta de presupuesto de costos indirectos)
            rextotal = New ADODB.Recordset
            ' Credits the indirect-cost account with the negated indirect total, balancing the
            ' previous leg.
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(GetSetting(NOMBREINFACO, "DATOSBASICOS", "CTACOSTOSINDIRECTOS", "")) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lbltotalcostosindirectos.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If

            '(debitamos a la cuenta de PRODUCTO TERMINADO la orden de produccion)
            rextotal = New ADODB.Recordset
            ' Posts the material total from lblcostototal as a positive amount to the
            ' work-in-process account.
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(CuentaProdenproceso) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lblcostototal.Text) & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If

            '(acreditamos a la cuenta de costo de materia prima)
            Dim CuentaBodega As String
            ' The material credit account is resolved from the warehouse in gmprima row 1, column
            ' 1. All material cost is therefore credited to that one warehouse's account, whatever
            ' warehouses the other material rows name.
            CuentaBodega = cuentacontableBodega(gmprima.TextMatrix(1, 1))
            rextotal = New ADODB.Recordset
            rextotal.Open("select cuenta,nombrecuenta from CUENTAS where CUENTA='" & TextoSQL(CuentaBodega) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rextotal.EOF Then
                ' The negated material total balances the previous leg, so the six legs together
                ' net to zero when every account exists.
                conx.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario) values('" & TextoSQL(rextotal.Fields("cuenta").Value) & "','" & TextoSQL(rextotal.Fields("nombrecuenta").Value) & "'," & NROTRANSACCION & ",1,'ORDEN PROD.R','" & "OPr." & TextoSQL(txtnumero.Text) & "','" & "EGR" & "'," & Month(dtfecha.Value) & "," & Val(lblcostototal.Text) * -1 & "," & sigfech & Format(DateValue(dtfecha.Value), FORMATF) & sigfech & ",'" & "REGISTRO" & "'," & Now.Hour & "," & Now.Minute & ",'" & TextoSQL(usuario) & "')")
            End If

            'termino la transaccion
            conx.CommitTrans()
            conx.Close()

            ' The button caption tells a new order ("Guardar") from an update. The print offer
            ' appears only for new orders.
            If Button1.Text = "Guardar" Then
                MsgBox("Registro Guardado", MsgBoxStyle.Information, "Ingreso")
                If MsgBox("Imprimir Orden", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    ' Prints by launching PrParametros.exe from the application's folder on C:
                    ' with the /IMPORDE switch and the order number. The current directory setting
                    ' is saved just before launching it.
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPORDE " & Val(txtnumero.Text), AppWinStyle.NormalFocus)
                End If
            Else
                MsgBox("Registro Actualizado", MsgBoxStyle.Information, "Ingreso")
            End If
            ' The audit entry and the form reset run after commit. If they fail, the Catch finds
            ' the connection already closed, so nothing is rolled back and only the message is
            ' shown.
            Call RegistrarAuditoria(txtnumero.Text, "ORDEN DE PRODUCCION", "PRODUCCION", usuario)
            Call NuevaOrden()
        Catch
            ' Rolls back only while the connection is still open, meaning the failure happened
            ' before the commit.
            If conx.State = ADODB.ObjectStateEnum.adStateOpen Then conx.RollbackTrans() : conx.Close()
            MsgBox(Err.Description + " >" + Err.Source, MsgBoxStyle.Critical, "Error")
        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Resets the form for a new order. It clears text boxes, sets today's date, empties both grids
    ''' down to one blank data row and sets save mode with delete disabled. Finally it fetches the
    ''' next order number.
    ''' </summary>
    Sub NuevaOrden()

        Limpiar_Textos(Me)
        Me.dtfecha.Value = Date.Now
        lbleliminado.Visible = False
        Me.lblcostototal.Text = ""
        Me.lbltotalcantidad.Text = ""
        ' Setting Rows to 1 drops every data row, and setting it to 2 then adds one empty row.
        ' Going through 1 first is what discards the old contents.
        gmprima.Rows = 1
        gmprima.Rows = 2
        ' Clear also wipes the header cells, so FormatString restores them on the next line.
        grilla.Clear()
        grilla.Rows = 2
        ' Column indexes used throughout: 0 warehouse, 1 code, 2 description, 3 quantity, 4 unit
        ' material cost, 5 total material, 6 unit labor, 7 unit indirect, 8 total labor, 9 total
        ' indirect, 10 unit cost.
        grilla.FormatString = "BOD|CODIGO PT           | DESCRIPCION                                            |  CANTIDAD    | COSTO MP     | TOTAL MP  |COSTO M.OBRA | COSTO INDIRECTO  | T COSTO M.OBRA | T. COSTO INDIRECTO|COSTO UNIT  "
        grilla.TextMatrix(1, 0) = CODIGOBODEGA
        Button1.Text = "Guardar"
        Me.Button1.Enabled = True
        Me.Button3.Enabled = False
        Call NumeroOrden()
    End Sub

    ''' <summary>
    ''' Proposes the next order number as the highest stored number plus one, or 1 when the table is
    ''' empty. Example: highest 57 gives 58.
    ''' </summary>
    Sub NumeroOrden()
        Dim conx As New ADODB.Connection
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim numero As Long = 0
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        rs.Open("select TOP 1 * from ordenprodcab", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Emptiness is tested separately because MAX over an empty table returns one row holding
        ' NULL rather than no rows.
        If rs.EOF Then
            numero = 1
            txtnumero.Text = 1
        End If
        rs.Close()
        If numero = 0 Then
            rs = New ADODB.Recordset
            rs.Open("select max(numeroord) as maximo from ordenprodcab", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                txtnumero.Text = (rs.Fields("maximo").Value) + 1
            Else
                txtnumero.Text = 1
            End If
            rs.Close()
        End If

        conx.Close()  'liberamos la conexion
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call NuevaOrden()
    End Sub

    Private Sub grilla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.Enter

    End Sub

    ''' <summary>
    ''' Keyboard handling for grilla: F1 (112) opens the product picker, Delete (46) and Backspace
    ''' (8) edit the quantity column, and Enter (13) moves to the next row. The edit paths recompute
    ''' totals and rebuild the material list so gmprima follows the quantities.
    ''' </summary>
    Private Sub grilla_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grilla.KeyDownEvent
        Dim letras, contenido
        If e.keyCode = 112 Then

            ' The picker lists products of the current row's warehouse and returns its choice
            ' through the globals CodigoSeleccionado and DescripcionSeleccionado. These are
            ' cleared after copying, so this check starts empty next time unless the picker sets
            ' them again.
            Call PresentarLista("select CODIGO,DESCRIPCION from PRODUCTOS WHERE CBODEGA=" & Chr(39) & TextoSQL(grilla.TextMatrix(grilla.Row, 0)) & Chr(39) & " order by DESCRIPCION", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                grilla.TextMatrix(grilla.Row, 1) = CodigoSeleccionado
                grilla.TextMatrix(grilla.Row, 2) = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""

                ' PresentarProdterm fills cost columns 4, 6 and 7 and moves to the quantity
                ' column. Then the material list is rebuilt from formulas (mode 1).
                PresentarProdterm()
                listarmateriaprima(1)

            End If

            totales()

        End If

        ' Delete in the quantity column: if the cell is already empty, the row is removed unless
        ' it is the only data row; otherwise only the quantity is cleared. Example: with two data
        ' rows, an empty row 2 is removed, but a single row always stays.
        If e.keyCode = 46 And (grilla.Col = 3) Then
            totales()
            If Trim(grilla.Text) = "" Then
                If grilla.Rows > grilla.FixedRows + 1 Then grilla.RemoveItem(grilla.Row)
                totales()
                grilla.Focus()
                listarmateriaprima(1)

            Else
                grilla.Text = ""
                totales()
                grilla.Focus()
            End If
        End If

        ' Backspace trims the last character of the quantity cell, or beeps when the cell is
        ' already empty. Totals and materials are refreshed whatever column is active.
        If e.keyCode = 8 Then
            If grilla.Col = 3 Then
                letras = Len(grilla.Text) - 1
                If letras < 0 Then
                    Beep()
                Else
                    contenido = Mid(grilla.Text, 1, letras)
                    grilla.Text = contenido
                End If
            End If
            totales()
            listarmateriaprima(1)
        End If


        ' Enter works only when the row has a quantity. On the last row it appends a new row,
        ' pre-filled with the current warehouse, and moves to its code column. Otherwise it moves
        ' to the code column of the next row.
        If e.keyCode = 13 And (grilla.TextMatrix(grilla.Row, 3) <> "") Then
            If grilla.Col = 3 Then
                If grilla.Row = grilla.Rows - 1 Then
                    grilla.Col = 1
                    grilla.Rows = grilla.Rows + 1
                    grilla.Row = grilla.Rows - 1
                    ' SendKeys sends a Down arrow keystroke to whichever control has focus.
                    SendKeys.Send("{DOWN}")

                    If grilla.TextMatrix(grilla.Row, 0) = "" Then
                        grilla.TextMatrix(grilla.Row, 0) = CODIGOBODEGA
                    End If
                Else
                    grilla.Col = 1
                    grilla.Row = grilla.Row + 1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the current row from the product and its formula. Column 4 briefly takes the product's
    ''' stored cost and is then overwritten with the formula-based material cost. If the product is
    ''' not found, columns 4 and the active column stay as they were.
    ''' </summary>
    Sub PresentarProdterm()
        Dim conx As New ADODB.Connection
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        rs.Open("select * from productos where codigo=" & Chr(39) & TextoSQL(grilla.TextMatrix(grilla.Row, 1)) & Chr(39) & " and cbodega=" & Chr(39) & TextoSQL(grilla.TextMatrix(grilla.Row, 0)) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            grilla.TextMatrix(grilla.Row, 4) = rs.Fields("costo").Value
            grilla.TextMatrix(grilla.Row, 4) = obtenertotalcostomp(grilla.TextMatrix(grilla.Row, 1), 0)
            grilla.Col = 3
        End If
        rs.Close()

        rs = New ADODB.Recordset
        ' Only the first formula row is read for the per-unit labor and indirect costs.
        rs.Open("select * from productosFORMULA where codigopt=" & Chr(39) & TextoSQL(grilla.TextMatrix(grilla.Row, 1)) & Chr(39) & " and bodegapt=" & Chr(39) & TextoSQL(grilla.TextMatrix(grilla.Row, 0)) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            grilla.TextMatrix(grilla.Row, 6) = rs.Fields("costoptmobra").Value
            grilla.TextMatrix(grilla.Row, 7) = rs.Fields("costoptindirectos").Value

        End If
        rs.Close()

        conx.Close()
    End Sub
    ''' <summary>
    ''' The flex grid has no in-cell editor, so typed characters are appended to the quantity cell
    ''' by hand. Backspace, Enter, Escape, "|" and the apostrophe are excluded. Other characters,
    ''' letters included, are kept, and Val later reads only the leading number, so "12a" counts as
    ''' 12.
    ''' </summary>
    Private Sub grilla_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grilla.KeyPressEvent
        'para el efecto del teclado
        If e.keyAscii <> 8 And e.keyAscii <> 13 And e.keyAscii <> 27 And e.keyAscii <> 124 And e.keyAscii <> 39 Then
            If (grilla.Col = 3) Then
                grilla.Text = grilla.Text & Chr(e.keyAscii)
                totales()
                listarmateriaprima(1)
            End If
        End If


        ' The duplicate check runs on every key press while the quantity column is active.
        If (grilla.Col = 3) Then

            ValidarCodigoRepetidoGrilla()

        End If

    End Sub

    ''' <summary>
    ''' Button5 shows the search panel, and Button6 and Button8 hide it again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl.Visible = True
    End Sub
    ''' <summary>
    ''' Lists order headers whose date lies between dtdesde and dthasta, both inclusive, newest
    ''' first. They load through an OleDb adapter into a DataTable bound to DataGridView1. Widths
    ''' and captions are set by position, so they follow the table's column order numeroord, estado,
    ''' fecha, responsable, usuario, hora.
    ''' </summary>
    Sub PresentarOrdenes()
        With DataGridView1
            .VirtualMode = False
            'pone los valores a las filas
            .ForeColor = Color.Black


            Dim conx As New System.Data.OleDb.OleDbConnection
            conx.ConnectionString = (NombreCONEXION & NombreBD & contraseñabd)
            Dim dts As New System.Data.DataSet, dta As System.Data.OleDb.OleDbDataAdapter, dt As New DataTable
            ' Date literals are built from the sigfech delimiter and the FORMATF format, the same
            ' way the save writes fecha.
            dta = New System.Data.OleDb.OleDbDataAdapter("SELECT * from ordenprodcab Where FECHA >=" & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " AND fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & "  ORDER BY numeroord DESC; ", conx)
            conx.Open()
            dta.Fill(dt)


            ' The filled DataTable holds its rows in memory, so the grid keeps showing them after
            ' the connection closes.
            .DataSource = dt
            conx.Close()

            .Columns(0).Width = 50
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 60

            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "ESTADO    "
            .Columns(2).HeaderText = "FECHA    "
            .Columns(3).HeaderText = "RESPONSABLE "
            .Columns(4).HeaderText = "USUARIO   "
            .Columns(5).HeaderText = "HORA"
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight

        End With
        DataGridView1.Columns(1).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PresentarOrdenes()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl.Visible = False
    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl.Visible = False
    End Sub

    ''' <summary>
    ''' Loads a stored order into the form in update mode. The grid is rebuilt from ordenproddet,
    ''' with descriptions looked up and the unit material cost recomputed from the saved material
    ''' rows. The saved materials are then listed and totals refreshed. An unknown number leaves the
    ''' fields untouched except for the totals.
    ''' </summary>
    Public Sub PresentarOrden(ByVal numeroOrden As String)
        Dim conx As New ADODB.Connection
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        rs.Open("select * from ordenprodcab where numeroord=" & Val(numeroOrden) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            Me.Button1.Text = "Actualizar"

            Me.txtnumero.Enabled = False
            ' ELIMINADO disables saving and deleting and shows the state, while any other state
            ' first re-enables both.
            If rs.Fields("estado").Value = "ELIMINADO" Then
                Me.Button1.Enabled = False
                Me.Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = rs.Fields("estado").Value
            Else
                Me.Button1.Enabled = True
                Me.Button3.Enabled = True
                lbleliminado.Visible = False
            End If
            'no edita si no esta registrado
            If rs.Fields("estado").Value = "FINALIZADO" Then
                ' This check runs after the one above, so FINALIZADO overrides the re-enabling
                ' done in its Else branch.
                Me.Button1.Enabled = False
                Me.Button3.Enabled = False
                lbleliminado.Visible = True
                lbleliminado.Text = rs.Fields("estado").Value
            End If

            dtfecha.Value = rs.Fields("fecha").Value
            txtresponsable.Text = rs.Fields("responsable").Value
            ' Keeps only the header row, and each detail record then appends one row.
            grilla.Rows = 1
            Dim rsdet As ADODB.Recordset
            rsdet = New ADODB.Recordset
            rsdet.Open("select * from ordenproddet where numeroord=" & Val(numeroOrden) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rsdet.EOF

                grilla.Rows = grilla.Rows + 1
                grilla.TextMatrix(grilla.Rows - 1, 0) = rsdet.Fields("BODEGAPT").Value
                grilla.TextMatrix(grilla.Rows - 1, 1) = rsdet.Fields("CODIGOPT").Value
                ' A warning appears for every detail row whose warehouse differs from the current
                ' one, and each such row disables both buttons.
                If rsdet.Fields("BODEGAPT").Value <> CODIGOBODEGA Then
                    MsgBox("Tiene que establecer la bodega " & rsdet.Fields("BODEGAPT").Value & " para poder editar la Orden de Produccion", MsgBoxStyle.Critical)
                    Me.Button3.Enabled = False
                    Me.Button1.Enabled = False
                End If
                grilla.TextMatrix(grilla.Rows - 1, 6) = rsdet.Fields("costosmobra").Value
                grilla.TextMatrix(grilla.Rows - 1, 7) = rsdet.Fields("costosindirectos").Value

                Dim rssdes As New ADODB.Recordset
                rssdes.Open("select descripcion from productos where codigo=" & Chr(39) & TextoSQL(rsdet.Fields("CODIGOPT").Value) & Chr(39) & " and cbodega=" & Chr(39) & TextoSQL(rsdet.Fields("bodegapt").Value) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rssdes.EOF Then
                    grilla.TextMatrix(grilla.Rows - 1, 2) = rssdes.Fields("descripcion").Value
                End If
                rssdes.Close()

                grilla.TextMatrix(grilla.Rows - 1, 3) = rsdet.Fields("CANTIDADPT").Value
                grilla.TextMatrix(grilla.Rows - 1, 4) = rsdet.Fields("COSTOPT").Value
                ' The stored COSTOPT is replaced by the per-unit cost rebuilt from saved material
                ' rows (mode 1). That lookup filters on the global CODIGOBODEGA rather than on
                ' this row's warehouse.
                grilla.TextMatrix(grilla.Rows - 1, 4) = obtenertotalcostomp(grilla.TextMatrix(grilla.Rows - 1, 1), 1)
                rsdet.MoveNext()
            End While
            ' The role check runs after the loop, so a user who is not an administrator can never
            ' save or delete, whatever the state checks enabled.
            If Not TIPOUSUARIO = "ADMINISTRADOR" Then

                Me.Button3.Enabled = False
                Me.Button1.Enabled = False
            End If
            rsdet.Close()
            TabControl.Visible = False

            ' Mode 0 lists the saved material rows, whose quantities are already totals for the
            ' order.
            listarmateriaprima(0)
        End If
        rs.Close()
        conx.Close()
        ' Runs even when the order was not found, recomputing from whatever the grid holds.
        totales()

    End Sub


    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Uses the value of the first selected cell as the order number and loads that order.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = Me.DataGridView1.SelectedCells(0).Value.ToString
        PresentarOrden(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' Deleting needs the ADMINISTRADOR role and a passing password dialog, which reports through
    ''' CLAVECOMPROBACION. The header is only marked ELIMINADO and its journal rows are removed in
    ''' one transaction. Detail and material rows remain, so the order can still be displayed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If Not TIPOUSUARIO = "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " + usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
        Else
            FrmUsuarioClave.ShowDialog()
            If CLAVECOMPROBACION = "NO" Then
                Exit Sub
            End If
            If MsgBox("DESEA ELIMINAR AL DOCUMENTO " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                Dim conx As New ADODB.Connection
                conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
                conx.Open(NombreCONEXION & NombreBD & contraseñabd)

                Try
                    conx.BeginTrans()
                    conx.Execute("UPDATE ordenprodcab SET estado='ELIMINADO' WHERE numeroord=" & Val(txtnumero.Text) & "")
                    conx.Execute("delete from transacciones where referencia='OPr." & TextoSQL(txtnumero.Text) & "'")
                    conx.CommitTrans()
                    conx.Close()

                    MsgBox("Documento " + txtnumero.Text + " eliminado", MsgBoxStyle.Information, "Informacion")
                    Call RegistrarAuditoria(txtnumero.Text, "ELIMINAR ORDEN PRODUCCION", "PRODUCCION", usuario)
                    Call NuevaOrden()
                Catch ex As Exception
                    If conx.State = ADODB.ObjectStateEnum.adStateOpen Then conx.RollbackTrans() : conx.Close()
                    MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
                End Try

            End If

        End If
    End Sub

    ''' <summary>
    ''' Same listing as PresentarOrdenes, but filtered by an inclusive range of order numbers into
    ''' DataGridView3. Val turns an empty box into 0.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        With DataGridView3
            .VirtualMode = False
            'pone los valores a las filas
            .ForeColor = Color.Black

            Dim conx As New System.Data.OleDb.OleDbConnection
            conx.ConnectionString = (NombreCONEXION & NombreBD & contraseñabd)
            Dim dts As New System.Data.DataSet, dta As System.Data.OleDb.OleDbDataAdapter, dt As New DataTable
            dta = New System.Data.OleDb.OleDbDataAdapter("SELECT * from ordenprodcab Where numeroord >=" & Val(txtdesde.Text) & " AND numeroord<=" & Val(txthasta.Text) & "  ORDER BY numeroord DESC; ", conx)
            conx.Open()
            dta.Fill(dt)
            .DataSource = dt

            conx.Close()

            .Columns(0).Width = 50
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 60

            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "ESTADO    "
            .Columns(2).HeaderText = "FECHA    "
            .Columns(3).HeaderText = "RESPONSABLE "
            .Columns(4).HeaderText = "USUARIO   "
            .Columns(5).HeaderText = "HORA"
            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight

        End With

        DataGridView3.Columns(1).HeaderCell.Style.BackColor = System.Drawing.Color.GreenYellow
    End Sub

    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub

    Private Sub DataGridView3_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        txtnumero.Text = Me.DataGridView3.SelectedCells(0).Value.ToString
        PresentarOrden(txtnumero.Text)
    End Sub

    ''' <summary>
    ''' Prints the order selected in DataGridView1. Button19 does the same for DataGridView3.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If MsgBox("Imprimir Orden", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPORDE " & DataGridView1.SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)
        End If


    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If MsgBox("Imprimir Orden", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPORDE " & DataGridView3.SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)
        End If

    End Sub

    Private Sub txtnumero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumero.KeyDown

    End Sub

    Private Sub txtnumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumero.TextChanged

    End Sub

    ''' <summary>
    ''' Copies the lower bound into the upper one, so typing a single number searches exactly that
    ''' order unless the upper box is edited afterwards.
    ''' </summary>
    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        txthasta.Text = txtdesde.Text
    End Sub

    Private Sub txtabreviatura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtabreviatura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' METODO QUE PERMITE OBTENER EL TOTAL COSTO DE TODA LA MATERIA PRIMA SEGUN EL CODIGO DEL PT
    ''' </summary>
    ''' <param name="codigopt">el codigo del producto terminado que deseamos obtener su costo de materia prima</param>
    ''' <param name="ordenregistrada">0=si la orden se esta registrando 1= de lo contrario si la orden ya esta registrada</param>
    ''' <returns>retorna el costo total de la materia prima redondeado a 5 decimales</returns>
    Function obtenertotalcostomp(ByVal codigopt As String, ByVal ordenregistrada As Long)
        ' Mode 0 multiplies each formula row's cantidadmp by the material's current cost. Other
        ' modes read this order's saved material rows and use cantidadmp/cantidadPT*costomp. Both
        ' filter on the global CODIGOBODEGA, and materials missing from productos are skipped.
        ' Example, mode 0: 2 kg at 1.5 plus 0.5 L at 4 gives 3 + 2 = 5. The flag here means the
        ' opposite of listarmateriaprima's.
        Dim conx As New ADODB.Connection
        'creamos el objeto recurdset que almacenara producto terminado por la 
        'formula cero de cada codigo query que retornara registros de la formulacion de cada producto
        Dim rspt, rsvalorreal As ADODB.Recordset
        Dim totalcostoMprima As Double
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)
        'producto terminado
        rspt = New ADODB.Recordset

        If ordenregistrada = 0 Then
            'asociacion obtener valor real de la materia primas para presentar toda su lista de productos
            rspt.Open("select * from productosformula pf where codigopt=" & Chr(39) & TextoSQL(codigopt) & Chr(39) & " and bodegapt=" & Chr(39) & TextoSQL(CODIGOBODEGA) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Else
            rspt.Open("select * from ordenproddetmp pf where numeroord=" & Val(txtnumero.Text) & " and codigopt=" & Chr(39) & TextoSQL(codigopt) & Chr(39) & " and bodegapt=" & Chr(39) & TextoSQL(CODIGOBODEGA) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        End If

        Dim costofinal As Double
        While Not rspt.EOF
            'tomamos las cantidades de materias primas asociadas a este producto 
            'tomanmos el valor real de cada codigo
            rsvalorreal = New ADODB.Recordset
            'tomamos el productos con valor real el q contendra el costo
            rsvalorreal.Open("select costo from productos where codigo=" & Chr(39) & TextoSQL(rspt.Fields("codigomp").Value) & Chr(39) & " and cbodega=" & Chr(39) & TextoSQL(rspt.Fields("bodegamp").Value) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rsvalorreal.EOF Then
                ' Even in saved mode the material must still exist in productos, because the
                ' branch sits inside the product lookup although its cost comes from the saved
                ' row.
                If ordenregistrada = 0 Then
                    costofinal = rspt.Fields("cantidadmp").Value * rsvalorreal.Fields("costo").Value
                Else
                    costofinal = (rspt.Fields("cantidadmp").Value / rspt.Fields("cantidadPT").Value) * rspt.Fields("costomp").Value
                End If
                totalcostoMprima = totalcostoMprima + costofinal
            End If
            rsvalorreal.Close()
            rspt.MoveNext()
        End While
        rspt.Close()
        conx.Close()
        Return Math.Round(totalcostoMprima, 5)
    End Function

    ''' <summary>
    ''' Recomputes every row's derived columns and the four summary labels from columns 3, 4, 6 and
    ''' 7. Example: quantity 4, material 5, labor 2, indirect 1 gives column 5 = 20.00000, 8 = 8.00,
    ''' 9 = 4.00, 10 = (20+8+4)/4 = 8.00. The labels then hold the sums over all rows.
    ''' </summary>
    Sub totales()

        Dim costomateriaprima As Double
        Dim cantidad As Double
        Dim t, totalcostomobra, totalcostoindirecto, totalcantidad, costoindirecto, costomobra As Double
        For i As Long = 1 To grilla.Rows - 1
            totalcantidad = totalcantidad + Val(grilla.TextMatrix(i, 3)) 'cantidad de producto terminado
            'costo unitario = costo mp + costo mobra + costo indirecto
            t = (Val(grilla.TextMatrix(i, 3)) * Val(grilla.TextMatrix(i, 4)))   'cantidad ptXcosto de material prima
            grilla.TextMatrix(i, 5) = Format(t, "0.00000")
            ' cantidad repeats the material total from t, and feeds the unit-cost division below.
            cantidad = Val(grilla.TextMatrix(i, 3)) * Val(grilla.TextMatrix(i, 4))
            costomobra = Val(grilla.TextMatrix(i, 3)) * Val(grilla.TextMatrix(i, 6))
            costoindirecto = Val(grilla.TextMatrix(i, 3)) * Val(grilla.TextMatrix(i, 7))
            totalcostomobra = totalcostomobra + costomobra
            totalcostoindirecto = totalcostoindirecto + costoindirecto
            grilla.TextMatrix(i, 8) = Format(costomobra, "0.00")
            grilla.TextMatrix(i, 9) = Format(costoindirecto, "0.00")


            grilla.TextMatrix(i, 10) = Format((cantidad + costomobra + costoindirecto) / Val(grilla.TextMatrix(i, 3)), "0.00")
            costomateriaprima = costomateriaprima + t


        Next
        lblcostototal.Text = Format(costomateriaprima, "0.00")
        ' Total quantity is written unformatted, unlike the cost labels.
        lbltotalcantidad.Text = totalcantidad
        lbltotalcostomobra.Text = Format(totalcostomobra, "0.00")
        lbltotalcostosindirectos.Text = Format(totalcostoindirecto, "0.00")
    End Sub


    ''' <summary>
    ''' Rebuilds gmprima from scratch for every grilla row. Mode 1 reads the formula, scales its
    ''' per-unit quantity by the row's quantity and uses the material's current cost; other modes
    ''' copy saved totals and saved cost. Example, mode 1: 0.25 kg per unit, 8 units, cost 3 gives
    ''' column 4 = 2 and column 6 = 6. Materials missing from productos are left out.
    ''' </summary>
    Sub listarmateriaprima(ByVal esNuevaOrden As Long)
        'presenta MATERIAS PRIMAS en la grilla pero asocia al producto terminado
        gmprima.Visible = False
        Dim conx As New ADODB.Connection
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Dropping to the header row first means a product with no formula rows contributes
        ' nothing, and gmprima can end with no data rows.
        gmprima.Rows = 1

        For j As Long = 1 To grilla.Rows - 1
            Dim rs As ADODB.Recordset
            rs = New ADODB.Recordset

            If esNuevaOrden = 1 Then
                'asociacion obtener valor real de la materia primas para presentar toda su lista de productos
                rs.Open("select * from productosformula pf where codigopt=" & Chr(39) & TextoSQL(grilla.TextMatrix(j, 1)) & Chr(39) & " and bodegapt=" & Chr(39) & TextoSQL(grilla.TextMatrix(j, 0)) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                rs.Open("select * from ordenproddetmp pf where numeroord=" & Val(txtnumero.Text) & " and codigopt=" & Chr(39) & TextoSQL(grilla.TextMatrix(j, 1)) & Chr(39) & " and bodegapt=" & Chr(39) & TextoSQL(grilla.TextMatrix(j, 0)) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            While Not rs.EOF
                Dim rsmp As New ADODB.Recordset

                rsmp.Open("select descripcion,costo,STOCK,ETI1 from productos where codigo=" & Chr(39) & TextoSQL(rs.Fields("codigomp").Value) & Chr(39) & " and cbodega=" & Chr(39) & TextoSQL(rs.Fields("bodegamp").Value) & Chr(39) & "", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not rsmp.EOF Then
                    'es importante pues cada ve que se cambia un valor se desak=botona en la grilla y vuelve a cargar
                    gmprima.Rows = gmprima.Rows + 1
                    gmprima.TextMatrix(gmprima.Rows - 1, 0) = rs.Fields("CODIGOPT").Value  'CODIGO DE PRODUCTO PT
                    gmprima.TextMatrix(gmprima.Rows - 1, 1) = rs.Fields("BODEGAMP").Value 'REPRESENTA EL CODIGO DE BODEGA
                    gmprima.TextMatrix(gmprima.Rows - 1, 2) = rs.Fields("codigomp").Value  'CODIGO DE LA MATERIA PRIMAS
                    gmprima.TextMatrix(gmprima.Rows - 1, 3) = rsmp.Fields("descripcion").Value
                    If esNuevaOrden = 1 Then
                        'cantidades de la materia prima
                        gmprima.TextMatrix(gmprima.Rows - 1, 4) = rs.Fields("cantidadmp").Value * Val(grilla.TextMatrix(j, 3))
                    Else
                        gmprima.TextMatrix(gmprima.Rows - 1, 4) = rs.Fields("cantidadmp").Value
                    End If

                    If esNuevaOrden = 1 Then
                        'costo verificamos el costo
                        gmprima.TextMatrix(gmprima.Rows - 1, 5) = rsmp.Fields("costo").Value
                    Else
                        gmprima.TextMatrix(gmprima.Rows - 1, 5) = rs.Fields("costomp").Value
                    End If

                    If esNuevaOrden = 1 Then
                        'costo total
                        gmprima.TextMatrix(gmprima.Rows - 1, 6) = rs.Fields("cantidadmp").Value * Val(grilla.TextMatrix(j, 3)) * rsmp.Fields("costo").Value
                    Else
                        gmprima.TextMatrix(gmprima.Rows - 1, 6) = rs.Fields("cantidadmp").Value * rs.Fields("costomp").Value
                    End If

                    ' Stock and the ETI1 field are shown only; validarstocksmp re-reads stock from
                    ' the database rather than from this column.
                    gmprima.TextMatrix(gmprima.Rows - 1, 7) = rsmp.Fields("STOCK").Value  'stock
                    gmprima.TextMatrix(gmprima.Rows - 1, 8) = rsmp.Fields("eti1").Value  'ubicacion
                End If
                rsmp.Close()

                rs.MoveNext()
            End While
            rs.Close()
        Next
        conx.Close()
        gmprima.Visible = True
    End Sub
    ''' <summary>
    ''' Returns one text line per material whose combined requirement exceeds stock, or an empty
    ''' string when nothing is short. Rows from gmprima go into the produccvalidarstock work table
    ''' and are grouped by warehouse and code, so a material used by several products is checked
    ''' once against its total. Example: needs of 3 and 4 against stock 6 give 7 &gt; 6, which is
    ''' reported.
    ''' </summary>
    Function validarstocksmp() As String
        Dim rs As ADODB.Recordset
        Dim rs2 As ADODB.Recordset
        Dim conx As New ADODB.Connection
        conx.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'aqui activamos el KIT DE FILAS
        conx.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim consulta As String = ""
        ' The work table is emptied first so only the current grid's rows are summed.
        conx.Execute("delete from produccvalidarstock")
        For j As Long = 1 To gmprima.Rows - 1
            conx.Execute("insert into produccvalidarstock(bodegamp,codigomp,cantidad) values('" & TextoSQL(gmprima.TextMatrix(j, 1)) & "','" & TextoSQL(gmprima.TextMatrix(j, 2)) & "'," & Val(gmprima.TextMatrix(j, 4)) & ")")
        Next
        rs = New ADODB.Recordset
        rs.Open("select bodegamp,codigomp,sum(cantidad) as totalcantidad from produccvalidarstock group by bodegamp,codigomp", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF 'bodegamp,codigomp,totalcantidad

            rs2 = New ADODB.Recordset
            rs2.Open("select stock from productos where cbodega='" & TextoSQL(rs.Fields("bodegamp").Value) & "' and codigo='" & TextoSQL(rs.Fields("codigomp").Value) & "'", conx, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs2.EOF Then
                ' Materials missing from productos produce no line and are not treated as short.
                If rs.Fields("totalcantidad").Value > rs2.Fields("stock").Value Then
                    consulta += "El codigo " & rs.Fields("codigomp").Value & " no tiene stock " & rs2.Fields("stock").Value & " para la produccion de " & rs.Fields("totalcantidad").Value & vbCrLf
                End If
            End If
            rs2.Close()
            rs.MoveNext()
        End While

        rs.Close()
        conx.Close()
        Return consulta
    End Function

    ''' <summary>
    ''' Compares the current row's code with every other row. On the first match it clears the
    ''' current row's code and description and stops, so at most one message appears.
    ''' </summary>
    Sub ValidarCodigoRepetidoGrilla()
        For I As Object = 1 To grilla.Rows - 1
            Dim codigo As Object = grilla.TextMatrix(grilla.Row, 1)
            If I <> grilla.Row And grilla.TextMatrix(I, 1) = codigo Then
                MsgBox("Item duplicado", MsgBoxStyle.Information, "Informacion")
                grilla.TextMatrix(grilla.Row, 1) = ""
                grilla.TextMatrix(grilla.Row, 2) = ""
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Turns a value into text safe to place between single quotes in SQL by doubling each
    ''' apostrophe, so D'ORO becomes D''ORO. Nothing and DBNull give an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(CStr(valor), "'", "''")
    End Function
End Class
