''' <summary>
''' Gathers six free-text comments: clicking OK copies each textbox into its matching public field
''' and returns OK, while Cancel returns Cancel without touching the fields, so callers should read
''' them only after an OK result.
''' </summary>
Public Class MSComments

    Public comment1 As String = ""
    Public comment2 As String = ""
    Public comment3 As String = ""
    Public comment4 As String = ""
    Public comment5 As String = ""
    Public comment6 As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        comment1 = tbComment1.Text
        comment2 = tbComment2.Text
        comment3 = tbComment3.Text
        comment4 = tbComment4.Text
        comment5 = tbComment5.Text
        comment6 = tbComment6.Text

        ' Setting DialogResult ends a modal ShowDialog call, only after the fields are filled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
