''' <summary>
''' Withholding percentage → ledger account of purchases (tables compracuentaretrenta and
''' compracuentaretiva), the accounts GuardarCompra posts each withholding to. FrmHerrConfVentaRet
''' is the same screen for sales (prefijo "venta").
''' </summary>
Public Class FrmHerrConfCompraRet
    ''' <summary>
    ''' Table-name prefix that Tabla builds on; FrmHerrConfVentaRet sets it to "venta" in its
    ''' constructor, before the form loads.
    ''' </summary>
    Protected prefijo As String = "compra"
    ''' <summary>
    ''' Percentage of the row picked in the grid, or empty in new-entry mode; Guardar and Eliminar
    ''' use it to find the row to replace or remove.
    ''' </summary>
    Dim porcentajeanterior As String

    Private Function Tabla() As String
        ' Prefix plus option: "compra" with optrenta checked gives compracuentaretrenta, otherwise
        ' compracuentaretiva.
        Return prefijo & "cuentaret" & IIf(optrenta.Checked, "renta", "iva")
    End Function

    Private Sub FrmHerrConfCompraRet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grilla.FormatString = "PORCENTAJE     |CUENTA                      "
        ' If this changes the option, its CheckedChanged handler also runs Nuevo before the call
        ' below.
        optrenta.Checked = True
        Nuevo()
    End Sub

    ''' <summary>
    ''' Any change of optrenta switches the table Tabla names, so the form is reset and the grid
    ''' reloaded from the other table.
    ''' </summary>
    Private Sub optrenta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optrenta.CheckedChanged
        Nuevo()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Nuevo()
    End Sub

    Sub Nuevo()
        ' An empty previous percentage marks new-entry mode; Eliminar stays disabled until a grid
        ' row is picked.
        porcentajeanterior = ""
        txtporcentaje.Text = ""
        txtcuenta.Text = ""
        Button1.Text = "Guardar"
        Button3.Enabled = False
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select porcentaje,cuenta from " & Tabla() & " order by porcentaje")
        ' One row keeps only the header; each record then adds a row, so two percentages give Rows
        ' = 3.
        grilla.Rows = 1
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs.Fields("porcentaje").Value
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("cuenta").Value & ""
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub

    ' A row of the list is taken to be changed or deleted.
    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        ' Row 0 is the header, so clicks on it are ignored.
        If grilla.Row < 1 Then Exit Sub
        porcentajeanterior = grilla.TextMatrix(grilla.Row, 0)
        txtporcentaje.Text = porcentajeanterior
        txtcuenta.Text = grilla.TextMatrix(grilla.Row, 1)
        Button1.Text = "Actualizar"
        Button3.Enabled = True
    End Sub

    Private Sub txtcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcuenta.KeyDown
        If e.KeyCode = Keys.F1 Then ElegirEnLista(txtcuenta, ListaCuentasMovimiento, "CUENTA            |  NOMBRE DE CUENTA                                ", NombreBDCON, CONTRASEÑABDCON)
    End Sub

    ' Guardar / Actualizar: one account per percentage, so the row of the typed percentage and the
    ' one being changed give way to the new row.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val gives 0 for a blank or non-numeric percentage, so both are refused here along with
        ' an empty account.
        If Val(txtporcentaje.Text) = 0 Or Trim(txtcuenta.Text) = "" Then
            MsgBox("Ingrese el porcentaje y la cuenta", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' Deleting both the typed and the previous percentage lets an edit move a row: changing 8
        ' to 10 removes the old 8 and any existing 10 before 10 is inserted.
        EjecutarMdl(cn, "delete from " & Tabla() & " where porcentaje=? or porcentaje=?", Val(txtporcentaje.Text), Val(porcentajeanterior))
        EjecutarMdl(cn, "insert into " & Tabla() & "(porcentaje,cuenta) values(?,?)", Val(txtporcentaje.Text), Trim(txtcuenta.Text))
        cn.Close()
        MsgBox("Datos Actualizados", MsgBoxStyle.Information, "Informacion")
        ' Nuevo reloads the grid and returns the form to new-entry mode.
        Nuevo()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' Only the percentage picked in the grid is removed; Button3 is enabled only after such a
        ' pick.
        EjecutarMdl(cn, "delete from " & Tabla() & " where porcentaje=?", Val(porcentajeanterior))
        cn.Close()
        Nuevo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
