Public Class FrmAcercade
    Dim i As Double


    Private Sub FrmAcercade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblcompuinfo.Text = My.Computer.Info.OSFullName & " " & My.Computer.Info.OSVersion
        lblempresa.Text = nombredeempresa
        i = 1
        ' Set after the CenterScreen start position, so the window opens at the screen's top-left
        ' corner.
        Me.Top = 1
        Me.Left = 1

    End Sub



    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        i = i - 0.08
        Me.Opacity = i
        ' i starts at 1 and drops 0.08 per tick; after 13 ticks it is about -0.04, which Opacity
        ' stores as 0, so this equality is reached then.
        If Me.Opacity = 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Public Sub crearbase()
        ' creamos una conexion con el proveedor
        Dim nuevabases As New OleDb.OleDbConnection _
        ("Provider=SQLOLEDB.1;Integrated Security=SSPI; Persist Security Info=False;User ID=usuario;Initial Catalog=;Data Source=(local)\SQL2008")
        ' The script keeps any existing base_prueba and its data, creating the database and the
        ' Contactos table only when they are missing.
        Try
            ' SCRIPT SQL para crear la base de datos base_prueba
            ' mediante el metodo de codigo SQL
            Dim lineaSQL As String = _
                "IF NOT EXISTS (SELECT * FROM master..sysdatabases WHERE Name = 'base_prueba')" & _
                vbCrLf & "CREATE DATABASE base_prueba"
            nuevabases.Open() 'abrimos la conexion
            Dim nuevaComand As New OleDb.OleDbCommand(lineaSQL, nuevabases)
            ' ejecutamos la creacion de la BD con SQL
            nuevaComand.ExecuteNonQuery()
            ' creamos una tabla con Script SQL
            lineaSQL = "USE base_prueba" & vbCrLf & _
            "IF OBJECT_ID('Contactos') IS NULL" & vbCrLf & _
            "CREATE TABLE Contactos (Nombre NVarChar(30) NOT NULL," & _
            "Apellido NVarChar(15) NOT NULL,Email NVarChar(50))"

            ' ejecutar la nueva comand
            nuevaComand.CommandText = lineaSQL
            nuevaComand.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are only shown, not rethrown, so the caller carries on.
            MsgBox(ex.Message.ToString)
        Finally
            ' cerramos la conexion
            If nuevabases.State = ConnectionState.Open Then
                nuevabases.Close()
            End If
        End Try
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Abre el formulario de ayuda para los Pasos Iniciales 
        crearbase()
        ' The help window opens even when crearbase failed.
        FrmAyudaPasIni.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Muestra la información de la Versiones y el Menú 
        If PictureBox2.Visible = True Then
            PictureBox2.Visible = False
        Else
            PictureBox2.Visible = True
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ''listar los clientes
        Dim dt As New DataTable
        Dim dta As System.Data.OleDb.OleDbDataAdapter
        Dim sqlstring, conex As String
        sqlstring = "select * from clientes"
        conex = NombreCONEXION + NombreBD + contraseñabd

        dta = New System.Data.OleDb.OleDbDataAdapter(sqlstring, conex)
        dta.Fill(dt)
        dta.Dispose()

        ' This local i hides the field used by the fade, which stays unchanged here.
        Dim i As Long
        ' With no rows the upper bound is -1 and the loop body does not run.
        For i = 0 To (dt.Rows.Count - 1)

            MsgBox(dt.Rows(i).Item("ruc"))
        Next

    End Sub
End Class
