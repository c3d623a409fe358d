''' <summary>
''' Loads the saved lab name, lab code and license code into the text boxes, then on OK checks the
''' lab code against the 26 entries of LabCodes_Licenses.calLab and, for most labs, checks the
''' license code against one computed for the current year. Valid values go to My.Settings, which is
''' saved before the dialog closes; Cancel closes without saving.
''' </summary>
Public Class LabCodes

    Private Sub LabCodes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbLabName.Text = My.Settings.LabName
        tbLabCode.Text = My.Settings.LabPassword
        tbLicenseCode.Text = My.Settings.LicensePassword
        ' Shows the current year, e.g. "2015 License Code".
        Label2.Text = Year(Now) & " License Code"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Test for valid lab code
        Dim labFound As Boolean
        Dim indexLab As Integer
        ' An empty lab code skips every check and store, so OK only saves the existing settings
        ' and closes.
        If tbLabCode.TextLength > 0 Then
            ' Checks calLab entries 0 to 25; the first match gives the lab's index.
            For z = 0 To 25
                If tbLabCode.Text = LabCodes_Licenses.calLab(z) Then
                    indexLab = z
                    labFound = True
                    Exit For
                End If
            Next
            If labFound = False Then
                MessageBox.Show("Invalid Lab Code", "Invalid Lab Code", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' These two codes set a fixed lab name and skip the license check.
            If tbLabCode.Text = "00173" Or tbLabCode.Text = "51703" Then
                If tbLabCode.Text = "00173" Then tbLabName.Text = "Kestrel"
                If tbLabCode.Text = "51703" Then tbLabName.Text = "Marlowe"
                My.Settings.LabPassword = tbLabCode.Text
                My.Settings.LicensePassword = "00000"
            ElseIf indexLab > 0 And tbLicenseCode.Text <> LabCodes_Licenses.calLicense(indexLab, (Year(Now) - 2013)) Then
                MessageBox.Show("Invalid License Code", "Invalid License Code", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' An empty name keeps the stored lab name.
            If tbLabName.TextLength > 0 Then My.Settings.LabName = tbLabName.Text
            My.Settings.LabPassword = tbLabCode.Text
            My.Settings.LicensePassword = tbLicenseCode.Text
            MessageBox.Show("The cal lab parameters are valid for " & tbLabName.Text, "Valid Parameters", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        My.Settings.Save()
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
