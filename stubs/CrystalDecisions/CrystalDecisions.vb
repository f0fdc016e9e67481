' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine, .Shared and
' .Windows.Forms): only the types and members GALLELIX names (mdimenu's CrystToolStripMenuItem_Click
' and FrmReporte's viewer). It holds what it is given; it reads no .rpt file and renders nothing
' (the report engine is a renderer and is not rebuilt here), so a loaded report has no tables.

Namespace CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Table
        Public Property LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class Tables
        Inherits List(Of Table)
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class ReportDocument
        Public ReadOnly Property Database As New Database

        Public Sub Load(ByVal filename As String)
        End Sub
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Public Property ReportSource As Object
    End Class
End Namespace
