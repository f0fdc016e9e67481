' Shows every account from the cuentas table in a 19-column grid and can copy the grid to the
' clipboard as tab-separated text. Load lays out the columns and then calls
' presentar_listado_cuentas. That method asks whether each month should show a running balance or
' only that month's movement, reads the table through ADODB and adds one grid row per record. The
' export button then walks the filled grid row by row. Column positions are shared by all three
' methods: the order of values passed to Rows.Add must match the names set in Load, and export
' singles out index 4.
Imports ADODB

Public Class FrmCuentasPorMes

    Private Sub btn_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cerrar.Click
        Me.Close()
    End Sub
    Private Sub FrmCuentasPorMes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting ColumnCount creates 19 unbound text columns, indices 0 to 18. Every Rows.Add
        ' call below passes exactly 19 values in this order, so adding or moving a column means
        ' changing both Rows.Add argument lists.
        Me.Dgv_listado.ColumnCount = 19
        Me.Dgv_listado.ColumnHeadersVisible = True
        Dim columnHeaderStyle As New DataGridViewCellStyle()
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Me.Dgv_listado.ColumnHeadersDefaultCellStyle = columnHeaderStyle

        ' Indices 0 to 4 hold account data and 5 to 18 hold amounts: the opening balance, the
        ' twelve months in calendar order, then the final balance.
        Dgv_listado.Columns(0).Name = "Cuenta"
        Dgv_listado.Columns(1).Name = "Nombre de la cuenta"
        Dgv_listado.Columns(2).Name = "Nivel"
        Dgv_listado.Columns(3).Name = "Tipo"
        Dgv_listado.Columns(4).Name = "Grupo"
        Dgv_listado.Columns(5).Name = "Saldo Inicial"
        Dgv_listado.Columns(6).Name = "Enero"
        Dgv_listado.Columns(7).Name = "Febrero"
        Dgv_listado.Columns(8).Name = "Marzo"
        Dgv_listado.Columns(9).Name = "Abril"
        Dgv_listado.Columns(10).Name = "Mayo"
        Dgv_listado.Columns(11).Name = "Junio"
        Dgv_listado.Columns(12).Name = "Julio"
        Dgv_listado.Columns(13).Name = "Agosto"
        Dgv_listado.Columns(14).Name = "Septiembre"
        Dgv_listado.Columns(15).Name = "Octubre"
        Dgv_listado.Columns(16).Name = "Noviembre"
        Dgv_listado.Columns(17).Name = "Diciembre"
        Dgv_listado.Columns(18).Name = "Saldo Final"

        ' Only the amount columns are right-aligned, so their two-decimal strings line up on the
        ' decimal point.
        Dgv_listado.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
        Dgv_listado.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        ' These widths last only until presentar_listado_cuentas finishes successfully, because
        ' its final AutoResizeColumns call replaces them. If loading throws, these widths are what
        ' the user sees.
        Me.Dgv_listado.Columns(0).Width = 100
        Me.Dgv_listado.Columns(1).Width = 150
        Me.Dgv_listado.Columns(2).Width = 100
        Me.Dgv_listado.Columns(3).Width = 100
        Me.Dgv_listado.Columns(4).Width = 100
        Me.Dgv_listado.Columns(5).Width = 100
        Me.Dgv_listado.Columns(6).Width = 100
        Me.Dgv_listado.Columns(7).Width = 100
        Me.Dgv_listado.Columns(8).Width = 100
        Me.Dgv_listado.Columns(9).Width = 100
        Me.Dgv_listado.Columns(10).Width = 100
        Me.Dgv_listado.Columns(11).Width = 100
        Me.Dgv_listado.Columns(12).Width = 100
        Me.Dgv_listado.Columns(13).Width = 100
        Me.Dgv_listado.Columns(14).Width = 100
        Me.Dgv_listado.Columns(15).Width = 100
        Me.Dgv_listado.Columns(16).Width = 100
        Me.Dgv_listado.Columns(17).Width = 100
        Me.Dgv_listado.Columns(18).Width = 100


        ' Without the blank new-row placeholder, RowCount equals the number of data rows, which
        ' the export loop and its empty check depend on.
        Me.Dgv_listado.AllowUserToAddRows = False
        Me.Dgv_listado.AllowUserToDeleteRows = False

        ' Must run after the columns exist, since Rows.Add fills cells by position.
        presentar_listado_cuentas()

    End Sub

    ''' <summary>
    ''' Reloads the grid from the database. The client-side cursor matters: it makes RecordCount
    ''' return the real number of rows, which both the loop bound and the label use.
    ''' </summary>
    Sub presentar_listado_cuentas()
        Dim Conex As New ADODB.Connection
        Dim registros As ADODB.Recordset = Nothing
        Dim sql As String

        Dim i As Integer
        Conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection is opened before the Try, so if opening fails the Finally block does not
        ' run and there is nothing to close.
        Conex.Open(NombreCONEXION + NombreBD + contraseñabd)
        Try

        Dim consolidar_por_mes As Integer
        ' The question is asked on every load, before any data is read. Only an explicit Yes
        ' selects the cumulative layout.
        consolidar_por_mes = MsgBox("¿Desea consolidar en cada mes con saldo inicial más movimientos?", vbYesNo)

        ' Every field name read below must exist in cuentas. A missing field fails inside the
        ' loop, after some rows may already have been added.
        sql = "SELECT * FROM cuentas"

        registros = New ADODB.Recordset
        registros.Open(sql, Conex)

        ' Clearing first means a reload replaces the rows instead of appending duplicates.
        Dgv_listado.Rows.Clear()

        ' Counts from 1 to RecordCount and moves with MoveNext rather than testing EOF. With zero
        ' records the loop body never runs.
        For i = 1 To registros.RecordCount
            ' In the Yes layout, each month cell is the opening balance plus all movements up to
            ' and including that month. For example, saldoinicial 100, enero 20 and febrero -5
            ' give Enero 120.00 and Febrero 115.00. The last column is still read from
            ' saldosfinal, not computed from the sums. Format turns every amount into a string, so
            ' the grid holds text.
            If consolidar_por_mes = vbYes Then
                Me.Dgv_listado.Rows.Add(registros("cuenta").Value, _
                                        registros("nombrecuenta").Value, _
                                        registros("nivel").Value, _
                                        registros("tipo").Value, _
                                        registros("tipocuenta").Value, _
                                        Format(registros("saldoinicial").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                                registros("febrero").Value + registros("marzo").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value + _
                                               registros("agosto").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value + _
                                               registros("agosto").Value + registros("septiembre").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value + _
                                               registros("agosto").Value + registros("septiembre").Value + _
                                               registros("octubre").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value + _
                                               registros("agosto").Value + registros("septiembre").Value + _
                                               registros("octubre").Value + registros("noviembre").Value, "0.00"), _
                                        Format(registros("saldoinicial").Value + registros("enero").Value + _
                                               registros("febrero").Value + registros("marzo").Value + _
                                               registros("abril").Value + registros("mayo").Value + _
                                               registros("junio").Value + registros("julio").Value + _
                                               registros("agosto").Value + registros("septiembre").Value + _
                                               registros("octubre").Value + registros("noviembre").Value + _
                                               registros("diciembre").Value, "0.00"), _
                                        Format(registros("saldosfinal").Value, "0.00"))
            Else
                ' In the No layout, each month shows only its own movement, formatted to two
                ' decimals like the opening and final balances.
                Me.Dgv_listado.Rows.Add(registros("cuenta").Value, _
                                        registros("nombrecuenta").Value, _
                                        registros("nivel").Value, _
                                        registros("tipo").Value, _
                                        registros("tipocuenta").Value, _
                                        Format(registros("saldoinicial").Value, "0.00"), _
                                        Format(registros("enero").Value, "0.00"), _
                                        Format(registros("febrero").Value, "0.00"), _
                                        Format(registros("marzo").Value, "0.00"), _
                                        Format(registros("abril").Value, "0.00"), _
                                        Format(registros("mayo").Value, "0.00"), _
                                        Format(registros("junio").Value, "0.00"), _
                                        Format(registros("julio").Value, "0.00"), _
                                        Format(registros("agosto").Value, "0.00"), _
                                        Format(registros("septiembre").Value, "0.00"), _
                                        Format(registros("octubre").Value, "0.00"), _
                                        Format(registros("noviembre").Value, "0.00"), _
                                        Format(registros("diciembre").Value, "0.00"), _
                                        Format(registros("saldosfinal").Value, "0.00"))
            End If
            ' Without MoveNext, every grid row would repeat the first record.
            registros.MoveNext()
        Next

        ' The count comes from the recordset, not the grid. They match here because each record
        ' adds exactly one row.
        Me.lbl_numero_registros.Text = "Registros: " & registros.RecordCount

        Finally
            ' The recordset is closed only if it exists and its State bitmask includes
            ' adStateOpen, since the query may have failed before or while opening it. The
            ' connection is always closed, because it was opened before the Try.
            If registros IsNot Nothing AndAlso (registros.State And CInt(ADODB.ObjectStateEnum.adStateOpen)) <> 0 Then registros.Close()
            Conex.Close()
        End Try

        ' Runs only after a successful load because it sits after the Try block. It sizes every
        ' column to fit both header and cell text.
        Dgv_listado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>
    ''' Builds one string in which each cell is followed by a tab and each row ends with CRLF. A
    ''' spreadsheet paste splits that text back into cells.
    ''' </summary>
    Private Sub btn_exportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exportar.Click
        ' The empty check relies on AllowUserToAddRows being False; otherwise the placeholder row
        ' would make RowCount at least 1.
        If Me.Dgv_listado.RowCount = 0 Then
            MsgBox("No hay nada en el listado para copiar...")
            Exit Sub
        End If

        Dim registro As String
        Dim i As Integer
        Dim c As Integer

        Try
            registro = ""
            For i = 0 To Me.Dgv_listado.RowCount - 1
                ' Makes row i the current row so the inner loop can read it through CurrentRow. As
                ' a side effect, the visible selection moves and ends on the last row.
                Me.Dgv_listado.CurrentCell = Me.Dgv_listado(0, i)
                For c = 0 To Me.Dgv_listado.ColumnCount - 1
                    ' Column 4 is written as "Clave: " plus its trimmed value. Convert.ToString
                    ' turns a Nothing or DBNull cell into an empty string, so this column cannot
                    ' fail the conversion.
                    If c = 4 Then
                        registro = registro & "Clave: " & Trim(Convert.ToString(Me.Dgv_listado.CurrentRow.Cells(c).Value)) & vbTab
                    Else
                        If IsNothing(Me.Dgv_listado.CurrentRow.Cells(c).Value) Then
                            MsgBox("Nada")
                        End If
                        ' A DBNull cell is written as a single space, so the tab still keeps every
                        ' later value in its column. This can only happen in columns 0 to 4, which
                        ' hold raw field values; the amount columns are already strings.
                        If IsDBNull(Me.Dgv_listado.CurrentRow.Cells(c).Value) Then
                            registro = registro & " " & vbTab
                        Else
                            ' Trim converts the cell Object to a string at run time, which works
                            ' for the formatted amount strings and for the raw account fields.
                            registro = registro & Trim(Me.Dgv_listado.CurrentRow.Cells(c).Value) & vbTab
                        End If
                    End If
                Next
                ' Each row ends with a trailing tab before the line break, which gives an empty
                ' last cell when pasted.
                registro = registro & vbCrLf
            Next

            ' The clipboard is replaced only after the whole text has been built. An error partway
            ' through leaves it unchanged.
            Clipboard.Clear()
            Clipboard.SetText(registro)
            MsgBox("Copiado a portapapeles, para obtener la informacion abra excel y presione Ctrl-V o pegar...")

        Catch ex As Exception
            ' Any failure while building or copying is reported in a message box, so the form
            ' stays open.
            MsgBox("Ocurrio el sigiente error al exportar: " & ex.Message)
        End Try
    End Sub

End Class
