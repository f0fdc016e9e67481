' Handles several sale form tasks: it sets the month range pickers, refreshes grid rows, flags
' repeated product codes, imports a stored selection from the SEI table into the sale grid, and
' builds access keys for invoices and remission guides. The import adds one grid row per SEI
' record, calls PresentarProd for each row and then Totales. Both key builders join dates,
' settings and document numbers into a digit string. They then append a modulo 11 check digit
' computed by moduloonce.
Imports System.Drawing.Printing
Imports System

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class FrmVentaNuevo
    Inherits System.Windows.Forms.Form

    'Este procedimiento es utilizado para mostrar en los datetimepicker desde cuándo hasta cuándo es el mes de facturas a emitir (del primer día al último de cada mes)
    Private Sub cmbmes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmes.SelectedIndexChanged
        ' An unmatched month name leaves mes_numero at its default of 0.
        Dim mes_numero As Long, fdesde As Date, fhasta As Date, mes_numero_siguiente As Long, ano_grabar As Long
        Select Case cmbmes.Text
            Case "ENERO"
                mes_numero = 1
            Case "FEBRERO"
                mes_numero = 2
            Case "MARZO"
                mes_numero = 3
            Case "ABRIL"
                mes_numero = 4
            Case "MAYO"
                mes_numero = 5
            Case "JUNIO"
                mes_numero = 6
            Case "JULIO"
                mes_numero = 7
            Case "AGOSTO"
                mes_numero = 8
            Case "SEPTIEMBRE"
                mes_numero = 9
            Case "OCTUBRE"
                mes_numero = 10
            Case "NOVIEMBRE"
                mes_numero = 11
            Case "DICIEMBRE"
                mes_numero = 12
        End Select
        ' The date is written as day/month/year and parsed by DateValue under the current culture;
        ' the start is always the 1st of the chosen month in the current year.
        fdesde = DateValue("01/" & Format(mes_numero, "00") & "/" & Year(Now))
        ' December has no 13th month, so the end date is computed from January of next year.
        If mes_numero = 12 Then
            mes_numero_siguiente = 1
            ano_grabar = Now.Year + 1
        Else
            mes_numero_siguiente = mes_numero + 1
            ano_grabar = Now.Year
        End If
        fhasta = DateValue("01/" & Format(mes_numero_siguiente, "00") & "/" & ano_grabar)
        ' One day before the 1st of the next month gives the last day, e.g. FEBRERO in a leap
        ' year: 01/03 minus one day is 29/02.
        fhasta = DateAdd(DateInterval.Day, -1, fhasta)
        dtdesde.Value = fdesde
        dthasta.Value = fhasta
    End Sub

    Private Sub Button15_Click_1(sender As Object, e As EventArgs) Handles Button15.Click
        'ESTABLECER CODIGO DE BARRAS AUTOMATICAMENTE
        For i = 1 To g.Rows - 1
            g.Row = i
            PresentarProd()
            Totales()
        Next
    End Sub

    ''' <summary>
    ''' Compares the code in column 1 of the current row against every other row.
    ''' </summary>
    Public Sub Valida_si_hay_repetidos()
        Dim productoparavalidar As String
        productoparavalidar = g.TextMatrix(g.Row, 1)
        ' The current row is excluded so it never matches itself; each matching row shows its own
        ' message and the row is kept.
        For a = 1 To g.Rows - 1
            If a = g.Row Then
            Else
                If productoparavalidar = g.TextMatrix(a, 1) Then
                    MsgBox("Se selecciono un codigo ya registrado en el documento, si desea puede modificar la cantidad del existente...", MsgBoxStyle.Information)
                End If
            End If
        Next
    End Sub

    Private Sub btn_SEI_Click(sender As Object, e As EventArgs) Handles btn_SEI.Click
        MsgBox("Recuerde que el sistema SEI no es parte de GALLELIX, aquí se incluye una versión DEMO únicamente para pruebas, si desea una versión  completa de SEI comuníquese a sei@tienda.example", MsgBoxStyle.Information, "Modulo adicional no incluido...")
        FrmVentaTouch.Show()
    End Sub

    Private Sub btn_SEI_seleccion_Click(sender As Object, e As EventArgs) Handles btn_SEI_seleccion.Click
        ' Any runtime error jumps to ErrorHandler, which closes the connection if it is open.
        On Error GoTo ErrorHandler
        Dim tst As New ADODB.Connection
        tst.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        tst.Open(NombreCONEXION & NombreBD & contraseñabd)

        Dim consulta As New ADODB.Recordset
        Dim consulta_ultima_seleccion As New ADODB.Recordset
        Dim i, seleccion_actual, ultima_seleccion, RESPUESTA As Integer
        'SE OBTIENE LA ÚLTIMA SELECCIÓN REGISTRADA EN CASO DE EXISTIR...
        consulta_ultima_seleccion.Open("SELECT top 1 seleccion FROM SEI order by seleccion desc", tst, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If consulta_ultima_seleccion.EOF = False Then
            ultima_seleccion = consulta_ultima_seleccion.Fields("seleccion").Value
        Else
            ultima_seleccion = 0
        End If
        consulta_ultima_seleccion.Close()
        'SE SOLICITA INGRESAR UNA SELECCION VALIDA
        If ultima_seleccion <> 0 Then
            ' Val turns blank or non-numeric input into 0, which is then queried like any other
            ' number.
            seleccion_actual = Val(InputBox("Ingrese únicamente el número de selección SEI sin incluir el prefijo SEI- , la última selección fue la número: " & ultima_seleccion, "Sistema de Exploración de Inventarios", Str(ultima_seleccion)))
        Else
            seleccion_actual = Val(InputBox("Ingrese el número de selección sin incluir el prefijo SEI-, le comentamos que no existen selecciones registradas aún...", "Sistema de Exploración de Inventarios"))
        End If


        consulta.Open("SELECT seleccion,codigo,cantidad FROM SEI WHERE SELECCION = " & seleccion_actual, tst, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' With no matching rows the routine exits before the sale is touched: no new sale, no
        ' concept change.
        If consulta.EOF Then
            consulta.Close()
            tst.Close()
            Exit Sub
        End If
        'SI LA VENTA ACTUAL YA TIENE DATOS, SE CREA UNA NUEVA
        RESPUESTA = MsgBox("¿Desea crear una nueva venta para incluir la selección SEI?", MsgBoxStyle.YesNo)
        ' NuevaVenta runs only on Yes; otherwise the products are appended to the current sale.
        If RESPUESTA = vbYes Then
            NuevaVenta()
        End If
        'ASIGNAMOS EL NUMERO DE SELECCION AL CONCEPTO DEL DOCUMENTO
        txtconcepto.Text = Trim(txtconcepto.Text) & " SEI-" & seleccion_actual
        txtconcepto.Text = Trim(txtconcepto.Text)

        If consulta.EOF = False Then
            'INGRESAMOS LOS PRODUCTOS LEÍDOS DE LA SELECCION SEI ACTUAL
            For i = 1 To consulta.RecordCount
                'SE SUBE LA CANTIDAD DE FILAS EN EL DOCUMENTO
                g.Rows = g.Rows + 1
                'SE UBICA LA FILA DONDE SE ESCRIBIRAN LOS DATOS
                g.Row = g.Rows - 1
                'SE INGRESA LA BODEGA ACTUAL DEL DOCUMENTO DE VENTA
                g.TextMatrix(g.Row, 0) = CODIGOBODEGA
                'SE INGRESA EL CODIGO DE BARRAS DEL PRODUCTO
                g.TextMatrix(g.Row, 1) = consulta.Fields("codigo").Value
                '******SE MUESTRAN LOS DATOS DEL PRODUCTO CON SU CODIGO DE BARRAS ANTERIORMENTE INCLUIDO************
                PresentarProd()
                '******SE INGRESA LA CANTIDAD DEL PRODUCTO LEÍDO DE LA SELECCION SEI ************
                g.TextMatrix(g.Row, 3) = consulta.Fields("cantidad").Value
                'CONTINUAMOS CON EL SIGUIENTE PRODUCTO
                consulta.MoveNext()
            Next
        Else
            'CERRAMOS LOS RECORDSET EN CASO DE QUE NO EXISTA LA SELECCION SEI INGRESADA
            consulta.Close()
            tst.Close()
            Exit Sub
        End If
        consulta.Close()
        tst.Close()

        'Eliminamos las filas en blanco
        For i = g.Rows - 1 To 1 Step -1
            If Not Trim(g.TextMatrix(i, 1)) = "" Then
            Else
                g.RemoveItem(i)
            End If
        Next
        Totales()
        txtruc.Focus()
        Exit Sub
ErrorHandler:
        If tst.State = ADODB.ObjectStateEnum.adStateOpen Then tst.Close()
        MsgBox("No se pudo importar la selección SEI: " & Err.Description, MsgBoxStyle.Critical)
    End Sub


    ''' <summary>
    ''' Modulo 11 check digit with weights 2 to 7 cycling from the rightmost digit; e.g. "12"
    ''' reversed is "21", 2*2+1*3 = 7, 7 Mod 11 = 7, and 11-7 gives 4.
    ''' </summary>
    Function moduloonce(cadena As String) As String
        Dim cadena2 As String, resultado As Long, cadenaorigen As String, cadenafinal As Long
        Dim numero As Long, cont As Long, multi As Long, iva As Long, rst As Long
        cadenaorigen = StrReverse(cadena)
        numero = Len(cadenaorigen)
        multi = 2
        For cont = 1 To numero
            cadena2 = Mid(cadenaorigen, cont, 1)
            ' Val of a non-digit character is 0, so such characters add nothing to the sum.
            iva = Val(cadena2) * multi
            resultado = resultado + iva
            multi = multi + 1
            If multi > 7 Then multi = 2
        Next
        rst = resultado Mod 11
        cadenafinal = 11 - rst
        ' The result can be 11 when the sum is a multiple of 11, or 10 when the remainder is 1;
        ' callers map these values to single digits.
        moduloonce = Str(cadenafinal)
    End Function

    ''' <summary>
    ''' Builds the invoice access key from the date, document type "01", RUC, environment,
    ''' establishment and point of sale, and a 9-place sequential. It also adds eight padding and
    ''' random characters, emission type "1" and a check digit. If the emission type setting is
    ''' nonzero, a contingency key is returned instead.
    ''' </summary>
    Function GENERARCLAVEACCESO() As String
        Dim laclave As String, cvc As Long
        Call establecerrucparafactelectronicaensavesetting()
        Dim A1 As String = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        Dim B1 As String = Format(dtfecha.Value.Day, "00")
        Dim B3 As String = Format(dtfecha.Value.Month, "00")
        Dim B4 As String = dtfecha.Value.Year
        ' Takes the text from character 9 on, e.g. "001-002-000000123" gives "000000123" and Val
        ' gives 123.
        Dim C1 As String = Mid(txtnumero.Text, 9, 20)
        Dim D1 As Long = Val(C1)
        ' From a setting like "001-002-", characters 1-3 give "001" and characters 5-7 give "002".
        Dim D2 As String = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-"), 1, 3)
        Dim D3 As String = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FPUNTOVENTA", "001-001-"), 5, 3)
        Dim E1 As String
        Dim E2 As Object
        Randomize()
        ' Each of the two random digits is between 1 and 6, so E1 becomes eight characters such as
        ' "00000035".
        E1 = Int((6 * Rnd()) + 1)
        Randomize()
        E2 = Int((6 * Rnd()) + 1)
        E1 = "000000" & E1 & E2
        Dim prefijo As String = B1 & B3 & B4
        laclave = prefijo & "01" & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")) & A1 & D2 & D3 & EncerarPuntoemision(D1, 9) & E1 & "1"
        'Modulo11
        cvc = moduloonce(laclave)
        ' Maps the two-digit results of moduloonce to a single digit: 11 becomes 0 and 10 becomes
        ' 1.
        If cvc = 11 Then
            cvc = 0
        End If
        If cvc = 10 Then
            cvc = 1
        End If
        laclave = laclave & Trim(cvc)
        ' In contingency mode the whole key is rebuilt from the contingency value with emission
        ' type "2", and its check digit is recalculated.
        If Not Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", 0)) = 0 Then
            laclave = prefijo & "01" & Trim(sacarclavecontingencia()) & "2"
            cvc = moduloonce(laclave)
            If cvc = 11 Then
                cvc = 0
            End If
            If cvc = 10 Then
                cvc = 1
            End If
            laclave = laclave & Trim(cvc)
        End If
        GENERARCLAVEACCESO = laclave
    End Function

    ''' <summary>
    ''' Same build as the invoice key but with document type "06", the FGUIAR point-of-sale setting
    ''' and the guide number from txtnumguia.
    ''' </summary>
    Function GENERARCLAVEACCESOGUIAREMISION() As String
        Dim lac As String, num As Long
        Call establecerrucparafactelectronicaensavesetting()
        Dim A1 As String = Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "AMBIENTE", "1"))
        Dim B1 As String = Format(dtfecha.Value.Day, "00")
        Dim B3 As String = Format(dtfecha.Value.Month, "00")
        Dim B4 As String = dtfecha.Value.Year
        Dim C1 As String = Mid(txtnumguia.Text, 9, 20)
        Dim D1 As Long = Val(C1)
        Dim D2 As String = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-"), 1, 3)
        Dim D3 As String = Mid(GetSetting(NOMBREINFACO, "DATOSBASICOS", "FGUIAR", "001-001-"), 5, 3)
        Dim E1 As String
        Dim E2 As Object
        Randomize()
        E1 = Int((6 * Rnd()) + 1)
        Randomize()
        E2 = Int((6 * Rnd()) + 1)
        E1 = "000000" & E1 & E2

        Dim prefijo As String = B1 & B3 & B4

        lac = prefijo & "06" & Trim(GetSetting(NOMBREINFACO, "DATOSBASICOS", "RUC", "")) & A1 & _
              D2 & D3 & EncerarPuntoemision(D1, 9) & E1 & "1"
        'Modulo11
        num = moduloonce(lac)
        If num = 11 Then
            num = 0
        End If
        If num = 10 Then
            num = 1
        End If
        lac = lac & Trim(num)
        ' The contingency rebuild also keeps type "06" so the guide key stays distinct from an
        ' invoice key.
        If Not Val(GetSetting(NOMBREINFACO, "DATOSBASICOS", "TIPODE EMISION", 0)) = 0 Then
            lac = prefijo & "06" & Trim(sacarclavecontingencia()) & "2"
            num = moduloonce(lac)
            If num = 11 Then
                num = 0
            End If
            If num = 10 Then
                num = 1
            End If
            lac = lac & Trim(num)
        End If
        GENERARCLAVEACCESOGUIAREMISION = lac
    End Function

    Private Sub ToolTip_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip.Popup

    End Sub

End Class
