''' <summary>
''' The chart of accounts (cuentas): the grid lists every account; a click on it, or Enter on a code
''' typed or pasted (the global search copies it), shows that account; Guardar adds or changes it,
''' Eliminar deletes it. An account under another (1.01.05 under 1.01) needs that summary account
''' (tipo R) first; its level is the number of parts of its code.
''' </summary>
Public Class FrmCuentaNuevo

    ''' <summary>
    ''' Places the form at the top-left corner and fills the grid. The detail fields stay empty
    ''' until a row is clicked or Enter is pressed in the code box.
    ''' </summary>
    Private Sub FrmCuentaNuevo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 1
        Me.Left = 1
        CargarCuentas()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid in code order. It runs on load and again after each save or delete.
    ''' The account code must stay the first selected field, because grilla_ClickEvent reads it from
    ''' column 0.
    ''' </summary>
    Private Sub CargarCuentas()
        LlenarGrilla(grilla, BaseContable(), "select cuenta,nombrecuenta,tipo,tipocuenta,saldoinicial from cuentas order by cuenta", "CUENTA              |NOMBRE                                              |TIPO  |TIPO CUENTA    |SALDO INICIAL  ")
    End Sub

    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        ' Rows below 1 are ignored, so only data rows load an account.
        If grilla.Row < 1 Then Exit Sub
        txtcuenta.Text = grilla.TextMatrix(grilla.Row, 0)
        PresentarCuenta()
    End Sub

    Private Sub txtcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        If e.KeyCode = Keys.Enter Then PresentarCuenta()
    End Sub

    ''' <summary>
    ''' Looks up the trimmed code. When it is found, every field is filled. When it is not, only the
    ''' button caption changes and the other boxes keep what they held.
    ''' </summary>
    Private Sub PresentarCuenta()
        Dim cn As ADODB.Connection = ConectarMdl(BaseContable())
        Dim rs As New ADODB.Recordset
        rs.Open(ComandoConParametros(cn, "select nombrecuenta,tipo,tipocuenta,saldoinicial from cuentas where cuenta=?", Trim(txtcuenta.Text)))
        If Not rs.EOF Then
            ' Appending "" turns a Null field into empty text, so the assignment does not fail.
            txtnombre.Text = rs.Fields("nombrecuenta").Value & ""
            cmbtipo.Text = rs.Fields("tipo").Value & ""
            cmbtipocuenta.Text = rs.Fields("tipocuenta").Value & ""
            txtsaldoinicial.Text = rs.Fields("saldoinicial").Value & ""
            ' The caption is only a hint. Button1_Click checks again on its own whether the row
            ' exists.
            Button1.Text = "Actualizar"
        Else
            Button1.Text = "Guardar"
        End If
        rs.Close()
        cn.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cuenta As String = Trim(txtcuenta.Text)
        ' The initial balance is not required, because Val turns empty text into 0.
        If cuenta = "" Or Trim(txtnombre.Text) = "" Or cmbtipo.Text = "" Or cmbtipocuenta.Text = "" Then
            MsgBox("Ingrese la cuenta, el nombre, el tipo y el tipo de cuenta", MsgBoxStyle.Information, "Cuentas")
            Exit Sub
        End If
        Dim cn As ADODB.Connection = ConectarMdl(BaseContable())
        Dim rs As New ADODB.Recordset
        If InStr(cuenta, ".") > 0 Then
            ' The parent is the code before the last dot, so 1.01.05 gives 1.01. Only that direct
            ' parent is checked.
            Dim padre As String = Mid(cuenta, 1, InStrRev(cuenta, ".") - 1)
            rs.Open(ComandoConParametros(cn, "select cuenta from cuentas where cuenta=? and tipo='R'", padre))
            If rs.EOF Then
                rs.Close()
                cn.Close()
                MsgBox("No existe la cuenta de resumen " & padre & ", registrela primero", MsgBoxStyle.Critical, "Cuentas")
                Exit Sub
            End If
            rs.Close()
        End If
        ' Opened static and optimistic so the row can be edited. A missing code gets a new row
        ' keyed by it, and an existing row is overwritten with the key unchanged.
        rs.Open(ComandoConParametros(cn, "select * from cuentas where cuenta=?", cuenta), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("cuenta").Value = cuenta
        End If
        rs.Fields("nombrecuenta").Value = Trim(txtnombre.Text)
        rs.Fields("tipo").Value = cmbtipo.Text
        rs.Fields("tipocuenta").Value = cmbtipocuenta.Text
        ' Split("1.01.05", ".") gives three parts, so UBound is 2 and nivel is 3. A code without
        ' dots gets level 1.
        rs.Fields("nivel").Value = UBound(Split(cuenta, ".")) + 1
        rs.Fields("saldoinicial").Value = Val(txtsaldoinicial.Text)
        rs.Update()
        rs.Close()
        cn.Close()
        MsgBox("Cuenta guardada " & cuenta, MsgBoxStyle.Information, "Cuentas")
        CargarCuentas()
        ' The code now exists, so a second click updates it instead of adding it.
        Button1.Text = "Actualizar"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(txtcuenta.Text) = "" Then Exit Sub
        If MsgBox("Eliminar la cuenta " & txtcuenta.Text, MsgBoxStyle.YesNo, "Cuentas") = MsgBoxResult.No Then Exit Sub
        ' Deletes by the trimmed code, then clears the form and reloads the grid.
        Borrar(BaseContable(), "cuentas", "cuenta", Trim(txtcuenta.Text))
        Button4_Click(Nothing, Nothing)
        CargarCuentas()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Limpiar_Textos(Me)
        ' The combos are reset here so that no type stays selected after clearing.
        cmbtipo.SelectedIndex = -1
        cmbtipocuenta.SelectedIndex = -1
        Button1.Text = "Guardar"
        txtcuenta.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
