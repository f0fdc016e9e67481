Partial Public Class FrmCompraNC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the purchase credit note (Button1 and F12): a new note takes the next number of its
    ''' series first; an existing one is updated after confirmation.
    ''' </summary>
    Public Sub Boton_click()
        If Button1.Text = "Guardar" Then
            NumeroND()
            GuardarND(0)
        Else
            If MsgBox("Desea Actualizar al documento " & Val(txtnumero.Text), MsgBoxStyle.YesNo, "Proceso") = MsgBoxResult.Yes Then
                GuardarND(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reprint of the note selected in a result grid (column 0 is its number).
    ''' </summary>
    Private Sub ReimprimirNotaDe(ByVal grilla As AxMSFlexGridLib.AxMSFlexGrid)
        If grilla.Row < 1 Then Exit Sub
        If Val(grilla.TextMatrix(grilla.Row, 0)) = 0 Then Exit Sub
        ImprimirNotaDebitos(Val(grilla.TextMatrix(grilla.Row, 0)), cmbtipodoc.Text)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ReimprimirNotaDe(g1)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ReimprimirNotaDe(g2)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ReimprimirNotaDe(g3)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ReimprimirNotaDe(g4)
    End Sub

    ''' <summary>
    ''' "Visualizar Diario" of the date tab: the journal entry of the note selected in g1, as
    ''' Button15/16/18 do for the other tabs.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim tipo As String = "CND-"
        Select Case cmbtipodoc.Text
            Case "NVENTA"
                tipo = "CNDNV-"
            Case "NENTREGA"
                tipo = "CNDNE-"
            Case "LCOMPRA"
                tipo = "CNDLC-"
        End Select
        Dim asiento As Long = VerAsientoCompraVenta(tipo, g1.TextMatrix(g1.Row, 0))
        ActualizarLaContabilidad(Now.Year, Now.Month)
        SaveSetting(NOMBREINFACO, "EMPRESA", "DIRECTACTUAL", DIRECTORIOACTUAL)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /REPDIARIOUNO " & asiento, AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' "Con valores": the first line becomes a value line of one unit.
    ''' </summary>
    Private Sub check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged
        If check1.CheckState = CheckState.Checked Then
            g.TextMatrix(1, 8) = "UNID"
            g.TextMatrix(1, 9) = "1"
        Else
            g.TextMatrix(1, 8) = ""
            g.TextMatrix(1, 9) = ""
        End If
    End Sub

    Private Sub g1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g1.Enter

    End Sub

    Private Sub g2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g2.Enter

    End Sub

    Private Sub g4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles g4.Enter

    End Sub

    Private Sub lblfechafactura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfechafactura.TextChanged

    End Sub

    Private Sub txtnumret_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnumret.TextChanged

    End Sub
End Class
