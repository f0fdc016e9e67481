' A Windows form that builds a delivery-note PDF for the number shown in lbl_nota_entrega and
' opens it in an external PDF viewer. The viewer's executable path lives in the VB registry
' settings (GetSetting/SaveSetting under NOMBREINFACO), and txt_acrobat_reader_ubicacion holds it
' while the form is open. The print button checks that path, then calls imprimir_nota_entega_pdf.
' That method reads company data from the settings, reads the note header, the client name and the
' detail rows through abrir_consulta, and writes the text at fixed coordinates with iTextSharp to
' C:\<NOMBREINFACO>\comprobantes\<number>.pdf. It then starts the viewer on that file.
' imprimir_nota_entega_pdf1 repeats the same steps without paging the detail rows.
Imports Microsoft.Win32
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.IO
''' <summary>
''' txt_acrobat_reader_ubicacion is the state the handlers share. Load fills it, the browse button
''' replaces it, btn_imprimir_Click validates it, and both PDF methods use it to launch the viewer.
''' </summary>
Public Class frm_reporte_nentrega

    ''' <summary>
    ''' Restores the saved viewer path. When nothing was saved, the empty default leaves the box
    ''' blank, and btn_imprimir_Click then refuses to print until a viewer is chosen.
    ''' </summary>
    Private Sub frm_reporte_nentrega_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.txt_acrobat_reader_ubicacion.Text = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ACROBATREADER", "")

    End Sub

    Private Sub btn_buscar_acrobar_reader_Click(sender As System.Object, e As System.EventArgs) Handles btn_buscar_acrobar_reader.Click
        dlg_archivo.Filter = "Ejecutable Acrobat Reader(*.exe)|*.exe"
        ' Clearing FileName before showing the dialog is how a cancel is detected. After Cancel
        ' the name is still "", so the text box and the stored setting stay unchanged.
        dlg_archivo.FileName = ""
        dlg_archivo.ShowDialog()
        If dlg_archivo.FileName = "" Then
        Else


            Me.txt_acrobat_reader_ubicacion.Text = dlg_archivo.FileName
            ' Persisting right away means the next Load restores this path without any further
            ' save step.
            SaveSetting(NOMBREINFACO, "DATOSBASICOS", "ACROBATREADER", txt_acrobat_reader_ubicacion.Text)
        End If
    End Sub

    ''' <summary>
    ''' Runs a query with exactly one positional "?" parameter, bound as adVarChar of up to 255
    ''' characters. The "" &amp; valor concatenation turns a Nothing value into an empty string, so
    ''' a missing client id still runs the query instead of failing on the parameter. rs must be
    ''' closed before each call, because it is reopened on the same object.
    ''' </summary>
    Private Sub abrir_consulta(rs As ADODB.Recordset, conexion As ADODB.Connection, sql As String, valor As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conexion
        cmd.CommandText = sql
        cmd.Parameters.Append(cmd.CreateParameter("valor", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, "" & valor))
        ' A client-side cursor lets ADO fill rs.RecordCount, which the detail loops use as their
        ' bound and to place the total line.
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
    End Sub

    ''' <summary>
    ''' Builds and shows the PDF, starting a new page after every 56 detail rows. Connection and
    ''' query errors before the inner Try reach the caller. PDF and viewer errors are shown in a
    ''' message box and swallowed.
    ''' </summary>
    Public Sub imprimir_nota_entega_pdf()

        ' CreateDirectory does nothing when the folder already exists, so repeated prints reuse
        ' it.
        My.Computer.FileSystem.CreateDirectory("C:\" & NOMBREINFACO & "\comprobantes")
        '''''''''''''''''''''''''''''DATOS DE LA EMPRESA ///////////////////////////////////////
        Dim OLEcompeticion As ADODB.Connection
        Dim empresa As String
        ' Each company value defaults to an empty string, so a missing setting prints as a label
        ' with nothing after it.
        empresa = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", "")
        Dim id As String
        id = GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")

        Dim ESTADO As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", "")
        Dim PROVINCIA As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", "")
        Dim CIUDAD As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "")
        Dim DIRECCION As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", "")

        Dim TELEFONO As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", "")
        Dim FAX As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", "")
        Dim EMAIL As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", "")

        OLEcompeticion = New ADODB.Connection
        OLEcompeticion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection string is the concatenation of three global values. Because Open runs
        ' before the Try, a failure here skips the Finally as well.
        OLEcompeticion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
        '''''''''''''''''''''ABRIMOS LA BASE DE DATOS PARA EXTRAER LAS VENTAS ''''''''''''''''''''''''''''''
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        Dim EXISTENCIA As Boolean

        Dim DESCRIPCION As String
        Dim FECHA As String
        Dim CLIENTE As String
        Dim NOMBRE_CLIENTE As String = ""

        Dim APAGAR As Double
        Dim numecorrejas As String
        Dim tamaño As Integer
        '///////////////////////////////////7 para tomar los 7 ultimos digitos del numero de notaentrega
        numecorrejas = "000000" & lbl_nota_entrega.Text
        tamaño = Len(numecorrejas)
        ' Mid keeps the last seven characters of the zero-padded number. Label "45" becomes
        ' "00000045" (length 8), start 2, giving "0000045". Label "12345678" becomes 14
        ' characters, start 8, giving "2345678".
        numecorrejas = Mid(numecorrejas, tamaño - 7 + 1, tamaño)
        ' The queries run before the inner Try block, so database errors here are not shown by
        ' its MsgBox below and go to the caller (the Finally still closes the connection).
        abrir_consulta(rs, OLEcompeticion, "select * from NOTAENTREGACAB WHERE REFEGRESO=?", numecorrejas)
        ' With no header row, DESCRIPCION, FECHA and CLIENTE stay Nothing and APAGAR stays 0. The
        ' PDF is still produced, with blank header values and a total of 0.00.
        If rs.EOF Then
        Else

            ' Only the first header row is read, even if several match REFEGRESO.
            DESCRIPCION = rs.Fields("descripcion").Value
            FECHA = rs.Fields("fecha").Value
            CLIENTE = rs.Fields("cliente").Value
            APAGAR = rs.Fields("apagar").Value
        End If


        '''''''””””busco el nombre del cliente'''''''''
        rs.Close()
        ' If the header was missing, CLIENTE is Nothing and abrir_consulta sends it as an empty
        ' string.
        abrir_consulta(rs, OLEcompeticion, "select NOMBRE from CLIENTES WHERE RUC=?", CLIENTE)
        If rs.EOF Then


        Else
            ' NOMBRE_CLIENTE starts as "", so the .Trim() call at the client line still works when
            ' no client row matches.
            NOMBRE_CLIENTE = rs.Fields("NOMBRE").Value

        End If
        rs.Close()

        '''''''''''''''''''''''CREAMOS EL DOCUMENTO PDF '''''''''''''''''''''

        Try
            Dim OLEcompeticion1 As ADODB.Connection

            OLEcompeticion1 = New ADODB.Connection
            OLEcompeticion1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            OLEcompeticion1.Open(NombreCONEXION & NombreBD & contraseñabd)
            OLEcompeticion1.Close()

            ' FileMode.Create overwrites any earlier PDF for the same note number. The untrimmed
            ' label text is used in the file name here.
            Dim nombre_pdf = "C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text & ".pdf"
            ' FileShare.None locks the file while it is written. If another process holds it open
            ' in a way that blocks writing, this constructor throws and the Catch below shows the
            ' message.
            Using fs As FileStream = New FileStream(nombre_pdf, FileMode.Create, FileAccess.Write, FileShare.None)
                ' Letter size is 612 by 792 points with the origin at bottom left, so y = 760 is
                ' near the top edge and smaller y values move down the page.
                Using doc As Document = New Document(PageSize.LETTER)
                    Using writer = PdfWriter.GetInstance(doc, fs)

                        '''''''''''''''''''''''AQUI PONEMOS EL CONTENIDO DEL A IMPRIMIR'''''''''''''''''
                        doc.Open()
                        doc.NewPage()
                        ' DirectContent places text at absolute coordinates. Every ShowTextAligned
                        ' call must sit between BeginText and EndText.
                        Dim cb = writer.DirectContent
                        Dim bf As BaseFont
                        cb.SaveState()
                        cb.RestoreState()
                        cb.BeginText()
                        '''''''''''' NUMERO DE NOTA DE ENTREGA MARGEN SUPERIOR IZQUIERDO''''''''''
                        bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                        Dim bfBold As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                        cb.SetFontAndSize(bfBold, 10)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NOTA DE ENTREGA #: " & lbl_nota_entrega.Text, 20, 760, 0)

                        ''''''''''''''''''numero de docuemnto y fecha de impresion '''''''''''''''''''
                        cb.SetFontAndSize(bf, 8)
                        ' FECHA is printed as the database field converts to text. The print date
                        ' is always day/month/year.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de documento:" & FECHA & " Fecha de impresión: " & Format(Now, "dd/MM/yyyy"), 20, 750, 0)
                        cb.SetFontAndSize(bfBold, 8)
                        '''''''''''''''''''''DATOS DE LA EMPRESA'''''''''''''''''''''''''''''''''''''
                        '''''start del primer bolque de impresion

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMPRESA: " & empresa, 20, 730, 0)
                        cb.SetFontAndSize(bf, 8)

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RUC: " & id, 20, 720, 0)
                        ' The address line prints DIRECCION followed by ESTADO-PROVINCIA-CIUDAD in
                        ' parentheses, all on a single line at y = 710.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DIRECCION: " & DIRECCION & " (" & ESTADO & "-" & PROVINCIA & "-" & CIUDAD & ")", 20, 710, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TELEFONO: " & TELEFONO, 20, 700, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMAIL: " & EMAIL, 20, 690, 0)
                        cb.SetFontAndSize(bfBold, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Id Cliente: " & CLIENTE & " Nombre: " & NOMBRE_CLIENTE.Trim(), 20, 665, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripcion: " & DESCRIPCION & " Fecha: " & FECHA, 20, 655, 0)
                        cb.SetFontAndSize(bf, 8)

                        cb.SetFontAndSize(bfBold, 8)

                        ' The padding spaces roughly place the column titles over the row columns
                        ' drawn at x = 20, 60, 160, 500 and 550.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANTIDAD   " & "CODIGO                           " + "DESCRIPCION                                                                                                                 " + "PRECIO    " + "SUBTOTAL", 20, 640, 0)
                        cb.SetFontAndSize(bf, 8)

                        ' renglones is the row height in points. altura is the y of the first
                        ' detail row, one row below the column titles at 640.
                        Dim renglones As Integer = 10
                        Dim X As Integer
                        Dim altura As Integer = 630

                        ' cont_item counts the rows drawn on the current page and drives the page
                        ' break.
                        Dim cont_item As Integer = 0
                        ' rs was closed after the client lookup, so it can be reopened here on the
                        ' still-open connection.
                        abrir_consulta(rs, OLEcompeticion, "select * from NOTAENTREGADET WHERE REFEGRESO=?", numecorrejas)
                        If rs.EOF Then


                        Else
                            ' X runs from 0 to RecordCount - 1 and rs.MoveNext runs once per pass,
                            ' so X and the current record stay in step.
                            For X = 0 To rs.RecordCount - 1
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("CANTIDAD").Value, 20, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("CODIGO").Value, 60, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("DESCRIPCIONP").Value, 160, altura - (X * renglones), 0)
                                ' Price and subtotal are right-aligned at x = 500 and 550, so
                                ' their decimals line up regardless of width.
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(rs.Fields("PRECIO").Value, "0.00"), 500, altura - (X * renglones), 0)
                                ' The subtotal is computed here, not read from the table.
                                ' Val(PRECIO) * Val(CANTIDAD) is formatted to two decimals, for
                                ' example 3 * 2.5 gives 7.50. Val reads only leading numeric text
                                ' and uses a period as the decimal point.
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format((Val(rs.Fields("PRECIO").Value) * Val(rs.Fields("CANTIDAD").Value)), "0.00"), 550, altura - (X * renglones), 0)
                                cont_item = cont_item + 1
                                ' cont_item passes 55 just after the 56th row on a page, so each
                                ' page holds 56 rows. On the first page, X = 55 lands at 630 - 550
                                ' = 80.
                                If cont_item > 55 Then

                                    ' The open text block is ended before NewPage and a new one
                                    ' begun after it. The page header and column titles are then
                                    ' redrawn with the same coordinates as the first page.
                                    cb.EndText()
                                    doc.NewPage()
                                    cb.SaveState()
                                    cb.RestoreState()
                                    cb.BeginText()
                                    bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                    bfBold = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                    cb.SetFontAndSize(bfBold, 10)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NOTA DE ENTREGA #: " & lbl_nota_entrega.Text, 20, 760, 0)

                                    ''''''''''''''''''nuero de documento y fecha de impresion '''''''''''''''''''
                                    cb.SetFontAndSize(bf, 8)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de documento:" & FECHA & " Fecha de impresión: " & Format(Now, "dd/MM/yyyy"), 20, 750, 0)
                                    cb.SetFontAndSize(bfBold, 8)
                                    '''''''''''''''''''''DATOS DE LA EMPRESA'''''''''''''''''''''''''''''''''''''
                                    '''''start del primer bolque de impresion

                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMPRESA: " & empresa, 20, 730, 0)
                                    cb.SetFontAndSize(bf, 8)

                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RUC: " & id, 20, 720, 0)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DIRECCION: " & DIRECCION & " (" & ESTADO & "-" & PROVINCIA & "-" & CIUDAD & ")", 20, 710, 0)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TELEFONO: " & TELEFONO, 20, 700, 0)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMAIL: " & EMAIL, 20, 690, 0)
                                    cb.SetFontAndSize(bfBold, 8)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Id Cliente: " & CLIENTE & " Nombre: " & NOMBRE_CLIENTE.Trim(), 20, 665, 0)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripcion: " & DESCRIPCION & " Fecha: " & FECHA, 20, 655, 0)
                                    cb.SetFontAndSize(bf, 8)

                                    cb.SetFontAndSize(bfBold, 8)

                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANTIDAD   " & "CODIGO                           " + "DESCRIPCION                                                                                                                 " + "PRECIO    " + "SUBTOTAL", 20, 640, 0)
                                    cb.SetFontAndSize(bf, 8)

                                    cont_item = 0
                                    ' Raising altura by 560 cancels the growing X * 10 offset.
                                    ' After the first break altura is 1190, and X = 56 draws at
                                    ' 1190 - 560 = 630, the top row position again. After the
                                    ' second break altura is 1750, and X = 112 also lands at 630.
                                    altura = altura + 560
                                End If
                                rs.MoveNext()
                            Next
                        End If
                        ' The total goes 20 points below the last row, using the current altura
                        ' and the full record count. With 3 rows, the last row sits at 610 and the
                        ' total at 630 - 20 - 30 = 580. With 60 rows on two pages: 1190 - 20 - 600
                        ' = 570.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total:", 500, altura - 20 - (rs.RecordCount * renglones), 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(APAGAR, "0.00"), 550, altura - 20 - (rs.RecordCount * renglones), 0)

                        rs.Close()
                        cb.EndText()
                        'Muestro el texto en el documento
                        doc.Close()

                    End Using
                End Using
            End Using

            ' This check comes after writing, so the PDF already exists on disk even when no
            ' viewer is set. Exit Sub still runs the outer Finally, which closes the connection.
            If txt_acrobat_reader_ubicacion.Text = "" Then
                MsgBox("Configure la ubicacion de un programa para visualizar PDF para poder mostrar el comprobante..", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            ' The existence check and the viewer argument use the trimmed label text.
            If File.Exists("C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf") Then

                ' The path is wrapped in double quotes so the viewer receives it as one argument
                ' even when it contains spaces.
                Dim visor As New ProcessStartInfo(txt_acrobat_reader_ubicacion.Text, """C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf""")
                visor.WindowStyle = ProcessWindowStyle.Maximized
                ' Process.Start does not wait for the viewer, so the method returns while the PDF
                ' is still opening.
                Process.Start(visor)

            Else
                MsgBox("No se encuentra el archivo: C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf", MsgBoxStyle.OkOnly, Nothing)
            End If

        Catch ex As Exception
            ' Errors from creating the PDF or starting the viewer end here and are not rethrown,
            ' so btn_imprimir_Click still closes the form afterwards.
            MsgBox(ex.Message)
        End Try
        Finally
            ' Runs on every path out of the outer Try, including the Exit Sub above and exceptions
            ' from the queries.
            OLEcompeticion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps and output path as imprimir_nota_entega_pdf, but with no page break. Every detail
    ''' row is drawn on the first page, stepping down 10 points from y = 630. Not called from
    ''' btn_imprimir_Click.
    ''' </summary>
    Public Sub imprimir_nota_entega_pdf1()

        My.Computer.FileSystem.CreateDirectory("C:\" & NOMBREINFACO & "\comprobantes")
        '''''''''''''''''''''''''''''DATOS DE LA EMPRESA ///////////////////////////////////////
        Dim OLEcompeticion As ADODB.Connection
        Dim empresa As String
        empresa = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMPRESA", "")
        Dim id As String
        id = GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")

        Dim ESTADO As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "ESTADO", "")
        Dim PROVINCIA As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "PROVINCIA", "")
        Dim CIUDAD As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "CIUDAD", "")
        Dim DIRECCION As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "DIRECCION", "")

        Dim TELEFONO As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "TELEFONO", "")
        Dim FAX As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "FAX", "")
        Dim EMAIL As String = GetSetting(NOMBREINFACO, "DATOSBASICOS", "EMAIL", "")

        OLEcompeticion = New ADODB.Connection
        OLEcompeticion.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        OLEcompeticion.Open(NombreCONEXION & NombreBD & contraseñabd)
        Try
        '''''''''''''''''''''ABRIMOS LA BASE DE DATOS PARA EXTRAER LAS VENTAS ''''''''''''''''''''''''''''''
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        Dim EXISTENCIA As Boolean

        Dim DESCRIPCION As String
        Dim FECHA As String
        Dim CLIENTE As String
        Dim NOMBRE_CLIENTE As String = ""

        Dim APAGAR As Double
        Dim numecorrejas As String
        Dim tamaño As Integer
        '///////////////////////////////////7 para tomar los 7 ultimos digitos del numero de notaentrega
        numecorrejas = "000000" & lbl_nota_entrega.Text
        tamaño = Len(numecorrejas)
        ' Same last-seven-characters padding as in imprimir_nota_entega_pdf: label "45" gives
        ' "0000045".
        numecorrejas = Mid(numecorrejas, tamaño - 7 + 1, tamaño)
        abrir_consulta(rs, OLEcompeticion, "select * from NOTAENTREGACAB WHERE REFEGRESO=?", numecorrejas)
        If rs.EOF Then
        Else

            DESCRIPCION = rs.Fields("descripcion").Value
            FECHA = rs.Fields("fecha").Value
            CLIENTE = rs.Fields("cliente").Value
            APAGAR = rs.Fields("apagar").Value
        End If


        '''''''””””busco el nombre del cliente'''''''''
        rs.Close()
        abrir_consulta(rs, OLEcompeticion, "select NOMBRE from CLIENTES WHERE RUC=?", CLIENTE)
        If rs.EOF Then


        Else
            NOMBRE_CLIENTE = rs.Fields("NOMBRE").Value

        End If
        rs.Close()

        '''''''''''''''''''''''CREAMOS EL DOCUMENTO PDF '''''''''''''''''''''

        Try
            Dim OLEcompeticion1 As ADODB.Connection

            OLEcompeticion1 = New ADODB.Connection
            OLEcompeticion1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            OLEcompeticion1.Open(NombreCONEXION & NombreBD & contraseñabd)
            OLEcompeticion1.Close()

            Dim nombre_pdf = "C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text & ".pdf"
            Using fs As FileStream = New FileStream(nombre_pdf, FileMode.Create, FileAccess.Write, FileShare.None)
                Using doc As Document = New Document(PageSize.LETTER)
                    Using writer = PdfWriter.GetInstance(doc, fs)

                        '''''''''''''''''''''''AQUI PONEMOS EL CONTENIDO DEL A IMPRIMIR'''''''''''''''''
                        doc.Open()
                        doc.NewPage()
                        Dim cb = writer.DirectContent
                        Dim bf As BaseFont
                        cb.SaveState()
                        cb.RestoreState()
                        cb.BeginText()
                        '''''''''''' NUMERO DE NOTA DE ENTREGA MARGEN SUPERIOR IZQUIERDO''''''''''
                        bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                        Dim bfBold As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                        cb.SetFontAndSize(bfBold, 10)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NOTA DE ENTREGA #: " & lbl_nota_entrega.Text, 20, 760, 0)

                        ''''''''''''''''''numero de docuemnto y fecha de impresion '''''''''''''''''''
                        cb.SetFontAndSize(bf, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de documento:" & FECHA & " Fecha de impresión: " & Format(Now, "dd/MM/yyyy"), 20, 750, 0)
                        cb.SetFontAndSize(bfBold, 8)
                        '''''''''''''''''''''DATOS DE LA EMPRESA'''''''''''''''''''''''''''''''''''''
                        '''''start del primer bolque de impresion

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMPRESA: " & empresa, 20, 730, 0)
                        cb.SetFontAndSize(bf, 8)

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RUC: " & id, 20, 720, 0)

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DIRECCION: " & DIRECCION & " (" & ESTADO & "-" & PROVINCIA & "-" & CIUDAD & ")", 20, 710, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TELEFONO: " & TELEFONO, 20, 700, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EMAIL: " & EMAIL, 20, 690, 0)
                        cb.SetFontAndSize(bfBold, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Id Cliente: " & CLIENTE & " Nombre: " & NOMBRE_CLIENTE.Trim(), 20, 665, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripcion: " & DESCRIPCION & " Fecha: " & FECHA, 20, 655, 0)
                        cb.SetFontAndSize(bf, 8)

                        cb.SetFontAndSize(bfBold, 8)

                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANTIDAD   " & "CODIGO                           " + "DESCRIPCION                                                                                                                 " + "PRECIO    " + "SUBTOTAL", 20, 640, 0)
                        cb.SetFontAndSize(bf, 8)
                        Dim renglones As Integer = 10
                        Dim X As Integer
                        Dim altura As Integer = 630

                        abrir_consulta(rs, OLEcompeticion, "select * from NOTAENTREGADET WHERE REFEGRESO=?", numecorrejas)
                        If rs.EOF Then


                        Else
                            ' altura never changes here, so row X is always drawn at 630 - X * 10.
                            ' For example, X = 59 lands at y = 40.
                            For X = 0 To rs.RecordCount - 1
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("CANTIDAD").Value, 20, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("CODIGO").Value, 60, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, rs.Fields("DESCRIPCIONP").Value, 160, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(rs.Fields("PRECIO").Value, "0.00"), 500, altura - (X * renglones), 0)
                                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format((Val(rs.Fields("PRECIO").Value) * Val(rs.Fields("CANTIDAD").Value)), "0.00"), 550, altura - (X * renglones), 0)
                                rs.MoveNext()
                            Next
                        End If
                        ' The total uses the same formula as the paged version. With a fixed
                        ' altura of 630 it sits 20 points below the last row: 3 rows put it at
                        ' 580.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total:", 500, altura - 20 - (rs.RecordCount * renglones), 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(APAGAR, "0.00"), 550, altura - 20 - (rs.RecordCount * renglones), 0)
                        rs.Close()
                        cb.EndText()
                        'Muestro el texto en el documento
                        doc.Close()

                    End Using
                End Using
            End Using

            If txt_acrobat_reader_ubicacion.Text = "" Then
                MsgBox("Configure la ubicacion de un programa para visualizar PDF para poder mostrar el comprobante..", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            If File.Exists("C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf") Then

                Dim visor As New ProcessStartInfo(txt_acrobat_reader_ubicacion.Text, """C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf""")
                visor.WindowStyle = ProcessWindowStyle.Maximized
                Process.Start(visor)

            Else
                MsgBox("No se encuentra el archivo: C:\" & NOMBREINFACO & "\comprobantes\" & lbl_nota_entrega.Text.Trim() & ".pdf", MsgBoxStyle.OkOnly, Nothing)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Finally
            OLEcompeticion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without creating a PDF or changing the saved viewer path.
    ''' </summary>
    Private Sub btn_cancelar_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The viewer is validated before the PDF is built: first that a path is set, then that the
    ''' file exists. Only when both pass is the PDF created.
    ''' </summary>
    Private Sub btn_imprimir_Click(sender As System.Object, e As System.EventArgs) Handles btn_imprimir.Click
        If Me.txt_acrobat_reader_ubicacion.Text.Trim() = "" Then
            MsgBox("Por favor antes de imprimir configure un visor de PDFs tal como Acrobat Reader presionando el boton correspondiente ..")
        Else
            ' This catches a path that was typed by hand or whose executable was removed after it
            ' was saved.
            If Not IO.File.Exists(Me.txt_acrobat_reader_ubicacion.Text.Trim()) Then
                MsgBox("No se encuentra el archivo <" + Me.txt_acrobat_reader_ubicacion.Text.Trim() + "> por favor vuelva a configurar el visor Pdf...")
            Else
                imprimir_nota_entega_pdf()
                ' The form closes right after the call returns, because the viewer was started
                ' without waiting. It also closes when the PDF step reported an error in its
                ' message box.
                Me.Close()
            End If
        End If
    End Sub
End Class
