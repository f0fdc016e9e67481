' Reads and stores the company's electronic-invoicing, mail, reporting and ledger-account settings
' for this form, and helps fill its account boxes. Settings go to the per-user registry store
' through SaveSetting under the NOMBREINFACO application name and the "DATOSBASICOS" section,
' while the on/off invoicing flag goes to the numeracion table. Account boxes take codes from the
' shared CodigoSeleccionado variable, which a lookup list fills and each box clears once it has
' consumed it. Moving the mouse over a box shows that account's description through
' buscar_descripcion_cuenta. The three Desactivar routines lock groups of account boxes once the
' matching company, sales or payroll data holds movements.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FrmHerrParam
    Inherits System.Windows.Forms.Form

    Private Sub txtanticipo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtanticipo.TextChanged

    End Sub

    ''' <summary>
    ''' F7 opens a list of expense-type flow codes ('E' rows of tipoflujo). The chosen code is read
    ''' from CodigoSeleccionado right after PresentarLista returns. It is then cleared so no other
    ''' box picks it up later.
    ''' </summary>
    Private Sub txttipoflujocompra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipoflujocompra.KeyDown
        If e.KeyCode = Keys.F7 Then
            PresentarLista("select cuenta,descripcion from tipoflujo where tipoie='E' order by cuenta", "CODIGO       |  CONCEPTO                                                                                   ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txttipoflujocompra.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txttipoflujocompra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipoflujocompra.TextChanged

    End Sub

    ''' <summary>
    ''' Mirrors the purchase handler but lists the 'I' rows of tipoflujo. It shares the same
    ''' CodigoSeleccionado hand-off and clears the value after use.
    ''' </summary>
    Private Sub txttipoflujoventa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipoflujoventa.KeyDown
        If e.KeyCode = Keys.F7 Then
            PresentarLista("select cuenta,descripcion from tipoflujo where tipoie='I' order by cuenta", "CODIGO       |  CONCEPTO                                                                                   ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                txttipoflujoventa.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txttipoflujoventa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipoflujoventa.TextChanged

    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the emission-point form modally, so this form waits until that dialog closes.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        FrmHerrPuntoEmision.ShowDialog()

    End Sub

    Private Sub txtrucempresa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrucempresa.KeyDown

    End Sub

    ''' <summary>
    ''' Only digits and backspace reach the box. Every other typed key is swallowed.
    ''' </summary>
    Private Sub txtrucempresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrucempresa.KeyPress
        If Not Char.IsNumber(e.KeyChar) Then
            If e.KeyChar <> vbBack Then e.Handled = True
        End If
    End Sub

    Private Sub txtrucempresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrucempresa.TextChanged

    End Sub

    ''' <summary>
    ''' Allows only letters, digits, the space and backspace. Char.IsLetter is Unicode-aware, so
    ''' accented letters pass, while punctuation such as "." or "&amp;" is rejected.
    ''' </summary>
    Private Sub txtnombreempresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombreempresa.KeyPress
        If (Not (Char.IsLetter(e.KeyChar)) And (e.KeyChar) <> " ") And Not ((e.KeyChar = vbBack)) And Not (Char.IsNumber(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtnombreempresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombreempresa.TextChanged

    End Sub

    Private Sub picfoto_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        file.ShowDialog()
        Dim ruta As String
        ruta = file.FileName
        lbllogoempresa.Text = file.FileName

        ' The branch only acts when the dialog's file name differs from the literal
        ' "OpenFileDialog1". In that case the image is loaded from a read-only stream.
        If ruta = "OpenFileDialog1" Then
        Else
            Dim fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
            picfoto.Image = Image.FromStream(fs)
            fs.Close()

        End If
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        file.ShowDialog()
        Dim ruta As String
        ruta = file.FileName

        ' The path is copied only when the file name differs from the literal "OpenFileDialog1".
        If ruta = "OpenFileDialog1" Then
        Else
            txtdirectoriofacturas.Text = ruta
        End If
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        file.ShowDialog()
        Dim ruta As String
        ruta = file.FileName

        If ruta = "OpenFileDialog1" Then
        Else
            txtdirectorioautorizadas.Text = ruta
        End If
    End Sub

    ''' <summary>
    ''' Saves the electronic-invoicing settings in three stages: a confirmation when switching the
    ''' option off, the registry writes, and the numeracion flag update. Leaving the
    ''' certificate-expiry date empty or invalid only shows a message; every other setting below is
    ''' still saved.
    ''' </summary>
    Private Sub Button13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'verifica si es la primera vez que se ingresan datos de facturas electronicas, si ya se han registrado facturas no permite cambiar a no ese valor
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        ' Switching to "NO" is checked against DOCUMENTOS_ELECTRONICOS. If even one row exists,
        ' the user must confirm. Answering No closes both objects and leaves every setting
        ' unchanged. When the table is empty, no question is asked.
        If CMBFACTELECTRONICA.Text = "NO" Then
            cn = New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBD & contraseñabd)
            rs = New ADODB.Recordset
            rs.Open("select TOP 1 * from DOCUMENTOS_ELECTRONICOS", cn,
            ADODB.CursorTypeEnum.adOpenForwardOnly,
            ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                If MsgBox("Ya se han generado documentos electronicos para esta empresa, esta seguro de deshabilitar esta opcion", MsgBoxStyle.YesNo) = vbNo Then
                    rs.Close()
                    cn.Close()
                    Exit Sub
                End If

            End If
            rs.Close()
            cn.Close()
        End If

        If CMBFACTELECTRONICA.Text = "SI" Then
            ' The date is validated with IsDate and stored through DateValue, so only the date
            ' part is kept. With "NO" selected, the stored expiry date is left untouched.
            If IsDate(txtfechavencimientocertificado.Text) Then
                SaveSetting(NOMBREINFACO, "DATOSBASICOS", "FECHAVENCECERTIFICADO", DateValue(txtfechavencimientocertificado.Text))
            Else
                MsgBox("Digite una fecha con formato dd/mm/aaaa")
            End If
        End If
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CLAVE", txtclave.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "PUERTO", txtpuerto.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "HOST", txthost.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "VERIFICA CORREO", Val(CHKVERIFICACORREO.Checked))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "LOGOEMPRESA", lbllogoempresa.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", Val(chkemision.Checked))
        ' The environment is stored as "1" when the test option is checked and "2" otherwise. It
        ' is then read back into the shared tipodeambiente, with "1" as the default, so code
        ' elsewhere sees the new value without reloading.
        If optpruebas.Checked = True Then
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1")
        Else
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "2")
        End If
        tipodeambiente = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "OBLIGADOCONTA", cmbobligado.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECTORIOFACTURAS", txtdirectoriofacturas.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECTORIOAUTORIZADAS", txtdirectorioautorizadas.Text)
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ACROBATREADER", txtacrobatreader.Text)

        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)

        ' FACELETRONICA becomes 1 only for the exact text "SI". Any other combo text, including
        ' empty, gives 0. The same value is written as numero of the 'FACELECTRO' row in
        ' numeracion.
        If CMBFACTELECTRONICA.Text = "SI" Then
            FACELETRONICA = 1
        Else
            FACELETRONICA = 0
        End If
        cn.Execute("update numeracion set numero=" & FACELETRONICA & " where documento='FACELECTRO'")

        cn.Close()

        MsgBox("Datos de Facturación Electronica Actualizados", MsgBoxStyle.Information, "Información")
        ' An audit entry is written only after the settings and the database flag have been saved.
        ' The early exit on a declined confirmation skips it.
        RegistrarAuditoria("", "CONFIGURACION ACTUALIZAR FACTURACION ELECTRONICA", "HERRAMIENTAS", usuario)
    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves both the logo label and the picture unchanged. The Finally block
    ''' closes the file stream even when Image.FromStream throws on a file that is not an image.
    ''' </summary>
    Private Sub picfoto_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfoto.Click

        If file.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim ruta As String
        ruta = file.FileName
        lbllogoempresa.Text = file.FileName

        If ruta = "OpenFileDialog1" Then
        Else
            Dim fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
            Try
                picfoto.Image = Image.FromStream(fs)
            Finally
                fs.Close()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The folder path is copied only when the folder dialog returns OK, so cancelling keeps the
    ''' previous directory.
    ''' </summary>
    Private Sub Button42_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtdirectoriofacturas.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button43_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtdirectorioautorizadas.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The pending code in CodigoSeleccionado is consumed on focus and then cleared. Without
    ''' clearing, the next account box to gain focus would receive the same code. The same pattern
    ''' repeats in every GotFocus handler below.
    ''' </summary>
    Private Sub txtcomisiontarjeta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcomisiontarjeta.GotFocus
        If CodigoSeleccionado <> "" Then
            txtcomisiontarjeta.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If

    End Sub

    ''' <summary>
    ''' Every mouse movement over the box runs a database lookup of the typed code and refreshes the
    ''' shared description label.
    ''' </summary>
    Private Sub txtcomisiontarjeta_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcomisiontarjeta.MouseMove
        buscar_descripcion_cuenta(txtcomisiontarjeta.Text)
    End Sub

    Private Sub txtcomisiontarjeta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomisiontarjeta.TextChanged

    End Sub

    Private Sub txtanticipoprov_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtanticipoprov.GotFocus
        If CodigoSeleccionado <> "" Then
            txtanticipoprov.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtanticipoprov_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtanticipoprov.MouseMove
        buscar_descripcion_cuenta(txtanticipoprov.Text)
    End Sub

    Private Sub txtanticipoprov_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtanticipoprov.TextChanged

    End Sub

    Private Sub txtice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtice.GotFocus
        If CodigoSeleccionado <> "" Then
            txtice.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtice_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtice.MouseMove
        buscar_descripcion_cuenta(txtice.Text)
    End Sub

    Private Sub txtice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtice.TextChanged

    End Sub

    Private Sub Button24_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtctafreservaporpagar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctafreservaporpagar.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctafreservaporpagar.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctafreservaporpagar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctafreservaporpagar.MouseMove
        buscar_descripcion_cuenta(txtctafreservaporpagar.Text)
    End Sub

    Private Sub txtctafreservaporpagar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctafreservaporpagar.TextChanged

    End Sub

    Private Sub txtctaxiiiporpagar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaxiiiporpagar.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaxiiiporpagar.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaxiiiporpagar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaxiiiporpagar.MouseMove
        buscar_descripcion_cuenta(txtctaxiiiporpagar.Text)
    End Sub

    Private Sub txtctaxiiiporpagar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaxiiiporpagar.TextChanged

    End Sub

    Private Sub txtctaxivporpagar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctaxivporpagar.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctaxivporpagar.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctaxivporpagar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaxivporpagar.MouseMove
        buscar_descripcion_cuenta(txtctaxivporpagar.Text)
    End Sub

    Private Sub txtctaxivporpagar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaxivporpagar.TextChanged

    End Sub

    Private Sub txtctavacacionporpagar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtctavacacionporpagar.GotFocus
        If CodigoSeleccionado <> "" Then
            txtctavacacionporpagar.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtctavacacionporpagar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctavacacionporpagar.MouseMove
        buscar_descripcion_cuenta(txtctavacacionporpagar.Text)
    End Sub

    Private Sub txtctavacacionporpagar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctavacacionporpagar.TextChanged

    End Sub

    Private Sub txtcuentaaportepatronal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcuentaaportepatronal.GotFocus
        If CodigoSeleccionado <> "" Then
            txtcuentaaportepatronal.Text = CodigoSeleccionado
            CodigoSeleccionado = ""
        End If
    End Sub

    Private Sub txtcuentaaportepatronal_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcuentaaportepatronal.MouseMove
        buscar_descripcion_cuenta(txtcuentaaportepatronal.Text)
    End Sub

    Private Sub txtcuentaaportepatronal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcuentaaportepatronal.TextChanged

    End Sub

    ''' <summary>
    ''' The payroll formula group is shown only while CheckBox1 is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            grpfomrulasrol.Visible = True
        Else
            grpfomrulasrol.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The send flag is saved before the question, so it is stored even when the user declines to
    ''' generate the report. Any exception from INFORMEGERENCIAL is shown as its message instead of
    ''' escaping the handler.
    ''' </summary>
    Private Sub Button25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        SaveSetting(NOMBREINFACO, "DATOSBASICOS", "INFORME GERENCIAL ENVIAR", Val(chkinformegerencial.Checked))
        If MsgBox("Desea generar informe gerencial a mail  ", MsgBoxStyle.YesNo) = vbYes Then
            Try
                INFORMEGERENCIAL()
                MsgBox("Listo informe enviado al mail: " & txtemail.Text)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Button26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        ' The confirmation is shown once the mail server took the mail; else its error.
        If MsgBox("Desea enviar analisis a soporte cydatec", MsgBoxStyle.YesNo) = vbYes Then
            Try
                enviaramailDESFASEINFORMACION("", "", "soporte@soporte-tecnico.example", "", "")
                MsgBox("Listo enviado al mail soporte")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies patient records from the ODBC source named BASEFOX into the FICHAS table of the
    ''' company database. The target table is emptied first, so a run replaces its contents instead
    ''' of adding to them. Both text fields are filtered through filtrarletrasynumerodecadena before
    ''' insertion.
    ''' </summary>
    Private Sub Button27_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        Dim fecha, cadena As String

        Dim cn, cn2 As ADODB.Connection, rs, rs2 As ADODB.Recordset
        Dim cmd As ADODB.Command

        cn2 = New ADODB.Connection
        cn2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn2.Open("Provider=MSDASQL.1;Persist Security Info=False;Data Source=BASEFOX")

        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        cn.Execute("DELETE FROM FICHAS")

        rs2 = New ADODB.Recordset
        rs2.Open("select * FROM fichas", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        rs = New ADODB.Recordset
        ' Every source row is copied.
        rs.Open("select MO_CONSULT,ANTECEDE,NOMBRE,APELLIDOS FROM fichas", cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not rs.EOF
            fecha = rs.Fields("MO_CONSULT").Value
            Clipboard.Clear()
            If fecha <> "" Then Clipboard.SetText(fecha)
            cadena = rs.Fields("ANTECEDE").Value
            Clipboard.Clear()
            If cadena <> "" Then Clipboard.SetText(cadena)
            ' The filter keeps letters, digits, spaces and the symbols . , / :, so a value such as
            ' "Dolor: 12/3 (leve)!" is inserted as "Dolor: 12/3 leve".
            fecha = filtrarletrasynumerodecadena(fecha)
            cadena = filtrarletrasynumerodecadena(cadena)
            ' Only the first 200 characters are kept and then trimmed. A name of 250 characters
            ' therefore becomes its first 200, minus any surrounding spaces.
            Dim nombre As String = Trim(Mid(rs.Fields("NOMBRE").Value, 1, 200))
            Dim apellido As String = Trim(Mid(rs.Fields("APELLIDOS").Value, 1, 200))

            ' A new Command is built for every row, so parameters never pile up from one insert to
            ' the next. Math.Max(Len(x), 1) gives an empty value a declared size of 1 instead of
            ' 0.
            cmd = New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "INSERT INTO FICHAS(CONSULTA,ANTECEDE,NOMBRES,APELLIDOS) VALUES(?,?,?,?)"
            cmd.Parameters.Append(cmd.CreateParameter("CONSULTA", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(fecha), 1), fecha))
            cmd.Parameters.Append(cmd.CreateParameter("ANTECEDE", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(cadena), 1), cadena))
            cmd.Parameters.Append(cmd.CreateParameter("NOMBRES", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(nombre), 1), nombre))
            cmd.Parameters.Append(cmd.CreateParameter("APELLIDOS", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(apellido), 1), apellido))
            cmd.Execute()
            rs.MoveNext()
        End While

        cn.Close()
        cn2.Close()
    End Sub
    'funcion para filtrar solo letras numeros coma punto y espacio de las cadenas de texto
    Public Function filtrarletrasynumerodecadena(cadena As String) As String
        Dim tamaño, i As Long
        Dim letra, nuevacadena As String
        tamaño = Len(cadena)
        nuevacadena = ""
        For i = 1 To tamaño
            letra = Mid(cadena, i, 1)
            ' Each one-character String is converted to Char for these tests. Letters and digits
            ' are appended as they are.
            If Char.IsLetter(letra) Then
                nuevacadena = nuevacadena & letra
            End If
            If Char.IsNumber(letra) Then
                nuevacadena = nuevacadena & letra
            End If
            ' The punctuation and separator tests append nothing. Among those characters, only the
            ' five symbols listed next survive.
            If Char.IsPunctuation(letra) Then

            End If
            If Char.IsSeparator(letra) Then

            End If
            ' Only the space, period, comma, slash and colon are kept. Tabs, line breaks,
            ' parentheses and other symbols are dropped, so "a(b)\tc" becomes "abc".
            If letra = " " Or letra = "." Or letra = "," Or letra = "/" Or letra = ":" Then
                nuevacadena = nuevacadena & letra
            End If

        Next i

        Return nuevacadena
    End Function

    ''' <summary>
    ''' Stores the file chosen in the save dialog as the path of the PDF reader. Button13 later
    ''' saves it under "ACROBATREADER".
    ''' </summary>
    Private Sub Button28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        SFD_acrobat.ShowDialog()
        Dim ruta As String
        ruta = SFD_acrobat.FileName

        ' The path is copied only when the file name differs from the literal "OpenFileDialog1".
        If ruta = "OpenFileDialog1" Then
        Else
            txtacrobatreader.Text = ruta
        End If

    End Sub

    ''' <summary>
    ''' Looks up one account in the cuentas table of the accounting database, which uses NombreBDCON
    ''' and CONTRASEÑABDCON rather than the company database. The code is passed as a parameter, so
    ''' quotes in the typed text cannot alter the query.
    ''' </summary>
    Public Sub buscar_descripcion_cuenta(refcuenta As String)

        'Uso de ADODB.Recordset
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim cmd As ADODB.Command
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        cmd = New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = "select * FROM cuentas where cuenta=?"
        cmd.Parameters.Append(cmd.CreateParameter("cuenta", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(refcuenta), 1), refcuenta))
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The label is built as code, name, type in parentheses and tipo in brackets, for example
        ' "A B (C) [D]". When no account matches, such as an empty or unknown code, the label
        ' keeps whatever it showed before.
        If rs.EOF = False Then
            lblctadesc.Text = rs.Fields("cuenta").Value & " " & rs.Fields("nombrecuenta").Value & " (" &
                rs.Fields("tipocuenta").Value & ") [" & rs.Fields("tipo").Value & "]"
        End If
        rs.Close()
        cn.Close()
    End Sub

    Private Sub txtctacredito_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctacredito.MouseMove
        buscar_descripcion_cuenta(txtctacredito.Text)
    End Sub

    Private Sub txtctacredito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctacredito.TextChanged

    End Sub

    Private Sub txtctadescuento_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctadescuento.MouseMove
        buscar_descripcion_cuenta(txtctadescuento.Text)
    End Sub

    Private Sub txtctadescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctadescuento.TextChanged

    End Sub

    Private Sub txtctaiva_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtctaiva.MouseMove
        buscar_descripcion_cuenta(txtctaiva.Text)
    End Sub

    Private Sub txtctaiva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtctaiva.TextChanged

    End Sub

    Private Sub Button29_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button30_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Locks the purchase account boxes once ingresocab holds any row whose descripcion is not
    ''' 'SALDO INICIAL'. Opening-balance rows alone leave the boxes editable. Button31 is made
    ''' visible only in the locked case.
    ''' </summary>
    Public Sub DesactivarCASILLLEROcuentasCOMPRAS()
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rs = New ADODB.Recordset
        rs.Open("select TOP 1 * from ingresocab WHERE descripcion<>'SALDO INICIAL'", cn,
                                       ADODB.CursorTypeEnum.adOpenStatic,
                                       ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF = False Then
            Button31.Visible = True

            txtice.Enabled = False
            txtanticipoprov.Enabled = False
            txtctacontado.Enabled = False
            txtctacredito.Enabled = False
            txtctadescuento.Enabled = False
            txtctavaliva.Enabled = False
            txtctaretrta.Enabled = False
            txtctaretiva.Enabled = False
            txtctaiva.Enabled = False
            txtctaiva0.Enabled = False
            txtctadevcompra.Enabled = False
            txtctacompranv.Enabled = False
            txtctacomprane.Enabled = False
            txtctacompralc.Enabled = False
            txttransporte.Enabled = False
        End If
        rs.Close()
        cn.Close()

    End Sub
    ''' <summary>
    ''' Applies the same rule to the sales account boxes, testing egresocab and showing Button32
    ''' when a non-opening-balance row exists.
    ''' </summary>
    Public Sub DesactivarCASILLLEROcuentasVENTAS()
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBD & contraseñabd)
        rs = New ADODB.Recordset
        rs.Open("select TOP 1 * from egresocab WHERE descripcion<>'SALDO INICIAL'", cn,
                                       ADODB.CursorTypeEnum.adOpenStatic,
                                       ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF = False Then
            Button32.Visible = True
            txtanticipo.Enabled = False
            txtctaventas12.Enabled = False
            txtctacontadov.Enabled = False
            txtctacreditov.Enabled = False
            txtctadescuentov.Enabled = False
            txtctavaloriva.Enabled = False
            txtctaventas0.Enabled = False
            txtctaventasnv.Enabled = False
            txtctaventasne.Enabled = False
            txtctadevventa.Enabled = False
            txttransportevtas.Enabled = False
            txtcomisiontarjeta.Enabled = False
        End If
        rs.Close()
        cn.Close()

    End Sub

    ''' <summary>
    ''' Uses the payroll database (NombreBDROL). Any single ROL row locks the payroll account boxes
    ''' and both payment-month combos, and shows Button33. No opening-balance rows are excluded
    ''' here.
    ''' </summary>
    Public Sub DesactivarCASILLLEROcuentasROLES()
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDROL & CONTRASEÑABDROL)
        rs = New ADODB.Recordset
        rs.Open("select TOP 1 * from ROL", cn,
                                       ADODB.CursorTypeEnum.adOpenStatic,
                                       ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF = False Then
            Button33.Visible = True
            txtcuentaaportepatronal.Enabled = False
            txtctafreservaporpagar.Enabled = False
            txtctaxiiiporpagar.Enabled = False
            txtctaxivporpagar.Enabled = False
            txtctavacacionporpagar.Enabled = False
            txtctafreserva.Enabled = False
            txtctasueldoporpagar.Enabled = False
            txtctasueldo.Enabled = False
            txtctahorasextras.Enabled = False
            txtctaxiii.Enabled = False
            txtctaxiv.Enabled = False
            txtctacomision.Enabled = False
            txtctavacacion.Enabled = False
            txtctaaporteiess.Enabled = False
            txtctaimpuestorenta.Enabled = False
            txtctaanticipos.Enabled = False

            cmbmespagoxiii.Enabled = False
            cmbmespagoxiv.Enabled = False
        End If
        rs.Close()
        cn.Close()

    End Sub

End Class
