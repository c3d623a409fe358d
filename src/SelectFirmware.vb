Imports System.IO

''' <summary>
''' Lists the firmware files in the folder that FindFirmware chose (sharedVariables.firmwarePath):
''' *.msiiipro for a Mini-Seis III Pro, the ARM files *.asc for a Mini-Seis III. The choice goes to
''' My.Settings.SelectedARM; for a Mini-Seis III the caller then picks the MSP file that goes with it.
''' </summary>
Public Class SelectFirmware

    Private Sub SelectFirmware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbFirmware.Items.Clear()
        Dim flist As FileInfo() = New FileInfo() {}
        Try
            If sharedVariables.instrumentType.Contains("Pro") Then
                flist = New DirectoryInfo(sharedVariables.firmwarePath).GetFiles("*.msiiipro")
            Else
                flist = New DirectoryInfo(sharedVariables.firmwarePath).GetFiles("*.asc")
            End If
        Catch ex As Exception
        End Try
        For Each f As FileInfo In flist
            lbFirmware.Items.Add(f.Name)
        Next
    End Sub

    Private Sub SelectFirmware_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If lbFirmware.Items.Count = 0 Then
            MessageBox.Show("There are no MS III/Pro firmware files in this location.", "No Firmware Files", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If lbFirmware.SelectedIndex < 0 Then
            MessageBox.Show("A firmware file must be selected.", "Firmware", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        My.Settings.SelectedARM = lbFirmware.SelectedItem
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
