''' <summary>
''' Edits eight per-channel visibility flags held in application settings. On load each checkbox
''' copies its saved flag. OK writes the boxes back, saves and returns OK, while Cancel returns
''' without writing anything.
''' </summary>
Public Class AdvancedChannelstoShow

    Private Sub AdvancedChannelstoShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cbChannel1.Checked = My.Settings.ShowChannel1
        cbChannel2.Checked = My.Settings.ShowChannel2
        cbChannel3.Checked = My.Settings.ShowChannel3
        cbChannel4.Checked = My.Settings.ShowChannel4
        cbChannel5.Checked = My.Settings.ShowChannel5
        cbChannel6.Checked = My.Settings.ShowChannel6
        cbChannel7.Checked = My.Settings.ShowChannel7
        cbChannel8.Checked = My.Settings.ShowChannel8


    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        My.Settings.ShowChannel1 = cbChannel1.Checked
        My.Settings.ShowChannel2 = cbChannel2.Checked
        My.Settings.ShowChannel3 = cbChannel3.Checked
        My.Settings.ShowChannel4 = cbChannel4.Checked
        My.Settings.ShowChannel5 = cbChannel5.Checked
        My.Settings.ShowChannel6 = cbChannel6.Checked
        My.Settings.ShowChannel7 = cbChannel7.Checked
        My.Settings.ShowChannel8 = cbChannel8.Checked

        ' Persists the user settings so the choices outlast this run; without it the new flags
        ' would hold only in memory for the session.
        My.Settings.Save()

        ' Closes the form when it was shown modally, giving the caller OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' Checkbox edits are discarded because My.Settings is never written here, so the next load
        ' shows the last saved flags.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
