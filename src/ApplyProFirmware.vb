Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Sends the Mini-Seis III Pro firmware file chosen in SelectFirmware (My.Settings.SelectedARM in
''' sharedVariables.firmwarePath) to the unit on MainForm.stream, with ApplyFirmware.sendFirmware.
''' The unit restarts on its new firmware, so the communication is closed afterwards.
''' </summary>
Public Class ApplyProFirmware

    Private Sub ApplyProFirmware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblFirmware.Text = "Firmware: " & My.Settings.SelectedARM
        lblStatus.Text = "Status: Waiting"
        pbUpdate.Value = 0
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        If Not File.Exists(firmwarePath & My.Settings.SelectedARM) Then
            MessageBox.Show("The firmware file " & My.Settings.SelectedARM & " is not in the firmware folder.", "Firmware File Missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        btnApply.Enabled = False
        lblStatus.Text = "Updating the firmware... do not disconnect the seismograph"
        bw.RunWorkerAsync()
    End Sub

    Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw.DoWork
        Dim lines() As String = File.ReadAllLines(firmwarePath & My.Settings.SelectedARM, System.Text.Encoding.GetEncoding(28591))
        e.Result = ApplyFirmware.sendFirmware(bw, "PRO", lines, 0, lines.Length)
    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bw.ProgressChanged
        pbUpdate.Value = e.ProgressPercentage
        lblStatus.Text = "Sending the firmware... do not disconnect the seismograph"
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        pbUpdate.Value = 0
        lblStatus.Text = "Status: Waiting"
        btnApply.Enabled = True
        If ApplyFirmware.showResult(e.Result, "Mini-Seis III Pro") Then
            MessageBox.Show("The seismograph restarts with the new firmware, so the communication is closed. Contact it again to continue.", "Communication Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MainForm.stream.Close()
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If bw.IsBusy Then
            bw.CancelAsync()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub ApplyProFirmware_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bw.IsBusy Then
            bw.CancelAsync()
            e.Cancel = True
        End If
    End Sub
End Class
