''' <summary>
''' "Cambiar Numeración de Documentos": per document type of PUNTOEMISION its series, next number
''' and SRI authorization, as the documents read them (the type's series comes from its
''' DATOSBASICOS key, see ClavesPuntoEmision; proformas and the credit notes of NV/NE use "1").
''' The withholding's authorization is also the CAUTORIZACIONRET setting GuardarCompra reads.
''' </summary>
Public Class FrmHerrPuntoEmision

    ''' <summary>
    ''' Items must be filled before SelectedIndex is set to 0. Setting it raises
    ''' SelectedIndexChanged, which fills the series, number and authorization for the first type.
    ''' The types come from column 0 of ClavesPuntoEmision, followed by PR, NCNV and NCNE.
    ''' </summary>
    Private Sub FrmHerrPuntoEmision_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each row pairs a document type (column 0) with the DATOSBASICOS setting key that holds
        ' its series (column 1).
        Dim claves(,) As String = ClavesPuntoEmision()
        cmbtipo.Items.Clear()
        For i As Integer = 0 To claves.GetUpperBound(0)
            cmbtipo.Items.Add(claves(i, 0))
        Next
        cmbtipo.Items.AddRange(New Object() {"PR", "NCNV", "NCNE"})
        ' Sets the header row; the padding of each title between the bars gives the width of its
        ' column.
        grilla.FormatString = "TIPO      |SERIE          |PROXIMO NUMERO  |AUTORIZACION                    "
        CargarPuntos()
        cmbtipo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from PUNTOEMISION, one row per tipo and serie. Column 2 shows the stored
    ''' numeracion plus one, the next number, so a stored 120 shows 121 and a null shows 1.
    ''' </summary>
    Sub CargarPuntos()
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select tipo,punto_de_venta,numeracion,autorizacion from puntoemision order by tipo,punto_de_venta")
        ' Keeps only the header row, so a reload never stacks rows from an earlier load.
        grilla.Rows = 1
        While rs.EOF = False
            grilla.Rows = grilla.Rows + 1
            grilla.TextMatrix(grilla.Rows - 1, 0) = rs.Fields("tipo").Value & ""
            grilla.TextMatrix(grilla.Rows - 1, 1) = rs.Fields("punto_de_venta").Value & ""
            grilla.TextMatrix(grilla.Rows - 1, 2) = Val(rs.Fields("numeracion").Value & "") + 1
            grilla.TextMatrix(grilla.Rows - 1, 3) = rs.Fields("autorizacion").Value & ""
            rs.MoveNext()
        End While
        rs.Close()
        cn.Close()
    End Sub

    ' The series the documents of the type use now.
    Private Sub cmbtipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipo.SelectedIndexChanged
        ' Types without a DATOSBASICOS key (PR, NCNV, NCNE) keep series "1". A keyed type with no
        ' saved setting gets "1" for NE and "001-001-" otherwise.
        txtserie.Text = "1"
        Dim claves(,) As String = ClavesPuntoEmision()
        For i As Integer = 0 To claves.GetUpperBound(0)
            If claves(i, 0) = cmbtipo.Text Then txtserie.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", claves(i, 1), IIf(cmbtipo.Text = "NE", "1", "001-001-"))
        Next
        ' Shows the number and authorization of the type and the series just chosen.
        PresentarPunto()
    End Sub

    Private Sub grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.ClickEvent
        ' Row 0 is the header.
        If grilla.Row < 1 Then Exit Sub
        Dim serie As String = grilla.TextMatrix(grilla.Row, 1)
        ' Changing the type can raise SelectedIndexChanged, which rewrites txtserie from the
        ' settings. The row's series is therefore read first and written back afterwards.
        cmbtipo.Text = grilla.TextMatrix(grilla.Row, 0)
        txtserie.Text = serie
        PresentarPunto()
    End Sub

    Sub PresentarPunto()
        ' These are the values shown when no row exists for the pair: next number 1, no
        ' authorization.
        txtnumero.Text = "1"
        txtautorizacion.Text = ""
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' The series is trimmed here as when saving, so both look up the same key.
        Dim rs As ADODB.Recordset = AbrirMdl(cn, "select numeracion,autorizacion from puntoemision where tipo=? and punto_de_venta=?", cmbtipo.Text, Trim(txtserie.Text))
        If rs.EOF = False Then
            txtnumero.Text = Val(rs.Fields("numeracion").Value & "") + 1
            txtautorizacion.Text = rs.Fields("autorizacion").Value & ""
        End If
        rs.Close()
        cn.Close()
    End Sub

    ' Guardar: the row of the type and series; numeracion keeps the last number issued.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmbtipo.Text = "" Or Trim(txtserie.Text) = "" Then
            MsgBox("Ingrese el tipo de documento y la serie", MsgBoxStyle.Information, "Informacion")
            Exit Sub
        End If
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' Deleting before inserting leaves a single row per tipo and serie.
        EjecutarMdl(cn, "delete from puntoemision where tipo=? and punto_de_venta=?", cmbtipo.Text, Trim(txtserie.Text))
        ' Stores the typed next number minus one. Typing 121 stores 120. Empty, zero or
        ' non-numeric input stores 0, so the next number shown is 1.
        EjecutarMdl(cn, "insert into puntoemision(tipo,punto_de_venta,numeracion,autorizacion) values(?,?,?,?)", cmbtipo.Text, Trim(txtserie.Text), Math.Max(Val(txtnumero.Text), 1) - 1, Trim(txtautorizacion.Text))
        cn.Close()
        ' Only the withholding also copies its authorization to the setting for the current
        ' directory.
        If cmbtipo.Text = "RET" Then SaveSetting(NOMBREINFACO, "DATOSBASICOS", "CAUTORIZACIONRET" & DIRECTORIOACTUAL, Trim(txtautorizacion.Text))
        MsgBox("Numeracion de " & cmbtipo.Text & " Actualizada", MsgBoxStyle.Information, "Informacion")
        ' Reloads the grid so it shows the saved next number.
        CargarPuntos()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Answering No leaves the row untouched.
        If MsgBox("Desea eliminar Registro", MsgBoxStyle.YesNo, "Informacion") = MsgBoxResult.No Then Exit Sub
        Dim cn As ADODB.Connection = ConectarMdl(NombreCONEXION & NombreBD & contraseñabd)
        ' Deletes the pair currently in the combo and the series box, not necessarily the grid's
        ' selected row.
        EjecutarMdl(cn, "delete from puntoemision where tipo=? and punto_de_venta=?", cmbtipo.Text, Trim(txtserie.Text))
        cn.Close()
        CargarPuntos()
        ' After the delete the boxes fall back to next number 1 and an empty authorization.
        PresentarPunto()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
