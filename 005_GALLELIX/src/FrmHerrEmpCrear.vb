''' <summary>
''' Empresa › Crear: the companies (sucursales) of table empresas. The login lists them, the
''' transfer to another branch (FrmProdTraspasoentrelocal) and the joint SRI data
''' (FrmSRIunirempresas) need one other than the current one; they read nombre and directorio.
''' A new company is offered the next directory or takes the one typed (99: the joint SRI
''' company), and gets its database as the login makes the first one's: through PrParametros.exe /CREAROBDC.
''' </summary>
Public Class FrmHerrEmpCrear

    Private Sub FrmHerrEmpCrear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepararMantenimiento(Me, AddressOf ActivarNuevo, AddressOf Guardar,
                              Sub() Borrar(BaseEmpresas, "empresas", "directorio", Trim(txtdirectorio.Text)))
    End Sub

    ' Una empresa nueva toma el siguiente directorio por su numero (001, 002...; tras el 99, el 100)
    ' o el que se escriba; la elegida en la lista se modifica en el suyo.
    Public Sub ActivarNuevo()
        Listar(DataGridView1, BaseEmpresas, "select directorio as DIRECTORIO,nombre as NOMBRE from empresas order by directorio")
        txtdirectorio.Text = Format(Val(TextoDe(BaseEmpresas, "select max(directorio*1) from empresas")) + 1, "000")
        txtnombre.Text = ""
        txtdirectorio.ReadOnly = False
        Me.ActiveControl = txtnombre
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        txtdirectorio.Text = DataGridView1.CurrentRow.Cells(0).Value & ""
        txtnombre.Text = DataGridView1.CurrentRow.Cells(1).Value & ""
        txtdirectorio.ReadOnly = True
    End Sub

    Private Sub Guardar()
        Dim directorio As String = Trim(txtdirectorio.Text)
        If directorio = "" Or Trim(txtnombre.Text) = "" Then
            MsgBox("Ingrese el nombre de la empresa", MsgBoxStyle.Information, "Empresas")
            Exit Sub
        End If
        If TextoDe(BaseEmpresas, "select directorio from empresas where directorio=?", directorio) <> "" Then
            If Not txtdirectorio.ReadOnly Then
                MsgBox("Ya existe una empresa en el directorio " & directorio, MsgBoxStyle.Information, "Empresas")
                Exit Sub
            End If
            EjecutarEn(BaseEmpresas, "update empresas set nombre=? where directorio=?", Trim(txtnombre.Text), directorio)
            MsgBox("Empresa modificada", MsgBoxStyle.Information, "Empresas")
            ActivarNuevo()
            Exit Sub
        End If
        ' Los demas datos, como en la primera empresa; se completan en Parametros del sistema.
        EjecutarEn(BaseEmpresas, "insert into empresas(nombre,direccion,ruc,estado,provincia,ciudad,telefono,responsable,directorio,fechacreacion,horacreacion,fax,email,nombrecomercial) values(?,' ',' ',' ',' ',' ',' ',' ',?,?,?,' ',' ',' ')",
                   Mid(Trim(txtnombre.Text), 1, 100), directorio, Now.Date, CStr(Now.Hour))
        SaveSetting(NOMBREINFACO, "EMPRESA", "NUMEMPRESA", directorio)
        Shell("c:\" & NOMBREINFACO & "\PrParametros.exe /CREAROBDC", AppWinStyle.NormalFocus)
        MsgBox("Empresa creada en el directorio " & directorio, MsgBoxStyle.Information, "Empresas")
        ActivarNuevo()
    End Sub
End Class
