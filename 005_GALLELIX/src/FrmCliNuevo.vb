' Maintains customer records. It lists every customer in a grid, looks up one customer by ID and
' loads that row into the edit fields, and resets the fields so a new customer can be entered.
' Typing an ID and pressing Enter, or picking one from the F1 list, runs PresentarCli.
' PresentarCli switches the form to update mode and disables Button3 when the ID appears in
' EGRESOCAB, notaventacab or notaentregacab. ActivarNuevo returns the form to new-record mode and
' prefills some fields from per-user registry settings. The ID length sets the ID type combo, and
' leaving the ID box checks whether the same person is already stored under the other ID form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb

Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Public Class FrmCliNuevo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds "CEDULA", "RUC" or "PASAPORTE", chosen from the ID length in txtci_TextChanged and
    ''' txtci_LostFocus, or read from the TIPOID column when a customer is loaded.
    ''' </summary>
    Friend WithEvents CMBTIPOID As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentoporc As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtRENTA As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TXTIVA As System.Windows.Forms.TextBox
    Friend WithEvents cmbparterel As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtplazo As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtrazonsocial As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtcupomaximocredito As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CMBCORREOS As System.Windows.Forms.ComboBox
    Friend WithEvents cmbestadocivil As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cmbsexo As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TXTCODCANTON As System.Windows.Forms.TextBox
    Friend WithEvents TXTCODPROVINCIA As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TXTCODPARROQUIA As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

   
    ''' <summary>
    ''' Closes the form and then disposes it, so the next time the form is shown it starts as a new
    ''' instance.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
        Me.Dispose()


    End Sub

    ''' <summary>
    ''' Enter is turned into Tab, so the Enter key moves through the fields in tab order. F12 calls
    ''' boton_click, matching the "F12 para guardar" tooltip set in ActivarNuevo.
    ''' </summary>
    Private Sub FrmCliNuevo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
        If e.KeyCode = Keys.F12 Then

            boton_click()

        End If


    End Sub

    Private Sub FrmCliNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The account label pair and the account box are shown only when tipoversion is exactly
        ' "COMPLETA".
        If tipoversion <> "COMPLETA" Then
            Label28.Visible = False
            Label29.Visible = False
            txtcuentacontable.Visible = False
        End If
        Me.Top = 1
        Me.Left = 1

        ActivarNuevo()


        CargarClientes()

        Me.ActiveControl = Me.txtci


        ' ActivarNuevo can empty txtci, and an empty ID makes txtci_TextChanged choose "PASAPORTE"
        ' (length 0 falls to Case Else), so the default type is set again here after the reset.
        CMBTIPOID.Text = "CEDULA"


    End Sub

    ''' <summary>
    ''' Puts the form in new-record mode: Button1 becomes "Guardar" and is enabled, Button3 is
    ''' disabled and Button6 is hidden. It then clears all entry fields and reloads the defaults.
    ''' </summary>
    Sub ActivarNuevo()
        Button3.Enabled = False
        Button6.Visible = False
        Button1.Text = "Guardar"
        Button1.Enabled = True
        txtci.Enabled = True

        ' The ID is cleared only when the shared clicrear flag is 0. With any other value, an ID
        ' already placed in txtci is kept for the new record.
        If clicrear = 0 Then

            txtci.Text = ""

        End If

        txtnombre.Text = ""
        txtdireccion.Text = ""
        txttelefono.Text = ""
        txttelefono2.Text = ""
        txtfax.Text = ""
        txtcelular.Text = ""

        txtcuentacontable.Text = ""

        txtestado.Text = ""
        txtprovincia.Text = ""
        txtciudad.Text = ""

        ' The email box starts with "." rather than empty text.
        txtemail.Text = "."  'TEXTO DE EMAIL

        txtRENTA.Text = ""
        TXTIVA.Text = ""
        txtdescuentoporc.Text = ""
        txtplazo.Text = ""
        txtrazonsocial.Text = ""
        txtcupomaximocredito.Text = ""
        cmbsexo.Text = ""
        cmbestadocivil.Text = ""
        cmbparterel.Text = ""

        TXTCODCANTON.Text = ""
        TXTCODPROVINCIA.Text = ""
       
        TXTCODPARROQUIA.Text = ""


        ' GetSetting reads per-user registry values under the NOMBREINFACO key. When a value is
        ' missing it returns the empty-string default, so these fields simply stay blank.
        txtcuentacontable.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FCLILOCCUENTA", "")

        txtci.Focus()


        txtestado.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", "")
        txtprovincia.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", "")
        txtciudad.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "")

        ToolTip.SetToolTip(Button1, "F12 para guardar el registro")

    End Sub
    ''' <summary>
    ''' Loads the whole clientes table, ordered by name, into DataGridView1 and shows the row count
    ''' in lblregistros.
    ''' </summary>
    Sub CargarClientes()

        With DataGridView1

            .VirtualMode = False

            .ForeColor = Color.Black

            Dim cn As New OleDbConnection
            cn.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter("select RUC,NOMBRE,DIRECCION,TELEFONO,notas,tipocliente from clientes order by nombre", cn)
            Dim ds As New DataSet

            cn.Open()
            da.Fill(dt)
            ' Binding the DataTable creates the six grid columns in the same order as the SELECT.
            ' The width and header assignments below depend on that column order.
            .DataSource = dt
            cn.Close()

            .Columns(0).Width = 100
            .Columns(1).Width = 300
            .Columns(2).Width = 300
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

            .Columns(0).HeaderText = "CI"
            .Columns(1).HeaderText = "NOMBRE"
            .Columns(2).HeaderText = "DIRECCION"
            .Columns(3).HeaderText = "TELEFONO"
            ' The notas and tipocliente columns are labelled TELEFONO2 and CELULAR. PresentarCli
            ' uses the same mapping, loading them into txttelefono2 and txtcelular.
            .Columns(4).HeaderText = "TELEFONO2"
            .Columns(5).HeaderText = "CELULAR"




            .VirtualMode = True

        End With


        lblregistros.Text = DataGridView1.RowCount


    End Sub

    ''' <summary>
    ''' Enter looks up a non-blank ID. F1 opens the customer list as a modal dialog and reads the
    ''' chosen code and description from the shared variables that dialog fills.
    ''' </summary>
    Private Sub txtci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtci.KeyDown
        If e.KeyCode = Keys.Enter Then

            If Trim(txtci.Text) <> "" Then
                PresentarCli()
            End If

        End If


        If e.KeyCode = Keys.F1 Then

            FrmListaGrillaCli.ShowDialog()

            If CodigoSeleccionado <> "" Then

                txtci.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                ' The shared selection variables are cleared after use, so a later F1 that is
                ' closed without a choice does not reload the previous customer.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""

                PresentarCli()

            End If


        End If

    End Sub

    Private Sub txtci_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtci.KeyPress

        ' Only letters, digits and backspace get into the ID box. Any other character, including a
        ' space, is discarded.
        If Char.IsLetter(e.KeyChar) = False And e.KeyChar <> vbBack And Char.IsNumber(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets the ID type from the length and then looks for the same person under the other ID form.
    ''' For example, a 10-character ID is compared with the first 10 characters of every
    ''' 13-character RUC, and a match shows "registrado con RUC".
    ''' </summary>
    Private Sub txtci_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtci.LostFocus

        Select Case Len(txtci.Text)

            Case 10

                CMBTIPOID.Text = "CEDULA"

            Case 13

                CMBTIPOID.Text = "RUC"

            Case Else

                CMBTIPOID.Text = "PASAPORTE"

        End Select

      
        Dim CN As New ADODB.Connection
        Dim RS As ADODB.Recordset
        ' The recordsets are opened forward-only and read-only, since they are only tested
        ' for EOF or read once.
        CN.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        CN.Open(NombreCONEXION & NombreBD & contraseñabd)

        If Len(txtci.Text) = 10 Then

            RS = New ADODB.Recordset
            'BUSCO SI ESTA COMO RUC

            RS.Open("select * from clientes where len(ruc)=13 and " + cadenamid + "(ruc,1,10)='" & Replace(txtci.Text, "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If RS.EOF = False Then

                MsgBox("Este cliente esta registrado con RUC")

            End If


            RS.Close()


        End If

        If Len(txtci.Text) = 13 Then

            RS = New ADODB.Recordset

            ' A 13-character ID has its last three characters removed before the search, leaving
            ' its first 10 characters, which are then compared with a stored cedula.
            RS.Open("select * from clientes where ruc='" & Replace(Mid(txtci.Text, 1, Len(txtci.Text) - 3), "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            If RS.EOF = False Then

                MsgBox("Este cliente esta registrado con Cedula")

            End If

            RS.Close()

        End If


        CN.Close()

      

    End Sub

    ''' <summary>
    ''' Keeps the ID type combo in step with every edit: length 10 gives CEDULA, 13 gives RUC, and
    ''' any other length, empty included, gives PASAPORTE.
    ''' </summary>
    Private Sub txtci_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtci.TextChanged

        Select Case Len(txtci.Text)

            Case 10

                CMBTIPOID.Text = "CEDULA"

            Case 13

                CMBTIPOID.Text = "RUC"

            Case Else

                CMBTIPOID.Text = "PASAPORTE"

        End Select

        

    End Sub
    ''' <summary>
    ''' If the ID exists in clientes, this switches to update mode, locks the ID box, enables
    ''' Button3, shows Button6 and copies the row into the fields. The three reference checks at the
    ''' end run whether or not the customer was found.
    ''' </summary>
    Sub PresentarCli()


        Dim CN As New ADODB.Connection
        Dim RS As ADODB.Recordset
        CN.CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
        CN.Open(NombreCONEXION & NombreBD & contraseñabd)

        RS = New ADODB.Recordset
        RS.Open("select * from clientes where ruc='" & Replace(txtci.Text, "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RS.EOF = False Then

            Button1.Text = "Actualizar"
            txtci.Enabled = False
            Button3.Enabled = True
            Button6.Visible = True


            txtci.Text = RS.Fields("ruc").Value
            txtnombre.Text = RS.Fields("nombre").Value
            txtdireccion.Text = RS.Fields("direccion").Value

            txttelefono.Text = RS.Fields("telefono").Value
            txttelefono2.Text = RS.Fields("notas").Value
            txtfax.Text = RS.Fields("fax").Value
            txtcelular.Text = RS.Fields("tipocliente").Value
            txtcuentacontable.Text = RS.Fields("clientecuenta").Value
            txtestado.Text = RS.Fields("estado").Value
            txtprovincia.Text = RS.Fields("provincia").Value
            txtciudad.Text = RS.Fields("ciudad").Value
            txtemail.Text = RS.Fields("email").Value
            CMBTIPOID.Text = RS.Fields("TIPOID").Value
            txtcupomaximocredito.Text = RS.Fields("cupomaximocredito").Value
            txtdescuentoporc.Text = RS.Fields("descuentoporc").Value

            txtRENTA.Text = RS.Fields("IMPRENTA").Value
            TXTIVA.Text = RS.Fields("IMPIVA").Value

            cmbparterel.Text = RS.Fields("PARTEREL").Value


            ' plazocliente and razon are tested for DBNull and show as empty text when null.
            If IsDBNull(RS.Fields("plazocliente").Value) Then
                txtplazo.Text = ""
            Else
                txtplazo.Text = RS.Fields("plazocliente").Value
            End If

          

            If IsDBNull(RS.Fields("razon").Value) Then
                txtrazonsocial.Text = ""
            Else
                txtrazonsocial.Text = RS.Fields("razon").Value
            End If


            ' A user whose type is not ADMINISTRADOR can view the loaded customer, but Button1 and
            ' Button3 are disabled for them.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If


            TXTCODCANTON.Text = RS.Fields("CODCANTON").Value
            TXTCODPROVINCIA.Text = RS.Fields("CODPROVINCIA").Value

            cmbsexo.Text = RS.Fields("sexo").Value
            cmbestadocivil.Text = RS.Fields("estadocivil").Value

            TXTCODPARROQUIA.Text = RS.Fields("CODPARROQUIA").Value

        End If

        RS.Close()

        RS = New ADODB.Recordset
        ' If any EGRESOCAB, notaventacab or notaentregacab row refers to this customer, Button3 is
        ' disabled. The order of the three checks does not matter, because each one can only
        ' disable the button.
        RS.Open("select * from EGRESOCAB where CLIENTE='" & Replace(txtci.Text, "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RS.EOF = False Then
            Button3.Enabled = False
        End If
        RS.Close()


        RS = New ADODB.Recordset
        RS.Open("select * from notaventacab where CLIENTE='" & Replace(txtci.Text, "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RS.EOF = False Then
            Button3.Enabled = False
        End If

        RS.Close()


        RS = New ADODB.Recordset
        RS.Open("select * from notaentregacab where CLIENTE='" & Replace(txtci.Text, "'", "''") & "'", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If RS.EOF = False Then
            Button3.Enabled = False
        End If

        RS.Close()


        CN.Close()
    End Sub

    ''' <summary>
    ''' Button4 discards what is on screen and returns the form to new-record mode without reloading
    ''' the grid.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ActivarNuevo()
    End Sub


End Class
