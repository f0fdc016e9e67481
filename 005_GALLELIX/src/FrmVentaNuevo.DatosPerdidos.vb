' Keeps a recovery copy of the invoice being entered in the per-user settings store, under the
' section "DATOS FACTURA" plus EMPRESAACTUAL, with the key "VERIFICADOR GRABADO" set to "MAL"
' while a draft is stored and "BIEN" once it has been restored or declined. It also checks a
' customer's credit limit against balances read through ADODB, prints a DataGridView across pages,
' and handles lookup and key entry for the grillatipopagosri grid. GuardaDatosPerdido writes the
' keys that RestauraDatosPerdido reads back, so key names, column indexes and the row count must
' stay in step between the two.
Imports System.Windows.Forms
Imports System.Math
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless the flag reads "MAL"; either answer to the prompt resets the flag to
    ''' "BIEN", so the user is asked at most once per saved draft.
    ''' </summary>
    Public Sub RestauraDatosPerdido()
        Dim I As Object

        ' A missing key returns the default "", which never equals "MAL", so a clean store skips
        ' recovery.
        If Trim(GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VERIFICADOR GRABADO", "")) = "MAL" Then
            Dim X As Boolean
            X = MsgBox("Existe información en archivo de recuperación," + vbCrLf + "desea cargar estos datos a la Pantalla", MsgBoxStyle.YesNo, "Información") = MsgBoxResult.Yes
            If X = True Then
                Me.dtfecha.Value = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "FECHA", "")
                Me.txtconcepto.Text = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "OBSERVACIONES", "")
                Me.txtruc.Text = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "RUC", "")
                Me.txtnombre.Text = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "NOMBRE", "")
                PresentarCli()
                ' Payment term and payment type are assigned after PresentarCli, so the saved
                ' values replace whatever that call leaves in these combos.
                Me.cmbplazo.Text = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PLAZODIAS", "")
                Me.cmbtipopago.Text = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "TIPODEPAGO", "")
                ' The saved count includes the header row, the same as g.Rows did when saved; for
                ' example, a stored 4 gives rows 1 to 3 of data.
                Me.g.Rows = GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "NUM.PRODUCTOS", "")
                For I = 1 To Me.g.Rows - 1
                    ' Columns 0 to 12 map to fixed key prefixes with the row number appended, for
                    ' example "CODIGO2" for column 1 of row 2; this mapping must match
                    ' GuardaDatosPerdido.
                    Me.g.set_TextMatrix(I, 0, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "BODEGA" & I, ""))
                    Me.g.set_TextMatrix(I, 1, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CODIGO" & I, ""))
                    Me.g.set_TextMatrix(I, 2, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DESCRIPCION" & I, ""))
                    Me.g.set_TextMatrix(I, 3, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CANTIDAD" & I, ""))
                    Me.g.set_TextMatrix(I, 4, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PRECIO" & I, ""))
                    Me.g.set_TextMatrix(I, 5, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "SUBTOTAL" & I, ""))
                    Me.g.set_TextMatrix(I, 6, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DISPONIBLE" & I, ""))
                    Me.g.set_TextMatrix(I, 7, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "IVA" & I, ""))
                    Me.g.set_TextMatrix(I, 8, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "ETI UNID" & I, ""))
                    Me.g.set_TextMatrix(I, 9, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CONVERS" & I, ""))
                    Me.g.set_TextMatrix(I, 10, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DESC" & I, ""))
                    Me.g.set_TextMatrix(I, 11, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VALORANTESDESC" & I, ""))
                    Me.g.set_TextMatrix(I, 12, GetSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PRECIOMASIVA" & I, ""))
                Next
                ' Totals are recomputed only after every row is back in the grid.
                Totales()
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
            Else
                ' On decline the draft keys stay in the store but are ignored, because restore is
                ' gated only by the flag.
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VERIFICADOR GRABADO", "BIEN")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes only when the grid has at least one data row beyond the header; with only the header
    ''' row, nothing is written and the flag keeps its previous value.
    ''' </summary>
    Public Sub GuardaDatosPerdido()
        Dim I As Object
        If Me.g.Rows > 1 Then
            ' The flag is the single value restore checks, and it is written before the header
            ' fields and rows.
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VERIFICADOR GRABADO", "MAL")
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "FECHA", Me.dtfecha.Value)
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "OBSERVACIONES", Me.txtconcepto.Text)
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "RUC", Me.txtruc.Text)
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "NOMBRE", Me.txtnombre.Text)
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PLAZODIAS", Me.cmbplazo.Text)
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "TIPODEPAGO", Me.cmbtipopago.Text)
            ' Stores g.Rows including the header row; restore assigns it straight back to g.Rows.
            SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "NUM.PRODUCTOS", Me.g.Rows)
            ' Keys left over from an earlier draft with more rows are not deleted, but restore
            ' reads only up to NUM.PRODUCTOS - 1.
            For I = 1 To Me.g.Rows - 1
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "BODEGA" & I, Me.g.get_TextMatrix(I, 0))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CODIGO" & I, Me.g.get_TextMatrix(I, 1))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DESCRIPCION" & I, Me.g.get_TextMatrix(I, 2))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CANTIDAD" & I, Me.g.get_TextMatrix(I, 3))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PRECIO" & I, Me.g.get_TextMatrix(I, 4))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "SUBTOTAL" & I, Me.g.get_TextMatrix(I, 5))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DISPONIBLE" & I, Me.g.get_TextMatrix(I, 6))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "IVA" & I, Me.g.get_TextMatrix(I, 7))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "ETI UNID" & I, Me.g.get_TextMatrix(I, 8))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "CONVERS" & I, Me.g.get_TextMatrix(I, 9))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "DESC" & I, Me.g.get_TextMatrix(I, 10))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "VALORANTESDESC" & I, Me.g.get_TextMatrix(I, 11))
                SaveSetting(NOMBREINFACO, "DATOS FACTURA" + EMPRESAACTUAL, "PRECIOMASIVA" & I, Me.g.get_TextMatrix(I, 12))
            Next
        Else

        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the customer has no limit, when TotalvalorFactura is 0, or when the limit
    ''' holds; returns 1 after showing the exceeded message.
    ''' </summary>
    Function VerificarCupoMaximo(ByVal ruc, ByVal TotalvalorFactura) As Long
        Dim eRec As ADODB.Recordset
        Dim eCon As ADODB.Connection
        Dim Ecupo, Ehaabonado, Etotalabonos As Double
        ' Appending "" turns Nothing into an empty string, and doubling single quotes keeps the
        ' value inside the SQL string literal.
        Dim rucSql As String = Replace(ruc & "", "'", "''")
        VerificarCupoMaximo = 0
        eCon = New ADODB.Connection
        eCon.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'para q de el numero de registro
        eCon.Open(NombreCONEXION + NombreBD + contraseñabd)
        eRec = New ADODB.Recordset
        eRec.Open("select cupomaximocredito from clientes where ruc='" & rucSql & "'", eCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If eRec.EOF = False Then
            ' Without a matching customer row Ecupo stays 0, which the next check treats as no
            ' limit.
            Ecupo = eRec.Fields("cupomaximocredito").Value
        End If
        eRec.Close()
        ' A zero limit ends the check early, closing the connection and returning 0.
        If Ecupo = 0 Then
            eCon.Close()
            Exit Function
        End If
        eRec = New ADODB.Recordset
        ' Sums debe minus paga over this customer's FACTURA rows; SUM over no rows gives NULL,
        ' which is read as 0.
        eRec.Open("select sum (debe-paga) as totalfac from clientecuenta where descripcion='FACTURA' and cliente='" & rucSql & "'", eCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If eRec.EOF = False Then
            Ehaabonado = IIf(IsDBNull(eRec.Fields("totalfac").Value), 0, eRec.Fields("TOTALFAC").Value)
        End If
        eRec.Close()
        eRec = New ADODB.Recordset
        ' Adds up paga over all of the customer's rows that are not FACTURA; these amounts are
        ' subtracted from the invoice balance.
        eRec.Open("select sum (paga) as pagos from clientecuenta where descripcion<>'FACTURA' AND cliente='" & rucSql & "'", eCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If eRec.EOF = False Then
            Etotalabonos = IIf(IsDBNull(eRec.Fields("pagos").Value), 0, eRec.Fields("pagos").Value)
        End If
        eRec.Close()
        eCon.Close()
        If TotalvalorFactura <> 0 Then
            ' Example: limit 1000, invoice balance 700, other payments 100, new invoice 500 gives
            ' 500 + 600 = 1100, over by 100, so the message shows 100.00 and the result is 1.
            If TotalvalorFactura + (Ehaabonado - Etotalabonos) > Ecupo Then
                Dim ValorSupelido As Double
                ValorSupelido = TotalvalorFactura + (Ehaabonado - Etotalabonos) - Ecupo
                MsgBox("El cupo maximo del cliente de [" & Format(Ecupo, "0.00") & "] esta excedido" & vbCrLf & "en " & Format(ValorSupelido, "0.00") & " revise el estado de cuenta del cliente ->" + Me.txtnombre.Text + vbCrLf & "o amplie su credito ", MsgBoxStyle.Critical, "Información")
                VerificarCupoMaximo = 1
            End If
        End If
    End Function


    ''' <summary>
    ''' Each page prints the tab-joined column headers, then rows starting at the static index z,
    ''' which carries the next row to print from one page call to the next.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim printFont As System.Drawing.Font = New System.Drawing.Font("Arial", 10)

        Dim topMargin As Double = e.MarginBounds.Top

        Dim yPos As Double = 0
        Dim linesPerPage As Double = 0
        Dim count As Integer = 0
        Dim Fila As DataGridViewRow
        Dim Columna As DataGridViewColumn
        Static z As Long
        ' Calculate the number of lines per page.
        ' Print each line in the DataGridView.

        Dim sCells As String = ""
        Dim oHeaderCell As System.Windows.Forms.DataGridViewHeaderCell

        ' Example: a 900-unit margin height with a 16-unit line gives 56.25, so after the header's
        ' two lines, rows print while count is 2 to 56, that is 55 rows.
        linesPerPage = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)
        For Each Columna In DataGridView1.Columns
            oHeaderCell = Columna.HeaderCell()
            sCells = sCells + vbTab + oHeaderCell.FormattedValue.ToString
        Next
        yPos = topMargin + (count * printFont.GetHeight(e.Graphics))
        e.Graphics.DrawString(sCells, printFont, System.Drawing.Brushes.Black, 10, yPos)
        ' Advancing by two leaves an empty line between the header and the first row.
        count = count + 2
        While count < linesPerPage AndAlso z < Me.DataGridView1.Rows.Count

            Fila = Me.DataGridView1.Rows(z)

            sCells = ""
            For Each celda As DataGridViewCell In Fila.Cells
                ' Cells whose Value is Nothing add neither text nor a tab, so later values in that
                ' row shift one tab to the left.
                If Not (celda.Value Is Nothing) Then
                    sCells = sCells + vbTab + celda.Value.ToString
                End If
            Next
            yPos = topMargin + (count * printFont.GetHeight(e.Graphics))
            e.Graphics.DrawString(sCells, printFont, System.Drawing.Brushes.Black, 10, yPos)
            count += 1
            z += 1
        End While

        ' If more lines exist, print another page.
        If z < Me.DataGridView1.Rows.Count Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Resetting z after the last page lets the next print job start again at the first
            ' row.
            z = 0
        End If
    End Sub

    ''' <summary>
    ''' F1 shows a list from tipospagosSRI through PresentarLista; the text changes only when
    ''' CodigoSeleccionado comes back non-empty.
    ''' </summary>
    Private Sub txttipopagosri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipopagosri.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select codigo,descripcion from tipospagosSRI order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                Me.txttipopagosri.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub txttipopagosri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipopagosri.TextChanged

    End Sub


    ''' <summary>
    ''' Adds up column 2 of all data rows with Val; only when that sum is 0 is the Val of txttotal
    ''' put into column 2 of the current row, for example 115.5 when the total reads "115.50".
    ''' </summary>
    Private Sub grillatipopagosri_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grillatipopagosri.DblClick
        Dim acum As Double
        Dim i As Long
        For i = 1 To Me.grillatipopagosri.Rows - 1
            acum = acum + Val(Me.grillatipopagosri.get_TextMatrix(i, 2))
        Next
        If acum = 0 Then Me.grillatipopagosri.set_TextMatrix(Me.grillatipopagosri.Row, 2, Val(Me.txttotal.Text))
    End Sub

    Private Sub grillatipopagosri_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grillatipopagosri.Enter
    End Sub

    ''' <summary>
    ''' The flex grid gets no built-in editing, so keys are applied to the current cell's Text by
    ''' hand here and in the KeyPress handler.
    ''' </summary>
    Private Sub grillatipopagosri_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grillatipopagosri.KeyDownEvent

        Dim Lon As Object
        Dim NuevoTexto As Object

        ' Delete clears the current cell in every column except column 10.
        If e.keyCode = Keys.Delete And Me.grillatipopagosri.Col <> 10 Then
            Me.grillatipopagosri.Text = ("")

        End If

        If e.keyCode = Keys.Back Then
            ' Backspace drops the last character; on an empty cell Lon is -1, so the code beeps
            ' instead of cutting.
            Lon = Len(Me.grillatipopagosri.Text) - 1
            If Lon < 0 Then
                Beep()
            Else
                NuevoTexto = Mid(Me.grillatipopagosri.Text, 1, Lon)
                Me.grillatipopagosri.Text = NuevoTexto
            End If
        End If
    End Sub

    Private Sub grillatipopagosri_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grillatipopagosri.KeyPressEvent

        ' Keys.Back, Keys.Enter and Keys.Escape have the same numbers as the ASCII codes 8, 13 and
        ' 27, so they can be compared with keyAscii; these keys, "|" and "'" are kept out of the
        ' cell text, and all other characters are appended.
        If e.keyAscii <> Keys.Back And e.keyAscii <> Keys.Enter And e.keyAscii <> Keys.Escape And e.keyAscii <> Asc("|") And e.keyAscii <> Asc("'") Then
            Me.grillatipopagosri.Text = Me.grillatipopagosri.Text & Chr(e.keyAscii)
        End If

    End Sub

    Private Sub Label65_Click(sender As Object, e As EventArgs) Handles Label65.Click

    End Sub
End Class
