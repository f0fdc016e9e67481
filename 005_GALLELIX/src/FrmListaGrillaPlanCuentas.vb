''' <summary>
''' Shows the chart of accounts in the flex grid `g` and lets the user pick one, filtering on each
''' change of `text1`. Each rebuild drops and refills the table `rcuentas`, then copies its distinct
''' rows into the grid. With a filter, only accounts of type M match, and each one's parent of type
''' R is added above it. Double-click or Enter on an M row stores its code and name in
''' `CodigoSeleccionado` and `DescripcionSeleccionado` and closes the form. Escape blanks both
''' values first.
''' </summary>
Public Class FrmListaGrillaPlanCuentas

    Private Sub FrmListaGrillaPlanCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        text1.Text = ""
        g.FormatString = "CUENTA          |  NOMBRE                                                                                                                                | TIPO    "



        Me.ActiveControl = text1

    End Sub

    Private Sub g_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.DblClick
        ' Column 2 holds the account type, and only type M can be chosen. Any other row keeps the
        ' form open with an error message.
        If g.TextMatrix(g.Row, 2) = "M" Then
            CodigoSeleccionado = g.TextMatrix(g.Row, 0)
            DescripcionSeleccionado = g.TextMatrix(g.Row, 1)
            Me.Close()
        Else
            MsgBox("Cuenta no es de movimiento", MsgBoxStyle.Critical, "Informacion")

        End If
    End Sub

    Private Sub g_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.Enter

    End Sub

    Private Sub g_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g.KeyDownEvent
        ' Escape blanks both selection values before closing, so an empty `CodigoSeleccionado`
        ' marks a cancelled pick.
        If e.keyCode = Keys.Escape Then
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
            Me.Close()
        End If
        If e.keyCode = Keys.Enter Then
            If g.TextMatrix(g.Row, 2) = "M" Then
                CodigoSeleccionado = g.TextMatrix(g.Row, 0)
                DescripcionSeleccionado = g.TextMatrix(g.Row, 1)
                Me.Close()
            Else
                MsgBox("Cuenta no es de movimiento", MsgBoxStyle.Critical, "Informacion")

            End If
        End If

    End Sub

    Private Sub text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        If e.KeyCode = Keys.Escape Then
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
            Me.Close()
        End If
        ' Up moves focus to the grid with TAB, places the row at the last line and then sends
        ' DOWN.
        If e.KeyCode = Keys.Up Then
            SendKeys.Send("{TAB}")
            g.Row = g.Rows - 1
            SendKeys.Send("{DOWN}")
        End If
        ' The `g.Rows > 1` test skips the jump when the grid holds only its header row.
        If e.KeyCode = Keys.Down AndAlso g.Rows > 1 Then
            SendKeys.Send("{TAB}")
            g.Row = 1
            SendKeys.Send("{DOWN}")
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote so text can sit inside a quoted SQL literal. For example, O'Brien
    ''' becomes O''Brien. Appending "" turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Replace(valor & "", "'", "''")
    End Function

    Private Sub text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles text1.TextChanged
        g.Visible = False
        Dim q As String
        Dim tam As String
        Dim objconexion As New ADODB.Connection
        Dim orecordset As ADODB.Recordset
        Dim orecordset2 As ADODB.Recordset
        Dim INICIO As Long


        objconexion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        objconexion.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)
        ' The drop fails when `rcuentas` does not exist yet, so errors are ignored for that one
        ' statement only.
        On Error Resume Next

        objconexion.Execute("drop table rcuentas")
        On Error GoTo hayerror


        ' Clear also wipes the header text, so `FormatString` is set again after `Rows` is cut
        ' back to the header row.
        g.Clear()
        g.Rows = 1

        g.FormatString = "CUENTA          |  NOMBRE                                                                                 | TIPO    "

        ' A blank filter lists every account of every type, because LIKE '%%' matches any non-null
        ' value. Otherwise only type M accounts whose code or name contains the text go in.
        If Trim(text1.Text) = "" Then
            objconexion.Execute("select cuenta,nombrecuenta,tipo into rcuentas from cuentas where cuenta like '%" + SqlTexto(text1.Text) + "%' or nombrecuenta like '%" + SqlTexto(text1.Text) + "%' ORDER BY cuenta")
        Else
            orecordset = New ADODB.Recordset
            objconexion.Execute("select cuenta,nombrecuenta,tipo into rcuentas from cuentas where tipo='M' and (cuenta like '%" + SqlTexto(text1.Text) + "%' or nombrecuenta like '%" + SqlTexto(text1.Text) + "%') ORDER BY cuenta")
        End If
        orecordset = New ADODB.Recordset
        orecordset.Open("select * from rcuentas ORDER BY cuenta", objconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        While Not orecordset.EOF
            ' Finds the code up to its last dot by reversing it. For "1.1.05", q is "50.1.1" and
            ' `tam` is 3, so `INICIO` is 6-3=3 and the parent code is "1.1". A code without a dot
            ' gives `tam` 0, so the whole code is looked up.
            q = StrReverse(orecordset.Fields("cuenta").Value)
            tam = InStr(1, q, ".", vbTextCompare)
            INICIO = Len(q) - tam

            ' With a filter, the matched account's direct parent of type R is inserted, but only
            ' one level up. Duplicates are removed by the later DISTINCT.
            If Trim(text1.Text) <> "" Then
                orecordset2 = New ADODB.Recordset
                orecordset2.Open("select cuenta,nombrecuenta,tipo from cuentas where tipo='R' and cuenta='" + SqlTexto(Mid(orecordset.Fields("cuenta").Value, 1, INICIO)) + "'", objconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not orecordset2.EOF Then
                    objconexion.Execute("insert into rcuentas (cuenta,nombrecuenta,tipo) values('" & SqlTexto(orecordset2.Fields("cuenta").Value) & "','" & SqlTexto(orecordset2.Fields("nombrecuenta").Value) & "','" & SqlTexto(orecordset2.Fields("tipo").Value) & "')")
                End If
                orecordset2.Close()
            End If
            orecordset.MoveNext()
        End While
        orecordset.Close()

        g.Visible = False
        orecordset = New ADODB.Recordset
        orecordset.Open("select distinct cuenta,nombrecuenta,tipo from rcuentas ORDER BY cuenta", objconexion, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' An empty result leaves a visible grid with just its header.
        If orecordset.EOF = True Then
            g.Visible = True
            objconexion.Close()
            Exit Sub
        End If

        While Not orecordset.EOF
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = orecordset.Fields(0).Value
            g.TextMatrix(g.Rows - 1, 1) = orecordset.Fields(1).Value
            g.TextMatrix(g.Rows - 1, 2) = orecordset.Fields(2).Value

            ' `CellBackColor` acts on the current cell, so Row and Col are moved to each of the
            ' three cells in turn to paint selectable rows yellow.
            If orecordset.Fields(2).Value = "M" Then
                g.Row = g.Rows - 1
                g.Col = 0
                g.CellBackColor = Color.Yellow

                g.Row = g.Rows - 1
                g.Col = 1
                g.CellBackColor = Color.Yellow

                g.Row = g.Rows - 1
                g.Col = 2
                g.CellBackColor = Color.Yellow

            End If

            orecordset.MoveNext()
        End While
        orecordset.Close()


        objconexion.Close()
        ' Setting Col and ColSel to 0 makes the ascending sort use the account code column.
        g.ColSel = 0
        g.Col = 0
        g.Sort = MSFlexGridLib.SortSettings.flexSortGenericAscending
        g.Visible = True

        Exit Sub
' Any error after the drop lands here, and the grid is shown again so the form stays usable.
hayerror:
        g.Visible = True
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")

    End Sub

End Class
