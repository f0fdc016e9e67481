' When the form loads, it moves to the top-left corner of the screen. It then opens an ADO
' connection with a client-side cursor, using the three shared connection-string pieces. Finally
' it copies every TIPOFLUJO row, sorted by CUENTA, into grid columns 0 to 2 below the header row.
Imports ADODB
Public Class FrmContaTipoFlujo
    Private Sub FrmContaTipoFlujo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        Dim oconsulta As New ADODB.Connection
        Dim rs As ADODB.Recordset
        oconsulta.CursorLocation = CursorLocationEnum.adUseClient
        oconsulta.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)

        rs = New ADODB.Recordset
        rs.Open("select CUENTA,DESCRIPCION,TIPOIE from TIPOFLUJO ORDER BY CUENTA", oconsulta, ADODB.CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' Setting Rows to 1 keeps only the header row, so the first record lands in row 1 and each
        ' later record in the new row added ahead of it.
        grilla.Rows = 1
        Do While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs.Fields("CUENTA").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("DESCRIPCION").Value
            grilla.TextMatrix(grilla.Rows - 1, 2) = rs.Fields("TIPOIE").Value
            rs.MoveNext()
        Loop
        rs.Close()
        oconsulta.Close()
    End Sub
End Class
