Imports System.Reflection

' Answers the modal dialogs a job opens (MsgBox, InputBox, forms shown with ShowDialog).
' A timer on the UI thread watches the open forms; each new modal one is recorded in Textos
' (a MsgBox's message included) and handed to the next answer given, in order; when the
' answers run out it is closed with DialogResult.OK. Usage:
'   Using d As New Dialogos(Dialogos.Boton(DialogResult.Yes), Dialogos.Escribir("5"))
'       frm.Button1.PerformClick()
'   End Using
'   Assert.Contains(d.Textos, Function(t) t.Contains("Clave incorrecta"))
Public Class Dialogos
    Implements IDisposable

    Private ReadOnly reloj As New Timer With {.Interval = 150}
    Private ReadOnly respuestas As New Queue(Of Action(Of Form))
    Private ReadOnly vistos As New HashSet(Of Form)
    Private ReadOnly respondidos As New Dictionary(Of Form, DateTime)
    Public ReadOnly Textos As New List(Of String)

    Public Sub New(ParamArray acciones() As Action(Of Form))
        For Each a In acciones
            respuestas.Enqueue(a)
        Next
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then vistos.Add(f)
        Next
        AddHandler reloj.Tick, AddressOf Mirar
        reloj.Start()
    End Sub

    ' A dialog answered and closed may be shown again (a form's default instance): it is then new.
    Private Sub Mirar(sender As Object, e As EventArgs)
        vistos.RemoveWhere(Function(f) Not f.Visible)
        ' A dialog still open 5 s after its answer is closed, so a test fails instead of hanging.
        For Each par In respondidos.ToList()
            If Not par.Key.Visible Then
                respondidos.Remove(par.Key)
            ElseIf DateTime.Now > par.Value.AddSeconds(5) Then
                respondidos.Remove(par.Key)
                par.Key.Close()
            End If
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso vistos.Add(f) Then
                Textos.Add(TextoDe(f))
                Dim accion = If(respuestas.Count > 0, respuestas.Dequeue(), Boton(DialogResult.OK))
                respondidos(f) = DateTime.Now
                ' Run after this tick: Mono fires no timer tick inside the tick handler, so a dialog
                ' the answer opens (a MsgBox behind Aceptar) would wait forever.
                Dim dialogo = f
                f.BeginInvoke(New Action(Sub() accion(dialogo)))
            End If
        Next
    End Sub

    ' Closes the dialog with this result (MsgBox: OK, Yes, No, Cancel...).
    Public Shared Function Boton(resultado As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = resultado
    End Function

    ' InputBox (or a form with one text box): types the text, then accepts.
    Public Shared Function Escribir(texto As String) As Action(Of Form)
        Return Sub(f)
                   Dim caja = Controles(f).OfType(Of TextBox)().FirstOrDefault()
                   If caja IsNot Nothing Then caja.Text = texto
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ' An open-file dialog: types the file's path and opens it. Mono's dialog makes the folder's
    ' image thumbnails on a thread that hands each one to the window while holding a lock, which
    ' Open waits for: both hang. So that thread is told to stop, and its lock waited free, first.
    Public Shared Function Archivo(ruta As String) As Action(Of Form)
        Return Sub(f)
                   Const Privado = BindingFlags.Instance Or BindingFlags.NonPublic
                   Dim vista = Controles(f).FirstOrDefault(Function(c) c.GetType().Name = "MWFFileView")
                   Dim creador = vista?.GetType().GetField("thumbCreator", Privado)?.GetValue(vista)
                   If creador IsNot Nothing Then
                       creador.GetType().GetField("stopped", Privado).SetValue(creador, True)
                       Dim cerrojo = creador.GetType().GetField("lockobject", Privado).GetValue(creador)
                       Dim libre = Function()
                                       If Not Threading.Monitor.TryEnter(cerrojo) Then Return False
                                       Threading.Monitor.Exit(cerrojo)
                                       Return True
                                   End Function
                       Esperar(libre) : Esperar(Function() False, 300) : Esperar(libre)
                   End If
                   Controles(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                   Controles(f).OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    ' Any other answer: the action receives the open dialog (fill it, click its buttons...).
    Public Shared Function Con(accion As Action(Of Form)) As Action(Of Form)
        Return accion
    End Function

    ' Every text of a form: caption, controls, and the message a MsgBox paints itself.
    Public Shared Function TextoDe(f As Form) As String
        Dim partes As New List(Of String) From {f.Text}
        If f.GetType().Name = "MessageBoxForm" Then
            For Each campo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If campo.FieldType Is GetType(String) Then partes.Add(CStr(campo.GetValue(f)))
            Next
        End If
        partes.AddRange(Controles(f).Select(Function(c) c.Text))
        Return String.Join(" ", partes)
    End Function

    Public Shared Function Controles(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function

    ' Lets the UI run until the condition holds or the time is up (for forms shown with Show).
    Public Shared Function Esperar(condicion As Func(Of Boolean), Optional milisegundos As Integer = 10000) As Boolean
        Dim fin = DateTime.Now.AddMilliseconds(milisegundos)
        Do Until condicion()
            If DateTime.Now > fin Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Stop()
        reloj.Dispose()
    End Sub
End Class
