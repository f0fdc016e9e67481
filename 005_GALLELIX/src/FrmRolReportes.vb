' This form gathers the date range, employee code and report options for payroll and attendance
' reports. Most buttons write the current company directory and sometimes the month, year and
' employee to the registry with SaveSetting, then start PrParametros.exe with a switch naming the
' report. The hours report is built here first: each day in the range is walked, entry and exit
' punches are paired per employee into GRILLA, the total is shown, and the rows are copied into
' the rephoras table before the external program is started. The annual export fills a new Excel
' workbook through late-bound COM from yearly sums per employee. Choosing a month in the combo
' sets both date pickers to that month of the current year.
Imports adodb
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Public Class FrmRolReportes

    ''' <summary>
    ''' Puts the form at the top-left and sets both dates to today. The month names are added in
    ''' calendar order, and their exact spelling must match the Select Case in
    ''' cmbmes_SelectedIndexChanged, which turns the chosen name into a month number.
    ''' </summary>
    Private Sub FrmRolReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        DTDESDE.Value = Now.Date
        DTHASTA.Value = Now.Date
        cmbmes.Items.Add("ENERO")
        cmbmes.Items.Add("FEBRERO")
        cmbmes.Items.Add("MARZO")
        cmbmes.Items.Add("ABRIL")
        cmbmes.Items.Add("MAYO")
        cmbmes.Items.Add("JUNIO")
        cmbmes.Items.Add("JULIO")
        cmbmes.Items.Add("AGOSTO")
        cmbmes.Items.Add("SEPTIEMBRE")
        cmbmes.Items.Add("OCTUBRE")
        cmbmes.Items.Add("NOVIEMBRE")
        cmbmes.Items.Add("DICIEMBRE")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The executable is looked up in a folder named after NOMBREINFACO at the root of C:, and
        ' this report gets no arguments besides its switch.
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPLPER", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
    End Sub

    ''' <summary>
    ''' F1 opens a lookup over all of PERSONAL sorted by name. PresentarLista returns the choice
    ''' through the shared CodigoSeleccionado and DescripcionSeleccionado. An empty code means there
    ''' is nothing to copy. Both are cleared after use so the next lookup starts from empty values.
    ''' </summary>
    Private Sub txtcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcodigo.KeyDown
        If e.KeyCode = Keys.F1 Then
            PresentarLista("select * from personal order by nombre", "CODIGO            |  NOMBRE                                                    ", NombreBDROL, CONTRASEÑABDROL)
            If Not CodigoSeleccionado = "" Then
                txtcodigo.Text = CodigoSeleccionado
                txtnombre.Text = DescripcionSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub txtcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' The dates and the code go on the command line, separated by spaces. The dates use VB's
        ' default date-to-string conversion. An empty code leaves the last argument empty.
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPPRDE " & DTDESDE.Value & " " & DTHASTA.Value & " " & txtcodigo.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPPRRS " & DTDESDE.Value & " " & DTHASTA.Value & " " & txtcodigo.Text, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The month and year come only from the start date, so a range that crosses months still
        ' saves the start month. The employee code is saved even when it is empty.
        SaveSetting(NOMBREINFACO, "ROLES", "MESROL", Month(DTDESDE.Value))
        SaveSetting(NOMBREINFACO, "ROLES", "AÑOROL", Year(DTDESDE.Value))
        SaveSetting(NOMBREINFACO, "ROLES", "CODIGOEMP", txtcodigo.Text)
        ' Each option is checked on its own, so every checked option starts its own launch of the
        ' external program.
        If OPTGENERAL.Checked Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPROLGENERAL", AppWinStyle.NormalFocus)
        End If
        If OPTINDIVIDUAL.Checked Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPROLINDIVIDUAL", AppWinStyle.NormalFocus)
        End If
        If OPTANTICIPOS.Checked Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPROLDESCUENTOS", AppWinStyle.NormalFocus)
        End If
        If OPTPLANILLAS.Checked Then
            SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
            Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPROLPLANILLAS", AppWinStyle.NormalFocus)
        End If
    End Sub




    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        PRESENTARHORASTRABAJADAS()

    End Sub

    'OBTENER HORAS ENTRADAS Y SALIDAS
    Sub PRESENTARHORASTRABAJADAS()
        Dim horae As String
        Dim horas As String
        Dim suma As Object
        Dim totaltiempo As Double
        Dim fechaactual As Date
        Dim fechaactualE As Date
        totaltiempo = 0
        Dim Conexion As Connection
        fechaactual = DateValue(DTDESDE.Value)
        fechaactualE = DateValue(DTDESDE.Value)
        Dim fechalimite As Date
        fechalimite = DateValue(DTHASTA.Value)
        ' One row is kept for the header. This clears earlier results before the days are walked
        ' again.
        GRILLA.Rows = 1
        Conexion = New Connection
        Conexion.CursorLocation = CursorLocationEnum.adUseClient
        Conexion.Open(NombreCONEXION + NombreBDROL + CONTRASEÑABDROL)
        Dim Registro As New Recordset
        fechaactual = DateValue(DTDESDE.Value)
        fechaactualE = DateValue(DTDESDE.Value)
        ' The limit is the day after the end date, so the loop test below (<) still covers the
        ' last day. For example, a range from day 1 to day 3 gives a limit of day 4 and visits
        ' days 1, 2 and 3.
        fechalimite = DateAdd(DateInterval.Day, 1, DateValue(DTHASTA.Value))
        ' Do...Loop While runs the body at least once, so the start date is processed even when
        ' the end date is earlier.
        Do
            ' An empty code selects every employee. Otherwise single quotes are doubled to keep
            ' the SQL literal intact.
            If txtcodigo.Text = "" Then
                Registro.Open("select * from PERSONAL", Conexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                Registro.Open("select * from PERSONAL where codigo='" & Replace(txtcodigo.Text, "'", "''") & "'", Conexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            End If
            Do While Not Registro.EOF
                Dim i As Object
                i = 0
                Dim RegistroES As New Recordset
                ' Fetches one employee's punches for the current day, sorted by hour so that each
                ' exit follows its entry. sigfech and FORMATF form the date literal, just as the
                ' insert in generarreportehoras does.
                RegistroES.Open("select * from PersonalRegistroES where empleado='" & Registro.Fields("codigo").Value & "' and fecha=" & sigfech & Format(DateValue(fechaactualE), FORMATF) & sigfech & " order by hora", Conexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                Do While Not RegistroES.EOF
                    ' An ENTRADA stores its time. Any other tipoes value is treated as an exit and
                    ' closes the pair. If no entry came before it, horae is empty, h2s returns 0,
                    ' and the span counts from 00:00.
                    If RegistroES.Fields("tipoes").Value = "ENTRADA" Then
                        horae = RegistroES.Fields("HORA").Value
                    Else
                        horas = RegistroES.Fields("HORA").Value
                        suma = h2s(horae)
                        Dim fsalida As Object
                        fsalida = h2s(horas)
                        ' i is reset after each pair, so each row holds one pair's span. For
                        ' example, 08:00 in and 12:30 out gives 45000 - 28800 = 16200 seconds,
                        ' which shows as 04:30.
                        i = i + (fsalida - suma)
                        GRILLA.Rows = GRILLA.Rows + 1
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 0) = fechaactualE
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 1) = Registro.Fields("codigo").Value
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 2) = Registro.Fields("nombre").Value
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 3) = horae
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 4) = horas
                        Dim total As Object
                        total = s2h(i)
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 5) = total
                        'Datos ocultos 
                        GRILLA.TextMatrix(GRILLA.Rows - 1, 6) = i
                        ' Clearing the pair keeps an exit from reusing an earlier entry time.
                        horae = ""
                        horas = ""
                        i = 0
                    End If
                    RegistroES.MoveNext()
                Loop
                RegistroES.Close()
                Registro.MoveNext()
            Loop
            Registro.Close()
            fechaactualE = DateAdd(DateInterval.Day, 1, fechaactualE)
        Loop While fechaactualE < fechalimite
        Conexion.Close()
        Dim a As Long
        ' Row 0 is the header, so the sum starts at row 1 and reads the seconds column.
        For a = 1 To GRILLA.Rows - 1
            totaltiempo = totaltiempo + Val(GRILLA.TextMatrix(a, 6))
        Next a
        lbltotalhoras.Text = s2h(totaltiempo)
        ' This must run after the grid is filled, because the report table is built from the grid
        ' rows.
        generarreportehoras()
    End Sub


    Sub generarreportehoras()
        ' With errors ignored, the DROP may fail when the table does not exist, and only the
        ' CREATE whose column types the database accepts (text or VARCHAR) takes effect. Insert
        ' errors are also passed over silently.
        On Error Resume Next
        Dim Conexion As New Connection
        Conexion.CursorLocation = CursorLocationEnum.adUseClient
        Conexion.Open(NombreCONEXION + NombreBDROL + CONTRASEÑABDROL)
        Dim canter As Long
        Conexion.Execute("drop table rephoras")
        Conexion.Execute("create table rephoras(fecha date,codigo text(10),nombre text(80),entrada text(20),salida text(20),horas text(10))")
        Conexion.Execute("create table rephoras(fecha date,codigo VARCHAR(10),nombre VARCHAR(80),entrada VARCHAR(20),salida VARCHAR(20),horas VARCHAR(10))")
        For canter = 1 To GRILLA.Rows - 1
            ' Writes one row per grid line. The seconds column is not stored, only the hh:mm total
            ' from column 5. Code and name have their quotes doubled.
            Conexion.Execute("insert into rephoras(fecha,codigo,nombre,entrada,salida,horas) values(" & sigfech & Format(DateValue(GRILLA.TextMatrix(canter, 0)), FORMATF) & sigfech & ",'" & Replace(GRILLA.TextMatrix(canter, 1), "'", "''") & "','" & Replace(GRILLA.TextMatrix(canter, 2), "'", "''") & "','" & GRILLA.TextMatrix(canter, 3) & "','" & GRILLA.TextMatrix(canter, 4) & "','" & GRILLA.TextMatrix(canter, 5) & "')")
        Next canter
        Conexion.Close()

        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        ' Starts only after the inserts, so rephoras already holds this run's rows.
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPROLHORAS", AppWinStyle.NormalFocus)

    End Sub
    ''' <summary>
    ''' Reads an "HH:MM" text: characters 1-2 are hours and 4-5 are minutes, and anything after is
    ''' ignored. For example, "07:45" gives 7*3600 + 45*60 = 27900. Empty or non-numeric parts count
    ''' as 0.
    ''' </summary>
    Function h2s(ByVal horas As String) As Double
        Dim conta1 As Double
        Dim conta2 As Double
        conta1 = Val(Mid(horas, 1, 2)) * 3600
        conta2 = Val(Mid(horas, 4, 2)) * 60
        Return conta1 + conta2
    End Function
    ''' <summary>
    ''' Truncates to whole hours and minutes, dropping leftover seconds, and pads each to two
    ''' digits. Hours above 99 get three digits. For example, 27900 gives "07:45" and 360000 gives
    ''' "100:00".
    ''' </summary>
    Function s2h(ByVal segundos As Double) As String

        Dim horasr As Double
        Dim horar As Double
        horasr = Int(segundos / 3600)
        horar = Int((segundos - horasr * 3600) / 60)
        If horasr > 99 Then
            Return Strings.Right("00" & horasr, 3) & ":" & Strings.Right("00" & horar, 2)
        Else
            Return Strings.Right("00" & horasr, 2) & ":" & Strings.Right("00" & horar, 2)
        End If
    End Function


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Only the month and year of the start date are saved for this report. No employee code is
        ' saved.
        SaveSetting(NOMBREINFACO, "ROLES", "MESROL", Month(DTDESDE.Value))
        SaveSetting(NOMBREINFACO, "ROLES", "AÑOROL", Year(DTDESDE.Value))
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" + NOMBREINFACO + "\PrParametros.exe /REPROLTIPOPAGO", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim conta As Long

        Dim miconexion As Connection

        Dim objx As Object

        Dim appexcel As Object


        ' Excel is reached by late binding, so member names on these Object variables are checked
        ' only at run time.
        appexcel = CreateObject("Excel.Application")
        objx = appexcel.Workbooks.Add
        Dim obj As Object
        obj = objx.Worksheets(1)
        obj.Range("A1").Value = EMPRESAACTUAL
        obj.Range("B1").Value = "ROL EMPLEADOS AÑO : " & Year(DTDESDE.Value)
        obj.Range("A4").Value = "CODIGO "
        obj.Range("B4").Value = "NOMBRE"
        obj.Range("C4").Value = "SUELDO Y SALARIOS"
        obj.Range("D4").Value = "HORAS EXTRAS"
        obj.Range("E4").Value = "COMISIONES"
        obj.Range("F4").Value = "VACACIONES"
        obj.Range("G4").Value = "FONDO R."
        obj.Range("H4").Value = "SOBRES,COMIS,VACAC,..."
        obj.Range("I4").Value = "XIII"
        obj.Range("J4").Value = "XIV"
        obj.Range("K4").Value = "APORTE PERS."
        obj.Range("L4").Value = "IMPUESTO RENTA"
        obj.Range("M4").Value = "APORTE PATRONAL"

        ' Headers are on row 4. conta is incremented before each write, so data starts on row 5.
        conta = 4
        miconexion = New Connection
        miconexion.CursorLocation = CursorLocationEnum.adUseClient
        miconexion.Open(NombreCONEXION + NombreBDROL + CONTRASEÑABDROL)

        Dim RegistroEM As New Recordset
        ' Sums each ROL column over the calendar year of the start date, grouped by code and name.
        ' An employee whose name differs between rows therefore appears once per name.
        RegistroEM.Open("select CODIGO,NOMBRE,SUM(TOTALSUELDO) AS TOTALSUELDO1,SUM(VALORHE50) AS VALORHE501,SUM(VALORHE100) AS VALORHE1001,SUM(COMISIONES) AS COMISIONES1,SUM(VACACIONESVALOR) AS VACACIONESVALOR1,SUM(FONDORESERVA) AS FONDORESERVA1,SUM(fondoreservaporpagar) AS fondoreservaporpagar1,SUM(XIII) AS XIII1,SUM(XIIIPORPAGAR) AS XIIIPORPAGAR1,SUM(XIV) AS XIV1,SUM(XIVPORPAGAR) AS XIVPORPAGAR1,SUM(APORTEIESS) AS APORTEIESS1,SUM(IMPUESTORENTA) AS IMPUESTORENTA1,SUM(APORTEPATRONAL) AS APORTEPATRONAL1 from ROL WHERE YEAR(FECHA)=" & Year(DTDESDE.Value) & " GROUP BY CODIGO,NOMBRE", miconexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not RegistroEM.EOF
            conta = conta + 1
            obj.Range("A" & conta).Value = RegistroEM.Fields("CODIGO").Value
            obj.Range("B" & conta).Value = RegistroEM.Fields("NOMBRE").Value
            obj.Range("C" & conta).Value = RegistroEM.Fields("TOTALSUELDO1").Value
            ' Overtime shows the 50 and 100 columns added together.
            obj.Range("D" & conta).Value = RegistroEM.Fields("VALORHE501").Value + RegistroEM.Fields("VALORHE1001").Value
            obj.Range("E" & conta).Value = RegistroEM.Fields("COMISIONES1").Value
            obj.Range("F" & conta).Value = RegistroEM.Fields("VACACIONESVALOR1").Value
            ' Fondo reserva combines the amount paid and the amount por pagar. XIII and XIV below
            ' follow the same pattern.
            obj.Range("G" & conta).Value = RegistroEM.Fields("FONDORESERVA1").Value + RegistroEM.Fields("fondoreservaporpagar1").Value
            ' Column H adds salary, overtime, commissions and vacation. It does not include fondo
            ' reserva or the XIII and XIV amounts.
            obj.Range("H" & conta).Value = RegistroEM.Fields("TOTALSUELDO1").Value + RegistroEM.Fields("VALORHE501").Value + RegistroEM.Fields("VALORHE1001").Value + RegistroEM.Fields("COMISIONES1").Value + RegistroEM.Fields("VACACIONESVALOR1").Value
            obj.Range("I" & conta).Value = RegistroEM.Fields("XIII1").Value + RegistroEM.Fields("XIIIPORPAGAR1").Value
            obj.Range("J" & conta).Value = RegistroEM.Fields("XIV1").Value + RegistroEM.Fields("XIVPORPAGAR1").Value
            obj.Range("K" & conta).Value = RegistroEM.Fields("APORTEIESS1").Value
            obj.Range("L" & conta).Value = RegistroEM.Fields("IMPUESTORENTA1").Value
            obj.Range("M" & conta).Value = RegistroEM.Fields("APORTEPATRONAL1").Value
            RegistroEM.MoveNext()
        Loop
        RegistroEM.Close()
        miconexion.Close()

        ' The workbook is made visible and handed to the user, so Excel stays open after this
        ' method ends.
        appexcel.Visible = True
        appexcel.UserControl = True
        ' Saves to one file per year in the program folder. A COM failure during the save is
        ' ignored, and the workbook stays open unsaved.
        Try
            objx.SaveAs("C:\" & NOMBREINFACO & "\ROLANUAL" & Year(DTDESDE.Value) & ".XLS")
        Catch ex As System.Runtime.InteropServices.COMException
        End Try

    End Sub

    Private Sub cmbmes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmes.SelectedIndexChanged
        Dim mes As Long
        Dim meshasta As Long
        Dim fecdesde As Date
        Dim fechasta As Date
        Dim añompos As Long
        ' Maps the displayed month name to its number. The names must match the items added in the
        ' Load handler.
        Select Case cmbmes.Text
            Case "ENERO"
                mes = 1
            Case "FEBRERO"
                mes = 2
            Case "MARZO"
                mes = 3
            Case "ABRIL"
                mes = 4
            Case "MAYO"
                mes = 5
            Case "JUNIO"
                mes = 6
            Case "JULIO"
                mes = 7
            Case "AGOSTO"
                mes = 8
            Case "SEPTIEMBRE"
                mes = 9
            Case "OCTUBRE"
                mes = 10
            Case "NOVIEMBRE"
                mes = 11
            Case "DICIEMBRE"
                mes = 12
        End Select
        ' The start is day 1 of the chosen month in the current year. The "dd/mm/yyyy" text is
        ' parsed by DateValue, so it relies on a day-first date setting.
        fecdesde = DateValue("01/" & Format(mes, "00") & "/" & Year(Now))
        ' The end is found as day 1 of the next month minus one day. December rolls into January
        ' of the next year, giving 31 December. February gives the 28th or 29th as the year
        ' requires.
        If mes = 12 Then
            meshasta = 1
            añompos = Now.Year + 1
        Else
            meshasta = mes + 1
            añompos = Now.Year
        End If
        fechasta = DateValue("01/" & Format(meshasta, "00") & "/" & añompos)

        fechasta = DateAdd(DateInterval.Day, -1, fechasta)
        DTDESDE.Value = fecdesde
        DTHASTA.Value = fechasta
    End Sub
End Class
