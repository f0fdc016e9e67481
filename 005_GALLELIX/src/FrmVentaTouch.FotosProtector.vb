' Holds two database helpers for the touch sales form, and each opens and closes its own ADO
' connection. COMPRUEBA_SI_EXISTE_TABLA checks sysobjects for an object name on the connection
' built from the CON settings. cargar_fotos_protector reads the product photo paths for the
' current warehouse and lists those files that exist on disk.
Partial Public Class FrmVentaTouch
    Inherits System.Windows.Forms.Form


    Public Function COMPRUEBA_SI_EXISTE_TABLA(ByVal tabla As String) As Boolean
        ' Any runtime error is raised to the caller instead of being passed over.
        On Error GoTo 0
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION + NombreBDCON + CONTRASEÑABDCON)

        Dim RSTABLAEXISTE As ADODB.Recordset
        RSTABLAEXISTE = New ADODB.Recordset
        ' The name is trimmed and its single quotes doubled, so " a'b " is searched as 'a''b'. Any
        ' object with that name matches, not only tables.
        RSTABLAEXISTE.Open("Select Name FROM sysobjects WHERE name = '" & Replace(Trim(tabla), "'", "''") & "' ", cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

        If RSTABLAEXISTE.EOF Then
            COMPRUEBA_SI_EXISTE_TABLA = False
        Else
            COMPRUEBA_SI_EXISTE_TABLA = True
        End If
        RSTABLAEXISTE.Close()
        cn.Close()
    End Function


    Public Sub cargar_fotos_protector()

        Dim CN As ADODB.Connection
        CN = New ADODB.Connection
        ' A client-side cursor makes RecordCount known, and the loop below depends on it.
        CN.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        CN.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim RsProductos As ADODB.Recordset

        RsProductos = New ADODB.Recordset
        ' Rows whose photo value is the 'OpenDialog1' placeholder or empty are excluded.
        RsProductos.Open("SELECT foto FROM PRODUCTOS WHERE CBODEGA = " + CODIGOBODEGA + " AND foto<>'OpenDialog1' and foto<>''", CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not RsProductos.EOF Then
            For i As Integer = 1 To RsProductos.RecordCount
                If System.IO.File.Exists(CStr(RsProductos.Fields("foto").Value)) Then
                    ' Items are appended without clearing the list, so a second call adds the same
                    ' paths again.
                    lst_fotos_protector.Items.Add(RsProductos.Fields("foto").Value)
                End If
                RsProductos.MoveNext()
            Next
        End If
        RsProductos.Close()
        CN.Close()
    End Sub
End Class
