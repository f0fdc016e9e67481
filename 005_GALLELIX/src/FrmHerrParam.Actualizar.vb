Imports ADODB
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "Actualizar" of the Compras tab: stores the purchase accounts and percentages the Load
    ''' reads.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each trimmed box is written under DATOSBASICOS with the same key name the Load reads it
        ' back from, so renaming a key here breaks that pairing.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCUENTAICE", Trim(txtice.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCAJACUENTA", Trim(txtctacontado.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CPROVLOCCUENTA", Trim(txtctacredito.Text))
        ' CIVA keeps the purchase VAT percentage as typed text; nothing checks that it is a
        ' number.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVA", Trim(txtiva.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CDSCTOCUENTA", Trim(txtctadescuento.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVACUENTA", Trim(txtctavaliva.Text))
        ' CRETCUENTA and CCNECUENTA are the two withholding accounts; the Load fills txtctaretrta
        ' and txtctaretiva from them.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETCUENTA", Trim(txtctaretrta.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCNECUENTA", Trim(txtctaretiva.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCOMPRASCUENTA", Trim(txtctaiva.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CIVA0CUENTA", Trim(txtctaiva0.Text))
        ' CRETRENTA and CRETIVA hold percentages, not accounts.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETRENTA", Trim(txtretrta.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CRETIVA", Trim(txtretiva.Text))
        ' Purchase keys start with C; the sales tab uses the matching keys starting with F.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CDEVCOMPRACUENTA", Trim(txtctadevcompra.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNOTAVENTACUENTA", Trim(txtctacompranv.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNOTAENTREGACUENTA", Trim(txtctacomprane.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CLCOMPRACUENTA", Trim(txtctacompralc.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTRANSCUENTA", Trim(txttransporte.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CGASTOS", Trim(Txtctagastos.Text))
        ' CAUTORIZACIONRET (its box is hidden) is written by the numbering screen, FrmHerrPuntoEmision.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CNUMEROSERIERET" & DIRECTORIOACTUAL, Trim(txtnumeroserieret.Text))
        ' FANTICIPOPROVCUENTA starts with F like the sales keys but belongs to this purchase tab;
        ' the Load fills txtanticipoprov from it.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FANTICIPOPROVCUENTA", Trim(txtanticipoprov.Text))
        ' Saving an empty box stores an empty value, which the Load then shows as empty instead of
        ' its fallback of 332.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CCODIGORETDEFAULT", Trim(txtcodigoretdefault.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "CTIPOFLUJO", Trim(txttipoflujocompra.Text))
        ' The purchase counters the Load shows from numeracion.
        Dim cn As New ADODB.Connection
        cn.CursorLocation = CursorLocationEnum.adUseClient
        ' Opens the invoicing database, the same one the Load reads the numeracion counters from.
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        ' Val keeps each counter's leading number: "120a" saves 120 and a blank box saves 0,
        ' resetting the counter. An update whose document row does not exist changes nothing.
        EjecutarConParametros(cn, "update numeracion set numero=? where documento='COMPRA'", Val(txtnumcomprafac.Text))
        EjecutarConParametros(cn, "update numeracion set numero=? where documento='COMPRANV'", Val(txtnumcompranv.Text))
        EjecutarConParametros(cn, "update numeracion set numero=? where documento='COMPRANE'", Val(txtnumcomprane.Text))
        EjecutarConParametros(cn, "update numeracion set numero=? where documento='COMPRALC'", Val(txtnumcompraLC.Text))
        cn.Close()
        ' The audit entry is written only after every setting and counter, so any failure above
        ' skips both it and the message.
        RegistrarAuditoria("COMPRAS", "ACTUALIZACION DE PARAMETROS", "HERRAMIENTAS", usuario)
        MsgBox("Datos de Compras Actualizados", MsgBoxStyle.Information, "Informacion")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' "Actualizar" of the Ventas tab: stores the sales accounts and percentages the Load reads.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Sales keys mostly start with F; the Load reads each one back under the same key.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FANTICIPOCLICUENTA", Trim(txtanticipo.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FVENTASCUENTA", Trim(txtctaventas12.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCAJACUENTA", Trim(txtctacontadov.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCLILOCCUENTA", Trim(txtctacreditov.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVA", Trim(txtivav.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FDSCTOCUENTA", Trim(txtctadescuentov.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVACUENTA", Trim(txtctavaloriva.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRETCUENTA", Trim(txtctaretrtav.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FRET", Trim(txtretrtav.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCECUENTA", Trim(txtctaretivav.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FCEPORC", Trim(txtretivav.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FIVA0CUENTA", Trim(txtctaventas0.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTAVENTACUENTA", Trim(txtctaventasnv.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTAENTREGACUENTA", Trim(txtctaventasne.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FDEVOLUCIONCUENTA", Trim(txtctadevventa.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FTRANSCUENTA", Trim(txttransportevtas.Text))
        ' The three point-of-sale prefixes are stored as typed; when a key is missing, the Load
        ' falls back to "001-001-", or to "1" for notes of delivery.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", Trim(txtpuntoventafac.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANV", Trim(txtpuntoventanv.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTANE", Trim(txtpuntoventane.Text))
        ' The key ends with DIRECTORIOACTUAL, so each company directory keeps its own credit-note
        ' authorization.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FNOTACREDITOAUTORIZA" & DIRECTORIOACTUAL, Trim(txtncautoriza.Text))
        ' CLIENTEDEFAULT is stored under PARAMETROS and the two reminder counts under VENTAS, not
        ' DATOSBASICOS; the Load reads them from the same sections.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "CLIENTEDEFAULT", Trim(txtclidefault.Text))
        ' Val stores only the leading number of days: "5 dias" saves 5, and a blank box saves 0.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "VENTAS", "AVISARANTESDIAS", Val(txtndias.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "VENTAS", "AVISARANTESNFACTURAS", Val(txtnfacturas.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VTIPOFLUJO", Trim(txttipoflujoventa.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "PROPINACUENTA", Trim(txtpropina.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VCOMISIONTARJETASCUENTA", Trim(txtcomisiontarjeta.Text))
        ' Stored as typed; only a missing key makes the Load show 0.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "FMAXIMOVTACONSUMIDORFINAL", Trim(txtmaximoventaconsumidorfinal.Text))
        ' The item limits are stored as typed text; only a missing key makes the Load fall back to
        ' 20.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "MAXITEMS", Trim(txtmaxitemsvta.Text))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "MAXITEMSNV", Trim(txtmaxitemsnv.Text))
        ' The combo text is stored untrimmed.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "VTIPODOCDEFAULT", CMBTIPODOCDEFAULT.Text)
        ' optpreciomay gives PMAY, optprecio3 gives P3, and anything else PVP; the Load checks the
        ' option matching the stored code.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "DATOSBASICOS", "preciodefault", IIf(optpreciomay.Checked, "PMAY", IIf(optprecio3.Checked, "P3", "PVP")))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "PRODUCTO", "DESTINOIMPRESION", cmb_preguntar_destino_imp.Text)
        SaveSetting(Mdlprincipal.NOMBREINFACO, "PRODUCTO", "1DEFAULT", Val(chkdefault1.Checked))
        ' Stock control and seller choice store exactly 1 or 0, and the Load checks each box only
        ' for the value 1.
        SaveSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "CONTROLSTOCK", IIf(chkstock.Checked, 1, 0))
        SaveSetting(Mdlprincipal.NOMBREINFACO, "PARAMETROS", "ELEGIRVENDEDOR", IIf(chkelegirvendedor.Checked, 1, 0))
        ' Audited only after all the sales settings are saved.
        RegistrarAuditoria("VENTAS", "ACTUALIZACION DE PARAMETROS", "HERRAMIENTAS", usuario)
        MsgBox("Datos de Ventas Actualizados", MsgBoxStyle.Information, "Informacion")
    End Sub

    ''' <summary>
    ''' "Actualizar" of the Empresa tab: the company row of EMPRESAS (same connection as the
    ''' example-data button) and the registry copies the program reads.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The company row lives in the companies database, not the invoicing one: BDEMPRESAS.MDB
        ' under UNIDADoRED and NOMBREINFACO for Access, otherwise the ODBC source named by
        ' NOMBREODBC.
        Dim CnContab As New ADODB.Connection
        CnContab.CursorLocation = CursorLocationEnum.adUseClient
        If TipoBase = "ACCESS" Then
            CnContab.Open(NombreCONEXION & UNIDADoRED & "\" & NOMBREINFACO & "\BDEMPRESAS.MDB;" & CONTRASEÑABDEMPRESA)
        Else
            CnContab.Open("Provider=MSDataShape;DSN=" & NOMBREODBC & ";uid=" & ODBCUID & ";pwd=" & ODBCCLAVE)
        End If
        ' The row is found by its current name, EMPRESAACTUAL, while NOMBRE is also among the
        ' columns set, so a rename still matches the old name. If no row has that name, nothing is
        ' updated.
        EjecutarConParametros(CnContab, "UPDATE EMPRESAS SET RUC=?,ESTADO=?,PROVINCIA=?,CIUDAD=?,DIRECCION=?,TELEFONO=?,FAX=?,EMAIL=?,nombrecomercial=?,NOMBRE=? WHERE NOMBRE=?", _
            Trim(txtrucempresa.Text), Trim(txtpais.Text), Trim(txtprovincia.Text), Trim(txtciudad.Text), Trim(txtdireccion.Text), Trim(txttelefono.Text), Trim(txtfax.Text), Trim(txtemail.Text), Trim(txtnombrecomercial.Text), Trim(txtnombreempresa.Text), EMPRESAACTUAL)
        CnContab.Close()
        ' The registry copies are what the Load shows, and they are written even when the update
        ' above matched no row.
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", Trim(txtnombreempresa.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", Trim(txtrucempresa.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", Trim(txtpais.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", Trim(txtprovincia.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", Trim(txtciudad.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", Trim(txtdireccion.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", Trim(txttelefono.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", Trim(txtfax.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", Trim(txtemail.Text))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "NOMBRECOMERCIAL", Trim(txtnombrecomercial.Text))
        ' EMPRESAACTUAL must take the new name after the update, or the next Actualizar would
        ' search for the old name and match nothing.
        EMPRESAACTUAL = Trim(txtnombreempresa.Text)
        ' The audit entry is filed under the new company name.
        RegistrarAuditoria(EMPRESAACTUAL, "ACTUALIZACION DE DATOS DE EMPRESA", "HERRAMIENTAS", usuario)
        MsgBox("Datos de la Empresa Actualizados", MsgBoxStyle.Information, "Informacion")
    End Sub
End Class
