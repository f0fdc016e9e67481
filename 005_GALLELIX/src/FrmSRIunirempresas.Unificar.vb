Imports ADODB
Imports System.Math
Partial Public Class FrmSRIunirempresas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges two companies into the database reached through cadbase1. With chkcontable checked,
    ''' it first checks closed years and rebuilds the target's yearly account tables. It then
    ''' empties the target's tables and copies company 1's rows unchanged. Company 2's rows come
    ''' last: clients and suppliers are skipped when their ruc already exists, and document
    ''' references are shifted so they do not collide with company 1's. Nothing is wrapped in a
    ''' transaction, so each insert or update is committed as soon as it runs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The two combos must name different companies. The check compares only the displayed
        ' text, so two entries spelled the same count as one company and the method stops before
        ' any connection is opened.
        If cmblocal1.Text = cmblocal2.Text Then
            MsgBox("Tiene que escoger diferente empresa para local 2, imposible continuar")
            Exit Sub
        End If
        ' This message only informs the user. The merge continues once it is closed; no choice is
        ' offered here.
        MsgBox("Pasar Datos de 2 empresas para sri")


        ' connbase2 is closed and reopened many times to switch between company 1 and company 2.
        ' connbase1 points at company 2 during the closing-year check and at the target while the
        ' yearly tables are rebuilt. cignorar is the target connection for the main copy.
        Dim connbase1, connbase2, cignorar, connlocalatras As Connection
        ' RStempcontadependiente walks CIERRES, cuentas and transacciones. RStempcontadependientef
        ' checks company 2's closings. RSVERIFICA walks the yearly account tables, rstemp walks
        ' the document tables, and rscuentas looks up existing clients and suppliers in the
        ' target.
        Dim RStempcontadependiente, RStempcontadependientef, RStempcontadependiente21, RSVERIFICA, rstemp, rscuentas As Recordset
        Dim txxsql As String
        ' Holds the card collection date written for each egresocab row. It is reassigned on every
        ' row, so a value never carries over from the previous document.
        Dim i As Date
        ' Holds the journal (diario) number given to each copied transaction. Both companies share
        ' it, so company 2's transactions keep counting up from where company 1's stopped.
        Dim secuencia As Long

        Dim idcliente As Long

        Dim cadbase1 As Object
        ' Count the cuentas rows of company 1 and company 2. They are filled and compared only
        ' when chkcontable is checked, and otherwise stay 0.
        Dim numerocuentas1, numerocuentas2 As Long


        ' The target's DSN is NOMBREODBC with 99 appended. Each company's DSN is NOMBREODBC
        ' followed by whatever EncontrarNumeroLocal returns for the name chosen in its combo.
        ' Every connection reuses the same ODBCUID and ODBCCLAVE credentials.
        cadbase1 = "Provider=MSDataShape;DSN=" & NOMBREODBC & "99;uid=" & ODBCUID & ";pwd=" & ODBCCLAVE
        connbase2 = New ADODB.Connection
        ' Every connection opened by this method uses a client-side cursor. The recordsets are
        ' then read forward only and read-only.
        connbase2.CursorLocation = CursorLocationEnum.adUseClient

        'abrir otra conexcion a la base de datos local secundaria
        connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal1.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

        ' Accounting merge only: count the chart of accounts in each company. The two totals are
        ' compared only after the yearly tables have been rebuilt further down.
        If chkcontable.Checked = True Then

            RStempcontadependiente = New ADODB.Recordset
            ' count(*) always returns exactly one row, so the EOF test only guards against an
            ' unexpected empty recordset. If the test is skipped, numerocuentas1 keeps its default
            ' of 0.
            RStempcontadependiente.Open("select count(*) as total from cuentas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If RStempcontadependiente.EOF = False Then
                numerocuentas1 = RStempcontadependiente.Fields("total").Value
            End If
            RStempcontadependiente.Close()
            ' connbase2 is switched here from company 1 to company 2. After this block it is left
            ' open on company 2; without the checkbox it stays open on company 1 until the Close
            ' below.
            connbase2.Close()

            connbase2 = New ADODB.Connection
            connbase2.CursorLocation = CursorLocationEnum.adUseClient

            'abrir otra conexcion a la base de datos local secundaria
            connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

            RStempcontadependiente = New ADODB.Recordset
            ' Same count as above, now against company 2. The result goes into numerocuentas2 for
            ' the later comparison.
            RStempcontadependiente.Open("select count(*) as total from cuentas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If RStempcontadependiente.EOF = False Then
                numerocuentas2 = RStempcontadependiente.Fields("total").Value
            End If
            RStempcontadependiente.Close()

        End If


        ' Every year that company 1 has closed, meaning a row in its CIERRES table, must also be
        ' closed in company 2, or the merge stops here. Years closed only in company 2 are not
        ' checked in this direction.
        If chkcontable.Checked = True Then

            RStempcontadependiente = New ADODB.Recordset
            ' Reopens connbase2 on company 1 whichever company the previous block left it on. This
            ' way company 1's closings drive the loop.
            connbase2.Close()
            connbase2 = New ADODB.Connection
            connbase2.CursorLocation = CursorLocationEnum.adUseClient
            connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal1.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
            RStempcontadependiente.Open("select * from CIERRES", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While RStempcontadependiente.EOF = False

                ' A new connection to company 2 is opened and closed for each closing row of
                ' company 1, not once for the whole loop.
                connbase1 = New ADODB.Connection
                connbase1.CursorLocation = CursorLocationEnum.adUseClient

                'abrir otra conexcion a la base de datos local secundaria
                connbase1.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

                RStempcontadependientef = New ADODB.Recordset
                ' Matches on the year only. A company 1 closing in year Y is satisfied by any
                ' company 2 CIERRES row whose FECHA falls in Y, whatever the day and month.
                RStempcontadependientef.Open("select * from CIERRES WHERE YEAR(FECHA)=" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)), connbase1, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' EOF means company 2 has no closing in that year. Every recordset and connection
                ' opened so far is closed before the method exits, and no target table has been
                ' touched yet.
                If RStempcontadependientef.EOF = True Then
                    MsgBox("No se ha cerrado el año " & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " en la empresa 2,imposible unificar contablemente", MsgBoxStyle.Critical)
                    RStempcontadependientef.Close()
                    connbase1.Close()
                    RStempcontadependiente.Close()
                    connbase2.Close()
                    Exit Sub
                End If
                RStempcontadependientef.Close()
                connbase1.Close()
                ' Moves to company 1's next closing. When the loop finishes normally, each of
                ' company 1's closed years has a matching closing in company 2.
                RStempcontadependiente.MoveNext()
            End While
            RStempcontadependiente.Close()

        End If

        ' Closes whichever company connbase2 is on. When the checkbox is off, this closes the
        ' connection opened at the start without any query having run on it.
        connbase2.Close()

        ' Rebuilds one table in the target for each year closed in company 1. Each table is named
        ' C followed by the four-digit year. It is filled with company 1's yearly account
        ' balances, and company 2's balances are then added account by account.
        If chkcontable.Checked = True Then
            connbase1 = New ADODB.Connection
            ' connbase1 points at the target database from here until it is closed after company
            ' 2's balances have been added.
            connbase1.CursorLocation = CursorLocationEnum.adUseClient

            'abrir otra conexcion a la base de datos local secundaria
            connbase1.Open(cadbase1)


            '============================================================================================================================================
            '======================= copiar tablas de plan de cuentas y crear base hilo 1                              ==================================
            '============================================================================================================================================


            connbase2 = New ADODB.Connection
            ' connbase2 goes back to company 1. Its CIERRES decides which yearly tables get
            ' rebuilt.
            connbase2.CursorLocation = CursorLocationEnum.adUseClient
            'abrir otra conexcion a la base de datos local secundaria
            connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal1.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

            RStempcontadependiente = New ADODB.Recordset

            RStempcontadependiente.Open("select * from CIERRES", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)


            ' Handles one yearly table per CIERRES row of company 1. Two closings in the same year
            ' simply rebuild the same table twice with the same rows.
            While RStempcontadependiente.EOF = False

                Try
                    ' Drops the target's table for that year so the SELECT INTO below can create
                    ' it fresh. Without the drop, SELECT INTO would fail whenever the table was
                    ' left over from an earlier merge.
                    connbase1.Execute("DROP TABLE C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " ")
                Catch
                    'la tabla del año puede no existir todavia
                End Try
                ' SELECT INTO creates the yearly table from the target's own cuentas, copying both
                ' its columns and its rows. This runs before the target's cuentas is emptied
                ' further down, so the layout follows the target's current chart of accounts.
                connbase1.Execute("SELECT * INTO C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " FROM CUENTAS")

                ' Removes the rows copied from cuentas, leaving only the column layout. The table
                ' is then ready for company 1's yearly balances.
                connbase1.Execute("delete from C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " ")

                RSVERIFICA = New ADODB.Recordset

                ' Reads company 1's own table for the same year. Company 1 must have a C table for
                ' each of its closings, or this Open raises an error.
                RSVERIFICA.Open("select * from C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)), connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)


                While RSVERIFICA.EOF = False

                    ' Copies each account with its opening balance, the twelve monthly amounts and
                    ' CUENTANIF. Only nombrecuenta has its single quotes doubled. saldosfinal is
                    ' left out because it is recomputed once company 2's amounts have been added.
                    connbase1.Execute("insert into C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & "(cuenta,nombrecuenta,nivel,tipo," & _
                                      "tipocuenta,saldoinicial,enero,febrero,marzo,abril,mayo,junio,julio,agosto,septiembre,octubre,noviembre,diciembre,CUENTANIF) " & _
                                      " values('" & RSVERIFICA.Fields("cuenta").Value & "','" & _
                                      Convert.ToString(RSVERIFICA.Fields("NOMBREcuenta").Value).Replace("'", "''") & "'," & RSVERIFICA.Fields("NIVEL").Value & ",'" & RSVERIFICA.Fields("TIPO").Value & "','" & _
                                      RSVERIFICA.Fields("TIPOCUENTA").Value & "'," & RSVERIFICA.Fields("SALDOINICIAL").Value & "," & RSVERIFICA.Fields("enero").Value & _
                                       "," & RSVERIFICA.Fields("febrero").Value & "," & RSVERIFICA.Fields("marzo").Value & "," & RSVERIFICA.Fields("abril").Value & "," & RSVERIFICA.Fields("mayo").Value & "," & RSVERIFICA.Fields("junio").Value & "," & RSVERIFICA.Fields("julio").Value & "," & _
                                       RSVERIFICA.Fields("agosto").Value & "," & RSVERIFICA.Fields("septiembre").Value & "," & RSVERIFICA.Fields("octubre").Value & "," & RSVERIFICA.Fields("noviembre").Value & "," & RSVERIFICA.Fields("diciembre").Value & ",'" & RSVERIFICA.Fields("cuentaNIF").Value & "')")
                    RSVERIFICA.MoveNext()
                End While
                RSVERIFICA.Close()

                ' Moves to the next closing of company 1. Once all are done, the target holds a
                ' yearly table with company 1's figures for each closed year.
                RStempcontadependiente.MoveNext()
            End While

            RStempcontadependiente.Close()

            '-------------------------------------------------------------

            connbase2.Close()

            ' connbase2 now switches to company 2. Its yearly balances are added onto the tables
            ' just built.
            connbase2 = New ADODB.Connection
            connbase2.CursorLocation = CursorLocationEnum.adUseClient
            'abrir otra conexcion a la base de datos local secundaria
            connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

            RStempcontadependiente = New ADODB.Recordset

            ' Company 2's own closings drive this pass. The earlier check only covered company 1's
            ' years, so a year closed only in company 2 points at a target table this method did
            ' not rebuild.
            RStempcontadependiente.Open("select * from CIERRES", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            While RStempcontadependiente.EOF = False
                RSVERIFICA = New ADODB.Recordset
                ' Reads company 2's table for the year. The Open fails if company 2 lacks a C
                ' table for one of its closings.
                RSVERIFICA.Open("select * from C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)), connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)


                While RSVERIFICA.EOF = False

                    If RSVERIFICA.Fields("cuenta").Value = "1.1.1.01.01.001" Then


                    End If
                    ' Adds company 2's amounts onto the row with the same cuenta. For example, a
                    ' target saldoinicial of 100 plus 40 from company 2 becomes 140, and each
                    ' month is summed the same way. An account that exists only in company 2
                    ' matches no row, so its amounts are not carried over.
                    connbase1.Execute("UPDATE C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " SET saldoinicial=SALDOINICIAL+" & RSVERIFICA.Fields("SALDOINICIAL").Value & ",enero=enero+" & RSVERIFICA.Fields("enero").Value & "," & _
                                       "febrero=febrero+" & RSVERIFICA.Fields("febrero").Value & ",marzo=marzo+" & RSVERIFICA.Fields("marzo").Value & ",abril=abril+" & RSVERIFICA.Fields("abril").Value & _
                                       ",mayo=mayo+" & RSVERIFICA.Fields("mayo").Value & ",junio=junio+" & RSVERIFICA.Fields("junio").Value & ",julio=julio+" & RSVERIFICA.Fields("julio").Value & ",agosto=agosto+" & RSVERIFICA.Fields("agosto").Value & _
                                       ",septiembre=septiembre+" & RSVERIFICA.Fields("septiembre").Value & ",octubre=octubre+" & RSVERIFICA.Fields("octubre").Value & ",noviembre=noviembre+" & RSVERIFICA.Fields("noviembre").Value & ",diciembre=diciembre+" & RSVERIFICA.Fields("diciembre").Value & _
                                       " WHERE CUENTA='" & RSVERIFICA.Fields("cuenta").Value & "' ")

                    RSVERIFICA.MoveNext()
                End While
                RSVERIFICA.Close()


                ' Recomputes saldosfinal for every row of the year's table as the opening balance
                ' plus the twelve months. For example, 140 plus twelve monthly amounts of 10 gives
                ' 260. This runs once per company 2 closing, after all of its accounts for that
                ' year have been added.
                connbase1.Execute("UPDATE C" & Year(CDate(RStempcontadependiente.Fields("FECHA").Value)) & " SET saldosfinal=SALDOINICIAL+ENERO+FEBRERO+MARZO+ABRIL+MAYO+JUNIO+JULIO+AGOSTO+SEPTIEMBRE+OCTUBRE+NOVIEMBRE+DICIEMBRE")

                RStempcontadependiente.MoveNext()
            End While
            RStempcontadependiente.Close()

            connbase2.Close()
            ' Both the company 2 and target connections are closed. The main copy below opens its
            ' own connections.
            connbase1.Close()


            ' The two charts are compared only by their number of accounts, not by account codes.
            ' The yearly tables are already rebuilt at this point, and answering No stops the
            ' method before the target's other tables are emptied.
            If numerocuentas2 <> numerocuentas1 Then
                If MsgBox("El plan de cuentas en ambas empresas no es el mismo,verifique las cuentas, imposible continuar desea seguir", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Disables the button and changes its caption for the duration of the copy. Both are
        ' restored only when the method reaches its normal end.
        Button1.Enabled = False
        Button1.Text = "Procesando Informacion"

        ' cignorar connects to the target for the whole copy and is closed only near the end.
        ' Every delete, insert and lookup below goes through it.
        cignorar = New ADODB.Connection
        cignorar.CursorLocation = CursorLocationEnum.adUseClient

        'abrir otra conexcion a la base de datos local secundaria
        cignorar.Open(cadbase1)


        ' Empties the target's document, client, supplier, account, transaction, card, closing and
        ' electronic-document tables before copying. This happens whether or not chkcontable is
        ' checked, so without it cuentas, transacciones and CIERRES are left empty.
        cignorar.Execute("delete from egresocab")
        cignorar.Execute("delete from ingresocab")
        cignorar.Execute("delete from ingresoNVcab")
        cignorar.Execute("delete from ingresoNVdet")
        cignorar.Execute("delete from LCOMPRACAB")
        cignorar.Execute("delete from CLIENTES")
        cignorar.Execute("delete from proveedores")
        cignorar.Execute("delete from notacreditocab")
        cignorar.Execute("delete from notadebitocab")
        ' The target's chart of accounts is cleared only now, after its column layout has already
        ' been used to create the yearly tables.
        cignorar.Execute("delete from cuentas")
        cignorar.Execute("delete from transacciones")
        cignorar.Execute("delete from tarjetas")

        ' CIERRES is refilled later only from company 1, and only when accounting is merged.
        ' Company 2's closings are never copied.
        cignorar.Execute("DELETE FROM CIERRES")
        cignorar.Execute("delete from Documentos_Electronicos")

        ' Starts at 1 but is incremented before each insert, so the first copied transaction gets
        ' diario 2. For example, with 5 transactions in company 1 they get 2 to 6, and company 2's
        ' first transaction gets 7.
        secuencia = 1


        '=====================================================================================
        '=================================== SUCURSALES/LOCAL 1 ==============================
        '=====================================================================================
        connbase2 = New ADODB.Connection
        ' connbase2 opens on company 1. It is read from here down to the Close that ends company
        ' 1's pass.
        connbase2.CursorLocation = CursorLocationEnum.adUseClient

        'abrir otra conexcion a la base de datos local secundaria
        connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal1.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

        ' Accounting data of company 1 is copied only when chkcontable is checked: closings, chart
        ' of accounts and transactions.
        If chkcontable.Checked = True Then

            RStempcontadependiente = New ADODB.Recordset
            RStempcontadependiente.Open("select * from CIERRES", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While RStempcontadependiente.EOF = False

                ' Every date in this copy is written as a literal: the value is formatted with
                ' FORMATF and wrapped in sigfech on both sides.
                cignorar.Execute("insert into CIERRES(FECHA)  values(" & sigfech & Format(RStempcontadependiente.Fields("fecha").Value, FORMATF) & sigfech & ")")
                RStempcontadependiente.MoveNext()
            End While
            RStempcontadependiente.Close()

            '-------------------------ingresar cuentas de plan------------
            RStempcontadependiente = New ADODB.Recordset
            RStempcontadependiente.Open("select * from cuentas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            While RStempcontadependiente.EOF = False
                ' Copies only the account's code, name, level, types and opening balance. Only
                ' nombrecuenta has its single quotes doubled. Company 2's opening balances are
                ' added to these rows later by matching cuenta.
                cignorar.Execute("insert into cuentas(cuenta,nombrecuenta,nivel,tipo," & _
                                 "tipocuenta,saldoinicial)  values('" & RStempcontadependiente.Fields("cuenta").Value & "','" & _
                                 Convert.ToString(RStempcontadependiente.Fields("NOMBREcuenta").Value).Replace("'", "''") & "'," & RStempcontadependiente.Fields("NIVEL").Value & ",'" & RStempcontadependiente.Fields("TIPO").Value & "','" & _
                                 RStempcontadependiente.Fields("TIPOCUENTA").Value & "'," & RStempcontadependiente.Fields("SALDOINICIAL").Value & ")")

                RStempcontadependiente.MoveNext()
            End While


            RStempcontadependiente.Close()


            ' Sets the twelve monthly columns and saldosfinal of every target account to 0. After
            ' this, the copied chart carries only opening balances, whatever defaults the inserts
            ' left in those columns.
            cignorar.Execute("UPDATE CUENTAS SET ENERO=0,FEBRERO=0,MARZO=0,ABRIL=0,MAYO=0,JUNIO=0,JULIO=0,AGOSTO=0,SEPTIEMBRE=0,OCTUBRE=0,NOVIEMBRE=0,DICIEMBRE=0,SALDOSFINAL=0")

            '------------------------------------------------------------
            RStempcontadependiente = New ADODB.Recordset
            RStempcontadependiente.Open("select * from transacciones", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While RStempcontadependiente.EOF = False

                ' Incremented before the insert, so each transaction, from either company, gets
                ' its own diario number one higher than the last.
                secuencia = secuencia + 1

                ' Each transaction keeps its account, account name, description, reference,
                ' origin, period, value and reference date. It gets a new diario from secuencia
                ' and orden 0. Fixed literal values replace the source's estado, hora, minuto,
                ' usuario, notasac and CUENTAFLUJO. Only the first three text fields and the
                ' reference date are taken from the source row, and none of the text has its
                ' quotes doubled.
                cignorar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,notasac,CUENTAFLUJO) " & _
                                " values('" & RStempcontadependiente.Fields("cuenta").Value & "','" & RStempcontadependiente.Fields("nombrecuenta").Value & "'," & secuencia & ",0,'" & _
                                RStempcontadependiente.Fields("descripcion").Value & "','" & RStempcontadependiente.Fields("referencia").Value & "','" & RStempcontadependiente.Fields("origen").Value & _
                                "'," & RStempcontadependiente.Fields("periodo").Value & "," & RStempcontadependiente.Fields("valor").Value & "," & sigfech & Format(RStempcontadependiente.Fields("fechareferencia").Value, FORMATF) & sigfech & ",'REGSTRO','0','0','USR','notasac','FLUJO')")


                RStempcontadependiente.MoveNext()
            End While


            RStempcontadependiente.Close()
        End If

        'ahora pasar todas las tablas

        '--------------------------------
        rstemp = New ADODB.Recordset
        ' From here on, every table is copied whether or not chkcontable is checked, starting with
        ' the electronic documents.
        rstemp.Open("select * from Documentos_Electronicos", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False

            ' Inserted as-is with no lookup. The target table was emptied above, so company 1's
            ' rows go straight in.
            cignorar.Execute("insert into Documentos_Electronicos(AMBIENTE,TIPO_DOCUMENTO,Numero_documento,CLAVE_ACCESO) " & _
                            " values('" & rstemp.Fields("AMBIENTE").Value & "','" & _
                            rstemp.Fields("TIPO_DOCUMENTO").Value & "','" & _
                            rstemp.Fields("Numero_documento").Value & "','" & _
                            rstemp.Fields("CLAVE_ACCESO").Value & "')")
            rstemp.MoveNext()
        End While


        rstemp.Close()
        rstemp = New ADODB.Recordset
        rstemp.Open("select * from clientes", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        While rstemp.EOF = False
            ' Company 1's clients go in without a lookup because the target's clientes was
            ' emptied. Only nombre has its quotes doubled; the other text fields are written as
            ' they come.
            cignorar.Execute("insert into clientes(ruc,nombre,direccion,telefono,tipoid,PARTEREL) " & _
                            " values('" & rstemp.Fields("ruc").Value & "','" & _
                            Convert.ToString(rstemp.Fields("nombre").Value).Replace("'", "''") & "','" & _
                            rstemp.Fields("direccion").Value & "','" & _
                            rstemp.Fields("telefono").Value & "','" & _
                            rstemp.Fields("tipoid").Value & "','" & _
                            rstemp.Fields("PARTEREL").Value & "')")

            rstemp.MoveNext()

        End While
        rstemp.Close()


        'exportar tarjetas
        '--------------------------------
        rstemp = New ADODB.Recordset
        rstemp.Open("select * from tarjetas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Cards are copied with only ruc, nombre and cuenta, and no lookup is made.
            cignorar.Execute("insert into tarjetas(ruc,nombre,cuenta) " & _
                                    " values('" & rstemp.Fields("ruc").Value & "','" & _
                                    rstemp.Fields("nombre").Value & "','" & _
                                    rstemp.Fields("cuenta").Value & "')")


            rstemp.MoveNext()
        End While
        rstemp.Close()

        'proveedores
        '-------------------------
        rstemp = New ADODB.Recordset
        rstemp.Open("select * from proveedores", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        ' Company 1's pass inserts every supplier without looking it up first. A ruc lookup is
        ' made only in company 2's pass.
        While rstemp.EOF = False
            'busca o ingresa el proveedor
            cignorar.Execute("insert into proveedores(ruc,nombre,direccion,telefono,PARTEREL,tipoid) " & _
                            " values('" & rstemp.Fields("ruc").Value & "','" & _
                            Convert.ToString(rstemp.Fields("nombre").Value).Replace("'", "''") & "','" & _
                            rstemp.Fields("direccion").Value & "','" & _
                            rstemp.Fields("telefono").Value & "','" & _
                            rstemp.Fields("PARTEREL").Value & "','" & _
                            rstemp.Fields("tipoid").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        'ahora egresos cobro tarjeta

        'exportar crearegreso,cheques
        '--------------------------------
        rstemp = New ADODB.Recordset

        ' All egresocab rows are copied. Unlike the purchase, sale and debit-note tables, there is
        ' no SALDO INICIAL filter here.
        rstemp.Open("select * from egresocab", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False

            ' A null FECHACOBROTARJETA becomes today's date, so the target column always receives
            ' a date literal. Rows that have a date keep it.
            If IsDBNull(rstemp.Fields("FECHACOBROTARJETA").Value) = True Then
                i = Now.Date
            Else
                i = rstemp.Fields("FECHACOBROTARJETA").Value
            End If

            ' Company 1's refegreso is kept exactly as in the source. Company 2's rows get a 0
            ' appended to theirs instead.
            cignorar.Execute("insert into egresocab(descripcion,REFEGRESO,fecha,CLIENTE,ESTADO,tsubtotalconiva,tsubtotalsiniva,tvaloriva,iva,retencioniva,retencionimpuesto,TARJETAPAGADA,retrentadig,retivadig,TARJETACRED,FECHACOBROTARJETA,transporte,baseimp2,numeroautorizacion) " & _
                             " values('" & rstemp.Fields("descripcion").Value & "','" & rstemp.Fields("refegreso").Value & "'," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("CLIENTE").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("tsubtotalconiva").Value & "," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("iva").Value & "," & rstemp.Fields("retencioniva").Value & "," & _
                             rstemp.Fields("retencionimpuesto").Value & ",'" & rstemp.Fields("TARJETAPAGADA").Value & "','" & rstemp.Fields("retrentadig").Value & "','" & rstemp.Fields("retivadig").Value & "','" & _
                             rstemp.Fields("TARJETACRED").Value & "'," & sigfech & Format(i, FORMATF) & sigfech & "," & rstemp.Fields("transporte").Value & "," & rstemp.Fields("baseimp2").Value & ",'" & rstemp.Fields("numeroautorizacion").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        'exportar notas credito
        rstemp = New ADODB.Recordset

        ' All credit-note headers are copied without a filter. refegreso stays unchanged in both
        ' companies' passes.
        rstemp.Open("select * from notacreditocab", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' The credit note is copied column by column. Only fecha and fechacreacion are
            ' reformatted as date literals; every other value is written as read.
            cignorar.Execute("insert into notacreditocab(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte,IVA,contado,credito,cheque,numcheque,banco,APAGAR,PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion,tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,nfactura) values('" & rstemp.Fields("refegreso").Value & "'," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("CLIENTE").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("transporte").Value & "," & rstemp.Fields("IVA").Value & "," & rstemp.Fields("contado").Value & "," & rstemp.Fields("credito").Value & "," & _
                             rstemp.Fields("cheque").Value & ",'" & rstemp.Fields("numcheque").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("APAGAR").Value & ",'" & rstemp.Fields("PAGO").Value & "','" & rstemp.Fields("PLAZO").Value & "'," & rstemp.Fields("VENDEDOR").Value & ",'" & rstemp.Fields("bodegac").Value & "','" & rstemp.Fields("guiaremision").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & rstemp.Fields("totalneto").Value & "," & _
                             rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("TIPOPRECIO").Value & ",'" & rstemp.Fields("numeroautorizacion").Value & "'," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("tarjetacred").Value & "','" & rstemp.Fields("tipocredito").Value & "'," & _
                             rstemp.Fields("mesesplazo").Value & "," & rstemp.Fields("RETENCIONIMPUESTO").Value & "," & rstemp.Fields("RETENCIONIVA").Value & ",'" & rstemp.Fields("nfactura").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        ' Headers whose DESCRIPCION is exactly SALDO INICIAL are not copied. Rows with a null
        ' DESCRIPCION are left out too, because the <> comparison is not true for null.
        rstemp = New ADODB.Recordset
        'exportar facturas a cliente
        rstemp.Open("select * from ingresocab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' refingreso is written unquoted, as a number, and kept as in company 1. Company 2's
            ' headers are later shifted by 100000, which keeps the two sets of references apart as
            ' long as company 1's stay below 100000.
            cignorar.Execute("insert into ingresocab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,porcretrenta2,serieret,tipopagoSRI,CODRET2,VALORIVA2,VALORRETRTA2,VALORRETIVA2,ice,bienoservicio2) " & _
                             " values(" & rstemp.Fields("refingreso").Value & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "','" & rstemp.Fields("tipopagoSRI").Value & "','" & rstemp.Fields("CODRET2").Value & "'," & rstemp.Fields("VALORIVA2").Value & "," & rstemp.Fields("VALORRETRTA2").Value & "," & rstemp.Fields("VALORRETIVA2").Value & "," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()


        ' Sale-note headers follow the same SALDO INICIAL filter and unchanged refingreso as
        ' ingresocab, but with a shorter column list that carries valoriva2.
        rstemp = New ADODB.Recordset
        'exportar facturas a cliente notas venta
        rstemp.Open("select * from ingresoNVcab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            cignorar.Execute("insert into ingresoNVcab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,valoriva2,porcretrenta2,serieret,ice,bienoservicio2 ) " & _
                             " values(" & rstemp.Fields("refingreso").Value & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & _
                              rstemp.Fields("valoriva2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "'," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        '--------------------------------------------------
        rstemp = New ADODB.Recordset
        'exportar facturas detalle venta
        rstemp.Open("select * from ingresoNVDET", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        ' Detail lines are copied without a filter. Lines belonging to a SALDO INICIAL header are
        ' copied even though that header is not.
        While rstemp.EOF = False

            ' refingreso is left unchanged, so each line stays tied to company 1's header with the
            ' same number.
            cignorar.Execute("insert into ingresoNVDET(REFINGRESO,CODIGO,conosiniva,COSTO,CANTIDAD) " & _
                             " values(" & rstemp.Fields("refingreso").Value & ",'" & rstemp.Fields("CODIGO").Value & "','" & _
                             rstemp.Fields("conosiniva").Value & "'," & rstemp.Fields("COSTO").Value & "," & rstemp.Fields("CANTIDAD").Value & ")")

            rstemp.MoveNext()
        End While
        rstemp.Close()


        'facturas de proveedor------------------------------------
        rstemp = New ADODB.Recordset
        ' Purchase headers follow the same SALDO INICIAL filter as the sale tables.
        rstemp.Open("select * from LCOMPRACAB WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' The column list here carries valoriva2 and tipopagoSRI. Company 2's pass uses the
            ' ingresocab-style list, which also carries CODRET2, VALORRETRTA2 and VALORRETIVA2.
            cignorar.Execute("insert into LCOMPRACAB(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,valoriva2,porcretrenta2,serieret,ice,bienoservicio2,tipopagoSRI ) " & _
                             " values(" & rstemp.Fields("refingreso").Value & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & _
                              rstemp.Fields("valoriva2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "'," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "','" & rstemp.Fields("tipopagoSRI").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        ' Debit-note headers are filtered on SALDO INICIAL and keep their refingreso and nfactura
        ' unchanged.
        rstemp = New ADODB.Recordset
        'exportar notas debito
        rstemp.Open("select * from notadebitocab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            cignorar.Execute("insert into notadebitocab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,nfactura,ice) " & _
                             " values(" & rstemp.Fields("refingreso").Value & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("NUMCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("nfactura").Value & "'," & rstemp.Fields("ice").Value & ")")
            rstemp.MoveNext()
        End While
        rstemp.Close()



        ' Company 1's pass ends here. cignorar stays open for company 2's rows.
        connbase2.Close()

        '=====================================================================================
        '=================================== SUCURSALES/LOCAL 2 ==============================
        '=====================================================================================
        connbase2 = New ADODB.Connection
        ' connbase2 reopens, this time on company 2. It is read until the Close just before the
        ' target connection is closed.
        connbase2.CursorLocation = CursorLocationEnum.adUseClient

        'abrir otra conexcion a la base de datos local secundaria
        connbase2.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & EncontrarNumeroLocal(cmblocal2.Text) & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)

        ' For company 2 only, opening balances are added and transactions appended. Its closings
        ' and accounts are not inserted, so the chart comes entirely from company 1.
        If chkcontable.Checked = True Then

            RStempcontadependiente = New ADODB.Recordset
            RStempcontadependiente.Open("select * from cuentas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While RStempcontadependiente.EOF = False

                ' Adds company 2's opening balance to the account with the same code. For example,
                ' 250 in the target plus 50 gives 300. Accounts that exist only in company 2
                ' update nothing and are not added.
                cignorar.Execute("update cuentas set saldoinicial=saldoinicial+" & RStempcontadependiente.Fields("saldoinicial").Value & " where cuenta='" & RStempcontadependiente.Fields("cuenta").Value & "'")
                RStempcontadependiente.MoveNext()
            End While

            RStempcontadependiente.Close()
            '------------------------------------------------------------
            RStempcontadependiente = New ADODB.Recordset
            RStempcontadependiente.Open("select * from transacciones", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While RStempcontadependiente.EOF = False

                ' Continues the numbering from company 1's last transaction, so diario numbers do
                ' not repeat between the two companies.
                secuencia = secuencia + 1

                ' Same column mapping and fixed literals as company 1's transactions. Only diario
                ' differs, coming from the shared counter.
                cignorar.Execute("insert into transacciones(cuenta,nombrecuenta,diario,orden,descripcion,referencia,origen,periodo,valor,fechareferencia,estado,hora,minuto,usuario,notasac,CUENTAFLUJO) " & _
                                " values('" & RStempcontadependiente.Fields("cuenta").Value & "','" & RStempcontadependiente.Fields("nombrecuenta").Value & "'," & secuencia & ",0,'" & _
                                RStempcontadependiente.Fields("descripcion").Value & "','" & RStempcontadependiente.Fields("referencia").Value & "','" & RStempcontadependiente.Fields("origen").Value & _
                                "'," & RStempcontadependiente.Fields("periodo").Value & "," & RStempcontadependiente.Fields("valor").Value & "," & sigfech & Format(RStempcontadependiente.Fields("fechareferencia").Value, FORMATF) & sigfech & ",'REGSTRO','0','0','USR','notasac','FLUJO')")


                RStempcontadependiente.MoveNext()
            End While


            RStempcontadependiente.Close()
        End If

        rstemp = New ADODB.Recordset
        ' Company 2's electronic documents are inserted with no lookup. A row present in both
        ' companies is inserted a second time.
        rstemp.Open("select * from Documentos_Electronicos", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False

            cignorar.Execute("insert into Documentos_Electronicos(AMBIENTE,TIPO_DOCUMENTO,Numero_documento,CLAVE_ACCESO) " & _
                            " values('" & rstemp.Fields("AMBIENTE").Value & "','" & _
                            rstemp.Fields("TIPO_DOCUMENTO").Value & "','" & _
                            rstemp.Fields("Numero_documento").Value & "','" & _
                            rstemp.Fields("CLAVE_ACCESO").Value & "')")
            rstemp.MoveNext()
        End While


        rstemp.Close()

        rstemp = New ADODB.Recordset
        ' Company 2's clients are merged by ruc, so a client known to both companies appears once
        ' in the target.
        rstemp.Open("select * from clientes", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        While rstemp.EOF = False
            rscuentas = New ADODB.Recordset
            'sacar si el cliente ya se encuentra en la base
            rscuentas.Open("select * from clientes where ruc='" & rstemp.Fields("ruc").Value & "'", cignorar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Inserts only when no target client has this ruc. When both companies share a ruc,
            ' company 1's name, address and phone are kept.
            If rscuentas.EOF = True Then
                cignorar.Execute("insert into clientes(ruc,nombre,direccion,telefono,tipoid,PARTEREL) " & _
                                " values('" & rstemp.Fields("ruc").Value & "','" & _
                                Convert.ToString(rstemp.Fields("nombre").Value).Replace("'", "''") & "','" & _
                                rstemp.Fields("direccion").Value & "','" & _
                                rstemp.Fields("telefono").Value & "','" & _
                               rstemp.Fields("tipoid").Value & "','" & _
                                rstemp.Fields("PARTEREL").Value & "')")

            End If
            ' Each lookup recordset is closed before the next client, because a new one is created
            ' per row.
            rscuentas.Close()
            rstemp.MoveNext()

        End While
        rstemp.Close()


        rstemp = New ADODB.Recordset
        rstemp.Open("select * from tarjetas", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Company 2's cards are inserted without the ruc lookup used for clients and
            ' suppliers.
            cignorar.Execute("insert into tarjetas(ruc,nombre,cuenta) " & _
                                    " values('" & rstemp.Fields("ruc").Value & "','" & _
                                    rstemp.Fields("nombre").Value & "','" & _
                                    rstemp.Fields("cuenta").Value & "')")


            rstemp.MoveNext()
        End While
        rstemp.Close()

        'proveedores
        '-------------------------
        rstemp = New ADODB.Recordset
        rstemp.Open("select * from proveedores", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        While rstemp.EOF = False
            'busca o ingresa el proveedor
            rscuentas = New ADODB.Recordset
            ' Looks the ruc up in the target, as for clients. A supplier present in both companies
            ' keeps company 1's data.
            rscuentas.Open("select * from proveedores where ruc='" & rstemp.Fields("ruc").Value & "'", cignorar, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' EOF means no supplier with this ruc exists yet, so company 2's row is inserted with
            ' its quotes in nombre doubled.
            If rscuentas.EOF = True Then
                cignorar.Execute("insert into proveedores(ruc,nombre,direccion,telefono,PARTEREL,tipoid) " & _
                                " values('" & rstemp.Fields("ruc").Value & "','" & _
                                Convert.ToString(rstemp.Fields("nombre").Value).Replace("'", "''") & "','" & _
                                rstemp.Fields("direccion").Value & "','" & _
                                rstemp.Fields("telefono").Value & "','" & _
                                rstemp.Fields("PARTEREL").Value & "','" & _
                                rstemp.Fields("tipoid").Value & "')")
            End If
            rscuentas.Close()

            rstemp.MoveNext()
        End While
        rstemp.Close()

        'ahora egresos cobro tarjeta

        'exportar crearegreso,cheques
        '--------------------------------
        rstemp = New ADODB.Recordset

        ' All of company 2's egresocab rows are copied, with no SALDO INICIAL filter.
        rstemp.Open("select * from egresocab", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False

            ' As in company 1's pass, a null card collection date is replaced by today's date.
            If IsDBNull(rstemp.Fields("FECHACOBROTARJETA").Value) = True Then
                i = Now.Date
            Else
                i = rstemp.Fields("FECHACOBROTARJETA").Value
            End If

            ' A 0 is appended to company 2's refegreso as text. For example, 123 is written as
            ' 1230, which sets it apart from company 1's reference 123.
            cignorar.Execute("insert into egresocab(descripcion,REFEGRESO,fecha,CLIENTE,ESTADO,tsubtotalconiva,tsubtotalsiniva,tvaloriva,iva,retencioniva,retencionimpuesto,TARJETAPAGADA,retrentadig,retivadig,TARJETACRED,FECHACOBROTARJETA,transporte,baseimp2,numeroautorizacion) " & _
                             " values('" & rstemp.Fields("descripcion").Value & "','" & rstemp.Fields("refegreso").Value & "0'," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("CLIENTE").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("tsubtotalconiva").Value & "," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("iva").Value & "," & rstemp.Fields("retencioniva").Value & "," & _
                             rstemp.Fields("retencionimpuesto").Value & ",'" & rstemp.Fields("TARJETAPAGADA").Value & "','" & rstemp.Fields("retrentadig").Value & "','" & rstemp.Fields("retivadig").Value & "','" & _
                             rstemp.Fields("TARJETACRED").Value & "'," & sigfech & Format(i, FORMATF) & sigfech & "," & rstemp.Fields("transporte").Value & "," & rstemp.Fields("baseimp2").Value & ",'" & rstemp.Fields("numeroautorizacion").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        'exportar notas credito
        rstemp = New ADODB.Recordset

        rstemp.Open("select * from notacreditocab", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Company 2's credit notes keep refegreso exactly as in the source, unlike egresocab,
            ' which gets a 0 appended.
            cignorar.Execute("insert into notacreditocab(REFEGRESO,fecha,CLIENTE,DESCRIPCION,ESTADO,DESCUENTO,transporte,IVA,contado,credito,cheque,numcheque,banco,APAGAR,PAGO,PLAZO,VENDEDOR,bodegac,guiaremision,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,tsubtotalsiniva,tsubtotalconiva,totalneto,HORA,MINUTO,USUARIO,TIPOPRECIO,numeroautorizacion,fechacreacion,tarjetacred,tipocredito,mesesplazo,RETENCIONIMPUESTO,RETENCIONIVA,nfactura) values('" & rstemp.Fields("refegreso").Value & "'," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("CLIENTE").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("transporte").Value & "," & rstemp.Fields("IVA").Value & "," & rstemp.Fields("contado").Value & "," & rstemp.Fields("credito").Value & "," & _
                             rstemp.Fields("cheque").Value & ",'" & rstemp.Fields("numcheque").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("APAGAR").Value & ",'" & rstemp.Fields("PAGO").Value & "','" & rstemp.Fields("PLAZO").Value & "'," & rstemp.Fields("VENDEDOR").Value & ",'" & rstemp.Fields("bodegac").Value & "','" & rstemp.Fields("guiaremision").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & rstemp.Fields("totalneto").Value & "," & _
                             rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("TIPOPRECIO").Value & ",'" & rstemp.Fields("numeroautorizacion").Value & "'," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("tarjetacred").Value & "','" & rstemp.Fields("tipocredito").Value & "'," & _
                             rstemp.Fields("mesesplazo").Value & "," & rstemp.Fields("RETENCIONIMPUESTO").Value & "," & rstemp.Fields("RETENCIONIVA").Value & ",'" & rstemp.Fields("nfactura").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        rstemp = New ADODB.Recordset
        'exportar facturas a cliente
        rstemp.Open("select * from ingresocab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' + binds tighter than &, so the field is added to 100000 before the string is built.
            ' For example, refingreso 25 is written as 100025.
            cignorar.Execute("insert into ingresocab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,porcretrenta2,serieret,tipopagoSRI,CODRET2,VALORIVA2,VALORRETRTA2,VALORRETIVA2,ice,bienoservicio2 ) " & _
                             " values(" & rstemp.Fields("refingreso").Value + 100000 & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "','" & rstemp.Fields("tipopagoSRI").Value & "','" & rstemp.Fields("CODRET2").Value & "'," & rstemp.Fields("VALORIVA2").Value & "," & rstemp.Fields("VALORRETRTA2").Value & "," & rstemp.Fields("VALORRETIVA2").Value & "," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()


        'facturas de proveedor------------------------------------
        rstemp = New ADODB.Recordset
        rstemp.Open("select * from LCOMPRACAB WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Company 2's purchase headers get the same +100000 shift. Their column list matches
            ' ingresocab's, carrying CODRET2, VALORIVA2, VALORRETRTA2 and VALORRETIVA2.
            cignorar.Execute("insert into LCOMPRACAB(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,porcretrenta2,serieret,tipopagoSRI,CODRET2,VALORIVA2,VALORRETRTA2,VALORRETIVA2,ice,bienoservicio2) " & _
                             " values(" & rstemp.Fields("refingreso").Value + 100000 & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "','" & rstemp.Fields("tipopagoSRI").Value & "','" & rstemp.Fields("CODRET2").Value & "'," & rstemp.Fields("VALORIVA2").Value & "," & rstemp.Fields("VALORRETRTA2").Value & "," & rstemp.Fields("VALORRETIVA2").Value & "," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()


        rstemp = New ADODB.Recordset
        'exportar facturas a cliente notas venta
        rstemp.Open("select * from ingresoNVcab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Company 2's sale-note headers are shifted by 100000 in the same way. Their details
            ' must use the same shift to stay attached.
            cignorar.Execute("insert into ingresoNVcab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,tipodecompra,retencioniva,retencionimpuesto,porcretiva2,baseimp2,valoriva2,porcretrenta2,serieret,ice,bienoservicio2 ) " & _
                             " values(" & rstemp.Fields("refingreso").Value + 100000 & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("numCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("tipodecompra").Value & "', " & rstemp.Fields("retencioniva").Value & "," & rstemp.Fields("retencionIMPUESTO").Value & "," & rstemp.Fields("porcretiva2").Value & "," & rstemp.Fields("baseimp2").Value & "," & _
                              rstemp.Fields("valoriva2").Value & "," & rstemp.Fields("porcretrenta2").Value & ",'" & rstemp.Fields("serieret").Value & "'," & rstemp.Fields("ice").Value & ",'" & rstemp.Fields("bienoservicio2").Value & "')")
            rstemp.MoveNext()
        End While
        rstemp.Close()

        '--------------------------------------------------
        rstemp = New ADODB.Recordset
        'exportar facturas detalle venta
        rstemp.Open("select * from ingresoNVDET", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False

            ' Detail lines get the same +100000 shift as the ingresoNVcab headers. For example, a
            ' line with refingreso 25 stays attached to header 100025.
            cignorar.Execute("insert into ingresoNVDET(REFINGRESO,CODIGO,conosiniva,COSTO,CANTIDAD) " & _
                             " values(" & rstemp.Fields("refingreso").Value + 100000 & ",'" & rstemp.Fields("CODIGO").Value & "','" & _
                             rstemp.Fields("conosiniva").Value & "'," & rstemp.Fields("COSTO").Value & "," & rstemp.Fields("CANTIDAD").Value & ")")

            rstemp.MoveNext()
        End While
        rstemp.Close()


        rstemp = New ADODB.Recordset
        'exportar notas debito
        rstemp.Open("select * from notadebitocab WHERE DESCRIPCION<>'SALDO INICIAL'", connbase2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        While rstemp.EOF = False
            ' Company 2's debit notes are shifted by 100000 like the other headers, while nfactura
            ' is copied unchanged.
            cignorar.Execute("insert into notadebitocab(REFINGRESO,fecha,FACTURAPROVEEDOR,PROVEEDOR,DESCRIPCION,ESTADO,DESCUENTO,IVA,PAGO,APAGAR,CONTADO,CREDITO,CHEQUE,NUMCHEQUE,banco,transporte,numeroretencion,valorretencion,bodegac,tparcial,tvalordescuento,tsubtotal,ttransporte,tvalorsiniva,tvaloriva,ttotal,HORA,MINUTO,USUARIO,tsubtotalsiniva,tsubtotalconiva,fechacreacion,numeroautorizacion,codigoretencion,fechacaduca,codigosustento,numeroautorizacionretencion,bienoservicio,plazo,nfactura,ice) " & _
                             " values(" & rstemp.Fields("refingreso").Value + 100000 & "," & sigfech & Format(rstemp.Fields("fecha").Value, FORMATF) & sigfech & ",'" & _
                             rstemp.Fields("FACTURAPROVEEDOR").Value & "','" & rstemp.Fields("PROVEEDOR").Value & "','" & rstemp.Fields("DESCRIPCION").Value & "','" & rstemp.Fields("ESTADO").Value & "'," & rstemp.Fields("DESCUENTO").Value & "," & rstemp.Fields("IVA").Value & ",'" & rstemp.Fields("PAGO").Value & "'," & rstemp.Fields("APAGAR").Value & "," & rstemp.Fields("CONTADO").Value & "," & rstemp.Fields("CREDITO").Value & "," & rstemp.Fields("CHEQUE").Value & ",'" & rstemp.Fields("NUMCHEQUE").Value & "','" & rstemp.Fields("banco").Value & "'," & rstemp.Fields("transporte").Value & ",'" & rstemp.Fields("numeroretencion").Value & "'," & rstemp.Fields("valorretencion").Value & ",'" & rstemp.Fields("bodegac").Value & "'," & rstemp.Fields("tparcial").Value & "," & _
                             rstemp.Fields("tvalordescuento").Value & "," & rstemp.Fields("tsubtotal").Value & "," & rstemp.Fields("ttransporte").Value & "," & rstemp.Fields("tvalorsiniva").Value & "," & rstemp.Fields("tvaloriva").Value & "," & rstemp.Fields("ttotal").Value & "," & rstemp.Fields("HORA").Value & "," & rstemp.Fields("MINUTO").Value & ",'" & rstemp.Fields("USUARIO").Value & "'," & rstemp.Fields("tsubtotalsiniva").Value & "," & rstemp.Fields("tsubtotalconiva").Value & "," & sigfech & Format(rstemp.Fields("fechacreacion").Value, FORMATF) & sigfech & ",'" & rstemp.Fields("numeroautorizacion").Value & "','" & _
                              rstemp.Fields("codigoretencion").Value & "','" & rstemp.Fields("fechacaduca").Value & "','" & rstemp.Fields("codigosustento").Value & "','" & rstemp.Fields("numeroautorizacionretencion").Value & "','" & rstemp.Fields("bienoservicio").Value & "','" & rstemp.Fields("plazo").Value & "','" & rstemp.Fields("nfactura").Value & "'," & rstemp.Fields("ice").Value & ")")
            rstemp.MoveNext()
        End While
        rstemp.Close()


        connbase2.Close()


        ' Closing the target connection ends the copy. Every insert and update has already been
        ' committed as it ran.
        cignorar.Close()


        ' Restores the button and its caption only when every step above has finished.
        Button1.Enabled = True
        Button1.Text = "Pasar Datos"


        ' Shown only when the method reaches its normal end, after both companies have been
        ' copied.
        MsgBox("Datos Unidos de sri")
    End Sub

End Class
