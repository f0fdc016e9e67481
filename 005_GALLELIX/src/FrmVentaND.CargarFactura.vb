' Loads a chosen sales invoice into the debit-note form and runs the form's buttons.
' CargarProductosdeFactura first calls BorrarTabla, then builds the scratch table productosFactura
' from the invoice lines for the current warehouse and fills the header controls. It then shows
' the invoice total minus earlier non-deleted notes, subtracts quantities already returned, and
' calls PresentarCli. Pressing F1 on the number box opens FrmListaGrillaNC, which passes the pick
' back through the shared CodigoSeleccionado. The other handlers save the note after a
' test-environment prompt, toggle one grid row, or open an invoice's accounting entry in an
' external program.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports ADODB
Partial Public Class FrmVentaND
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four parameters name the header and detail tables of the sale and of its notes, so the
    ''' same queries can serve other document families. From the F1 handler they are always
    ''' egresocab, egresodet, notacreditondcab and notacreditonddet.
    ''' </summary>
    Sub CargarProductosdeFactura(ByVal TABLAVENTA, ByVal TABLAVENTADET, ByVal TABLANOTACREDITO, ByVal TABLANOTACREDITODET)
        Dim rs As ADODB.Recordset, rs1 As ADODB.Recordset, criterio As String
        Dim con As ADODB.Connection
        Dim valor As Long, transporte As Double, totalotras As Double
        ' An empty number leaves every control and the scratch tables as they were.
        If Trim(txtnumfactura.Text) = "" Then
            Exit Sub
        End If
        ' The header is reset before each load so a client from the previously loaded invoice is
        ' not kept. txtruc is enabled again here and disabled once an invoice is found.
        txtruc.Text = ""
        txtnombre.Text = ""
        txtdir.Text = ""
        txtruc.Enabled = True
        txtivaporc.Text = ""

        lbltotal.Text = ""
        ' The scratch tables must be gone before the SELECT ... INTO statements below create them
        ' again, or those statements would fail.
        BorrarTabla()
        con = New Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Access tests for nulls with the isnull() function, while other engines use IS NULL.
        ' These updates cover every egresocab row, not only the selected invoice, so the field
        ' comparisons below read real values.
        If TipoBase = "ACCESS" Then
            con.Execute("update egresocab set bodegac='1' where isnull(bodegac)")
            con.Execute("update egresocab set contado=0 where isnull(contado)")
            con.Execute("update egresocab set credito=0 where isnull(credito)")
            con.Execute("update egresocab set descuento=0 where isnull(descuento)")
        Else
            con.Execute("update egresocab set bodegac='1' where bodegac is null")
            con.Execute("update egresocab set contado=0 where contado is null")
            con.Execute("update egresocab set credito=0 where credito is null")
            con.Execute("update egresocab set descuento=0 where descuento is null")
        End If

        ' Copying productos and then deleting every row gives an empty table with the same
        ' columns, which is then used as a work area.
        con.Execute("select codigo,descripcion,precio,stock,cbodega,eti1,unid1,conosiniva into productosFactura from productos")
        con.Execute("delete from productosFactura")

        ' One row is added per detail line of the non-deleted invoice in the current warehouse.
        ' The billed cantidad is stored in the stock column, so stock here means the quantity
        ' still open for the note. The blank description is only a placeholder for the next
        ' update.
        con.Execute("insert into productosFactura select DET.codigo,'                                                                                                             ' as descripcion,DET.precio,DET.cantidad as stock,BODEGAS AS CBODEGA,eti as eti1,unid as unid1,' ' as conosiniva from " & TABLAVENTA & " CAB," & TABLAVENTADET & " DET where CAB.refegreso=DET.refegreso and CAB.estado<>'ELIMINADO' and CAB.refegreso='" & txtnumfactura.Text.Replace("'", "''") & "' and DET.bodegas='" & CODIGOBODEGA & "'")
        ' A multi-table UPDATE is written differently for Access and for other engines. Both forms
        ' take the description and the conosiniva flag from the product row of the current
        ' warehouse.
        If TipoBase = "ACCESS" Then
            con.Execute("update productos,productosFactura set productosFactura.descripcion=productos.descripcion,PRODUCTOSFACTURA.CONOSINIVA=PRODUCTOS.CONOSINIVA where productos.codigo=productosFactura.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        Else
            con.Execute("update productosFactura set productosFactura.descripcion=productos.descripcion,PRODUCTOSFACTURA.CONOSINIVA=PRODUCTOS.CONOSINIVA from productos,productosFactura where productos.codigo=productosFactura.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        End If

        rs = New ADODB.Recordset
        rs.Open("select * from " & TABLAVENTA & " where REFEGRESO='" & txtnumfactura.Text.Replace("'", "''") & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If Not rs.EOF Then
            txtnumfactura.Enabled = False

            'MOSTRAR TODOS LOS DATOS DE LA FACTURA 

            If rs.Fields("bodegac").Value <> CODIGOBODEGA Then
                MsgBox("Esta Factura esta en diferente bodega, cambie o establezca a la bodega " & rs.Fields("bodegac").Value & " que registro esta venta", MsgBoxStyle.Critical, "Informacion")
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
                rs.Close()
                con.Close()
                Exit Sub
            End If

            ' Example: contado 50 and credito 30 is rejected. Contado 50 and credito 0 passes.
            ' This is why at most one of the two payment assignments below can apply. If both are
            ' zero, cmbtipopago keeps its previous text.
            If rs.Fields("CONTADO").Value <> 0 And rs.Fields("CREDITO").Value <> 0 Then
                MsgBox("No se puede realizar una nota de credito a una factura " & vbCrLf & "con dos tipos de pago modifique la factura: " & vbCrLf & "para solo contado o solo credito", MsgBoxStyle.Information, "Información")
                rs.Close()
                con.Close()
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
                Exit Sub
            End If

            If rs.Fields("ESTADO").Value <> "ELIMINADO" Then
                If rs.Fields("contado").Value <> 0 Then cmbtipopago.Text = "CONTADO"
                If rs.Fields("credito").Value <> 0 Then cmbtipopago.Text = "CREDITO"
                txttransporte.Text = rs.Fields("transporte").Value
                txtcontado.Text = rs.Fields("contado").Value
                txtcredito.Text = rs.Fields("credito").Value
                txtruc.Text = rs.Fields("CLIENTE").Value
                txtruc.Enabled = False
                txtivaporc.Text = rs.Fields("iva").Value
                ' The local named transporte holds the invoice total from ttotal, not the
                ' transport field, which goes to txttransporte instead.
                transporte = rs.Fields("ttotal").Value
                ' With a zero total, the amount is taken from the client's account entry for this
                ' invoice. The sale is then treated as credit, and the VAT percentage comes from
                ' the FIVA setting, defaulting to 12.
                If transporte = 0 Then
                    rs1 = New ADODB.Recordset
                    rs1.Open("select debe from clientecuenta where descripcion='FACTURA' and factura='" & txtnumfactura.Text.Replace("'", "''") & "'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    valor = 0
                    If Not rs1.EOF Then
                        cmbtipopago.Text = "CREDITO"
                        transporte = rs1.Fields("debe").Value
                        txtcredito.Text = rs1.Fields("debe").Value
                        txtivaporc.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FIVA", 12)
                        valor = 1
                    End If
                    rs1.Close()
                End If
                lblfechafactura.Text = rs.Fields("fecha").Value
                txtdescuentoporc.Text = rs.Fields("descuento").Value
                ' If the user declines the discount, the percentage is set to 0, and later
                ' calculations use the note without it.
                If rs.Fields("descuento").Value <> 0 Then
                    If MsgBox("Esta documento tiene descuento, aplicar nota credito con descuento", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
                        txtdescuentoporc.Text = 0
                    End If
                End If
            Else
                ' After this message the number is empty, but execution still continues to the
                ' balance queries below with that empty number.
                MsgBox("Esta factura esta eliminada", MsgBoxStyle.Information, "Información")
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
            End If

            ' The grid is enabled whenever a header row was found, including the deleted-invoice
            ' branch.
            g.Enabled = True
        End If
        rs.Close()
        rs = New ADODB.Recordset
        ' SUM returns a single row whose value is null when no notes exist, so the IIf turns that
        ' null into 0.
        rs.Open("select SUM(TTOTAL) AS TTOTAL1 from " & TABLANOTACREDITO & " where NFACTURA='" & txtnumfactura.Text.Replace("'", "''") & "' and estado<>'ELIMINADO'", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If Not rs.EOF Then totalotras = IIf(IsDBNull(rs.Fields("ttotal1").Value), 0, rs.Fields("ttotal1").Value)
        rs.Close()


        ' Example: an invoice total of 112.00 with earlier notes of 40.00 shows 72.00. When no
        ' header was found, transporte stays 0.
        lbltotal.Text = Format(transporte - totalotras, "0.00")

        'ACTUALIZANDO LA FACTURA CON LAS NOTAS DE CREDITO

        con.Execute("SELECT CAB.NFACTURA,DET.* INTO OTRASNOTASCREDITO FROM " & TABLANOTACREDITO & " CAB," & TABLANOTACREDITODET & " DET WHERE CAB.REFEGRESO=DET.REFEGRESO AND NFACTURA='" & txtnumfactura.Text.Replace("'", "''") & "' AND ESTADO<>'ELIMINADO'")

        If TipoBase = "ACCESS" Then
            con.Execute("UPDATE productosFactura,OTRASNOTASCREDITO SET productosFactura.STOCK= productosFactura.STOCK-OTRASNOTASCREDITO.CANTIDAD WHERE productosFactura.CODIGO=OTRASNOTASCREDITO.CODIGO")
        Else
            ' The quantities are summed per product code. The EXISTS filter limits the update to
            ' codes with earlier returns, so the other rows are not set to null by an empty
            ' subquery.
            con.Execute("UPDATE productosFactura SET productosFactura.STOCK= productosFactura.STOCK-(SELECT SUM(O.CANTIDAD) FROM OTRASNOTASCREDITO O WHERE O.CODIGO=productosFactura.CODIGO) WHERE EXISTS (SELECT 1 FROM OTRASNOTASCREDITO O WHERE O.CODIGO=productosFactura.CODIGO)")
        End If

        ' Lines with nothing left to return are removed, and the 0.01 threshold absorbs floating
        ' leftovers. Example: 3 billed and 3 returned gives 0, and the line is removed. 3 billed
        ' and 2 returned leaves 1.
        con.Execute("delete from productosFactura WHERE STOCK<0.01")

        con.Close()

        ' This runs only after productosFactura holds the remaining quantities and the connection
        ' is closed.
        PresentarCli()
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets a drop of a table that does not exist pass, so each table is
    ''' dropped independently of the other.
    ''' </summary>
    Sub BorrarTabla()
        Dim con As ADODB.Connection
        On Error Resume Next
        con = New Connection
        con.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        con.Open(NombreCONEXION & NombreBD & contraseñabd)
        con.Execute("drop table productosFactura")
        con.Execute("drop table OTRASNOTASCREDITO")
        con.Close()
    End Sub

    Private Sub txtnumfactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumfactura.KeyDown
        Dim VTABLAVENTA, VTABLAVENTADET, VTABLANOTACREDITO, VTABLANOTACREDITODET, tipodoc As String

        ' Only F1 reacts. The table names are set before the Select and set to the same values
        ' again for FACTURA.
        If e.KeyCode = Keys.F1 Then
            VTABLAVENTA = "egresocab"
            VTABLAVENTADET = "egresodet"
            VTABLANOTACREDITO = "notacreditondcab"
            VTABLANOTACREDITODET = "notacreditonddet"
            tipodoc = cmbtipodoc.Text
            Select Case tipodoc
                Case "FACTURA"
                    VTABLAVENTA = "egresocab"
                    VTABLAVENTADET = "egresodet"
                    VTABLANOTACREDITO = "notacreditondcab"
                    VTABLANOTACREDITODET = "notacreditonddet"
            End Select
            ' tablaventanc is module-level state set here before the picker dialog opens.
            tablaventanc = VTABLAVENTA

            FrmListaGrillaNC.ShowDialog()
            ' CodigoSeleccionado and DescripcionSeleccionado are cleared after use so a later
            ' dialog that is cancelled does not reload the same invoice.
            If CodigoSeleccionado <> "" Then
                txtnumfactura.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                CargarProductosdeFactura(VTABLAVENTA, VTABLAVENTADET, VTABLANOTACREDITO, VTABLANOTACREDITODET)
            End If
        End If
    End Sub

    Private Sub txtnumfactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumfactura.TextChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Ingreso") = MsgBoxResult.Yes Then
        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Ingreso") = MsgBoxResult.Yes Then
        End If
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Ingreso") = MsgBoxResult.Yes Then
        End If
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Ingreso") = MsgBoxResult.Yes Then
        End If
    End Sub

    Private Sub g2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.Enter

    End Sub

    Private Sub txttelf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttelf.TextChanged

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub
    Sub Boton_click()
        ' The prompt appears only when FACELETRONICA is 1 and the AMBIENTE setting is "1", which
        ' is also its default when unset.
        If FACELETRONICA = 1 Then
            If GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1") = "1" Then
                If MsgBox("Se esta Haciendo N.Debito en ambiente de Pruebas, Desea Continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' NumeroND runs before saving. The caption of Button1 then picks a new record
        ' (GuardarND(0)) or an update of the shown number (GuardarND(1)).
        NumeroND()
        If Button1.Text = "Guardar" Then
            GuardarND(0)
        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarND(1)
            End If
        End If
    End Sub

    Private Sub check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged
        ' A CheckState of 1 is Checked, and it writes UNID and 1 into columns 8 and 9 of the
        ' grid's row 1. Unchecking blanks both cells.
        If check1.CheckState = 1 Then
            g.set_TextMatrix(1, 8, "UNID")
            g.set_TextMatrix(1, 9, "1")
        Else
            g.set_TextMatrix(1, 8, "")
            g.set_TextMatrix(1, 9, "")
        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged


    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim asiento As Long
        Dim factura As String = "NDCLI-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                factura = "NDCLI-"
        End Select
        Dim CADENITABUS As String

        ' The entry is looked up by the NDCLI- prefix and the document number in column 0 of g1's
        ' selected row.
        asiento = VerAsientoCompraVenta(factura, g1.get_TextMatrix(g1.Row, 0))

        ' The accounting for the current year and month is refreshed, and the directory is saved
        ' before the external program starts.
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        ' The entry number is passed on the command line to a program under c:\ in a folder named
        ' by NOMBREINFACO.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim asiento As Long
        Dim factura As String = "NDCLI-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                factura = "NDCLI-"
        End Select
        Dim CADENITABUS As String

        ' This is the same sequence as Button15_Click, but it reads the document number from g2.
        asiento = VerAsientoCompraVenta(factura, g2.get_TextMatrix(g2.Row, 0))

        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim asiento As Long
        Dim factura As String = "NDCLI-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                factura = "NDCLI-"
        End Select
        Dim CADENITABUS As String

        ' This is the same sequence as Button15_Click, but it reads the document number from g3.
        asiento = VerAsientoCompraVenta(factura, g3.get_TextMatrix(g3.Row, 0))

        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim asiento As Long
        Dim factura As String = "NDCLI-"

        Select Case cmbtipodoc.Text
            Case "FACTURA"
                factura = "NDCLI-"
        End Select
        Dim CADENITABUS As String

        ' This is the same sequence as Button15_Click, but it reads the document number from g4.
        asiento = VerAsientoCompraVenta(factura, g4.get_TextMatrix(g4.Row, 0))

        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)

    End Sub
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
