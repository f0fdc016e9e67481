''' <summary>
''' Shows bank accounts in grilla2 and, for the selected account, its documents in grilla1, newest
''' date first. Users can delete the selected document or delete it and copy its fields into
''' FrmCBDocumento for re-entry. Each handler opens its own client-cursor ADODB connection from the
''' concatenated connection globals and closes it before returning. grilla2_click is the shared
''' reload path, run on click, row change, Button1 and after both delete actions. grilla1 column 10
''' holds docnum, which is the key both deletes use.
''' </summary>
Public Class FrmCBDocumentosMant
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub FrmCBDocumentosMant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Top = 0
        Me.Left = 0

        Dim rs As ADODB.Recordset
        Dim cn As New ADODB.Connection
        ' A client-side cursor makes RecordCount return the real row count, which sizes the grid
        ' and bounds the loop below.
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        rs.Open("select * from bancos1 order by banco", cn)
        ' Row 0 is the header, so the grid gets one extra row: for example, 3 banks gives Rows = 4
        ' with data in rows 1 to 3.
        grilla2.Rows = rs.RecordCount + 1
        Dim i As Long
        For i = 1 To rs.RecordCount
            grilla2.TextMatrix(i, 0) = rs.Fields("BANCO").Value
            grilla2.TextMatrix(i, 1) = rs.Fields("numerocuenta").Value
            grilla2.TextMatrix(i, 2) = rs.Fields("TIPOCUENTA").Value


            rs.MoveNext()
        Next
        rs.Close()
        cn.Close()

    End Sub

    ''' <summary>
    ''' Clicking or moving the selection in grilla2 reloads grilla1 for the account on the current
    ''' row.
    ''' </summary>
    Private Sub grilla2_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.ClickEvent
        grilla2_click()
    End Sub


    Private Sub grilla2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.Enter

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        grilla2_click()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing is deleted unless the user answers Yes.
        Dim opcion As Object = MsgBox("Esta seguro de eliminar el documento indicado...", MsgBoxStyle.YesNo, "Eliminando documento...")
        If opcion = MsgBoxResult.Yes Then
            Dim rs As ADODB.Recordset
            Dim cn As New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
            rs = New ADODB.Recordset
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "delete from documentos where docnum=?"
            ' Val reads the docnum text from column 10 as a number, and leading text that is not
            ' numeric gives 0.
            cmd.Parameters.Append(cmd.CreateParameter("docnum", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(grilla1.TextMatrix(grilla1.Row, 10))))
            cmd.Execute()
            cn.Close()
            MsgBox("Se elimino el documento indicado con exito...", MsgBoxStyle.Information, "Eliminando documento...")
        End If
        ' The document grid is reloaded whether or not the user confirmed, so a deleted row
        ' disappears from grilla1.
        grilla2_click()
    End Sub

    ''' <summary>
    ''' Copies the selected document into the entry form and then deletes it, so saving it again on
    ''' that form acts as an edit.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim opcion As Object = MsgBox("Desea proceder a eliminiar el documento y colocar los datos en la pantalla de ingreso para modificarlos?...  No olvide que si sale de la pantalla de ingreso sin grabar el documento se perdera", MsgBoxStyle.YesNo, "Eliminando documento...")
        If opcion = MsgBoxResult.Yes Then
            ' The form is shown before its controls are filled, and the fields are copied from the
            ' row before the delete below runs.
            FrmCBDocumento.Show()
            FrmCBDocumento.txtbanco.Text = grilla1.TextMatrix(grilla1.Row, 0)
            FrmCBDocumento.txtnumerocuenta.Text = grilla1.TextMatrix(grilla1.Row, 1)
            FrmCBDocumento.txttipocuenta.Text = grilla1.TextMatrix(grilla1.Row, 2)
            ' Column 3 holds the fecha value as text, and DateValue turns it back into a date for
            ' the picker.
            FrmCBDocumento.dtfecha.Value = DateValue(grilla1.TextMatrix(grilla1.Row, 3))
            FrmCBDocumento.txthora.Text = grilla1.TextMatrix(grilla1.Row, 4)
            FrmCBDocumento.cmbconcepto.Text = grilla1.TextMatrix(grilla1.Row, 5)
            FrmCBDocumento.txtreferencia.Text = grilla1.TextMatrix(grilla1.Row, 6)
            FrmCBDocumento.txtdocumentonumero.Text = grilla1.TextMatrix(grilla1.Row, 7)
            FrmCBDocumento.txtvalor.Text = grilla1.TextMatrix(grilla1.Row, 8)
            ' Only the exact text CREDITO, after trimming, selects option1; any other value,
            ' including an empty cell, selects option2.
            If Trim$(grilla1.TextMatrix(grilla1.Row, 9)) = "CREDITO" Then
                FrmCBDocumento.option1.Checked = True
            Else
                FrmCBDocumento.option2.Checked = True
            End If

            ' After this delete, the document exists only in the entry form's controls until that
            ' form saves it.
            Dim cn As New ADODB.Connection
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "delete from documentos where docnum=?"
            cmd.Parameters.Append(cmd.CreateParameter("docnum", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , Val(grilla1.TextMatrix(grilla1.Row, 10))))
            cmd.Execute()
            cn.Close()
        End If
        grilla2_click()
    End Sub

    Private Sub grilla2_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla2.RowColChange
        grilla2_click()
    End Sub

    Sub grilla2_click()
        ' Rows = 1 means only the header row is present, so no account is selected and grilla1
        ' keeps its contents.
        If grilla2.Rows = 1 Then
            Exit Sub
        End If

        Dim rs As ADODB.Recordset
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        rs = New ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        ' The three ? placeholders are filled by position, so the parameters must be appended as
        ' bank, account number, then account type.
        cmd.CommandText = "select * from documentos where banco=? and numerocuenta=? and  tipocuenta=?  order by fecha desc"
        cmd.Parameters.Append(cmd.CreateParameter("banco", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla2.TextMatrix(grilla2.Row, 0)))
        cmd.Parameters.Append(cmd.CreateParameter("numerocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla2.TextMatrix(grilla2.Row, 1)))
        cmd.Parameters.Append(cmd.CreateParameter("tipocuenta", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, grilla2.TextMatrix(grilla2.Row, 2)))
        rs.Open(cmd)
        ' The same header-plus-data sizing as grilla2, so grilla1 ends up with one row per
        ' matching document.
        grilla1.Rows = rs.RecordCount + 1
        Dim i As Long
        For i = 1 To rs.RecordCount
            grilla1.TextMatrix(i, 0) = rs.Fields("BANCO").Value
            grilla1.TextMatrix(i, 1) = rs.Fields("numerocuenta").Value
            grilla1.TextMatrix(i, 2) = rs.Fields("TIPOCUENTA").Value
            grilla1.TextMatrix(i, 3) = rs.Fields("fecha").Value
            grilla1.TextMatrix(i, 4) = rs.Fields("hora").Value
            grilla1.TextMatrix(i, 5) = rs.Fields("CONCEPTO").Value
            grilla1.TextMatrix(i, 6) = rs.Fields("REFERENCIA").Value
            grilla1.TextMatrix(i, 7) = rs.Fields("documentonumero").Value
            grilla1.TextMatrix(i, 8) = rs.Fields("VALOR").Value
            grilla1.TextMatrix(i, 9) = rs.Fields("debitocredito").Value
            ' docnum is kept in column 10 so that both delete buttons can find the record for the
            ' selected row.
            grilla1.TextMatrix(i, 10) = rs.Fields("docnum").Value
            rs.MoveNext()
        Next
        rs.Close()
        cn.Close()

    End Sub

    Private Sub grilla1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla1.Enter

    End Sub
End Class
