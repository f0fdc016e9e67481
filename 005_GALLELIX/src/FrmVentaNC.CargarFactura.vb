' Loads the lines of a sale document into a work table so they can be returned on a credit note.
' It also handles the key presses that pick the document, the buttons that save, print and open
' accounting entries, and one check box. KeyDown on txtnumfactura chooses a set of four tables
' from cmbtipodoc and passes them to CargarProductosdeFactura. That method first calls
' BorrarTabla, then rebuilds the database work tables productosFactura and OTRASNOTASCREDITO. It
' fills the header fields from the document, subtracts quantities already credited by earlier
' credit notes that are not deleted, and ends with PresentarCli. The work tables live in the
' database and persist between calls, so each load depends on BorrarTabla dropping them first.
Imports ADODB
Imports System.io
Partial Public Class FrmVentaNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four parameters are table names joined directly into the SQL text, and the caller picks
    ''' them from the document type. Every exit taken after the Try block opens runs Finally and
    ''' then leaves, so PresentarCli only runs when the whole load finishes.
    ''' </summary>
    Sub CargarProductosdeFactura(ByVal TABLAVENTA, ByVal TABLAVENTADET, ByVal TABLANOTACREDITO, ByVal TABLANOTACREDITODET)


        ' A blank or all-space number returns before any field is cleared, so the form keeps what
        ' it already shows.
        If Trim(txtnumfactura.Text) = "" Then
            Exit Sub
        End If

        ' Clears the client and total fields up front, so a document that is rejected below does
        ' not leave the previous document's data on screen.
        txtruc.Text = ""
        txtnombre.Text = ""
        txtdir.Text = ""
        txtruc.Enabled = True

        txtivaporc.Text = ""
        lbltotal.Text = ""

        Dim TOTALDESCUENTO, TOTALIVA As Double
        Dim CON As ADODB.Connection
        Dim Reg As ADODB.Recordset


        ' Must run before the SELECT INTO statements further down, which create productosFactura
        ' and OTRASNOTASCREDITO and fail if those tables already exist.
        BorrarTabla()

        CON = New ADODB.Connection
        CON.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        ' The connection string is the three globals joined with no separator.
        CON.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try

        ' Fills NULLs with defaults across the whole sales table, not just this document, so the
        ' later comparisons on bodegac, contado, credito and descuento never meet NULL. Access
        ' needs the isnull() function, while the other engine uses IS NULL.
        If TipoBase = "ACCESS" Then
            CON.Execute("update " & TABLAVENTA & " set bodegac='1' where isnull(bodegac)")
            CON.Execute("update " & TABLAVENTA & " set contado=0 where isnull(contado)")
            CON.Execute("update " & TABLAVENTA & " set credito=0 where isnull(credito)")
            CON.Execute("update " & TABLAVENTA & " set descuento=0 where isnull(descuento)")
        Else
            CON.Execute("update " & TABLAVENTA & " set bodegac='1' where bodegac is null")
            CON.Execute("update " & TABLAVENTA & " set contado=0 where contado is null")
            CON.Execute("update " & TABLAVENTA & " set credito=0 where credito is null")
            CON.Execute("update " & TABLAVENTA & " set descuento=0 where descuento is null")
        End If


        ' SELECT INTO copies the column layout of productos into a new table, and the delete on
        ' the next line empties it, leaving only the structure for the insert.
        CON.Execute("select codigo,descripcion,precio,stock,cbodega,eti1,unid1,conosiniva into productosFactura from productos")
        CON.Execute("delete from productosFactura")

        ' One row per code, price, warehouse, eti and unid, where stock holds the quantity sold.
        ' For example, two lines of one code at 5.00 with quantities 3 and 2 become one row with
        ' stock 5. The Space(109) description is a placeholder that the UPDATE below overwrites.
        ' Only lines whose warehouse equals CODIGOBODEGA are taken, and deleted headers are
        ' skipped.
        CON.Execute("insert into productosFactura select DET.codigo,'" & Space(109) & "' as descripcion,DET.precio,sum(DET.cantidad) as stock,BODEGAS AS CBODEGA,eti as eti1,unid as unid1,' ' as conosiniva from " & TABLAVENTA & " CAB," & TABLAVENTADET & " DET where CAB.refegreso=DET.refegreso and CAB.estado<>'ELIMINADO' and CAB.refegreso='" & Replace(txtnumfactura.Text, "'", "''") & "' and DET.bodegas='" & CODIGOBODEGA & "' group by DET.codigo,DET.precio,BODEGAS ,eti ,unid ")

        ' Copies description and conosiniva from productos for the same warehouse. Access takes a
        ' multi-table UPDATE, and the other engine takes UPDATE ... FROM.
        If TipoBase = "ACCESS" Then
            CON.Execute("update productos,productosFactura set productosFactura.descripcion=productos.descripcion,PRODUCTOSFACTURA.CONOSINIVA=PRODUCTOS.CONOSINIVA where productos.codigo=productosFactura.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        Else
            CON.Execute("update productosFactura set productosFactura.descripcion=productos.descripcion,PRODUCTOSFACTURA.CONOSINIVA=PRODUCTOS.CONOSINIVA from productos,productosFactura where productos.codigo=productosFactura.codigo and productos.cbodega='" & CODIGOBODEGA & "'")
        End If

        Reg = New ADODB.Recordset
        Reg.Open("select * from " & TABLAVENTA & " where REFEGRESO='" & Replace(txtnumfactura.Text, "'", "''") & "'", CON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not Reg.EOF Then
            ' This is only a warning, and loading continues even when a retention is present.
            If Reg.Fields("RETENCIONIMPUESTO").Value + Reg.Fields("RETENCIONIVA").Value <> 0 Then
                MsgBox("PRECAUCION: Esta Factura tiene una retencion aplicada, si hace nota credito por el valor total sin restar la retencion, va generar un saldo negativo del cliente", vbInformation)
            End If
            txtnumfactura.Enabled = False

            ' A document from another warehouse is refused. The number is cleared and the
            ' recordset and connection are closed before Exit Sub, which is why Finally checks
            ' their state before closing.
            If Reg.Fields("bodegac").Value <> CODIGOBODEGA Then
                MsgBox("Esta Factura esta en diferente bodega, cambie o establezca a la bodega " & Reg.Fields("bodegac").Value & " que registro esta venta", MsgBoxStyle.Critical, "Informacion")
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
                Reg.Close()
                CON.Close()
                Exit Sub
            End If

            ' A document paid partly in cash and partly on credit is refused. Because of this, at
            ' most one of the two If blocks below sets cmbtipopago, and if both amounts are 0 the
            ' combo keeps its earlier value.
            If Reg.Fields("CONTADO").Value <> 0 And Reg.Fields("CREDITO").Value <> 0 Then
                MsgBox("No se puede realizar una nota de credito a una factura " & vbCrLf & "con dos tipos de pago modifique la factura: " & vbCrLf & "para solo contado o solo credito", vbInformation, "Información")
                Reg.Close()
                CON.Close()
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
                Exit Sub

            End If



            If Reg.Fields("ESTADO").Value <> "ELIMINADO" Then

                If Reg.Fields("contado").Value <> 0 Then
                    cmbtipopago.Text = "CONTADO"
                End If
                If Reg.Fields("credito").Value <> 0 Then
                    cmbtipopago.Text = "CREDITO"
                End If
                txttransporte.Text = Reg.Fields("transporte").Value
                txtcontado.Text = Reg.Fields("contado").Value
                txtcredito.Text = Reg.Fields("credito").Value
                txtruc.Text = Reg.Fields("CLIENTE").Value
                txtruc.Enabled = False

                txtivaporc.Text = Reg.Fields("iva").Value
                TOTALIVA = Reg.Fields("ttotal").Value

                ' When the header total is 0, the amount is taken from the client account entry of
                ' type FACTURA for this number. The payment is set to credit, and the VAT
                ' percentage comes from the FIVA registry setting, which defaults to 12.
                If TOTALIVA = 0 Then
                    'busco en la cuenta de clientes

                    Dim RegCuenta As ADODB.Recordset
                    RegCuenta = New ADODB.Recordset
                    RegCuenta.Open("select debe from clientecuenta where descripcion='FACTURA' and factura='" & Replace(txtnumfactura.Text, "'", "''") & "'", CON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Dim ENCUENTRA As Long
                    ENCUENTRA = 0
                    If Not RegCuenta.EOF Then
                        cmbtipopago.Text = "CREDITO"
                        TOTALIVA = RegCuenta.Fields("debe").Value
                        txtcredito.Text = RegCuenta.Fields("debe").Value

                        txtivaporc.Text = GetSetting("GALLELIXZENVANIX", "DATOSBASICOS", "FIVA", 12)
                        ENCUENTRA = 1
                    End If
                    RegCuenta.Close()
                End If

                lblfechafactura.Text = Reg.Fields("fecha").Value
                txtdescuentoporc.Text = Reg.Fields("descuento").Value

                ' Answering No sets the discount to 0, so the credit note is built without the
                ' document's discount.
                If Reg.Fields("descuento").Value <> 0 Then


                    If MsgBox("Esta documento tiene descuento, aplicar nota credito con descuento", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then
                        txtdescuentoporc.Text = 0

                    End If
                End If
            Else
                MsgBox("Esta factura esta eliminada", vbInformation, "Información")
                txtnumfactura.Text = ""
                txtnumfactura.Enabled = True
            End If
            g.Enabled = True
        End If
        Reg.Close()

        Reg = New ADODB.Recordset
        ' SUM returns one row even when there are no earlier credit notes, but its value is NULL,
        ' hence the IsDBNull fallback to 0.
        Reg.Open("select SUM(TTOTAL) AS TTOTAL1 from " & TABLANOTACREDITO & " where NFACTURA='" & Replace(txtnumfactura.Text, "'", "''") & "' and estado<>'ELIMINADO'", CON, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not Reg.EOF Then
            TOTALDESCUENTO = IIf(IsDBNull(Reg.Fields("ttotal1").Value), 0, Reg.Fields("ttotal1").Value)
        End If
        Reg.Close()
        ' Shows what is left to credit. For example, a total of 112 with 30 already credited
        ' displays 82.00. If no header row was found, TOTALIVA stays 0.
        lbltotal.Text = Format((TOTALIVA - TOTALDESCUENTO), "0.00")
        ' Collects every detail line of earlier credit notes on this document that are not
        ' deleted, tagged with the document number.
        CON.Execute("SELECT CAB.NFACTURA,DET.* INTO OTRASNOTASCREDITO FROM " & TABLANOTACREDITO & " CAB," & TABLANOTACREDITODET & " DET WHERE CAB.REFEGRESO=DET.REFEGRESO AND NFACTURA='" & Replace(txtnumfactura.Text, "'", "''") & "' AND ESTADO<>'ELIMINADO'")
        ' Lowers the available quantity by what was already credited. Rows match on CODIGO only,
        ' so every row of a code is reduced. The non-Access form sums per code in a subquery, and
        ' its IN filter keeps codes with no earlier notes from being set to NULL.
        If TipoBase = "ACCESS" Then
            CON.Execute("UPDATE productosFactura,OTRASNOTASCREDITO SET productosFactura.STOCK= productosFactura.STOCK-OTRASNOTASCREDITO.CANTIDAD WHERE productosFactura.CODIGO=OTRASNOTASCREDITO.CODIGO")
        Else
            CON.Execute("UPDATE productosFactura SET productosFactura.STOCK= productosFactura.STOCK-(SELECT SUM(OTRASNOTASCREDITO.CANTIDAD) FROM OTRASNOTASCREDITO WHERE OTRASNOTASCREDITO.CODIGO=productosFactura.CODIGO) WHERE productosFactura.CODIGO IN (SELECT OTRASNOTASCREDITO.CODIGO FROM OTRASNOTASCREDITO)")
        End If

        ' Drops lines with nothing left to return. For example, 5 sold minus 5 credited gives 0
        ' and the row is removed, while the 0.01 threshold also removes small rounding remainders.
        CON.Execute("delete from productosFactura WHERE STOCK<0.01")


        CON.Close()
        Finally
            ' Closes only what is still open, because the normal path closes CON itself and the
            ' early exits close both objects.
            If Reg IsNot Nothing AndAlso Reg.State <> ADODB.ObjectStateEnum.adStateClosed Then Reg.Close()
            If CON.State <> ADODB.ObjectStateEnum.adStateClosed Then CON.Close()
        End Try

        PresentarCli()

    End Sub
    ''' <summary>
    ''' Errors are ignored so that dropping a table that does not exist does not stop the load. It
    ''' opens its own connection, separate from the caller's.
    ''' </summary>
    Sub BorrarTabla()
        On Error Resume Next
        Dim CON As ADODB.Connection

        CON = New ADODB.Connection
        CON.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CON.Open(NombreCONEXION & NombreBD & contraseñabd)
        CON.Execute("drop table productosFactura")
        CON.Execute("drop table OTRASNOTASCREDITO")
        CON.Close()


    End Sub

    ''' <summary>
    ''' F1 opens a picker and Return loads the number that was typed. Both map cmbtipodoc to sales
    ''' and credit-note tables, and any value other than the three listed falls back to the FACTURA
    ''' tables.
    ''' </summary>
    Private Sub txtnumfactura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnumfactura.KeyDown

        Dim tablaPAGO, tabladetPAGO As String
        If e.KeyCode = Keys.F1 Then

            tablaPAGO = "egresocab"
            tabladetPAGO = "egresodet"

            Dim TABLANOTACREDITO As String
            Dim TABLANOTACREDITODET As String

            TABLANOTACREDITO = "notacreditocab"
            TABLANOTACREDITODET = "notacreditodet"

            Select Case cmbtipodoc.Text
                Case "FACTURA"
                    tablaPAGO = "egresocab"
                    tabladetPAGO = "egresodet"

                    TABLANOTACREDITO = "notacreditocab"
                    TABLANOTACREDITODET = "notacreditodet"
                Case "NVENTA"
                    tablaPAGO = "notaventacab"
                    tabladetPAGO = "notaventadet"
                    TABLANOTACREDITO = "notacreditonvcab"
                    TABLANOTACREDITODET = "notacreditonvdet"
                Case "NENTREGA"
                    tablaPAGO = "notaentregacab"
                    tabladetPAGO = "notaentregadet"
                    TABLANOTACREDITO = "notacreditonecab"
                    TABLANOTACREDITODET = "notacreditonedet"
            End Select


            ' The global tablaventanc tells FrmListaGrillaNC which table to list, and the choice
            ' comes back in CodigoSeleccionado. It is cleared after use so that a later cancelled
            ' dialog is not read as a selection.
            tablaventanc = tablaPAGO
            FrmListaGrillaNC.ShowDialog()
            If CodigoSeleccionado <> "" Then
                txtnumfactura.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                CargarProductosdeFactura(tablaPAGO, tabladetPAGO, TABLANOTACREDITO, TABLANOTACREDITODET)
            End If

        End If
        If e.KeyCode = Keys.Return Then
            Dim tablaPAGO2, tabladetPAGO2 As String

            tablaPAGO2 = "egresocab"
            tabladetPAGO2 = "egresodet"

            Dim TABLANOTACREDITO2 As String
            Dim TABLANOTACREDITODET2 As String

            TABLANOTACREDITO2 = "notacreditocab"
            TABLANOTACREDITODET2 = "notacreditodet"

            Select Case cmbtipodoc.Text
                Case "FACTURA"
                    tablaPAGO2 = "egresocab"
                    tabladetPAGO2 = "egresodet"

                    TABLANOTACREDITO2 = "notacreditocab"
                    TABLANOTACREDITODET2 = "notacreditodet"


                Case "NVENTA"
                    tablaPAGO2 = "notaventacab"
                    tabladetPAGO2 = "notaventadet"
                    TABLANOTACREDITO2 = "notacreditonvcab"
                    TABLANOTACREDITODET2 = "notacreditonvdet"

                Case "NENTREGA"
                    tablaPAGO2 = "notaentregacab"
                    tabladetPAGO2 = "notaentregadet"
                    TABLANOTACREDITO2 = "notacreditonecab"
                    TABLANOTACREDITODET2 = "notacreditonedet"
            End Select


            ' An empty number is not loaded here, and CargarProductosdeFactura repeats the check
            ' on the trimmed text.
            If txtnumfactura.Text <> "" Then
                CargarProductosdeFactura(tablaPAGO2, tabladetPAGO2, TABLANOTACREDITO2, TABLANOTACREDITODET2)
            End If

        End If

    End Sub

    Private Sub txtnumfactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumfactura.TextChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Prints the credit note whose number sits in column 0 of the current row of g1, for the
    ''' selected document type. The three buttons after this one do the same with g2, g3 and g4.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + vbYesNo, "Ingreso") = MsgBoxResult.Yes Then
            ImprimirNotaCreditos(g1.get_TextMatrix(g1.Row, 0), cmbtipodoc.Text)
        End If

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + vbYesNo, "Ingreso") = MsgBoxResult.Yes Then
            ImprimirNotaCreditos(g2.get_TextMatrix(g2.Row, 0), cmbtipodoc.Text)
        End If

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + vbYesNo, "Ingreso") = MsgBoxResult.Yes Then
            ImprimirNotaCreditos(g3.get_TextMatrix(g3.Row, 0), cmbtipodoc.Text)
        End If

    End Sub
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        If MsgBox("IMPRIMIR Nota Credito DE " & cmbtipodoc.Text, MsgBoxStyle.Information + vbYesNo, "Ingreso") = MsgBoxResult.Yes Then
            ImprimirNotaCreditos(g4.get_TextMatrix(g4.Row, 0), cmbtipodoc.Text)
        End If

    End Sub

    Private Sub g2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.Enter

    End Sub

    Private Sub txttelf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttelf.TextChanged

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub
    ''' <summary>
    ''' Where FACELETRONICA is 1 and the AMBIENTE setting is "1" (its default), the user must
    ''' confirm before continuing. NumeroNC runs before either save path.
    ''' </summary>
    Public Sub Boton_click()
        If FACELETRONICA = 1 Then
            If GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1") = "1" Then
                If MsgBox("Se esta Haciendo N.Credito en ambiente de Pruebas, Desea Continuar", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        NumeroNC()

        ' The button caption selects the mode: "Guardar" saves at once with argument 0, and any
        ' other caption asks for confirmation first and then passes 1.
        If Button1.Text = "Guardar" Then
            GuardarNC(0)

        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarNC(1)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Checking the box writes "UNID" and "1" into row 1, columns 8 and 9, of g, and unchecking it
    ''' clears both cells.
    ''' </summary>
    Private Sub check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged
        If check1.CheckState = CheckState.Checked Then
            g.set_TextMatrix(1, 8, "UNID")
            g.set_TextMatrix(1, 9, "1")
        Else
            g.set_TextMatrix(1, 8, "")
            g.set_TextMatrix(1, 9, "")
        End If
    End Sub

    Private Sub txtproveedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproveedor.TextChanged

    End Sub

    ''' <summary>
    ''' The voucher prefix follows the document type and defaults to "NC-". The prefix and the
    ''' number in column 0 of the current row of g1 are passed to VerAsientoCompraVenta. The
    ''' accounting for the current year and month is updated, and the directory setting is saved
    ''' before the external program is started with the returned value.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim COMPROBANTE As String
        COMPROBANTE = "NC-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                COMPROBANTE = "NC-"
            Case "NVENTA"
                COMPROBANTE = "NCNV-"
            Case "NENTREGA"
                COMPROBANTE = "NCNE-"
        End Select

        Dim VALOR As Long
        VALOR = VerAsientoCompraVenta(COMPROBANTE, g1.get_TextMatrix(g1.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & VALOR, vbNormalFocus)
    End Sub

    ''' <summary>
    ''' Does the same as Button15, but takes the number from the current row of g2.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim COMPROBANTE As String
        COMPROBANTE = "NC-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                COMPROBANTE = "NC-"
            Case "NVENTA"
                COMPROBANTE = "NCNV-"
            Case "NENTREGA"
                COMPROBANTE = "NCNE-"
        End Select

        Dim VALOR As Long
        VALOR = VerAsientoCompraVenta(COMPROBANTE, g2.get_TextMatrix(g2.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & VALOR, vbNormalFocus)
    End Sub

    ''' <summary>
    ''' Does the same as Button15, but takes the number from the current row of g3.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim COMPROBANTE As String
        COMPROBANTE = "NC-"
        Select Case cmbtipodoc.Text
            Case "FACTURA"
                COMPROBANTE = "NC-"
            Case "NVENTA"
                COMPROBANTE = "NCNV-"
            Case "NENTREGA"
                COMPROBANTE = "NCNE-"
        End Select

        Dim VALOR As Long
        VALOR = VerAsientoCompraVenta(COMPROBANTE, g3.get_TextMatrix(g3.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & VALOR, vbNormalFocus)
    End Sub


End Class
