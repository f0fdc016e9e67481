' Gathers inventory report options on a form and hands them off to the external PrParametros.exe.
' Each report button writes the current choices (warehouse description, stock filter, category,
' sort order, working directory) to the per-user VB settings store under the NOMBREINFACO
' application name. It then launches the executable with a report switch and the warehouse code.
' Only the switch, an optional date and CODIGOBODEGA go on the command line. The other options are
' only written to the settings store. On load, the category combo is filled from the categorias
' table.
Imports ADODB
Public Class FrmProdRepInv

    ''' <summary>
    ''' Saves the shared options and starts the /PRODLIST report; the stock choice is stored as the
    ''' literal combo text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        SaveSetting(NOMBREINFACO, "REPINV", "CONSTOCK", CMBSTOCK.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If GetSetting(NOMBREINFACO, "REPINV", "CONSTOCK", "") = "Todos" Then
            Dim orders As String = " and stock<>896848944"
        End If
        If GetSetting(NOMBREINFACO, "REPINV", "CONSTOCK", "") = "Con Stock" Then
            Dim orders As String = " and stock>0"
        End If
        If GetSetting(NOMBREINFACO, "REPINV", "CONSTOCK", "") = "Sin Stock" Then
            Dim orders As String = " and stock<=0"
        End If

        ' ORDEN is written only when one of the two sort options is checked; if neither is, the
        ' value stored by an earlier click is left as it is.
        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        ' Shell returns as soon as the process starts, so the form does not wait for the report; a
        ' missing executable raises an exception here, after the settings are already saved.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODLIST " & CODIGOBODEGA, AppWinStyle.NormalFocus)
    End Sub
    Private Sub FrmProdRepInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form one pixel from the top-left corner of its container before the
        ' categories are loaded.
        Me.Top = 1
        Me.Left = 1
        CargarCategorias()
    End Sub
    ''' <summary>
    ''' Stores the same options as the other report buttons, then picks the switch suffix from the
    ''' four radio buttons: CS, PR, PM or P3 appended to /PRODINV.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        SaveSetting(NOMBREINFACO, "REPINV", "CONSTOCK", CMBSTOCK.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        ' The four checks are independent; if no radio button is checked, the settings are still
        ' saved but nothing is launched.
        If RadioButton1.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVCS " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton2.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVPR " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton3.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVPM " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton4.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVP3 " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        SaveSetting(NOMBREINFACO, "REPINV", "CONSTOCK", CMBSTOCK.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        ' Same suffix scheme as Button2 with the /PRODINVAL prefix, plus the picker date as an
        ' extra argument before the warehouse code.
        If RadioButton1.Checked = True Then
            ' DateValue drops the time of day, and & turns the result into text in the current
            ' culture's short date format. The date and warehouse code therefore reach the program
            ' as two space-separated arguments.
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVALCS " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton2.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVALPR " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton3.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVALPM " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton4.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVALP3 " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        SaveSetting(NOMBREINFACO, "REPINV", "CONSTOCK", CMBSTOCK.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        ' Mirrors Button3 with the /PRODINVLI prefix, passing the date and warehouse code in the
        ' same order.
        If RadioButton1.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVLICS " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton2.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVLIPR " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton3.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVLIPM " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If
        If RadioButton4.Checked = True Then
            Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODINVLIP3 " & DateValue(DTFECHA.Value) & " " & CODIGOBODEGA, AppWinStyle.NormalFocus)
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike the other report buttons, this one does not store CONSTOCK, so the stock filter saved
    ''' by an earlier click stays in the settings store.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /RSTOCMIN " & CODIGOBODEGA, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Public and clears the combo first, so calling it again refreshes the list without
    ''' duplicating entries.
    ''' </summary>
    Public Sub CargarCategorias()
        cmbcat.Items.Clear()
        Dim ConexionLocal As New ADODB.Connection
        ' A client-side cursor keeps the rows on the client, so the connection can be closed right
        ' after the loop.
        ConexionLocal.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is built by concatenating three module-level values in this order;
        ' a missing part makes Open throw, which also stops the form's Load handler.
        ConexionLocal.Open(NombreCONEXION & NombreBD & contraseñabd)
        Dim RegistroLocal As New ADODB.Recordset
        ' Forward-only, read-only access is enough because the rows are read once in sequence; an
        ' empty table leaves the combo empty.
        RegistroLocal.Open("select * from categorias", ConexionLocal, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not RegistroLocal.EOF
            ' Each row's categoria value is added as is, in the order the query returns the rows.
            cmbcat.Items.Add(RegistroLocal.Fields("categoria").Value)
            RegistroLocal.MoveNext()
        End While
        RegistroLocal.Close()
        ConexionLocal.Close()

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SaveSetting(NOMBREINFACO, "REPINV", "DESCRIPCIONBODEGA", DESCRIPCIONBODEGA)
        ' Only this report stores the picker value as FECHAHASTA. Converting a Date to a string
        ' keeps the time part unless it is midnight, so the stored text may include a time.
        SaveSetting(NOMBREINFACO, "REPINV", "FECHAHASTA", DTFECHA.Value)
        SaveSetting(NOMBREINFACO, "REPINV", "CONSTOCK", CMBSTOCK.Text)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        SaveSetting(NOMBREINFACO, "REPINV", "CATEG", cmbcat.Text)

        If optcodigo.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "COD")
        End If

        If optdescripcion.Checked = True Then
            SaveSetting(NOMBREINFACO, "REPINV", "ORDEN", "DES")
        End If

        ' Launches /PRODLISW with only the warehouse code; the date travels through FECHAHASTA
        ' rather than the command line.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /PRODLISW " & CODIGOBODEGA, AppWinStyle.NormalFocus)
    End Sub
End Class
