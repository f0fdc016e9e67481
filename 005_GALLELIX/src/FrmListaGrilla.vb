' Lets the user pick one code/description pair from a list. The grid g holds the full list, with
' the code in column 0 and the description in column 1. Each edit of text1 rebuilds the grid g1
' from the rows of g whose description contains the typed text. Enter, Escape or a double click
' copies the chosen row into CodigoSeleccionado and DescripcionSeleccionado and closes the form.
' Row 0 of both grids is the header, so g1.Rows = 1 means there are no matches.
Imports System.Data.OleDb


Public Class FrmListaGrilla


    Private Sub FrmListaGrilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then
            ' With only the header row left there is nothing to pick, so both values are cleared
            ' rather than read from row 0.
            If g1.Rows = 1 Then
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            Else
                CodigoSeleccionado = g1.TextMatrix(g1.Row, 0)
                DescripcionSeleccionado = g1.TextMatrix(g1.Row, 1)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub g1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles g1.DblClick
        If g1.Rows = 1 Then
            CodigoSeleccionado = ""
            DescripcionSeleccionado = ""
        Else
            CodigoSeleccionado = g1.TextMatrix(g1.Row, 0)
            DescripcionSeleccionado = g1.TextMatrix(g1.Row, 1)
        End If
        Me.Close()
    End Sub

    Private Sub text1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        ' Enter in the text box takes the first match (row 1), not the highlighted row.
        If e.KeyCode = Keys.Enter And g1.Rows > 1 Then
            CodigoSeleccionado = g1.TextMatrix(1, 0)
            DescripcionSeleccionado = g1.TextMatrix(1, 1)
            Me.Close()
        End If
        ' Escape from the text box closes without touching the selected values, unlike Escape at
        ' form level, which takes the current row.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Down Then
            ' The Down arrow moves focus to the next control by sending Tab.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text1.TextChanged

        ' The grid is hidden while it is rebuilt, and Rows = 1 drops the previous matches while
        ' keeping the header.
        g1.Visible = False
        g1.Rows = 1
        Dim i As Long
        For i = 1 To Me.g.Rows - 1
            ' Case-insensitive match anywhere in the description, e.g. "ace" matches "ACEITE" and
            ' "PLACE". Typed ? or # are read as Like pattern characters; a typed [ is matched as is.
            If UCase(Me.g.TextMatrix(i, 1)) Like "*" & Replace(UCase(Me.text1.Text), "[", "[[]") & "*" Then
                g1.Rows = g1.Rows + 1
                g1.TextMatrix(g1.Rows - 1, 0) = Me.g.TextMatrix(i, 0)
                g1.TextMatrix(g1.Rows - 1, 1) = Me.g.TextMatrix(i, 1)
            End If
        Next i
        g1.Visible = True

    End Sub

    Private Sub g1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles g1.KeyDownEvent
        ' A keyCode of 13 is Enter.
        If e.keyCode = 13 Then
            If g1.Rows = 1 Then
                CodigoSeleccionado = ""
                DescripcionSeleccionado = ""
            Else
                CodigoSeleccionado = g1.TextMatrix(g1.Row, 0)
                DescripcionSeleccionado = g1.TextMatrix(g1.Row, 1)
            End If
            Me.Close()
        End If

    End Sub

    Private Sub FrmListaGrilla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.text1, "Digite las iniciales del registro a buscar y luego doble click en la grilla para presentar esto")
        ' Clearing text1 runs the filter with the pattern "**", which fills g1 with every row of
        ' g.
        text1.Text = ""
        text2.Text = ""
        Me.ActiveControl = Me.text1


    End Sub

    Private Sub g1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.Enter

    End Sub
End Class
