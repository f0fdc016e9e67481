' Lists, re-opens and re-prints purchase documents on the purchase form, and keeps the
' income-retention fields in step. The text of cmbtipodoc picks the header and detail tables and
' the accounting-entry prefix for each document type: FACTURA, NVENTA, NENTREGA or LCOMPRA. Four
' grids share one pattern, and the first selected cell of a grid is taken as the purchase
' reference. That reference feeds the diary-entry report, the retention reprint or
' PresentarCompra. The retention boxes form a chain of TextChanged handlers: changing the base
' clears the code and percentage and recomputes IVA, each percentage recomputes its amount, and
' every step ends in Totales.
Imports System.Data.OleDb
Imports ADODB

Partial Public Class FrmCompraNuevo1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the diary entry of the purchase selected in DataGridView4. The prefix depends on the
    ''' document type; if the type is none of the four listed, it stays CV-.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim CODIGO As String
        Dim Numeroconta As Long

        CODIGO = "CV-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                CODIGO = "CC-"
            Case "NVENTA"
                CODIGO = "CCNV-"
            Case "NENTREGA"
                CODIGO = "CCNE-"
            Case "LCOMPRA"
                CODIGO = "CCLC-"
        End Select

        ' SelectedCells.Item(0) is the first selected cell, which need not sit in the REF column;
        ' with no cell selected this access throws. VerAsientoCompraVenta turns prefix plus
        ' reference into the entry number sent to the report.
        Numeroconta = VerAsientoCompraVenta(CODIGO, DataGridView4.SelectedCells.Item(0).Value.ToString)
        ' Refreshes the accounting for the current year and month from the clock, not for the
        ' document's own date.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        ' Stores the working directory in the registry under NOMBREINFACO\EMPRESA\DIRECTACTUAL
        ' before launching, so the value is written when the external process starts.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Shell returns at once without waiting, so the handler ends while the report program is
        ' still running.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & Numeroconta, AppWinStyle.NormalFocus) 'la contabilidad  numeroconta
    End Sub
    ''' <summary>
    ''' Same flow as Button25_Click, reading the reference from DataGridView1; the fallback prefix
    ''' is CV-.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim CODIGO As String
        Dim Numeroconta As Long

        CODIGO = "CV-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                CODIGO = "CC-"
            Case "NVENTA"
                CODIGO = "CCNV-"
            Case "NENTREGA"
                CODIGO = "CCNE-"
            Case "LCOMPRA"
                CODIGO = "CCLC-"
        End Select

        Numeroconta = VerAsientoCompraVenta(CODIGO, DataGridView1.SelectedCells.Item(0).Value.ToString)
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & Numeroconta, AppWinStyle.NormalFocus) 'la contabilidad  numeroconta
    End Sub
    ''' <summary>
    ''' Same flow, reading DataGridView3; here the fallback prefix is CC- instead of CV-.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim CODIGO As String
        Dim Numeroconta As Long

        CODIGO = "CC-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                CODIGO = "CC-"
            Case "NVENTA"
                CODIGO = "CCNV-"
            Case "NENTREGA"
                CODIGO = "CCNE-"
            Case "LCOMPRA"
                CODIGO = "CCLC-"
        End Select

        Numeroconta = VerAsientoCompraVenta(CODIGO, DataGridView3.SelectedCells.Item(0).Value.ToString)
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & Numeroconta, AppWinStyle.NormalFocus) 'la contabilidad  numeroconta
    End Sub
    ''' <summary>
    ''' Same flow, reading DataGridView2, with fallback prefix CV-.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim CODIGO As String
        Dim Numeroconta As Long

        CODIGO = "CV-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                CODIGO = "CC-"
            Case "NVENTA"
                CODIGO = "CCNV-"
            Case "NENTREGA"
                CODIGO = "CCNE-"
            Case "LCOMPRA"
                CODIGO = "CCLC-"
        End Select

        Numeroconta = VerAsientoCompraVenta(CODIGO, DataGridView2.SelectedCells.Item(0).Value.ToString)
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & Numeroconta, AppWinStyle.NormalFocus) 'la contabilidad  numeroconta
    End Sub
    ''' <summary>
    ''' Fills DataGridView1 with purchase headers of the selected document type whose FECHA lies
    ''' between dtdesde and dthasta, both ends inclusive, joined to PROVEEDORES on RUC.
    ''' </summary>
    Public Sub Presentarcompras(ByVal ESTADO As String)
        Dim SQL, SQL1 As String
        Dim tablaencabezado As String = "ingresocab"
        Dim tabladetalle As String = "ingresodet"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                tablaencabezado = "ingresocab"
                tabladetalle = "ingresodet"
            Case "NVENTA"
                tablaencabezado = "ingresonvcab"
                tabladetalle = "ingresonvdet"
            Case "NENTREGA"
                tablaencabezado = "ingresonecab"
                tabladetalle = "ingresonedet"
            Case "LCOMPRA"
                tablaencabezado = "lcompracab"
                tabladetalle = "lcompradet"
        End Select

        ' When unchecked, SQL1 stays Nothing, which VB concatenates as an empty string, so no
        ' extra filter is added.
        If chklistadocomprassinretencion.Checked = True Then
            SQL1 = " and numeroretencion=0 "
        End If

        With DataGridView1
            .VirtualMode = False
            .ForeColor = Color.Black
            Dim Cnn As New OleDbConnection()
            Cnn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim dsGrid As New DataSet()
            Dim DT As New DataTable
            Dim RS As New ADODB.Recordset

            ' The headers set below depend on this column order, sixteen columns with
            ' cab.refingreso first. The last column joins the retention series and number into one
            ' value. Dates are formatted with FORMATF and wrapped in sigfech on both sides, and
            ' the newest reference comes first.
            SQL = "SELECT cab.refingreso,DESCRIPCION, FECHA, cab.ESTADO, FACTURAPROVEEDOR, PROVEEDOR,NOMBRE, TSUBTOTALSINIVA, TSUBTOTALCONIVA,TRANSPORTE,IVA,TVALORIVA,TTOTAL,RETENCIONIMPUESTO,RETENCIONIVA,cab.serieret + cab.NUMERORETENCION" &
                  " From " & tablaencabezado & " cab,PROVEEDORES p Where cab.PROVEEDOR=p.RUC AND FECHA>= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech &
                  " AND FECHA<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & SQL1 &
                  " ORDER BY cab.REFINGRESO DESC; "
            Dim da As New OleDbDataAdapter(SQL, Cnn)
            ' The adapter would open the connection itself, but it is opened explicitly here and
            ' closed once the table is bound.
            Cnn.Open()
            da.Fill(DT)
            .DataSource = DT
            Cnn.Close()
            ' Widths are set for columns 0 to 14 only; column 15, the retention number, keeps its
            ' default width.
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 300
            .Columns(7).Width = 100
            .Columns(8).Width = 100
            .Columns(9).Width = 100
            .Columns(10).Width = 100
            .Columns(11).Width = 100
            .Columns(12).Width = 100
            .Columns(13).Width = 100
            .Columns(14).Width = 100
            .Columns(0).HeaderText = "REF"
            .Columns(1).HeaderText = "DESCRIPCION"
            .Columns(2).HeaderText = "FECHA"
            .Columns(3).HeaderText = "ESTADO"
            .Columns(4).HeaderText = "# FAC PROVEED."
            .Columns(5).HeaderText = "RUC PROVEEDOR"
            .Columns(6).HeaderText = "NOMBRE"
            .Columns(7).HeaderText = "SUBT. IVA 0%"
            .Columns(8).HeaderText = "SUBT. IVA %"
            .Columns(9).HeaderText = "TRANSPORTE"
            .Columns(10).HeaderText = "IVA %"
            .Columns(11).HeaderText = "IVA"
            .Columns(12).HeaderText = "TOTAL"
            .Columns(13).HeaderText = "RET IMPTO"
            .Columns(14).HeaderText = "RET IVA"
            .Columns(15).HeaderText = "NUM.RETENCION"

            .VirtualMode = True
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            DataGridView1.Columns(1).HeaderCell.Style.BackColor = Color.GreenYellow
        End With
    End Sub
    ''' <summary>
    ''' Val turns empty or non-numeric text into 0, so a blank plazo gives CONTADO and "30" gives
    ''' CREDITO.
    ''' </summary>
    Private Sub cmbplazo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbplazo.SelectedIndexChanged
        If Val(cmbplazo.Text) = 0 Then
            cmbtipopago.Text = "CONTADO"
        Else
            cmbtipopago.Text = "CREDITO"
        End If
    End Sub
    ''' <summary>
    ''' Warns when the supplier invoice already exists for this supplier in the header table of the
    ''' current type. It does nothing if the RUC or the third number part is empty, or if Button1 is
    ''' not in "Guardar" mode.
    ''' </summary>
    Public Sub ValidarFacturaRepetida()
        Dim RSI As ADODB.Recordset
        Dim CONSULTA As ADODB.Connection
        Dim TABLAENCABEZADO, tipopago As String

        If txtruc.Text = "" Then Exit Sub
        If txtnum3.Text = "" Then Exit Sub
        TABLAENCABEZADO = "ingresocab"
        tipopago = cmbtipodoc.Text
        Select Case tipopago
            Case "FACTURA"
                TABLAENCABEZADO = "ingresocab"
            Case "NVENTA"
                TABLAENCABEZADO = "ingresonvcab"
            Case "NENTREGA"
                TABLAENCABEZADO = "ingresonecab"
            Case "LCOMPRA"
                TABLAENCABEZADO = "lcompracab"
        End Select

        If Button1.Text <> "Guardar" Then Exit Sub


        CONSULTA = New ADODB.Connection
        CONSULTA.CursorLocation = CursorLocationEnum.adUseClient
        CONSULTA.Open(NombreCONEXION & NombreBD & contraseñabd)
        RSI = New ADODB.Recordset

        ' Rows marked ELIMINADO are ignored, so a deleted invoice number can be entered again. The
        ' number is compared as "num1-num2-num3", for example "001-002-123", and quotes are
        ' doubled in both values.
        RSI.Open("select * from " & TABLAENCABEZADO & " where estado<>'ELIMINADO'" & " and proveedor='" & Replace(txtruc.Text, "'", "''") & "' and facturaproveedor='" & Replace(txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text, "'", "''") & "';", CONSULTA, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        If RSI.EOF = False Then
            MsgBox("Ya se ha ingresado la Factura-> " & txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text & " en el registro Nro. " & RSI.Fields("refingreso").Value & vbCrLf &
                   "Imposible continuar", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "REGISTRO INVALIDO")
            ' Clearing the last number part blocks the repeated number from being kept; the
            ' message shows the refingreso of the existing row.
            txtnum3.Text = ""
            RSI.Close()
            CONSULTA.Close()
        Else
            RSI.Close()
            CONSULTA.Close()
        End If
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' Val gives 0 for non-numeric cell text, so the header lookup then finds no purchase.
        ReimprimirRetencion(Val(DataGridView1.SelectedCells.Item(0).Value.ToString))
    End Sub
    ''' <summary>
    ''' Only FACTURA and LCOMPRA are handled; for other types nothing happens. The supplier, invoice
    ''' number and retention number come from the stored header row of the given reference. The
    ''' access key comes from Documentos_Electronicos, and then either the classic printout or the
    ''' electronic PDF is launched.
    ''' </summary>
    Public Sub ReimprimirRetencion(ByVal numerodecompra As Long)
        Dim NUMERODEDOCUMENTO As String
        Dim CONSULTA, conClavedeAcceso, conProveedor As ADODB.Connection
        Dim CLAVEACCESO, PROVEEDOR As String
        Dim r2, r3 As ADODB.Recordset
        Dim numretencion As String
        Dim VE, NP As String
        Dim Longitud As Long

        ' Starting value from the form boxes, replaced by the stored facturaproveedor when the
        ' header row is found.
        NUMERODEDOCUMENTO = txtnum1.Text & "-" & txtnum2.Text & "-" & txtnum3.Text

        'Reimpresión Facturas Fecha: 10/05/2017
        If cmbtipodoc.Text = "FACTURA" Or cmbtipodoc.Text = "LCOMPRA" Then
            '*********

            conProveedor = New ADODB.Connection
            conProveedor.CursorLocation = CursorLocationEnum.adUseClient
            conProveedor.Open(NombreCONEXION & NombreBD & contraseñabd)
            r3 = New ADODB.Recordset

            ' Saves the document type in the registry before any launch below.
            SaveSetting(NOMBREINFACO, "EMPRESA", "TIPODEDOC", cmbtipodoc.Text)
            If cmbtipodoc.Text = "FACTURA" Then
                ' The reference is a number and goes into the query unquoted; the table follows
                ' the type, ingresocab or lcompracab.
                r3.Open("select * from ingresocab where refingreso=" & numerodecompra, conProveedor, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                r3.Open("select * from lcompracab where refingreso=" & numerodecompra, conProveedor, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            ' Without a matching header, PROVEEDOR stays empty and numretencion stays unset.
            PROVEEDOR = ""
            If r3.EOF = False Then
                NUMERODEDOCUMENTO = r3.Fields("facturaproveedor").Value
                PROVEEDOR = r3.Fields("proveedor").Value
                numretencion = r3.Fields("NUMERORETENCION").Value
            End If
            r3.Close()
            conProveedor.Close()
            '***************
            conClavedeAcceso = New ADODB.Connection
            conClavedeAcceso.CursorLocation = CursorLocationEnum.adUseClient
            conClavedeAcceso.Open(NombreCONEXION & NombreBD & contraseñabd)
            r2 = New ADODB.Recordset

            ' The electronic retention is looked up by the retention number read from the purchase
            ' header, under the type GuardarCompra queued it as: RETENCION plus tc, -LC for a settlement.
            Dim tc As String = IIf(cmbtipodoc.Text = "LCOMPRA", "-LC", "")
            r2.Open("select * FROM Documentos_Electronicos Where TIPO_DOCUMENTO='RETENCION" & tc & "' AND NUMERO_DOCUMENTO='" & Replace(numretencion, "'", "''") & "'", conClavedeAcceso, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Without a matching electronic record, CLAVEACCESO stays unset and is passed that way
            ' to the electronic tool.
            If r2.EOF = False Then
                CLAVEACCESO = r2.Fields("CLAVE_ACCESO").Value
            End If
            r2.Close()
            conClavedeAcceso.Close()

            '*********   
            Longitud = 30 - Len(PROVEEDOR)
            VE = PROVEEDOR & Space(Longitud)
            '***********
            If MsgBox("Imprimir Retencion..", MsgBoxStyle.YesNo, "Ingreso") = vbYes Then
                ' FACELETRONICA = 0 selects the printout through PrParametros.exe, which gets the
                ' padded supplier and the invoice number. Any other value opens the PDF in the
                ' electronic-document program, which gets the access key, the type, the retention
                ' number and the directory.
                If FACELETRONICA = 0 Then
                    SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
                    Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /IMPRRET " & VE & " " & NUMERODEDOCUMENTO, AppWinStyle.NormalFocus)
                Else
                    Shell("C:\MMfirma-E\FE\Facturacion-E.exe PDF " & CLAVEACCESO & " RETENCION" & tc & " " & numretencion & " " & VARIABLEPDFMMFIRMAE & DIRECTORIOACTUAL, vbMaximizedFocus) 'FUNCIONAMIENTO MMFIRMA-E DIRECTO
                End If
            End If
            '*********
        End If
    End Sub
    ''' <summary>
    ''' Retention reprint for the row selected in DataGridView2; the two handlers below use
    ''' DataGridView3 and DataGridView4.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ReimprimirRetencion(Val(DataGridView2.SelectedCells.Item(0).Value.ToString))
    End Sub
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ReimprimirRetencion(Val(DataGridView3.SelectedCells.Item(0).Value.ToString))
    End Sub
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ReimprimirRetencion(Val(DataGridView4.SelectedCells.Item(0).Value.ToString))
    End Sub
    Private Sub g2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' Puts the first selected cell into txtnumero and loads that purchase into the form; the three
    ''' handlers below do the same for the other grids.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtnumero.Text = DataGridView1.SelectedCells.Item(0).Value.ToString
        PresentarCompra(txtnumero.Text)
    End Sub
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        txtnumero.Text = DataGridView2.SelectedCells.Item(0).Value.ToString
        PresentarCompra(txtnumero.Text)
    End Sub
    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        txtnumero.Text = DataGridView3.SelectedCells.Item(0).Value.ToString
        PresentarCompra(txtnumero.Text)
    End Sub
    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

    End Sub
    Private Sub DataGridView4_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        txtnumero.Text = DataGridView4.SelectedCells.Item(0).Value.ToString
        PresentarCompra(txtnumero.Text)
    End Sub
#Region "RETENCION"
    ''' <summary>
    ''' The group of second-retention fields is shown only while chkret2 is checked.
    ''' </summary>
    Private Sub chkret2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkret2.CheckedChanged
        If chkret2.Checked = True Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub
    Private Sub txtcodret2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodret2.KeyDown
        Dim CONSULTA As ADODB.Connection
        Dim RSI As ADODB.Recordset

        ' Enter moves focus on to the next control by sending a TAB key.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")

        If e.KeyCode = Keys.F1 Then
            ' PresentarLista shows the retention codes and leaves the choice in
            ' CodigoSeleccionado; an empty value means nothing was chosen.
            PresentarLista("select codigo,str(porcentaje)+'%-> ' +concepto from TablaRetencionesRenta order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            If CodigoSeleccionado <> "" Then
                txtcodret2.Text = CodigoSeleccionado
                CONSULTA = New ADODB.Connection
                CONSULTA.CursorLocation = CursorLocationEnum.adUseClient
                CONSULTA.Open(NombreCONEXION & NombreBD & contraseñabd)
                RSI = New ADODB.Recordset
                RSI.Open("select * from TablaRetencionesRenta where codigo='" & Replace(txtcodret2.Text, "'", "''") & "'", CONSULTA, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If RSI.EOF = False Then
                    ' The invariant culture writes the percentage with a dot, the only decimal
                    ' separator Val reads. A value of 1.75 stays "1.75", not "1,75", which Val
                    ' would read as 1. Setting this text also fires porcretrenta2_TextChanged,
                    ' which recomputes the retained amount.
                    porcretrenta2.Text = Convert.ToString(RSI.Fields("porcentaje").Value, Globalization.CultureInfo.InvariantCulture)
                    ' If the value read back differs from the stored percentage, the code is
                    ' cleared after the message.
                    If Val(porcretrenta2.Text) <> RSI.Fields("porcentaje").Value Then
                        MsgBox("porcentaje de Retencion no corresponde a este codigo", MsgBoxStyle.Critical, "Error")
                        txtcodret2.Text = ""
                    End If
                End If
                RSI.Close()
                CONSULTA.Close()
                ' Called after the recordset and connection are closed, once a code was chosen
                ' from the list.
                NumeroRetencion()
            End If
        End If
    End Sub
    Private Sub txtcodret2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodret2.TextChanged
    End Sub
    ''' <summary>
    ''' A new base makes the old code and percentage invalid, so both are cleared. Clearing the
    ''' percentage reruns its handler and sets the retained amount to 0.00. IVA is recomputed: base
    ''' 100 at txtivaporc 12 gives 12.00.
    ''' </summary>
    Private Sub baseimp2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baseimp2.TextChanged
        txtcodret2.Text = ""
        porcretrenta2.Text = ""
        valoriva2.Text = Format(Val(baseimp2.Text) * Val(txtivaporc.Text) / 100, "0.00")
        Totales()
    End Sub
    Private Sub porcretrenta2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles porcretrenta2.TextChanged
        ' Income retention is percentage times base: 1.75 on 200 gives 3.50.
        valorretrta2.Text = Format(Val(porcretrenta2.Text) / 100 * Val(baseimp2.Text), "0.00")
        Totales()
    End Sub
    Private Sub porcretiva2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles porcretiva2.TextChanged
        ' IVA retention applies to the IVA amount, not the base: 30 on 12.00 gives 3.60.
        valorretiva2.Text = Format(Val(porcretiva2.Text) / 100 * Val(valoriva2.Text), "0.00")
        Totales()
    End Sub
    ''' <summary>
    ''' The end value follows the start value, so one entry fills both boxes.
    ''' </summary>
    Private Sub txtdesde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesde.TextChanged
        txthasta.Text = txtdesde.Text
    End Sub
#End Region
End Class
