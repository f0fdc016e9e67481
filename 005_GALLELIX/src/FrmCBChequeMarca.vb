''' <summary>
''' The issued cheques not yet voided nor marked in the given column (debitado, acreditado or
''' anulado); the button marks the cheque of the current row 'SI' there. The reconciliation
''' summary (FrmCBResumenConciliacion) and the bank reports read these marks. The screens of
''' Bancos › Cheques inherit it, each with its column.
''' </summary>
Public MustInherit Class FrmCBChequeMarca
    Private ReadOnly campo As String

    Protected Sub New(ByVal campo As String, ByVal accion As String)
        InitializeComponent()
        Me.campo = campo
        Button1.Text = accion
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmCBChequeMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Cargar()
    End Sub

    Private Sub Cargar()
        LlenarGrilla(grilla, BaseContable(), "select banco,numerocuenta,chequenumero,fechaencheque,nombre,valor from cheques where emitido='SI' and anulado='NO' and " & campo & "='NO' order by banco,numerocuenta,fechaencheque", "BANCO           |CUENTA          |CHEQUE     |FECHA         |NOMBRE                              |VALOR        ")
        If grilla.Rows > 1 Then grilla.Row = 1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If grilla.Row < 1 Or grilla.Row > grilla.Rows - 1 Then
            MsgBox("Escoja el cheque", MsgBoxStyle.Information, "Cheques")
            Exit Sub
        End If
        Dim fila As Integer = grilla.Row
        If MsgBox(Button1.Text & " el cheque " & grilla.TextMatrix(fila, 2) & " de " & grilla.TextMatrix(fila, 0), MsgBoxStyle.YesNo, "Cheques") = MsgBoxResult.No Then Exit Sub
        EjecutarEn(BaseContable(), "update cheques set " & campo & "='SI' where banco=? and numerocuenta=? and chequenumero=?", grilla.TextMatrix(fila, 0), grilla.TextMatrix(fila, 1), grilla.TextMatrix(fila, 2))
        Cargar()
    End Sub
End Class
