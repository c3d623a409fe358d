Imports System.Net
Imports System.Net.Sockets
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

''' <summary>Helpers that the tests of several areas share.</summary>
Public Module TestSupport
    ''' <summary>Pumps the message loop until the condition holds; fails after the time given.</summary>
    Public Sub PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim limit As Date = Now.AddSeconds(seconds)
        While Not condition() And Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>Runs a form's own private method or handler, as its event would.</summary>
    Public Function CallOwn(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Answers Mono's open or save file dialog with a path.</summary>
    Public Sub AnswerFileDialog(dialogForm As Form, fileName As String)
        Dim owner = dialogForm.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogForm)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
        CType(field("fileNameComboBox"), ComboBox).Text = fileName
        CType(field("openSaveButton"), Button).PerformClick()
    End Sub

    ''' <summary>A new empty folder (the program lowercases record paths, so its name is lowercase).</summary>
    Public Function NewTestFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath, "tests-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function
End Module
