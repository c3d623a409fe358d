''' <summary>
''' Shows caller-supplied text in the text box.
''' </summary>
Public Class RecordProperties

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub showProperties(ByVal values As String)
        tbProperties.Text = values
        ' Caret goes after the last character; Nothing throws here.
        tbProperties.SelectionStart = values.Length
    End Sub
End Class
