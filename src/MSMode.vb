' Dialog for choosing between waveform and bargraph operating modes; OK writes the choice to
' sharedVariables.operatingMode and saves settings, while Cancel closes without writing anything.
Imports System.Windows.Forms

Public Class MSMode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If the waveform button is not checked, Bargraph is chosen.
        If (rbWaveform.Checked) Then
            sharedVariables.operatingMode = "Waveform"
        Else
            sharedVariables.operatingMode = "Bargraph"
        End If
        My.Settings.Save()

        ' Setting DialogResult closes a modally shown dialog and reports OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' operatingMode is left unchanged on cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
