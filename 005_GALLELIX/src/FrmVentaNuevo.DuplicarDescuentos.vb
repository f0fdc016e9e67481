' Repairs and edits a sale held in this form. One routine sums the accounting rows stored under a
' sale's reference and, when rounding leaves them 0.01 to 0.03 off zero, corrects one row. Another
' reloads the detail lines of a sale into the item grid g, whose columns the discount, copy and
' paste buttons then read and write: column 5 holds the line subtotal and column 10 the discount
' percentage, and Totales is called after a change to recompute the sale. The remaining handlers
' capture the screen to a file, show a client's email and fill a second grid with fixed values.
' Each database routine opens its own ADODB connection on every call.
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO.IsolatedStorage
Imports iTextSharp
Imports iTextSharp.text.Font
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Balances a sale's accounting entries when they sum to 0.01, 0.02 or 0.03 away from zero. It
    ''' moves that amount onto a single entry so the total becomes exactly zero. Any larger
    ''' difference is left untouched.
    ''' </summary>
    Sub verificardescuadre1centavoarreglarventa(ByVal tipodoc As String, ByVal numdoc As String)
        ' concue works as a flag: it stays 0 unless the rounded total is one of the six small
        ' differences, and at 0 the routine closes the connection and returns without touching any
        ' row.
        Dim concue As Long
        Dim cn As New ADODB.Connection
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn.Open(NombreCONEXION & NombreBDCON & CONTRASEÑABDCON)
        Dim d As ADODB.Recordset
        Dim cmd As ADODB.Command
        Dim prectoriginal As Double
        Dim prefijo, dere As String
        ' The prefix joined to numdoc forms the REFERENCIA value of the accounting rows; delivery
        ' notes and proformas leave the routine here with nothing changed.
        If tipodoc = "FACTURA" Then prefijo = "CV-"
        If tipodoc = "NVENTA" Then prefijo = "CVNV-"
        If tipodoc = "NENTREGA" Then
            prefijo = "CVNE-"
            Exit Sub
        End If
        If tipodoc = "PROFORMA" Then
            prefijo = "CVNE-"
            Exit Sub
        End If

        cmd = New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = "select sum(valor) as tvalor from transacciones where referencia=?"
        cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
        d = New ADODB.Recordset
        d.Open(cmd)
        ' The sum is rounded to 2 decimals so that floating error from adding many values does not
        ' defeat the exact comparisons below; for example, a raw sum of 0.0100000000002 becomes
        ' 0.01. A NULL sum, which SUM gives when no row has the reference, counts as 0 and so ends
        ' the routine as balanced.
        If d.EOF = False Then
            If IsDBNull(d.Fields("TVALOR").Value) Then
                prectoriginal = 0
            Else
                prectoriginal = Math.Round(d.Fields("TVALOR").Value, 2)
            End If
        End If
        d.Close()

        concue = 0
        ' A positive remainder is absorbed by a negative row, sorted DESC so that the negative
        ' value closest to zero is chosen; a negative remainder goes to the smallest positive row.
        ' Example: rows 100.00, -60.00 and -40.01 sum to -0.01, so 100.00 is picked and becomes
        ' 100.01.
        If prectoriginal = 0.01 Or prectoriginal = 0.02 Or prectoriginal = 0.03 Then
            dere = " AND VALOR<0 ORDER BY VALOR DESC"
            concue = 1
        End If
        If prectoriginal = -0.01 Or prectoriginal = -0.02 Or prectoriginal = -0.03 Then 'CASO CONTRARIO(SI ES NEGATIVO)SUMARLE A CUALQUIERA DE LAS CUENTAS ASIGNADAS A VENTAS SEGUN SEAN VARIOS RENGLONES
            dere = " AND VALOR>0 ORDER BY VALOR ASC"
            concue = 1
        End If
        If concue = 0 Then
            cn.Close()
            Exit Sub
        End If

        cmd = New ADODB.Command
        cmd.ActiveConnection = cn
        ' TOP 1 picks one row to absorb the whole difference.
        cmd.CommandText = "select TOP 1 * from transacciones where referencia=?" & dere
        cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
        d = New ADODB.Recordset
        d.Open(cmd)
        ' If no row has the needed sign, EOF is true and nothing is updated. Each branch below
        ' moves the chosen row by exactly the remainder, in the opposite direction, so the sum
        ' returns to zero; at most one branch runs because prectoriginal holds a single value.
        If d.EOF = False Then
            If prectoriginal = -0.01 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                ' The update matches the row that was read by its NUMERACION, so only that row
                ' changes, even when its account has other rows under this sale.
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR+0.01 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
            If prectoriginal = -0.02 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR+0.02 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
            If prectoriginal = -0.03 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR+0.03 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
            If prectoriginal = 0.01 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR-0.01 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
            If prectoriginal = 0.02 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR-0.02 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
            If prectoriginal = 0.03 Then
                cmd = New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = "UPDATE TRANSACCIONES SET VALOR=VALOR-0.03 WHERE NUMERACION=? AND REFERENCIA=?"
                cmd.Parameters.Append(cmd.CreateParameter("numeracion", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , d.Fields("NUMERACION").Value))
                cmd.Parameters.Append(cmd.CreateParameter("referencia", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, prefijo & numdoc))
                cmd.Execute()
            End If
        End If
        d.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Only a sale whose fourth selected cell reads ELIMINADO is loaded, and the first selected
    ''' cell supplies its number. On Error Resume Next suppresses errors raised while reading the
    ''' selection.
    ''' </summary>
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        On Error Resume Next
        If DataGridView1.SelectedCells(3).Value.ToString = "ELIMINADO" Then
            Call DuplicarVenta(DataGridView1.SelectedCells(0).Value.ToString)
        Else
            MsgBox("Para duplicar una venta esta tiene que estar eliminada...")
        End If
    End Sub

    ''' <summary>
    ''' Reads the detail lines of the given sale into grid g. cmbtipodoc chooses which detail table
    ''' is read, and the invoice tables serve as the default when its text matches no case. Grids
    ''' gne and g are cut back to their header row first.
    ''' </summary>
    Sub DuplicarVenta(ByVal numeroventa As String)
        Dim tabla1, tabla2 As String
        Dim tablacliente, tablanotadebito As String
        gne.Rows = 1

        tabla1 = "egresocab"
        tabla2 = "egresodet"
        tablacliente = "clientecuenta"
        tablanotadebito = "notadebitocab"
        Select Case cmbtipodoc.Text
            Case Is = "FACTURA"
                tabla1 = "egresocab"
                tabla2 = "egresodet"
                tablacliente = "clientecuenta"
                tablanotadebito = "notacreditocab"
            Case Is = "NVENTA"
                tabla1 = "notaventacab"
                tabla2 = "notaventadet"
                tablacliente = "clientenotacuenta"
                tablanotadebito = "notacreditonvcab"
            Case Is = "NENTREGA"
                tabla1 = "notaentregacab"
                tabla2 = "notaentregadet"
                tablacliente = "clientecuentane"
                tablanotadebito = "notacreditonecab"
            Case Is = "PROFORMA"
                tabla1 = "proformacab"
                tabla2 = "proformadet"
                tablacliente = "clientecuentapr"

                tablanotadebito = ""
        End Select
        Dim cn1 As New ADODB.Connection
        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)
        g.Rows = 1
        Dim cmd1 As New ADODB.Command
        cmd1.ActiveConnection = cn1
        ' The inner join with productos on code and warehouse supplies the current stock; a detail
        ' line whose code and warehouse pair has no row in productos does not reach the grid.
        cmd1.CommandText = "select det.*,p.stock from " & tabla2 & " det,productos p where det.codigo=p.codigo and det.bodegas=p.cbodega and det.refEgreso=?"
        cmd1.Parameters.Append(cmd1.CreateParameter("refEgreso", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, numeroventa))
        Dim d1 As New ADODB.Recordset
        d1.Open(cmd1)
        Do While d1.EOF = False
            g.Rows = g.Rows + 1
            g.TextMatrix(g.Rows - 1, 0) = d1.Fields("bodegas").Value
            g.TextMatrix(g.Rows - 1, 1) = d1.Fields("codigo").Value
            g.TextMatrix(g.Rows - 1, 2) = d1.Fields("descripcionp").Value
            g.TextMatrix(g.Rows - 1, 3) = d1.Fields("cantidad").Value

            g.TextMatrix(g.Rows - 1, 4) = d1.Fields("precio").Value

            ' Column 5 is the line subtotal, quantity times price rounded to 3 decimals; for
            ' example, 3 x 1.3333 gives 3.9999.
            g.TextMatrix(g.Rows - 1, 5) = Math.Round(d1.Fields("cantidad").Value * d1.Fields("precio").Value, 3)
            ' Column 6 adds the line's quantity back onto the current stock, so a stock of 8 with
            ' a quantity of 2 shows 10.
            g.TextMatrix(g.Rows - 1, 6) = d1.Fields("stock").Value + d1.Fields("cantidad").Value
            g.TextMatrix(g.Rows - 1, 7) = d1.Fields("conosiniva").Value
            g.TextMatrix(g.Rows - 1, 8) = d1.Fields("eti").Value
            g.TextMatrix(g.Rows - 1, 9) = d1.Fields("unid").Value
            g.TextMatrix(g.Rows - 1, 10) = d1.Fields("descitem").Value
            g.TextMatrix(g.Rows - 1, 11) = d1.Fields("valorantesdesc").Value

            d1.MoveNext()
        Loop
        d1.Close()
        TabControl.Visible = False
        cn1.Close()
        ' Totales recomputes the sale from the rows just loaded into g.
        Call Totales()
    End Sub


    Sub GUARDARIMAGENERROR()

        ' Copies the primary screen from point 0,0 at its full size into a bitmap, shows it in
        ' picCaptura and writes it as a JPEG to a fixed path under C:\ named by NOMBREINFACO, so
        ' every call writes the same file. With On Error Resume Next, a failing step such as a
        ' missing folder is skipped without notice.
        On Error Resume Next
        Dim captura As Graphics = Me.CreateGraphics()
        Dim tamaño_area As System.Drawing.Rectangle = Screen.PrimaryScreen.Bounds
        Dim tamaño As Size
        tamaño = tamaño_area.Size
        ' Passing captura gives the bitmap the resolution of the form's graphics.
        Dim area_capturada As New Bitmap(tamaño.Width, tamaño.Height, captura)
        Dim gr As Graphics = Graphics.FromImage(area_capturada)
        gr.CopyFromScreen(0, 0, 0, 0, tamaño)
        picCaptura.Image = area_capturada

        picCaptura.Image.Save("C:\" & NOMBREINFACO & "\imagenes\ERRORSISTEMA.jpg", Imaging.ImageFormat.Jpeg)

    End Sub

    Private Sub Label68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label68.Click
        Dim cn1 As New ADODB.Connection
        cn1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        cn1.Open(NombreCONEXION & NombreBD & contraseñabd)


        Dim cmd1 As New ADODB.Command
        cmd1.ActiveConnection = cn1
        ' Looks up the client by the RUC typed in txtruc and shows its email; when no client
        ' matches, nothing is shown.
        cmd1.CommandText = "select * from clientes where ruc=?"
        cmd1.Parameters.Append(cmd1.CreateParameter("ruc", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtruc.Text))
        Dim d1 As New ADODB.Recordset
        d1.Open(cmd1)
        If d1.EOF = False Then MsgBox(d1.Fields("email").Value)

        d1.Close()
        cn1.Close()
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' A line that already has a discount in column 10 is refused, so the value added to column
        ' 10 below is always added to zero.
        If Val(g.TextMatrix(g.Row, 10)) <> 0 Then
            MsgBox("Este item ya tiene un descuento primero elimine el descuento para oprimir este boton...")
            Exit Sub
        End If

        ' Val turns empty or non-numeric input, including a cancelled box, into 0.
        Dim txtdes As Double = Val(InputBox("Ingrese la Cantidad de Descuento", "Calculo del descuento"))

        Dim subtot2 As Double
        subtot2 = Val(g.TextMatrix(g.Row, 5))


        Dim fi As Integer
        fi = g.Row
        ' The amount may not exceed the line subtotal in column 5.
        If txtdes > Val(g.TextMatrix(fi, 5)) Then
            MsgBox("El valor de descuento es superior al valor del item señalado, elija otro item o cambie el valor de descuento...")
            Exit Sub
        End If

        Dim iy As String
        iy = MsgBox("Desea descontar del Total de la factura ?, si oprime no se descontara del subtotal del item seleccionado ", MsgBoxStyle.YesNoCancel, "Descuento por valor...")


        ' Cancel leaves the line unchanged.
        If iy = MsgBoxResult.Cancel Then Exit Sub
        If iy = MsgBoxResult.Yes Then
            Dim j2 As Double
            ' Yes treats the amount as taken from the total with IVA, so it is divided by the
            ' subtotal grossed up by txtivaporc. For example, a subtotal of 100, IVA of 12 and an
            ' amount of 11.20 give 11.20*100/112 = 10 percent, rounded to 2 decimals.
            j2 = Math.Round(txtdes * 100 / (subtot2 + subtot2 * (Val(txtivaporc.Text) / 100)), 2)

            g.TextMatrix(fi, 10) = j2 + Val(g.TextMatrix(fi, 10))
        Else
            Dim j2 As Double
            ' No divides by the bare subtotal: an amount of 5 on a 50.00 line gives 10 percent,
            ' left unrounded.
            j2 = txtdes * 100 / subtot2

            g.TextMatrix(fi, 10) = j2 + Val(g.TextMatrix(fi, 10))
        End If
        Call Totales()
        g.Focus()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        Dim iy As Integer
        Dim poc As Double
        ' The same percentage overwrites column 10 on every item row and replaces any discount set
        ' per line; empty or non-numeric input sets 0 and so clears them all.
        poc = Val(InputBox("Ingrese el procentaje de descuento:"))
        For iy = 1 To g.Rows - 1
            g.TextMatrix(iy, 10) = poc
        Next
        Call Totales()
        Button30.Enabled = False
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Dim fila, columna As Long
        Dim datos As String
        ' Exactly one item row is refused. Otherwise each row from 1 on, skipping header row 0,
        ' becomes one text line with every cell followed by a tab, so each line ends with a tab
        ' before its CRLF; Button37 parses this layout.
        If g.Rows = 2 Then
            MsgBox("Esta opcion esta diseñada para copiar minimo dos registros...")
            Exit Sub
        End If


        For fila = 1 To g.Rows - 1
            For columna = 0 To g.Cols - 1
                datos = datos & g.TextMatrix(fila, columna) & vbTab
            Next
            datos = datos & vbCrLf
        Next fila
        Clipboard.Clear()
        Clipboard.SetText(datos)
        MsgBox("Copiado a portapapeles,tenga presente que si copia informacion de una nota de venta a una factura, en la factura tendra que presionar F3 en cada item copiado para desglosar el iva....")

    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim ii, iu, iiu, m, mb As Object
        Dim iuu As Long
        g.Rows = 1
        Dim datot As Object
        datot = Clipboard.GetText
        ' The grid was already cleared above, so a blank clipboard leaves it empty.
        If Trim(datot) = "" Then
            MsgBox("No existen datos en el protapapeles, imposible continuar", MsgBoxStyle.Critical, "Informacion")
            Exit Sub
        End If

        iu = 1
        iiu = 0
        mb = 0
        ' mb counts the tabs of the first line plus one for its CR, which gives the number of
        ' cells on that line, including the empty cell after a trailing tab; "a<tab>b<tab><CR>"
        ' gives 3.
        For m = 1 To Len(datot)
            If Mid(datot, m, 1) = vbTab Then
                mb = mb + 1
            End If
            If Asc(Mid(datot, m, 1)) = 13 Then
                mb = mb + 1
                Exit For
            End If
        Next
        ii = ""
        ' Characters collect in ii until a CR ends a line, and the line, CR included, is inserted
        ' at row iu. After the first line, the LF of the preceding CRLF sits at the start of ii,
        ' so Mid from position 2 drops it. Text after the last CR never reaches the grid.
        For m = 1 To Len(datot)
            ii = ii & Mid(datot, m, 1)
            If Asc(Mid(datot, m, 1)) = 13 Then
                iu = iu + 1
                ' Raising Rows and calling AddItem both add a row, so each line leaves an extra
                ' blank row, which the steps below remove.
                g.Rows = g.Rows + 1
                iiu = 0
                If iuu = 0 Then
                    g.AddItem(ii, iu)
                Else
                    g.AddItem(Mid(ii, 2, Len(ii)), iu)
                End If
                iuu = iuu + 1
                ii = ""
            End If
        Next
        ' Drops the last row added by the loop.
        g.Rows = g.Rows - 1
        ' Scanning from the bottom up lets RemoveItem delete a row without shifting the rows still
        ' to be checked. Any row whose first column is empty is dropped, pasted rows included.
        For m = g.Rows - 1 To 1 Step -1
            If g.TextMatrix(m, 0) = "" Then g.RemoveItem(m)
        Next
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click

        ' After the Insert at index 0, the "five" row moves to index 1, so "new value" replaces
        ' "five"; Rows.Add() with no arguments appends an empty row.
        DataGridView1.Rows.Add(New Object() {"five", "six", "seven", "eight"})
        DataGridView1.Rows.Insert(0, New Object() {"one", "two", "three", "four"})
        DataGridView1.Rows.Add()
        DataGridView1.Rows(1).Cells(0).Value = "new value"

    End Sub
End Class
