' Answers the modal dialogs a job opens (MsgBox, OpenFileDialog): a timer on the UI thread
' looks for the dialog among the open forms and hands it to the given action.
Public Class Dialogos
    Private ReadOnly reloj As New Timer With {.Interval = 200}
    Public ReadOnly Textos As New List(Of String)

    Public Sub New(accion As Action(Of Form))
        Dim vistos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If vistos.Add(f) Then
                                           Textos.Add(TextoDe(f))
                                           accion(f)
                                       End If
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    ' Mono's message box draws its text: it is read from the form's field msgbox_text.
    Public Shared Function TextoDe(c As Control) As String
        Dim campo = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim mensaje = If(campo Is Nothing, "", campo.GetValue(c) & " ")
        Return mensaje & c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control)().Select(Function(h) TextoDe(h)))
    End Function

    Public Sub Detener()
        reloj.Stop()
    End Sub
End Class
