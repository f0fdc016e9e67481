Imports System.Data.OleDb
Imports System.Windows.Forms.Control
Imports System.Configuration.ConfigurationSettings
Imports System.Windows.Forms.DialogResult
Imports System.Data
Public Class FrmHerrReporteCrear
#Region ""
  ''' <summary>
  ''' Runs the SQL text typed in txtselect against the NombreCONEXION connection and binds the
  ''' resulting table to the grid. A query with fewer than six columns is shown with default widths
  ''' and headers.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    With MyDataGridView
      .VirtualMode = False
      .ForeColor = Color.Black

      Dim cnn As OleDbConnection = New OleDbConnection()
      cnn.ConnectionString = NombreCONEXION : Dim ds As DataSet = New DataSet()
      Dim dt As New DataTable
      Dim da As OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(Me.txtselect.Text, cnn)
      Try
        ' The Finally block closes the connection even when Open or Fill throws. The exception
        ' still leaves this handler, and the grid keeps its previous DataSource.
        cnn.Open() : da.Fill(dt) : .DataSource = dt
      Finally
        cnn.Close()
      End Try

      ' Widths, headers and alignment use indexes 0 to 5, so they run only when at least six
      ' columns exist. A three-column query skips all of them.
      If .Columns.Count >= 6 Then
                    .Columns(0).Width = 100
                    .Columns(1).Width = 200
                    .Columns(2).Width = 100
                    .Columns(3).Width = 100
                    .Columns(4).Width = 300
                    .Columns(5).Width = 100


      ' These labels name the default query's columns; any other query keeps its own names.
      If UCase(Join(dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray, ",")) = "REFEGRESO,FECHA,ESTADO,CLIENTE,NOMBRE,TTOTAL" Then
      ' The match ignores case, so a result whose columns are refEgreso, fecha, estado, cliente,
      ' nombre, ttotal is relabelled REF, FECHA, ESTADO, RUC, NOMBRE, TOTAL.
      .Columns(0).HeaderText = "REF"
      .Columns(1).HeaderText = "FECHA"
      .Columns(2).HeaderText = "ESTADO"
      .Columns(3).HeaderText = "RUC"
      .Columns(4).HeaderText = "NOMBRE"
      .Columns(5).HeaderText = "TOTAL"
      End If
                    ' Right alignment applies to the sixth column of any query with six or more
                    ' columns, not only the default one.
                    .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      End If
      .VirtualMode = True
    End With
  End Sub
#End Region
#Region "impresion"
  ''' <summary>
  ''' Returns False when the user cancels the print dialog, and both print buttons then do nothing.
  ''' On OK it copies the chosen printer settings and builds a fresh printer object for the current
  ''' grid contents.
  ''' </summary>
  Private Function SetupThePrinting() As Boolean
    Dim MyPrintDialog As PrintDialog = New PrintDialog()
    MyPrintDialog.AllowCurrentPage = False
    MyPrintDialog.AllowPrintToFile = False
    MyPrintDialog.AllowSelection = False
    MyPrintDialog.AllowSomePages = False
    MyPrintDialog.PrintToFile = False
    MyPrintDialog.ShowHelp = False
    MyPrintDialog.ShowNetwork = False

    If MyPrintDialog.ShowDialog() <> DialogResult.OK Then
      Return False
    End If

    MyPrintDocument.DocumentName = "Reporte Generado"
    MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
    MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
    ' PageSettings margins are in hundredths of an inch, so 40 gives 0.4 inch on each side.
    MyPrintDocument.DefaultPageSettings.Margins.Bottom = 40
    MyPrintDocument.DefaultPageSettings.Margins.Right = 40
    MyPrintDocument.DefaultPageSettings.Margins.Left = 40
    MyPrintDocument.DefaultPageSettings.Margins.Top = 40

    'Determine whether the report is centered on the page and create DataGridViewPrinter.
    If MessageBox.Show("Do you want the report to be centered on the page", _
    "InvoiceManager - Center on Page", MessageBoxButtons.YesNo, _
    MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
      ' The two constructor calls differ only in the third argument, which is True when the user
      ' answers Yes to centering.
      MyDataGridViewPrinter = New DataGridViewPrinter(Me.MyDataGridView, _
      MyPrintDocument, True, True, "Reporte Generado", New Font("Tahoma", _
      18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
    Else
      MyDataGridViewPrinter = New DataGridViewPrinter(Me.MyDataGridView, _
      MyPrintDocument, False, True, "Reporte Generado", New Font("Tahoma", _
      18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
    End If
    Return True
  End Function
#End Region
  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    ' The preview dialog renders pages through the same PrintPage handler as direct printing.
    If SetupThePrinting() Then
      Dim MyPrintPreviewDialog As PrintPreviewDialog = _
          New PrintPreviewDialog()
      MyPrintPreviewDialog.Document = MyPrintDocument
      MyPrintPreviewDialog.Show()
    End If
  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    If SetupThePrinting() Then
      MyPrintDocument.Print()
    End If
  End Sub

  ' Each page is drawn by the DataGridViewPrinter that SetupThePrinting prepared; it answers
  ' whether more pages remain.
  Private Sub MyPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
    ' Each preview or print run needs the printer object rebuilt by SetupThePrinting first.
    e.HasMorePages = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
  End Sub
End Class
