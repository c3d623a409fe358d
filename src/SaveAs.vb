''' <summary>
''' Asks for the file type (text or XML) and the text delimiter (comma or tab). The callers set
''' the buttons from their own settings before showing it and read them back after OK.
''' </summary>
Public Class SaveAs

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The delimiter applies to text files only, so it is offered only while Text is checked.
    ''' </summary>
    Private Sub rbText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbText.CheckedChanged
        gbDelimiter.Enabled = rbText.Checked
    End Sub

End Class
