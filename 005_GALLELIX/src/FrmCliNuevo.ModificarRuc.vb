Imports System.Data.OleDb
Imports ADODB ' Libreria Microsot ActiveX Data Objects 2.8
Partial Public Class FrmCliNuevo
    Inherits System.Windows.Forms.Form

    Private com As OleDbCommand
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses in this class's partial files can attach to them;
    ''' Button1's text, Guardar or Actualizar, tells which save mode the form is in.
    ''' </summary>
    Friend WithEvents txttelefono2 As System.Windows.Forms.TextBox
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtdireccion As System.Windows.Forms.TextBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents txtci As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Replaces a customer's RUC/CI, the key of clientes, in that table and in every listed table
    ''' that refers to it, across the company and accounting databases, each under its own
    ''' transaction.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ''' Modificacion del ruc solo cuando estamos en modo actualizar
        If Trim(txtci.Text) = "" Then
        Else
            ' Runs only in Actualizar mode, that is, after a stored customer has been loaded.
            If Button1.Text <> "Actualizar" Then Exit Sub
            ' CON works on the company database and COND on the accounting one; both use
            ' client-side cursors.
            Dim CON As New Connection
            Dim COND As New Connection
            Dim RES As Recordset
            ' Declared without a type, so both are Object; RUCNUE holds the InputBox text.
            Dim RUCANT, RUCNUE
            ' In this Dim both names get the type String.
            Dim RUCANTSQL, RUCNUESQL As String
            CON.CursorLocation = CursorLocationEnum.adUseClient
            CON.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBD & Mdlprincipal.contraseñabd)
            COND.CursorLocation = CursorLocationEnum.adUseClient
            COND.Open(Mdlprincipal.NombreCONEXION & Mdlprincipal.NombreBDCON & CONTRASEÑABDCON)
            Try
                If MsgBox("Desea Modificar RUC/CI del cliente S/N", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Información") = MsgBoxResult.Yes Then
                    RUCANT = txtci.Text
                    ' Doubling single quotes lets the RUC sit inside a quoted SQL literal, e.g.
                    ' O'K becomes O''K.
                    RUCANTSQL = Replace(CStr(RUCANT), "'", "''")
                    ' Both transactions open before the first read, and every exit from here on
                    ' rolls both back and closes both connections.
                    CON.BeginTrans()
                    COND.BeginTrans()
                    RES = New Recordset
                    ' The RUC on screen must match a stored customer, or nothing changes.
                    RES.Open("select * from clientes WHERE RUC='" & RUCANTSQL & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If RES.EOF Then
                        MsgBox("RUC/CI no encontrado", MsgBoxStyle.Information, "Información")
                        RES.Close()
                        CON.RollbackTrans()
                        COND.RollbackTrans()
                        CON.Close()
                        COND.Close()
                        Exit Sub
                    End If
                    ' The first recordset is closed before the InputBox, so nothing stays open
                    ' while the user types.
                    RES.Close()
                    ' A cancelled or blank InputBox returns empty text, which ends the change.
                    RUCNUE = InputBox("Ingrese el nuevo RUC/CI del cliente ", "Actualizar RUC/CI", "", -1, -1)
                    If Trim(RUCNUE) = "" Then
                        CON.RollbackTrans()
                        COND.RollbackTrans()
                        CON.Close()
                        COND.Close()
                        Exit Sub
                    End If
                    ' The new RUC must differ from the old one after trimming both.
                    If Trim(RUCNUE) = Trim(txtci.Text) Then
                        MsgBox("Tiene que poner diferente el numero de ruc nuevo, imposible continuar")
                        CON.RollbackTrans()
                        COND.RollbackTrans()
                        CON.Close()
                        COND.Close()
                        Exit Sub
                    End If
                    RUCNUESQL = Replace(CStr(RUCNUE), "'", "''")
                    RES = New Recordset
                    ' The new RUC is applied to clientes only if no customer already holds it.
                    RES.Open("select * from clientes WHERE RUC='" & RUCNUESQL & "'", CON, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If RES.EOF Then
                        ' Only the key column of the customer row changes; every other field stays
                        ' as it was.
                        CON.Execute("update clientes set ruc='" & RUCNUESQL & "' where ruc='" & RUCANTSQL & "'")
                    Else
                        CON.Execute("delete from clientes where ruc='" & RUCANTSQL & "'")
                        MsgBox("Ruc existente, imposible continuar")
                        RES.Close()
                        ' A RUC already in use rolls back every statement of both transactions, so
                        ' no row is changed.
                        CON.RollbackTrans()
                        COND.RollbackTrans()
                        CON.Close()
                        COND.Close()
                        Exit Sub
                    End If
                    RES.Close()
                    ' Moves the customer's references in the company database: the account, note,
                    ' advance, sale, sales note, delivery note, proforma and credit note tables,
                    ' each keyed by its cliente column.
                    CON.Execute("update clientecuenta set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update clientenotacuenta set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")

                    CON.Execute("update clientecuentane set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update clientecuentapr set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update clientecuentanc set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update CLIENTECUENTANCNE set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update CLIENTECUENTANCNV set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update ClienteAnticipos set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update clientecuentanotadebito set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update egresocab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update notaventacab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update notaentregacab  set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")

                    CON.Execute("update proformacab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update notacreditocab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update notacreditonvcab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    CON.Execute("update notacreditonecab set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    ' This table names the customer in a ruc column instead of cliente.
                    CON.Execute("update RETIENEDESPUESFACT set ruc='" & RUCNUESQL & "' where ruc='" & RUCANTSQL & "'")

                    ' The accounting database's sale and income vouchers refer to the customer
                    ' too, so they move under COND's transaction.
                    COND.Execute("update comprobanteventac set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")
                    COND.Execute("update comprobanteingc set cliente='" & RUCNUESQL & "' where cliente='" & RUCANTSQL & "'")

                    ' The commits come only after every update ran without error: company first,
                    ' then accounting.
                    CON.CommitTrans()
                    COND.CommitTrans()
                    CON.Close()
                    COND.Close()
                    MsgBox("RUC/CI actualizado", MsgBoxStyle.Information, "Información")
                    ' The form now shows the new RUC, and PresentarCli reloads the customer under
                    ' it.
                    txtci.Text = RUCNUE
                    PresentarCli()
                End If
            Catch ex As Exception
                ' Any error before the commits rolls back both transactions and closes both
                ' connections.
                CON.RollbackTrans()
                COND.RollbackTrans()
                CON.Close()
                COND.Close()
                ' The message text comes from Err, which Visual Basic fills from the caught
                ' exception.
                MsgBox("Se produjo un error" & Err.Description, MsgBoxStyle.Critical, "titulo")
            End Try
        End If
    End Sub

    Private Sub CMBTIPOID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBTIPOID.SelectedIndexChanged

    End Sub

    Private Sub txtnombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
        ' Lets through letters, digits, spaces and backspace and drops any other typed key, such
        ' as '.', '-' or '&'.
        If Char.IsLetter(e.KeyChar) = False And e.KeyChar & "" <> " " And e.KeyChar <> Microsoft.VisualBasic.vbBack Then
            If Char.IsNumber(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtnombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnombre.TextChanged

    End Sub

    Private Sub CMBCORREOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBCORREOS.SelectedIndexChanged
        ' Appends the chosen item to whatever is already typed, then returns focus so typing
        ' continues after it; choosing twice appends twice.
        txtemail.Text = txtemail.Text + CMBCORREOS.Text
        txtemail.Focus()
    End Sub

    Private Sub TXTCODPROVINCIA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXTCODPROVINCIA.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' The province list comes from the accounting database; PresentarLista leaves the
            ' choice in the shared CodigoSeleccionado.
            PresentarLista("select codigo,nombre from provincias order by codigo ", "CODIGO         |  NOMBRE                                 ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                TXTCODPROVINCIA.Text = CodigoSeleccionado
                ' Clearing the shared selection keeps it from leaking into the next list that
                ' reads it.
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

    End Sub

    Private Sub TXTCODPROVINCIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCODPROVINCIA.TextChanged

    End Sub

    Private Sub TXTCODCANTON_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXTCODCANTON.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' Same pattern for cantons: the code goes in only when the list returned a choice.
            PresentarLista("select codigo,nombre from CANTONES order by codigo ", "CODIGO         |  NOMBRE                                 ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                TXTCODCANTON.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If

    End Sub

    Private Sub TXTCODCANTON_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCODCANTON.TextChanged

    End Sub

    Private Sub TXTCODPARROQUIA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXTCODPARROQUIA.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The same again for parishes, also from the accounting database.
            PresentarLista("select codigo,nombre from PARROQUIAS order by codigo ", "CODIGO         |  NOMBRE                                 ", NombreBDCON, CONTRASEÑABDCON)
            If CodigoSeleccionado <> "" Then
                TXTCODPARROQUIA.Text = CodigoSeleccionado
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            End If
        End If
    End Sub

    Private Sub TXTCODPARROQUIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCODPARROQUIA.TextChanged

    End Sub

    Private Sub txtemail_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles txtemail.Layout

    End Sub

    Private Sub txtemail_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.LostFocus
        ' The email is kept in lower case, applied whenever the box loses focus.
        txtemail.Text = LCase(txtemail.Text)
    End Sub

    Private Sub txtemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Fills a sample customer for demonstrations after a yes; only identity, name, trade name,
        ' address, phones and email are set, and the other fields keep what they held.
        If MsgBox("Cargar Datos ejemplo para demostracion", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            txtci.Text = "0100000001"
            txtnombre.Text = "PEREZ JUAN"
            txtrazonsocial.Text = "COMERCIAL EJEMPLO"
            txtdireccion.Text = "AV. PRINCIPAL 100"
            txttelefono.Text = "072000000"
            txttelefono2.Text = "072000001"
            txtemail.Text = "cliente@correo.example"
        End If
    End Sub
End Class
