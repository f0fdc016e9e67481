Imports ADODB
Imports System.Data.OleDb

Public Class FrmReporteCrea

    ''' <summary>
    ''' Runs a definition straight from the form without saving it. The prefix check compares the
    ''' first three characters in upper case. For example, "rptVentas" gives "RPT" and passes, while
    ''' "ventasRPT" or "RP" are rejected.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If txtselect1.Text = "" Then
            MsgBox("Select1 obligatorio para generar el reporte")
            Exit Sub
        End If
        If txttablareporte.Text = "" Then
            MsgBox("Tabla reporte obligatorio para generar el reporte")
            Exit Sub
        End If
        If UCase(Mid(txttablareporte.Text, 1, 3)) <> "RPT" Then
            MsgBox("La Tabla reporte tiene que comenzar con las letras RPT")
            Exit Sub
        End If

        ' The output table is dropped before select1 runs, so each run starts without the table
        ' from the previous run.
        droptable()

        select1()

        ' select1 catches its own errors and does not rethrow them. A failed select1 therefore
        ' shows its message, and select2 and select3 still run if they are filled in.
        If txtselect2.Text <> "" Then
            select2()
        End If
        If txtselect3.Text <> "" Then
            select3()
        End If


    End Sub
    ''' <summary>
    ''' On Error Resume Next makes every failing statement here be skipped. Dropping a table that
    ''' does not exist yet therefore does not stop Button6.
    ''' </summary>
    Public Sub droptable()
        On Error Resume Next
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)
        Cnn.Execute("drop table " & txttablareporte.Text)
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' Runs the text of txtselect1 as one command inside its own transaction. On an exception it
    ''' rolls back, closes the connection and shows the error. Cnn.Open is outside the Try, so a
    ''' failure to connect reaches the caller instead.
    ''' </summary>
    Public Sub select1()
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Try
            Cnn.BeginTrans()
            Cnn.Execute(txtselect1.Text)


            Cnn.CommitTrans()
            Cnn.Close()


        Catch ex As Exception
            Cnn.RollbackTrans()
            Cnn.Close()
            MsgBox("Select1 ->Se produjo un error " & ex.Message, MsgBoxStyle.Critical, "titulo")

        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as select1, but for txtselect2 and with a "Select2" error prefix. It has its
    ''' own connection and transaction, so a rollback here does not undo select1.
    ''' </summary>
    Public Sub select2()
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Try
            Cnn.BeginTrans()
            Cnn.Execute(txtselect2.Text)
            Cnn.CommitTrans()
            Cnn.Close()

        Catch ex As Exception
            Cnn.RollbackTrans()
            Cnn.Close()
            MsgBox("Select2 ->Se produjo un error " & ex.Message, MsgBoxStyle.Critical, "titulo")

        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as select1 and select2, for txtselect3. Its transaction is independent of the
    ''' two earlier statements.
    ''' </summary>
    Public Sub select3()
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Try
            Cnn.BeginTrans()
            Cnn.Execute(txtselect3.Text)
            Cnn.CommitTrans()
            Cnn.Close()

        Catch ex As Exception
            Cnn.RollbackTrans()

            Cnn.Close()
            MsgBox("Select3 ->Se produjo un error " & ex.Message, MsgBoxStyle.Critical, "titulo")

        End Try

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' it's becomes it''s and is written as 'it''s'.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub txttipocampoA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipocampoA.Click

    End Sub

    ''' <summary>
    ''' The value FECHA hides the three filter controls for field A and blanks them, so Button1
    ''' saves empty strings for them. NUMERICO and TEXTO show them again. Any other text leaves
    ''' their visibility as it was.
    ''' </summary>
    Private Sub txttipocampoA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipocampoA.SelectedIndexChanged
        Select Case txttipocampoA.Text
            Case "FECHA"
                txtcampoAF1.Visible = False
                txtcampoA2F1.Visible = False
                txttablaAF1.Visible = False
                txtcampoAF1.Text = ""
                txtcampoA2F1.Text = ""
                txttablaAF1.Text = ""
            Case "NUMERICO"
                txtcampoAF1.Visible = True
                txtcampoA2F1.Visible = True
                txttablaAF1.Visible = True
            Case "TEXTO"
                txtcampoAF1.Visible = True
                txtcampoA2F1.Visible = True
                txttablaAF1.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the field A handler for field B. FECHA hides and blanks the B filter controls, and
    ''' NUMERICO or TEXTO show them.
    ''' </summary>
    Private Sub txttipocampoB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipocampoB.SelectedIndexChanged
        Select Case txttipocampoB.Text
            Case "FECHA"
                txtcampoBF1.Visible = False
                txtcampoB2F1.Visible = False
                txttablaBF1.Visible = False
                txtcampoBF1.Text = ""
                txtcampoB2F1.Text = ""
                txttablaBF1.Text = ""
            Case "NUMERICO"
                txtcampoBF1.Visible = True
                txtcampoB2F1.Visible = True
                txttablaBF1.Visible = True
            Case "TEXTO"
                txtcampoBF1.Visible = True
                txtcampoB2F1.Visible = True
                txttablaBF1.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Saves the form as the generareporte row for the name in txtreporte. It checks the same
    ''' select1 and RPT-prefix rules as Button6, plus name, title and module.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Cnn As ADODB.Connection

        If txtreporte.Text = "" Then
            MsgBox("Digite el nombre del reporte")
            Exit Sub
        End If
        If txttituloreporte.Text = "" Then
            MsgBox("Digite el Titulo del reporte")
            Exit Sub
        End If
        If cmbmodulo.Text = "" Then
            MsgBox("Seleccione el modulo para el cual va dirigido el reporte")
            Exit Sub
        End If
        If txtselect1.Text = "" Then
            MsgBox("Select1 obligatorio para generar el reporte")
            Exit Sub
        End If
        If txttablareporte.Text = "" Then
            MsgBox("Tabla reporte obligatorio para generar el reporte")
            Exit Sub
        End If
        If UCase(Mid(txttablareporte.Text, 1, 3)) <> "RPT" Then
            MsgBox("La Tabla reporte tiene que comenzar con las letras RPT")
            Exit Sub
        End If

        Cnn = New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

        Try
        Cnn.BeginTrans()
        ' Delete followed by insert makes the save replace any existing row with the same name.
        ' Both run in one transaction, so if the insert fails the rollback also restores the
        ' deleted row.
        Cnn.Execute("delete from generareporte where nombrereporte='" & SqlTexto(txtreporte.Text) & "'")


        ' Text values go through SqlTexto inside quotes. Widths are sent unquoted after Val, so
        ' "150px" becomes 150 and "abc" becomes 0. The column list must stay in the same order as
        ' the values list.
        Cnn.Execute("insert into generareporte(modulo,nombrereporte,tituloreporte,select1,select2,select3,tablaREPORTE,campoa, tipocampoA , campoAF1  , campoA2F1 ,tablaAF1 , andor ,campoB , tipocampoB , campoBF1  , campoB2F1,tablaBF1 ,   ancho1 , ancho2 ,ancho3 ,ancho4 ,ancho5 ,ancho6 ,ancho7 ,ancho8 ,   total2 ,total3 ,total4 ,total5 ,total6 ,total7 ,total8 ,  formatodecimales ,REPORTEAEXCEL,orderby,reporteestadistico,camposvisibles) " & _
                    "values('" & SqlTexto(cmbmodulo.Text) & "','" & SqlTexto(txtreporte.Text) & "','" & SqlTexto(txttituloreporte.Text) & "','" & SqlTexto(txtselect1.Text) & "','" & SqlTexto(txtselect2.Text) & "','" & SqlTexto(txtselect3.Text) & "','" & SqlTexto(txttablareporte.Text) & "','" & SqlTexto(txtcampoA.Text) & "', '" & SqlTexto(txttipocampoA.Text) & "', '" & SqlTexto(txtcampoAF1.Text) & "', '" & SqlTexto(txtcampoA2F1.Text) & "','" & SqlTexto(txttablaAF1.Text) & "', '" & SqlTexto(cmbandor.Text) & "','" & SqlTexto(txtcampoB.Text) & "', '" & SqlTexto(txttipocampoB.Text) & "' , '" & SqlTexto(txtcampoBF1.Text) & "' , '" & SqlTexto(txtcampoB2F1.Text) & "','" & SqlTexto(txttablaBF1.Text) & "',   " & _
                    "" & Val(txtancho1.Text) & ", " & Val(txtancho2.Text) & " ," & Val(txtancho3.Text) & "," & Val(txtancho4.Text) & "," & Val(txtancho5.Text) & "," & Val(txtancho6.Text) & "," & Val(txtancho7.Text) & "," & Val(txtancho8.Text) & ",   " & Val(chktotal2.Checked) & "," & Val(chktotal3.Checked) & "," & Val(chktotal4.Checked) & "," & Val(chktotal5.Checked) & "," & Val(chktotal6.Checked) & "," & Val(chktotal7.Checked) & "," & Val(chktotal8.Checked) & ",  '" & SqlTexto(txtformato.Text) & "'," & Val(chkaexcel.Checked) & ",'" & SqlTexto(txtorderby.Text) & "'," & Val(chkestadistico.Checked) & ",'" & SqlTexto(txtcamposvisibles.Text) & "')")


            Cnn.CommitTrans()
        Catch ex As Exception
            Cnn.RollbackTrans()
            MsgBox("Se produjo un error " & ex.Message, MsgBoxStyle.Critical, "titulo")
            ' Exit Sub inside Catch still runs Finally, so the connection is closed on both paths.
            ' The confirmation and the form reset happen only after a commit.
            Exit Sub
        Finally
            Cnn.Close()
        End Try
        MsgBox("Registro guardado ", MsgBoxStyle.Information, "Informacion")
        ' Resetting also reloads the grid, so the saved row shows up there.
        activarnuevo()
    End Sub
    ''' <summary>
    ''' Puts the form back into new-report mode and undoes the edit mode set by PresentarReporte.
    ''' Delete is disabled, the save button reads "Guardar" again, and the name box is unlocked.
    ''' Widths default to 200 for the first two columns and 120 for columns three to eight.
    ''' </summary>
    Sub activarnuevo()

        Button3.Enabled = False
        Button1.Text = "Guardar"
        txtreporte.Enabled = True
        txtreporte.Text = ""
        cmbmodulo.Text = ""
        txttituloreporte.Text = ""
        txtselect1.Text = ""
        txtselect2.Text = ""
        txtselect3.Text = ""
        txttablareporte.Text = ""
        txtcampoA.Text = ""
        txttipocampoA.Text = ""
        txtcampoAF1.Text = ""
        txtcampoA2F1.Text = ""
        txttablaAF1.Text = ""
        cmbandor.Text = ""
        txtcampoB.Text = ""
        txttipocampoB.Text = ""
        txtcampoBF1.Text = ""
        txtcampoB2F1.Text = ""
        txttablaBF1.Text = ""

        txtancho1.Text = "200"
        txtancho2.Text = "200"
        txtancho3.Text = "120"
        txtancho4.Text = "120"
        txtancho5.Text = "120"
        txtancho6.Text = "120"
        txtancho7.Text = "120"
        txtancho8.Text = "120"
        chktotal2.Checked = False
        chktotal3.Checked = False
        chktotal4.Checked = False
        chktotal5.Checked = False
        chktotal6.Checked = False
        chktotal7.Checked = False
        chktotal8.Checked = False
        ' Default format string has seven comma-separated entries, and the visible-fields list has
        ' eight, one per width column.
        txtformato.Text = "0,0,0,0,0,0,0"
        txtcamposvisibles.Text = "1,1,1,1,1,1,1,1"
        chkaexcel.Checked = False
        chkestadistico.Checked = False
        txtorderby.Text = ""

        CargarReportes()
    End Sub


    ''' <summary>
    ''' Binds DataGridView1 to every generareporte row, sorted by module and then by name. Virtual
    ''' mode is off while the data source and column settings are applied and is turned back on at
    ''' the end.
    ''' </summary>
    Public Sub CargarReportes()


        Dim DT As DataTable
        Dim DTS As DataSet
        Dim CNXCARGAR As OleDbConnection
        Dim DACARGAR As OleDbDataAdapter
        With DataGridView1

            .VirtualMode = False
            .ForeColor = Color.Black

            CNXCARGAR = New OleDbConnection
            CNXCARGAR.ConnectionString = NombreCONEXION & NombreBD & contraseñabd
            DTS = New DataSet
            DT = New DataTable


            DACARGAR = New OleDbDataAdapter("select NOMBREREPORTE,TITULOREPORTE,MODULO,select1,select2,select3,tablaREPORTE,campoa, tipocampoA , campoAF1  , campoA2F1 ,tablaAF1 , andor ,campoB , tipocampoB , campoBF1  , campoB2F1,tablaBF1 ,   ancho1 , ancho2 ,ancho3 ,ancho4 ,ancho5 ,ancho6 ,ancho7 ,ancho8 ,   total2 ,total3 ,total4 ,total5 ,total6 ,total7 ,total8 ,  formatodecimales ,REPORTEAEXCEL from generareporte order by modulo,nombrereporte", CNXCARGAR)

            ' The adapter fills the DataTable while the connection is open. The grid keeps the
            ' filled table after the connection closes.
            CNXCARGAR.Open()
            DACARGAR.Fill(DT)
            .DataSource = DT
            CNXCARGAR.Close()

            ' Column indexes follow the select list order: 0 is NOMBREREPORTE, 1 is TITULOREPORTE,
            ' 2 is MODULO and 3 to 5 are select1 to select3. Changing that query shifts these
            ' settings.
            .Columns(0).Width = 100
            .Columns(1).Width = 200
            .Columns(2).Width = 200
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100

            .Columns(0).HeaderText = "NOMBRE REPORTE"
            .Columns(1).HeaderText = "TITULO"
            .Columns(2).HeaderText = "MODULO"

            .VirtualMode = True

        End With

        ' Right-aligns grid columns 2 to 6, which by the select order are MODULO, select1,
        ' select2, select3 and tablaREPORTE.
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' The grid's row count is shown as the number of loaded records.
        lblregistros.Text = DataGridView1.RowCount

    End Sub

    ''' <summary>
    ''' Fills the report list as soon as the form opens.
    ''' </summary>
    Private Sub FrmReporteCrea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarReportes()

    End Sub
    ''' <summary>
    ''' Looks up the row whose name exactly matches txtreporte. If no row matches, every control
    ''' keeps its current value. If one matches, the form switches to edit mode and each column is
    ''' copied into its control. The values are assigned directly, so every column is expected to
    ''' hold a non-null value.
    ''' </summary>
    Sub PresentarReporte()
        Dim Cnn As New ADODB.Connection
        Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)


        Dim Cnnkar As New ADODB.Connection
        Cnnkar.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Cnnkar.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)

        Dim Rst As New Recordset

        Rst.Open("select * from generareporte where nombrereporte='" & SqlTexto(txtreporte.Text) & "'", Cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not Rst.EOF Then
            Button1.Text = "Actualizar"
            txtreporte.Enabled = False
            Button3.Enabled = True
            txtreporte.Text = Rst.Fields("nombrereporte").Value
            cmbmodulo.Text = Rst.Fields("modulo").Value
            txttituloreporte.Text = Rst.Fields("tituloreporte").Value
            txtselect1.Text = Rst.Fields("select1").Value
            txtselect2.Text = Rst.Fields("select2").Value
            txtselect3.Text = Rst.Fields("select3").Value
            txttablareporte.Text = Rst.Fields("tablaREPORTE").Value
            txtcampoA.Text = Rst.Fields("campoa").Value
            txttipocampoA.Text = Rst.Fields("tipocampoA").Value
            txtcampoAF1.Text = Rst.Fields("campoAF1").Value
            txtcampoA2F1.Text = Rst.Fields("campoA2F1").Value
            txttablaAF1.Text = Rst.Fields("tablaAF1").Value
            cmbandor.Text = Rst.Fields("andor").Value
            txtcampoB.Text = Rst.Fields("campoB").Value
            txttipocampoB.Text = Rst.Fields("tipocampoB").Value
            txtcampoBF1.Text = Rst.Fields("campoBF1").Value
            txtcampoB2F1.Text = Rst.Fields("campoB2F1").Value
            txttablaBF1.Text = Rst.Fields("tablaBF1").Value
            txtancho1.Text = Rst.Fields("ancho1").Value
            txtancho2.Text = Rst.Fields("ancho2").Value
            txtancho3.Text = Rst.Fields("ancho3").Value
            txtancho4.Text = Rst.Fields("ancho4").Value
            txtancho5.Text = Rst.Fields("ancho5").Value
            txtancho6.Text = Rst.Fields("ancho6").Value
            txtancho7.Text = Rst.Fields("ancho7").Value
            txtancho8.Text = Rst.Fields("ancho8").Value
            ' The stored values for totals, Excel and statistical reports are converted implicitly
            ' to the Boolean Checked state.
            chktotal2.Checked = Rst.Fields("total2").Value
            chktotal3.Checked = Rst.Fields("total3").Value
            chktotal4.Checked = Rst.Fields("total4").Value
            chktotal5.Checked = Rst.Fields("total5").Value
            chktotal6.Checked = Rst.Fields("total6").Value
            chktotal7.Checked = Rst.Fields("total7").Value
            chktotal8.Checked = Rst.Fields("total8").Value
            txtformato.Text = Rst.Fields("formatodecimales").Value
            chkaexcel.Checked = Rst.Fields("REPORTEAEXCEL").Value
            chkestadistico.Checked = Rst.Fields("reporteestadistico").Value
            txtorderby.Text = Rst.Fields("orderby").Value
            txtcamposvisibles.Text = Rst.Fields("camposvisibles").Value
            ' Only the exact user type "ADMINISTRADOR" keeps save and delete enabled. Other users
            ' can view a loaded definition but not change or delete it.
            If TIPOUSUARIO <> "ADMINISTRADOR" Then
                Button3.Enabled = False
                Button1.Enabled = False
            End If

        End If

        Rst.Close()
        Cnn.Close()
        Cnnkar.Close()
    End Sub


    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Column 0 holds NOMBREREPORTE, so the name in the clicked row is what gets loaded. The form
    ''' then switches to the first tab, where the loaded fields are shown.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtreporte.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString

        PresentarReporte()
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The user type is checked again here, separately from PresentarReporte disabling the button.
    ''' A Yes answer is required before the row is deleted.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TIPOUSUARIO <> "ADMINISTRADOR" Then
            MsgBox("Accion a realizar no esta permitido por el usuario " & usuario, MsgBoxStyle.Information, "Nivel de Seguridad")
            Exit Sub
        End If

        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.Yes Then

            'ELIMINACION DE l registro
            Dim Cnn As ADODB.Connection
            Cnn = New ADODB.Connection
            Cnn.CursorLocation = ADODB.CursorLocationEnum.adUseClient


            Cnn.Open(NombreCONEXION & NombreBD & contraseñabd)

            Dim cnnkar As ADODB.Connection
            cnnkar = New ADODB.Connection
            cnnkar.CursorLocation = ADODB.CursorLocationEnum.adUseClient


            cnnkar.Open(NombreCONEXION & NombreBDKAR & CONTRASEÑABDKAR)


            ' Removes the definition by name only. The RPT output table is not touched by this
            ' statement.
            Cnn.Execute("delete from generareporte where nombrereporte='" & SqlTexto(txtreporte.Text) & "'")

            Cnn.Close()
            cnnkar.Close()
            MsgBox("Registro Eliminado", MsgBoxStyle.Information, "Informacion")
            'AUDITORIA 
            RegistrarAuditoria(txtreporte.Text, "ELIMINACION DE REPORTE GENERADO", "INVENTARIOS", usuario)
            activarnuevo()

        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        activarnuevo()

    End Sub

    ''' <summary>
    ''' Enter loads the typed name unless it is blank after trimming. F1 opens a pick list of names
    ''' and titles and loads whichever one is chosen.
    ''' </summary>
    Private Sub txtreporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtreporte.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(txtreporte.Text) <> "" Then
                PresentarReporte()
            End If
        End If


        If e.KeyCode = Keys.F1 Then
            PresentarLista("select NOMBREREPORTE,TITULOREPORTE from generareporte order by NOMBREREPORTE", "CODIGO                         |  DESCRIPCION                                                    ", NombreBD, contraseñabd)


            ' An empty CodigoSeleccionado means nothing was picked. Both shared selection values
            ' are cleared after they are copied, so a later lookup does not pick up this choice.
            If CodigoSeleccionado <> "" Then
                txtreporte.Text = CodigoSeleccionado
                txttituloreporte.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
                PresentarReporte()
            End If
            Exit Sub

        End If
    End Sub
    Private Sub txtreporte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtreporte.TextChanged

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkaexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkaexcel.CheckedChanged


    End Sub

    ''' <summary>
    ''' Excel output and statistical report exclude each other: checking this box unchecks
    ''' chkestadistico. It uses Click rather than CheckedChanged, so values set in code by
    ''' PresentarReporte or activarnuevo do not trigger it.
    ''' </summary>
    Private Sub chkaexcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkaexcel.Click
        If chkaexcel.Checked = True Then
            chkestadistico.Checked = False
        End If

    End Sub

    Private Sub chkestadistico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkestadistico.CheckedChanged

    End Sub

    ''' <summary>
    ''' The other half of the mutual exclusion: checking the statistical box unchecks chkaexcel, and
    ''' only a user click triggers it.
    ''' </summary>
    Private Sub chkestadistico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkestadistico.Click
        If chkestadistico.Checked = True Then
            chkaexcel.Checked = False
        End If

    End Sub


End Class
