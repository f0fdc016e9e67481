''' <summary>
''' Generar rol: the month's payroll row (rol, dated the month's last day) of each active employee,
''' by the formulas the settings screen shows under "Formulas usadas" (FrmHerrParam, Roles tab) with
''' the percentages and basic salary of configurarol. No overtime, commission or income tax is
''' entered anywhere, so h50 and h100 are 0 and the base is the employee's salary (the category's,
''' as FrmRolEmpNuevo takes it). An employee who accumulates the reserve fund, XIII or XIV gets it
''' in the "por pagar" column, otherwise in the paid one. Generating a month again replaces it.
''' </summary>
Public Class FrmRolGenerar

    Private Sub FrmRolGenerar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        dtmes.Value = Now.Date
        ListarRol()
    End Sub

    Private Function FinDeMes() As Date
        Return DateSerial(dtmes.Value.Year, dtmes.Value.Month + 1, 0)
    End Function

    Private Sub ListarRol()
        Listar(DataGridView1, BaseRol, "select codigo as CODIGO,nombre as NOMBRE,totalsueldo as SUELDO,fondoreserva as FRESERVA,fondoreservaporpagar as FRESERVA_X_PAGAR,xiii as XIII,xiiiporpagar as XIII_X_PAGAR,xiv as XIV,xivporpagar as XIV_X_PAGAR,vacacionesvalor as VACACIONES,aporteiess as APORTE_PERSONAL,aportepatronal as APORTE_PATRONAL from rol where fecha=? order by nombre", FinDeMes())
    End Sub

    Private Sub dtmes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtmes.ValueChanged
        ListarRol()
    End Sub

    ' Valor del concepto en configurarol; 0 si no existe.
    Private Function Concepto(ByVal nombre As String) As Double
        Dim dt As DataTable = TablaDe(BaseRol, "select valor from configurarol where concepto=?", nombre)
        Return If(dt.Rows.Count > 0, Val(dt.Rows(0)("valor") & ""), 0)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fecha As Date = FinDeMes()
        If TablaDe(BaseRol, "select codigo from rol where fecha=?", fecha).Rows.Count > 0 Then
            If MsgBox("Ya existe el rol de " & Format(fecha, "MM/yyyy") & ", desea generarlo de nuevo", MsgBoxStyle.YesNo, "Generar rol") = MsgBoxResult.No Then Exit Sub
        End If
        Dim personal As Double = Concepto("% AP PERSONAL") / 100
        Dim patronal As Double = Concepto("% AP PATRONAL") / 100
        Dim xiv As Double = Math.Round(Concepto("BASICO") / 12, 2)
        EjecutarEn(BaseRol, "delete from rol where fecha=?", fecha)
        For Each emp As DataRow In TablaDe(BaseRol, "select codigo,nombre,sueldo,inactivo,acumulafreserva,acumulaxiii,acumulaxiv from personal order by codigo").Rows
            If Val(emp("inactivo") & "") <> 0 Then Continue For
            Dim base As Double = Val(emp("sueldo") & "")
            Dim doceavo As Double = Math.Round(base / 12, 2)
            Dim fondo As Boolean = Val(emp("acumulafreserva") & "") <> 0
            Dim xiii As Boolean = Val(emp("acumulaxiii") & "") <> 0
            Dim acumulaxiv As Boolean = Val(emp("acumulaxiv") & "") <> 0
            EjecutarEn(BaseRol, "insert into rol(codigo,nombre,fecha,totalsueldo,valorhe50,valorhe100,comisiones,impuestorenta,vacacionesvalor,fondoreserva,fondoreservaporpagar,xiii,xiiiporpagar,xiv,xivporpagar,aporteiess,aportepatronal) values(?,?,?,?,0,0,0,0,?,?,?,?,?,?,?,?,?)",
                       emp("codigo") & "", emp("nombre") & "", fecha, base, Math.Round(base / 24, 2),
                       If(fondo, 0, doceavo), If(fondo, doceavo, 0), If(xiii, 0, doceavo), If(xiii, doceavo, 0), If(acumulaxiv, 0, xiv), If(acumulaxiv, xiv, 0),
                       Math.Round(base * personal, 2), Math.Round(base * patronal, 2))
        Next
        RegistrarAuditoria(Format(fecha, "MM/yyyy"), "GENERAR ROL", "PERSONAL", usuario)
        MsgBox("Rol de " & Format(fecha, "MM/yyyy") & " generado", MsgBoxStyle.Information, "Generar rol")
        ListarRol()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not ConfirmaEliminar() Then Exit Sub
        EjecutarEn(BaseRol, "delete from rol where fecha=?", FinDeMes())
        ListarRol()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
