''' <summary>
''' Generar rol: the month's payroll row (rol, dated the month's last day) of each active employee,
''' by the formulas the settings screen shows under "Formulas usadas" (FrmHerrParam, Roles tab) with
''' configurarol's contribution percentages (APORTE PERSONAL IESS, APORTE PATRONAL IESS) and basic
''' wage (SALARIO BASICO UNIFICADO). No overtime, commission or income tax is
''' entered anywhere, so h50 and h100 are 0 and the base is the employee's salary (the category's,
''' as FrmRolEmpNuevo takes it). An employee who accumulates the reserve fund, XIII or XIV gets it
''' in the "por pagar" column, otherwise in the paid one. Generating a month again replaces it.
''' </summary>
Public Class FrmRolGenerar

    Private Sub FrmRolGenerar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtmes.Value = Now.Date
        PrepararMantenimiento(Me, Nothing, AddressOf Generar, Nothing)
        AddHandler Button3.Click, AddressOf Eliminar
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

    ' Un campo numerico; vacio o nulo es 0.
    Private Function Numero(ByVal valor As Object) As Double
        Return If(IsDBNull(valor) OrElse Trim(valor & "") = "", 0, CDbl(valor))
    End Function

    ' Valor del concepto en configurarol; 0 si no existe.
    Private Function Concepto(ByVal nombre As String) As Double
        Dim fila As DataRow = FilaDe(BaseRol, "select valor from configurarol where concepto=?", nombre)
        Return If(fila Is Nothing, 0, Numero(fila(0)))
    End Function

    Private Sub Generar()
        Dim fecha As Date = FinDeMes()
        If TextoDe(BaseRol, "select codigo from rol where fecha=?", fecha) <> "" Then
            If MsgBox("Ya existe el rol de " & Format(fecha, "MM/yyyy") & ", desea generarlo de nuevo", MsgBoxStyle.YesNo, "Generar rol") = MsgBoxResult.No Then Exit Sub
        End If
        Dim personal As Double = Concepto("APORTE PERSONAL IESS") / 100
        Dim patronal As Double = Concepto("APORTE PATRONAL IESS") / 100
        Dim xiv As Double = Math.Round(Concepto("SALARIO BASICO UNIFICADO") / 12, 2)
        Borrar(BaseRol, "rol", "fecha", fecha)
        For Each emp As DataRow In TablaDe(BaseRol, "select codigo,nombre,sueldo,inactivo,acumulafreserva,acumulaxiii,acumulaxiv from personal order by codigo").Rows
            If Numero(emp("inactivo")) <> 0 Then Continue For
            Dim base As Double = Numero(emp("sueldo"))
            Dim doceavo As Double = Math.Round(base / 12, 2)
            Dim fondo As Boolean = Numero(emp("acumulafreserva")) <> 0
            Dim xiii As Boolean = Numero(emp("acumulaxiii")) <> 0
            Dim acumulaxiv As Boolean = Numero(emp("acumulaxiv")) <> 0
            EjecutarEn(BaseRol, "insert into rol(codigo,nombre,fecha,totalsueldo,valorhe50,valorhe100,comisiones,impuestorenta,vacacionesvalor,fondoreserva,fondoreservaporpagar,xiii,xiiiporpagar,xiv,xivporpagar,aporteiess,aportepatronal) values(?,?,?,?,0,0,0,0,?,?,?,?,?,?,?,?,?)",
                       emp("codigo") & "", emp("nombre") & "", fecha, base, Math.Round(base / 24, 2),
                       If(fondo, 0, doceavo), If(fondo, doceavo, 0), If(xiii, 0, doceavo), If(xiii, doceavo, 0), If(acumulaxiv, 0, xiv), If(acumulaxiv, xiv, 0),
                       Math.Round(base * personal, 2), Math.Round(base * patronal, 2))
        Next
        RegistrarAuditoria(Format(fecha, "MM/yyyy"), "GENERAR ROL", "PERSONAL", usuario)
        MsgBox("Rol de " & Format(fecha, "MM/yyyy") & " generado", MsgBoxStyle.Information, "Generar rol")
        ListarRol()
    End Sub

    ' Borra el rol del mes.
    Private Sub Eliminar()
        If MsgBox("Desea eliminar el rol de " & Format(FinDeMes(), "MM/yyyy"), MsgBoxStyle.YesNo, "Generar rol") = MsgBoxResult.No Then Exit Sub
        Borrar(BaseRol, "rol", "fecha", FinDeMes())
        ListarRol()
    End Sub
End Class
