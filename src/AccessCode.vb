Public Class AccessCode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'The Client Data Center access code is not held by this program, so no code is accepted
        MessageBox.Show("The access code is not valid. Access to the Client Data Center settings is denied.", "Invalid Access Code", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        tbAccessCode.Text = ""
    End Sub

End Class
