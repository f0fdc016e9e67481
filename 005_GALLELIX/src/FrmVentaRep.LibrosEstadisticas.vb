' Runs the sales report buttons of this form. Each handler first stores the user's choices with
' SaveSetting: the point of sale, the credit filter, the payment type, the RUC, the vendor code,
' the retention condition and DIRECTORIOACTUAL. It then starts PrParametros.exe from "c:\" plus
' NOMBREINFACO, passing a report switch and the dtdesde/dthasta dates. The switch is fixed per
' button or picked from the text in cmbtipodoc. The two best-seller handlers first rebuild the
' work tables REPRODMASVENDIDOS, REPRODMASVENDIDOSNC and REPRODMASVENDIDOS1 over an ADODB
' connection, adding up sold units per product and taking off credit-note units. One of them then
' launches the report and the other calls PRODUCTOSMASVENDIDOS.
Imports AxMSFlexGridLib.AxMSFlexGrid
Imports System.Data.SqlClient

Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        SaveSetting(NOMBREINFACO, "REPORTE VENTAS", "PNTO VENTAS", cmbpuntoemision.Text)
        If chkcredito.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPORTES", "SNCREDITO", "SOLOCREDITO")
        Else
            SaveSetting(NOMBREINFACO, "REPORTES", "SNCREDITO", "TODOS")
        End If

        'MODIFICACION
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' SaveSetting writes to the per-user VB settings area of the registry, and these values
        ' are stored before Shell runs, so they are already in place when the process starts.
        SaveSetting(NOMBREINFACO, "REPORTE VENTAS", "TIPOPAGOSRI", txttipopagosri.Text)
        SaveSetting(NOMBREINFACO, "CLIENTE", "RUC", txtruc.Text)

        If cmbtipodoc.Text = "FACTURA" Then
            ' The dates are appended through VB's Date-to-String conversion in the current
            ' culture, each separated by a space. For NVENTA the command reads
            ' "...PrParametros.exe /REPVLN " followed by the start date, a space and the end date.
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVLV " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "NVENTA" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVLN " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "NENTREGA" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVLE " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "TODOS" Then


            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVLT " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same document-type selection with /REPVD switches, but stores only the point of
    ''' sale and the directory. The credit, payment-type and RUC settings keep whatever an earlier
    ''' click of Button1 left.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        SaveSetting(NOMBREINFACO, "REPORTE VENTAS", "PNTO VENTAS", cmbpuntoemision.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        If cmbtipodoc.Text = "FACTURA" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVDV " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "NVENTA" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVDN " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "NENTREGA" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVDE " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

        If cmbtipodoc.Text = "TODOS" Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVDT " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Yes stores a WHERE fragment keeping rows whose TVALOR is nonzero, and No stores one
        ' keeping rows where TVALOR equals zero. The text is saved verbatim under
        ' REPRETENCIONES/CONDICION.
        If MsgBox("Si) saca el reporte Solo facturas con retencion , No) facturas que no tengan retencion", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "REPRETENCIONES", "CONDICION", " WHERE TVALOR <> 0 ")
        Else
            SaveSetting(NOMBREINFACO, "REPRETENCIONES", "CONDICION", " WHERE TVALOR = 0 ")
        End If

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' DateValue strips the time part of each picker value, so only the date text follows
        ' /REPVRR.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVRR " & DateValue(dtdesde.Value) & " " & DateValue(dthasta.Value), vbNormalFocus)

    End Sub

    ''' <summary>
    ''' Asks the same retention question as Button4 and launches /REPVRI. The directory is saved
    ''' before the prompt, which changes nothing because the process only starts on the last line.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        If MsgBox("Si) saca el reporte Solo facturas con retencion , No) facturas que no tengan retencion", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveSetting(NOMBREINFACO, "REPRETENCIONES", "CONDICION", " WHERE TVALOR <> 0 ")
        Else
            SaveSetting(NOMBREINFACO, "REPRETENCIONES", "CONDICION", " WHERE TVALOR = 0 ")
        End If

        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVRI " & DateValue(dtdesde.Value) & " " & DateValue(dthasta.Value), vbNormalFocus)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub SISTEMAbaseDataSetBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click



    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click



    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ' The vendor code typed in txtvendedor is stored under REPORTE/VENDEDORESCOD before
        ' /REPVXVEND starts.
        SaveSetting(NOMBREINFACO, "REPORTE", "VENDEDORESCOD", txtvendedor.Text)

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVXVEND " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)

    End Sub

    ''' <summary>
    ''' Builds the best-seller table for warehouse CODIGOBODEGA and then launches /VPRODMASVEND. For
    ''' example, a code A with 5 units from egreso, 3 from notaventa and 2 from credit notes ends as
    ''' one row of 6.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' With On Error Resume Next, each failing statement is skipped and the next one runs. The
        ' DROP TABLE calls depend on this when a table does not exist yet, and a failed query
        ' likewise does not stop the report from launching.
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'modificacion
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' Both work tables are dropped so the SELECT INTO statements below can create them again.
        cn.Execute("DROP TABLE REPRODMASVENDIDOS")
        cn.Execute("DROP TABLE REPRODMASVENDIDOSNC")

        ' Creates REPRODMASVENDIDOS from egreso documents in the date range whose header state is
        ' REGISTRO or MODIFICADO, limited to products of CODIGOBODEGA. The dates are formatted
        ' with FORMATF and wrapped in sigfech, and the space literals create PRECIOPROM and TOTAL
        ' as blank text columns.
        cn.Execute("SELECT '          ' AS PRECIOPROM,'          ' AS TOTAL,egresodet.CODIGO,productos.DESCRIPCION, sum(egresodet.cantidad) as UNID INTO REPRODMASVENDIDOS FROM egresodet,egresocab,productos where productos.cbodega=egresodet.bodegas and productos.cbodega='" & CODIGOBODEGA & "' and (egresodet.codigo=productos.codigo) and (egresocab.refegreso=egresodet.refegreso) and (egresocab.estado='REGISTRO' OR egresocab.estado='MODIFICADO') and (egresodet.codigo=productos.codigo) and (EGRESOCAB.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and EGRESOCAB.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY egresodet.codigo,productos.descripcion")
        ' Appends the per-product totals from notaventa documents, so a code sold through several
        ' document types now has one row per type.
        cn.Execute("INSERT INTO REPRODMASVENDIDOS SELECT '' AS PRECIOPROM,'' AS TOTAL,notaventadet.CODIGO,productos.DESCRIPCION, sum(notaventadet.cantidad) as UNID FROM notaventadet,notaventacab,productos where productos.cbodega=notaventadet.bodegas and productos.cbodega='" & CODIGOBODEGA & "' and (notaventadet.codigo=productos.codigo) and (notaventacab.refegreso=notaventadet.refegreso) and (notaventacab.estado='REGISTRO' OR notaventacab.estado='MODIFICADO') and (notaventadet.codigo=productos.codigo) and (notaventacab.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and notaventacab.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY notaventadet.codigo,productos.descripcion")
        ' Appends the notaentrega totals in the same way. The table has no unique key, so these
        ' rows simply add to the earlier ones.
        cn.Execute("INSERT INTO REPRODMASVENDIDOS SELECT '' AS PRECIOPROM,'' AS TOTAL,notaentregadet.CODIGO,productos.DESCRIPCION, sum(notaentregadet.cantidad) as UNID FROM notaentregadet,notaentregacab,productos where productos.cbodega=notaentregadet.bodegas and productos.cbodega='" & CODIGOBODEGA & "' and (notaentregadet.codigo=productos.codigo) and (notaentregacab.refegreso=notaentregadet.refegreso) and (notaentregacab.estado='REGISTRO' OR notaentregacab.estado='MODIFICADO') and (notaentregadet.codigo=productos.codigo) and (notaentregacab.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and notaentregacab.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY notaentregadet.codigo,productos.descripcion")
        ' The credit notes of the range, which the UPDATE below subtracts (it read the table just
        ' dropped above, so nothing was subtracted).
        ComandoConParametros(cn, "SELECT '          ' AS PRECIOPROM,'          ' AS TOTAL,notacreditodet.CODIGO,productos.DESCRIPCION, sum(notacreditodet.cantidad) as UNID INTO REPRODMASVENDIDOSNC FROM notacreditodet,notacreditocab,productos where productos.cbodega=notacreditodet.bodegas and productos.cbodega=? and (notacreditodet.codigo=productos.codigo) and (notacreditocab.refegreso=notacreditodet.refegreso) and (notacreditocab.estado='REGISTRO' OR notacreditocab.estado='MODIFICADO') and (notacreditocab.fecha >= ? and notacreditocab.fecha<=?) GROUP BY notacreditodet.codigo,productos.descripcion", CODIGOBODEGA, Format(dtdesde.Value, FORMATF), Format(dthasta.Value, FORMATF)).Execute()
        ' REPRODMASVENDIDOS1 becomes a summed copy, after which REPRODMASVENDIDOS is emptied and
        ' refilled from it. The table keeps its name and columns but now holds the merged rows.
        cn.Execute("drop table REPRODMASVENDIDOS1")
        cn.Execute("select precioprom,total,codigo,descripcion,sum(unid) as unidad INTO REPRODMASVENDIDOS1 from REPRODMASVENDIDOS group by precioprom,total,codigo,descripcion")
        cn.Execute("delete from REPRODMASVENDIDOS")
        cn.Execute("insert into REPRODMASVENDIDOS select precioprom,total,codigo,descripcion,unidad as unid from REPRODMASVENDIDOS1")
        ' Subtracts credit-note units from each row with a matching code. Codes without credit
        ' notes keep their total, and codes found only in credit notes are not added, so 8 sold
        ' and 2 returned leaves 6.
        cn.Execute("update REPRODMASVENDIDOS,REPRODMASVENDIDOSNC set REPRODMASVENDIDOS.unid=REPRODMASVENDIDOS.unid-REPRODMASVENDIDOSNC.unid where REPRODMASVENDIDOS.codigo=REPRODMASVENDIDOSNC.codigo")
        cn.Close()
        ' A fresh connection is opened for the last step, which rebuilds REPRODMASVENDIDOS1 from
        ' the adjusted table.
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'modificacion
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        cn.Execute("drop table REPRODMASVENDIDOS1")
        ' Groups by code and description alone, dropping PRECIOPROM and TOTAL. Each product ends
        ' with one UNIDAD total, and rows of one code that differed only in those text columns are
        ' summed here.
        cn.Execute("SELECT CODIGO,DESCRIPCION,sum(UNID) as UNIDAD into REPRODMASVENDIDOS1 FROM REPRODMASVENDIDOS GROUP BY CODIGO,DESCRIPCION")

        cn.Close()
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /VPRODMASVEND " & dtdesde.Value & " " & dthasta.Value, vbNormalFocus)

    End Sub

    ''' <summary>
    ''' Shows FrmImprimir modally first and stops before touching any table when IndicaImpresion is
    ''' 4 afterwards. Otherwise it repeats Button11's build without the CODIGOBODEGA filter, so
    ''' every warehouse counts, and it skips the final code-only REPRODMASVENDIDOS1.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        FrmImprimir.ShowDialog()
        If IndicaImpresion = 4 Then
            Exit Sub
        End If

        ' Error skipping starts only after the dialog check, so it covers just the database steps.
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient 'modificacion
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        cn.Execute("DROP TABLE REPRODMASVENDIDOS")
        cn.Execute("DROP TABLE REPRODMASVENDIDOSNC")

        cn.Execute("SELECT '            ' AS PRECIOPROM,'              ' AS TOTAL,egresodet.CODIGO,productos.DESCRIPCION, sum(egresodet.cantidad) as UNID INTO REPRODMASVENDIDOS FROM egresodet,egresocab,productos where productos.cbodega=egresodet.bodegas and (egresodet.codigo=productos.codigo) and (egresocab.refegreso=egresodet.refegreso) and (egresocab.estado='REGISTRO' OR egresocab.estado='MODIFICADO') and (egresodet.codigo=productos.codigo) and (EGRESOCAB.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and EGRESOCAB.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY egresodet.codigo,productos.descripcion")
        cn.Execute("INSERT INTO REPRODMASVENDIDOS SELECT '' AS PRECIOPROM,'' AS TOTAL,notaventadet.CODIGO,productos.DESCRIPCION, sum(notaventadet.cantidad) as UNID FROM notaventadet,notaventacab,productos where productos.cbodega=notaventadet.bodegas and (notaventadet.codigo=productos.codigo) and (notaventacab.refegreso=notaventadet.refegreso) and (notaventacab.estado='REGISTRO' OR notaventacab.estado='MODIFICADO') and (notaventadet.codigo=productos.codigo) and (notaventacab.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and notaventacab.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY notaventadet.codigo,productos.descripcion")
        cn.Execute("INSERT INTO REPRODMASVENDIDOS SELECT '' AS PRECIOPROM,'' AS TOTAL,notaentregadet.CODIGO,productos.DESCRIPCION, sum(notaentregadet.cantidad) as UNID FROM notaentregadet,notaentregacab,productos where productos.cbodega=notaentregadet.bodegas and (notaentregadet.codigo=productos.codigo) and (notaentregacab.refegreso=notaentregadet.refegreso) and (notaentregacab.estado='REGISTRO' OR notaentregacab.estado='MODIFICADO') and (notaentregadet.codigo=productos.codigo) and (notaentregacab.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and notaentregacab.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY notaentregadet.codigo,productos.descripcion")
        ' Here the credit notes are queried with sigfech-wrapped literal dates and no warehouse
        ' filter.
        cn.Execute("SELECT '             ' AS PRECIOPROM,'              ' AS TOTAL,notacreditodet.CODIGO,productos.DESCRIPCION, sum(notacreditodet.cantidad) as UNID INTO REPRODMASVENDIDOSNC FROM notacreditodet,notacreditocab,productos where productos.cbodega=notacreditodet.bodegas and (notacreditodet.codigo=productos.codigo) and (notacreditocab.refegreso=notacreditodet.refegreso) and (notacreditocab.estado='REGISTRO' OR notacreditocab.estado='MODIFICADO') and (notacreditodet.codigo=productos.codigo) and (notacreditocab.fecha >= " & sigfech & Format(dtdesde.Value, FORMATF) & sigfech & " and notacreditocab.fecha<=" & sigfech & Format(dthasta.Value, FORMATF) & sigfech & ") GROUP BY notacreditodet.codigo,productos.descripcion")
        cn.Execute("drop table REPRODMASVENDIDOS1")
        cn.Execute("select precioprom,total,codigo,descripcion,sum(unid) as unidad INTO REPRODMASVENDIDOS1 from REPRODMASVENDIDOS group by precioprom,total,codigo,descripcion")
        cn.Execute("delete from REPRODMASVENDIDOS")
        cn.Execute("insert into REPRODMASVENDIDOS select precioprom,total,codigo,descripcion,unidad as unid from REPRODMASVENDIDOS1")
        cn.Execute("update REPRODMASVENDIDOS,REPRODMASVENDIDOSNC set REPRODMASVENDIDOS.unid=REPRODMASVENDIDOS.unid-REPRODMASVENDIDOSNC.unid where REPRODMASVENDIDOS.codigo=REPRODMASVENDIDOSNC.codigo")
        cn.Close()

        ' PRODUCTOSMASVENDIDOS runs after the connection is closed, once REPRODMASVENDIDOS holds
        ' the net units.
        PRODUCTOSMASVENDIDOS()


    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' /REPUTPROD also receives CODIGOBODEGA as a third argument after the two dates.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPUTPROD " & dtdesde.Value & " " & dthasta.Value & " " & CODIGOBODEGA, vbNormalFocus)


    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' /REPVDIA receives only the start date, and dthasta is not passed.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPVDIA " & dtdesde.Value, vbNormalFocus)
    End Sub

End Class
