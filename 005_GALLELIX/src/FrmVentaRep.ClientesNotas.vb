' Starts sales reports in an external PrParametros.exe and fills the filter fields those reports
' take. Each report button first stores DIRECTORIOACTUAL under the
' NOMBREINFACO/EMPRESA/DIRECTACTUAL setting. It then runs the program from c:\ plus NOMBREINFACO,
' passing a report switch and the dtdesde and dthasta dates as command-line text. Pressing F1 in
' the client, vendor or payment-type box opens a picker whose choice comes back through the shared
' CodigoSeleccionado and DescripcionSeleccionado values. Choosing a month sets both date pickers
' to that month of the current year.
Partial Public Class FrmVentaRep
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


        ' The setting is written before Shell runs, so it is already stored when the external
        ' program starts; Shell returns at once without waiting for that program to exit.
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        ' With a String on the left, + turns each DateTimePicker.Value into text using the current
        ' culture's date format, and a space separates the two dates into separate arguments.
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVTARJ " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)


    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVTCLI " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)

    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        ' The client code from txtruc is a third argument; when the box is empty the command ends
        ' in a space and carries only the two dates.
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVCONSCLI " + dtdesde.Value + " " + dthasta.Value + " " + Me.txtruc.Text, vbNormalFocus)

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVTENDCLI " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)

    End Sub

    Private Sub txtruc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtruc.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' ShowDialog blocks until the picker closes. Both boxes then take the shared values as
            ' they are, so they are cleared when those values are empty.
            FrmListaGrillaCli.ShowDialog()
            Me.txtruc.Text = CodigoSeleccionado
            Me.txtnombre.Text = DescripcionSeleccionado
            ' Both values are reset after use so that the next picker starts from empty values.
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        End If
    End Sub

    Private Sub txtruc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtruc.TextChanged

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
   
    Private Sub Button17_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /RVNTAS " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)


    End Sub

    Private Sub Button18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVLW " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)


    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVLX " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVLZ " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)

    End Sub

    Private Sub txtvendedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvendedor.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' Vendors are listed sorted by name, and PresentarLista receives the database name and
            ' password.
            Call PresentarLista("select codigo,nombre from vendedores order by nombre", "CODIGO                    |  NOMBRE                                                    ", NombreBD, contraseñabd)

            ' Unlike the client picker, this one keeps the box's current text when nothing was
            ' chosen.
            If Not CodigoSeleccionado = "" Then
                Me.txtvendedor.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

    End Sub
    Private Sub txtvendedor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvendedor.TextChanged

    End Sub
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)

        ' Only the text FACTURA starts a report; any other document type saves the setting and
        ' does nothing more.
        If cmbtipodoc.Text = "FACTURA" Then

            Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPVRT " + dtdesde.Value + " " + dthasta.Value, vbNormalFocus)
        End If

    End Sub

    Private Sub txttipopagosri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipopagosri.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call PresentarLista("select codigo,descripcion from tipospagosSRI order by codigo", "CODIGO   |  CONCEPTO                                                 ", NombreBD, contraseñabd)
            ' The shared values are not reset here, so the chosen code stays in
            ' CodigoSeleccionado, and a later F1 in txtruc copies it without checking.
            If Not CodigoSeleccionado = "" Then
                Me.txttipopagosri.Text = CodigoSeleccionado
            End If
        End If
    End Sub

    Private Sub txttipopagosri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipopagosri.TextChanged

    End Sub

    Private Sub cmbmes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmes.SelectedIndexChanged

        Dim nummes As Long

        ' Text that matches no month leaves nummes at 0, so the string built below has month 00
        ' and DateValue throws.
        Select Case Me.cmbmes.Text
            Case "ENERO"
                nummes = 1
            Case "FEBRERO"
                nummes = 2
            Case "MARZO"
                nummes = 3
            Case "ABRIL"
                nummes = 4
            Case "MAYO"
                nummes = 5
            Case "JUNIO"
                nummes = 6
            Case "JULIO"
                nummes = 7
            Case "AGOSTO"
                nummes = 8
            Case "SEPTIEMBRE"
                nummes = 9
            Case "OCTUBRE"
                nummes = 10
            Case "NOVIEMBRE"
                nummes = 11
            Case "DICIEMBRE"
                nummes = 12
        End Select

        Dim FechaD As Date
        Dim FechaH As Date
        Dim nummesbase As Long

        ' The text is built as day/month/year, so DateValue reads it as intended only under a
        ' day-first culture. For example, MARZO gives "01/03/" followed by the current year.
        FechaD = DateValue("01" & "/" & Format(nummes, "00") & "/" & Year(Now))

        ' December rolls over to January of the next year, so the day before that date is 31
        ' December.
        If nummes = 12 Then
            nummesbase = 1
        Else
            nummesbase = nummes + 1
        End If

        Dim añobase As Long
        If nummesbase = 1 Then
            añobase = Now.Year + 1
        Else
            añobase = Now.Year
        End If

        FechaH = DateValue("01" & "/" & Format(nummesbase, "00") & "/" & añobase)
        ' For FEBRERO the base date is 1 March; one day earlier gives 28 or 29 February, so leap
        ' years need no separate case.
        FechaH = DateAdd(DateInterval.Day, -1, FechaH)

        ' Both pickers are set together, so any report button pressed afterwards sends the whole
        ' chosen month.
        Me.dtdesde.Value = FechaD
        Me.dthasta.Value = FechaH

    End Sub

End Class
