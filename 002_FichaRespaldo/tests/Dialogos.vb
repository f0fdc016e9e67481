Imports System.Reflection

' Answers the modal dialogs a job opens (MsgBox, InputBox, OpenFileDialog), in order: a timer on
' the UI thread finds each new dialog among the open forms, notes its text and answers it.
' An answer is a button's text ("OK", "Yes", "No"), the text typed into an InputBox before OK, or
' the path picked in a file dialog; Nothing (or no answer left) cancels.
Public Class Dialogos
    Implements IDisposable

    Private ReadOnly reloj As New Timer With {.Interval = 100}
    Private ReadOnly respuestas As Queue(Of String)
    Public ReadOnly Textos As New List(Of String)

    Public Sub New(ParamArray respuestas() As String)
        Me.respuestas = New Queue(Of String)(respuestas)
        Dim vistos = Application.OpenForms.Cast(Of Form)().ToDictionary(Function(f) f, Function(f) -1)
        ' A dialog still open 5 s after its answer is closed, so a test fails instead of hanging.
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                       If Not vistos.ContainsKey(f) Then
                                           vistos(f) = 0
                                           Responder(f)
                                       ElseIf vistos(f) >= 0 Then
                                           vistos(f) += 1
                                           If vistos(f) = 50 Then f.Close()
                                       End If
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    Private Sub Responder(f As Form)
        ' Mono's message box draws its text: it is read from the form's field msgbox_text.
        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Textos.Add(If(campo IsNot Nothing, CStr(campo.GetValue(f)), String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text))))
        Dim respuesta = If(respuestas.Count > 0, respuestas.Dequeue(), Nothing)
        Dim botones = f.Controls.OfType(Of Button)()
        Dim nombre = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
        Dim caja = f.Controls.OfType(Of TextBox)().FirstOrDefault()
        If campo IsNot Nothing Then
            botones.First(Function(b) respuesta Is Nothing OrElse b.Text = respuesta).PerformClick()
        ElseIf respuesta Is Nothing Then
            botones.First(Function(b) b.Text = "Cancel").PerformClick()
        ElseIf nombre IsNot Nothing Then
            nombre.Text = respuesta
            botones.First(Function(b) b.Text = "Open").PerformClick()
        Else
            caja.Text = respuesta
            botones.First(Function(b) b.Text = "OK").PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
