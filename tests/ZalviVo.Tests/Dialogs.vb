Imports System.Reflection

''' <summary>
''' Answers the program's modal MessageBox and InputBox dialogs while a handler runs, and keeps
''' their text. A WinForms timer ticks inside the dialog's own message loop.
''' </summary>
Public Class Dialogs
    Public Shared ReadOnly Texts As New List(Of String)
    Private Shared ReadOnly answers As New Queue(Of Object)
    Private Shared timer As Timer

    ''' <summary>Queues the answers (a DialogResult, or a String for an InputBox); unqueued dialogs get OK.</summary>
    Public Shared Sub Answer(ParamArray values() As Object)
        For Each v In values
            answers.Enqueue(v)
        Next
    End Sub

    Public Shared Sub Reset()
        Texts.Clear()
        answers.Clear()
        If timer Is Nothing Then
            timer = New Timer With {.Interval = 30}
            AddHandler timer.Tick, AddressOf Tick
            timer.Start()
        End If
    End Sub

    Public Shared ReadOnly Property Last() As String
        Get
            Return If(Texts.Count = 0, Nothing, Texts(Texts.Count - 1))
        End Get
    End Property

    Private Shared Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If field IsNot Nothing Then
                Texts.Add(CStr(field.GetValue(f)))
                f.DialogResult = If(TypeOf answer Is DialogResult, CType(answer, DialogResult), DialogResult.OK)
            Else
                Texts.Add(String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If box IsNot Nothing AndAlso TypeOf answer Is String Then box.Text = CStr(answer)
                f.DialogResult = If(TypeOf answer Is DialogResult, CType(answer, DialogResult), DialogResult.OK)
            End If
        Next
    End Sub
End Class
