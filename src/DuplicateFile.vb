''' <summary>
''' Modal prompt that reports the user's choice through DialogResult, which also closes the form:
''' Yes for replace, No for leave, Cancel for cancel, read by the caller from ShowDialog.
''' </summary>
Public Class DuplicateFile

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnReplace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReplace.Click
        DialogResult = Windows.Forms.DialogResult.Yes
    End Sub


    Private Sub btnLeave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLeave.Click
        DialogResult = Windows.Forms.DialogResult.No
    End Sub


End Class
