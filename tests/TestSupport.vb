Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the message boxes that a job under test shows, from a timer on the test's own thread,
''' and keeps their captions and texts, so that a test can drive a form's handlers without a person.
''' </summary>
Public NotInheritable Class ModalCloser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly defaultAnswer As DialogResult
    Private WithEvents timer As New Timer With {.Interval = 50}
    ' A box closes a moment after it is answered: each is answered once, by one closer.
    Private Shared ReadOnly answered As New HashSet(Of Form)

    Public Sub New()
        Me.New(DialogResult.OK)
    End Sub

    Public Sub New(defaultAnswer As DialogResult, ParamArray answers() As DialogResult)
        Me.defaultAnswer = defaultAnswer
        For Each a In answers
            Me.answers.Enqueue(a)
        Next
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name.Contains("MessageBox") AndAlso f.Visible AndAlso answered.Add(f) Then
                Dim field = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(f))))
                f.DialogResult = If(answers.Count > 0, answers.Dequeue, defaultAnswer)
                f.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Messages)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
