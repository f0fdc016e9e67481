' Builds an on-screen accounting entry for the voucher on this form, and prepares report tables of
' a supplier's pending expenses net of their payments. Button9_Click checks the form fields and
' looks up account codes in the main database. It reads their names from the accounts database,
' then writes debit and credit rows into Me.g according to the voucher type in cmbtipocomp and
' finishes by calling totales. GenerarTablaPagosGastos rebuilds the tables repgastopago and
' repgastopago1 for the RUC in txtruc. Button14_Click hands the selected voucher code to an
' external program together with a type code.
Imports System.Data.OleDb
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmContaCompr
    Inherits System.Windows.Forms.Form

    Private Sub txtfacturas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfacturas.TextChanged

    End Sub

    ''' <summary>
    ''' Rebuilds repgastopago from scratch on each call, so results from a previous supplier never
    ''' mix in. It adds one negative row per recorded payment, then collapses everything into
    ''' repgastopago1, where valor1 is the amount each expense still owes.
    ''' </summary>
    Public Sub GenerarTablaPagosGastos()
        ' The DROP statements fail when the tables do not exist yet, and execution simply
        ' continues past them. Any other failure in this routine is raised to the caller.
        Dim cn3 As New ADODB.Connection
        ' A client-side cursor makes the recordsets below static snapshots, which the insert loop
        ' depends on.
        cn3.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn3.Open(NombreCONEXION & NombreBD & contraseñabd)

        On Error Resume Next
        cn3.Execute("DROP TABLE repgastopago")
        cn3.Execute("DROP TABLE repgastopago1")
        On Error GoTo 0

        ' SELECT INTO both creates and fills the table. VALOR is the cash amount less both
        ' retentions, and only expenses that are not deleted and still pending for this RUC are
        ' copied. Doubling single quotes keeps a quote in txtruc from ending the SQL string
        ' literal.
        cn3.Execute("select NUMERO,FECHA,referencia,rucproveedor,contado-(valorretrenta+valorretiva) as VALOR into repgastopago " & _
        "from gastos where rucproveedor='" & Replace(txtruc.Text, "'", "''") & "' and estado<>'ELIMINADO' and estadopago='PENDIENTE'")
        Dim rf As New ADODB.Recordset
        ' Only the TOP 1 row is fetched because rf serves as an updatable handle for AddNew. Its
        ' existing row is never read.
        rf.Open("select TOP 1 * from repgastopago", cn3, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim rs As New ADODB.Recordset
        ' rs is opened before any inserts, so the payment rows that rf appends are not visited by
        ' this loop.
        rs.Open("select * from repgastopago", cn3, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim rs2 As ADODB.Recordset
        While rs.EOF = False
            rs2 = New ADODB.Recordset
            ' Every payment row in gastospagos with the same numero as the current expense is
            ' added.
            rs2.Open("select * from gastospagos where numero=" & rs.Fields("numero").Value, cn3, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            While rs2.EOF = False
                rf.AddNew()
                rf.Fields("numero").Value = rs2.Fields("numero").Value
                ' Date, reference and RUC come from the expense row rather than from the payment
                ' row, so each payment falls into the same group as its expense when the rows are
                ' summed.
                rf.Fields("fecha").Value = rs.Fields("fecha").Value
                rf.Fields("referencia").Value = rs.Fields("referencia").Value
                rf.Fields("rucproveedor").Value = rs.Fields("rucproveedor").Value
                ' Payments are stored negated so that a plain SUM gives the outstanding balance.
                rf.Fields("valor").Value = rs2.Fields("valor").Value * -1
                rf.Update()

                rs2.MoveNext()
            End While
            rs2.Close()
            rs.MoveNext()
        End While
        rs.Close()
        rf.Close()

        ' Example: contado 500, valorretrenta 10 and valorretiva 30 give VALOR 460. Payments of
        ' 100 and 60 add rows of -100 and -60, so valor1 becomes 300. An expense with no payments
        ' keeps its full VALOR.
        cn3.Execute("select numero,fecha,referencia,rucproveedor,sum(valor) as valor1 into repgastopago1 from repgastopago group by numero,fecha,referencia,rucproveedor")

        cn3.Close()

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        NuevoCompr()
    End Sub

    ''' <summary>
    ''' Validates the inputs, asks for confirmation, and resolves account codes and names. It then
    ''' replaces the rows of Me.g with a balanced entry in which amounts sit in column 2 on one side
    ''' and column 3 on the other.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' For an income voucher whose bank debit/credit box is ticked, a bank is required even
        ' when the cheque amount is zero.
        If cmbtipocomp.Text = "COMPROBANTE DE INGRESO" And chkdebitocreditobanc.Checked = True Then
            If txtbanco.Text = "" Then MsgBox("Seleccione Banco antes de generar el asiento contable", MsgBoxStyle.Critical) : Exit Sub

        End If

        ' Only the journal voucher can proceed without a client or supplier RUC.
        If Trim(txtruc.Text) = "" And Not cmbtipocomp.Text = "COMPROBANTE DE DIARIO" Then MsgBox("Primero ingrese un cliente/proveedor", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Informacion") : txtruc.Focus() : Exit Sub

        ' Val returns 0 for empty or non-numeric text, so blank fields count as zero here.
        If Val(txtcontado.Text) + Val(txtcheque.Text) = 0 And Not cmbtipocomp.Text = "COMPROBANTE DE DIARIO" Then MsgBox("Ingrese un valor para contado o deposito, para poder generar el asiento contable", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Informacion") : txtcontado.Focus() : Exit Sub


        ' A cheque amount without a bank blocks only expense vouchers. Other types continue, and
        ' their bank row then uses an empty account.
        If Not Val(txtcheque.Text) = 0 And txtbanco.Text = "" Then
            If cmbtipocomp.Text = "COMPROBANTE DE EGRESO" Then
                MsgBox("Ingrese un banco, para poder generar el asiento contable", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Informacion") : txtbanco.Focus()
                Exit Sub
            End If
        End If
        ' With the box unticked, choosing a bank also requires a non-zero cheque amount.
        If chkdebitocreditobanc.Checked = False Then
            If Val(txtcheque.Text) = 0 And txtbanco.Text <> "" Then
                MsgBox("Ingrese el valor del deposito, para poder generar el asiento contable", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Informacion") : txtcheque.Focus() : Exit Sub

            End If

        End If

        Dim respuesta As MsgBoxResult = MsgBox("Desea generar el asiento contable en pantalla de los datos ingresados", MsgBoxStyle.YesNo, "Informacion")
        If respuesta = MsgBoxResult.No Then Exit Sub

        ' Every code and name starts as an empty string, and it stays empty when its lookup finds
        ' no row.
        Dim varcliente As Object = ""
        Dim varproveedor As Object = ""
        Dim CTAHACIEND = ""
        Dim NOMBCC As Object = ""
        Dim NOMBFC As Object = ""
        Dim NOMBCAJAC As Object = ""
        Dim NOMBHC As Object = ""
        Dim NOMBPROVE As Object = ""

        Dim cn2 As New ADODB.Connection
        Dim tb2 As ADODB.Recordset

        cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn2.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' Cash account codes come from saved application settings and default to an empty string
        ' when they have not been set.
        Dim CUENTACCAJA = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", "")
        Dim CUENTAFCAJA = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", "")
        tb2 = New ADODB.Recordset
        tb2.Open("select * from bancos where codigo='" & Replace(txtbanco.Text, "'", "''") & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            CTAHACIEND = tb2.Fields("cuenta").Value
        End If
        tb2.Close()

        ' The same RUC is looked up both as a client and as a supplier. The voucher type later
        ' decides which of the two accounts is used.
        tb2 = New ADODB.Recordset
        tb2.Open("select * from clientes where ruc='" & Replace(txtruc.Text, "'", "''") & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            varcliente = tb2.Fields("clientecuenta").Value
        End If
        tb2.Close()

        tb2 = New ADODB.Recordset
        tb2.Open("select * from proveedores where ruc='" & Replace(txtruc.Text, "'", "''") & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            varproveedor = tb2.Fields("proveedorcuenta").Value
        End If
        tb2.Close()

        cn2.Close()

        ' Account names live in a separate database, so the connection is reopened with the
        ' NombreBDCON credentials.
        cn2 = New ADODB.Connection
        cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn2.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        tb2 = New ADODB.Recordset
        tb2.Open("select nombrecuenta from cuentas where cuenta='" & CUENTACCAJA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            NOMBCAJAC = tb2.Fields("NOMBRECUENTA").Value
        End If
        tb2.Close()

        tb2 = New ADODB.Recordset
        tb2.Open("select nombrecuenta from cuentas where cuenta='" & CUENTAFCAJA & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            NOMBFC = tb2.Fields("NOMBRECUENTA").Value
        End If
        tb2.Close()

        tb2 = New ADODB.Recordset
        tb2.Open("select nombrecuenta from cuentas where cuenta='" & varcliente & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            NOMBCC = tb2.Fields("NOMBRECUENTA").Value
        End If
        tb2.Close()

        tb2 = New ADODB.Recordset
        tb2.Open("select nombrecuenta from cuentas where cuenta='" & varproveedor & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            NOMBPROVE = tb2.Fields("NOMBRECUENTA").Value
        End If
        tb2.Close()

        tb2 = New ADODB.Recordset
        tb2.Open("select nombrecuenta from cuentas where cuenta='" & CTAHACIEND & "'", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If tb2.EOF = False Then
            NOMBHC = tb2.Fields("NOMBRECUENTA").Value
        End If
        tb2.Close()
        cn2.Close()

        ' Any other voucher type leaves Me.g unchanged, although totales still runs.
        Select Case cmbtipocomp.Text
            Case "COMPROBANTE DE INGRESO"
                ' Setting Rows to 1 discards every row after the first before the new entry is
                ' written.
                Me.g.Rows = 1

                If Not Val(txtcontado.Text) = 0 Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTAFCAJA)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBFC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtcontado.Text))
                End If


                ' For an income voucher, the cheque amount goes to the bank's account when the box
                ' is ticked and to the FCAJACUENTA account otherwise.
                If Not Val(txtcheque.Text) = 0 And chkdebitocreditobanc.Checked = True Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CTAHACIEND)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBHC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtcheque.Text))
                End If

                If Not Val(txtcheque.Text) = 0 And chkdebitocreditobanc.Checked = False Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTAFCAJA)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBFC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtcheque.Text))
                End If

                ' The client row credits the combined total. Example: contado 100 and cheque 50
                ' give debits of 100 and 50 in column 2 and a credit of 150 in column 3.
                Me.g.Rows = Me.g.Rows + 1
                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, varcliente)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCC)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcontado.Text) + Val(txtcheque.Text))

            ' For an expense voucher, the supplier row takes the full total in column 2, and the
            ' cash and bank rows take their parts in column 3.
            Case "COMPROBANTE DE EGRESO"
                Me.g.Rows = 1
                Me.g.Rows = Me.g.Rows + 1
                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, varproveedor)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBPROVE)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtcontado.Text) + Val(txtcheque.Text))


                ' A non-zero cash amount adds the CCAJACUENTA row whether or not the box is
                ' ticked.
                If Not Val(txtcontado.Text) = 0 And chkdebitocreditobanc.Checked = False Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTACCAJA)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCAJAC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcontado.Text))
                End If

                If Not Val(txtcontado.Text) = 0 And chkdebitocreditobanc.Checked = True Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTACCAJA)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCAJAC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcontado.Text))
                End If


                ' The bank row is written only when a bank account was found for txtbanco.
                If Not Val(txtcheque.Text) = 0 And Not CTAHACIEND = "" Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CTAHACIEND)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBHC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcheque.Text))

                End If
            ' Follows the same layout as the expense voucher, except that the cash row does not
            ' depend on the checkbox.
            Case "COMPROBANTE DE EGRESO DE CAJA"
                Me.g.Rows = 1

                Me.g.Rows = Me.g.Rows + 1
                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, varproveedor)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBPROVE)
                Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtcontado.Text) + Val(txtcheque.Text))


                If Not Val(txtcontado.Text) = 0 Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTACCAJA)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCAJAC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcontado.Text))
                End If


                If Not Val(txtcheque.Text) = 0 And Not CTAHACIEND = "" Then
                    Me.g.Rows = Me.g.Rows + 1
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CTAHACIEND)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBHC)
                    Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtcheque.Text))

                End If

            ' A journal entry is written only when a bank is chosen and txtvalor1 is non-zero.
            ' Otherwise the existing rows of Me.g are left in place.
            Case "COMPROBANTE DE DIARIO"
                If Not txtbanco.Text = "" Then
                    If Not Val(txtvalor1.Text) = 0 Then

                        ' Debit puts the amount on cash in column 2 and on the bank in column 3.
                        ' Credit below swaps those columns.
                        Select Case optdebito.Checked
                            Case True
                                Me.g.Rows = 1
                                Me.g.Rows = Me.g.Rows + 1
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTACCAJA)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCAJAC)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtvalor1.Text))

                                Me.g.Rows = Me.g.Rows + 1
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CTAHACIEND)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBHC)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtvalor1.Text))

                        End Select

                        Select Case optcredito.Checked
                            Case True
                                Me.g.Rows = 1
                                Me.g.Rows = Me.g.Rows + 1
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CUENTACCAJA)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBCAJAC)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 3, Val(txtvalor1.Text))

                                Me.g.Rows = Me.g.Rows + 1
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 0, CTAHACIEND)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 1, NOMBHC)
                                Me.g.set_TextMatrix(Me.g.Rows - 1, 2, Val(txtvalor1.Text))

                        End Select
                    End If
                End If
        End Select




        ' Runs after every path that passes validation, whichever voucher type was chosen.
        totales()

    End Sub

    Private Sub txtbanco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbanco.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus on to the next control in the same way as Tab.
            SendKeys.Send("{TAB}")
        End If
        ' F1 calls PresentarLista with the bank list query and header, then copies
        ' CodigoSeleccionado into txtbanco.
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select CODIGO,BANCO from BANCOS order by CODIGO", "CODIGO            |  BANCO                                ", NombreBD, contraseñabd)
            txtbanco.Text = CodigoSeleccionado
        End If
    End Sub
    Private Sub txtbanco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbanco.TextChanged

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Any error is ignored, including one raised when no cell is selected, in which case
        ' nothing is launched.
        On Error Resume Next
        With DataGridView1
            Select Case cmbtipocomp.Text
                Case "COMPROBANTE DE INGRESO"
                    ' The current directory is saved to settings before the launch, in every
                    ' branch.
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    ' Shell returns without waiting for the program to finish. The value of the
                    ' first selected cell is passed after the type code.
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CI " & .SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)

                Case "COMPROBANTE DE EGRESO"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CE " & .SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)

                Case "COMPROBANTE DE EGRESO DE CAJA"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP CC " & .SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)

                Case "COMPROBANTE DE DIARIO"
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPCOMP DI " & .SelectedCells(0).Value.ToString, AppWinStyle.NormalFocus)

            End Select
        End With
    End Sub


End Class
