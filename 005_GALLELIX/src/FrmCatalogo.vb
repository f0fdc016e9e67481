''' <summary>
''' A code table kept in a grid, as FrmProvincias keeps provincias: Ins adds a record (one InputBox
''' per column), Enter changes the other columns of the current record, Supr deletes it. The SRI
''' catalogue screens inherit it, each with its table and columns (the first one is the code).
''' </summary>
Public MustInherit Class FrmCatalogo
    Private ReadOnly tabla As String
    Private ReadOnly columnas() As String

    Protected Sub New(ByVal tabla As String, ByVal columnas As String)
        InitializeComponent()
        Me.tabla = tabla
        Me.columnas = Split(columnas, ",")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmCatalogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Cargar()
    End Sub

    Private Sub Cargar()
        LlenarGrilla(GRILLA, BaseEmpresa(), "select " & Join(columnas, ",") & " from " & tabla & " order by " & columnas(0), UCase(Join(columnas, "                              |")) & "                              ")
    End Sub

    Private Sub GRILLA_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles GRILLA.KeyDownEvent
        Dim valores(columnas.Length - 1) As Object
        Dim c As Integer
        If e.keyCode = Keys.Insert Then
            For c = 0 To columnas.Length - 1
                valores(c) = InputBox("Ingrese " & columnas(c), Me.Text)
            Next
            If Trim(valores(0)) = "" Then Exit Sub
            EjecutarEn(BaseEmpresa(), "insert into " & tabla & "(" & Join(columnas, ",") & ") values(?" & Replace(Space(columnas.Length - 1), " ", ",?") & ")", valores)
            Cargar()
        End If
        If GRILLA.Row < 1 Then Exit Sub
        Dim codigo As String = GRILLA.TextMatrix(GRILLA.Row, 0)
        If e.keyCode = Keys.Enter Then
            ' An empty answer keeps the value shown.
            Dim cambios As String = ""
            For c = 1 To columnas.Length - 1
                valores(c - 1) = InputBox("Modifique " & columnas(c) & " de " & codigo, Me.Text, GRILLA.TextMatrix(GRILLA.Row, c))
                If valores(c - 1) = "" Then valores(c - 1) = GRILLA.TextMatrix(GRILLA.Row, c)
                cambios = cambios & IIf(c > 1, ",", "") & columnas(c) & "=?"
            Next
            valores(columnas.Length - 1) = codigo
            EjecutarEn(BaseEmpresa(), "update " & tabla & " set " & cambios & " where " & columnas(0) & "=?", valores)
            Cargar()
        End If
        If e.keyCode = Keys.Delete Then
            If MsgBox("Borrar registro " & codigo, MsgBoxStyle.YesNo, "Informacion") = vbYes Then
                EjecutarEn(BaseEmpresa(), "delete from " & tabla & " where " & columnas(0) & "=?", New Object() {codigo})
                Cargar()
            End If
        End If
    End Sub
End Class
