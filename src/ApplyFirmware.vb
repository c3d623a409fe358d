Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Sends the Mini-Seis III firmware chosen in SelectFirmware to the unit on MainForm.stream: the
''' MSP file (My.Settings.SelectedMSP), then the ARM file (My.Settings.SelectedARM), both from
''' sharedVariables.firmwarePath. sendFirmware speaks the upload protocol of the README's
''' "Firmware upload" section; ApplyProFirmware uses it too.
''' </summary>
Public Class ApplyFirmware

    Private Sub ApplyFirmware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblARM.Text = "ARM firmware: " & My.Settings.SelectedARM
        lblMSP.Text = "MSP firmware: " & My.Settings.SelectedMSP
        lblStatus.Text = "Status: Waiting"
        pbUpdate.Value = 0
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        For Each name As String In {My.Settings.SelectedMSP, My.Settings.SelectedARM}
            If Not File.Exists(firmwarePath & name) Then
                MessageBox.Show("The firmware file " & name & " is not in the firmware folder.", "Firmware File Missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        btnApply.Enabled = False
        lblStatus.Text = "Updating the firmware... do not disconnect the seismograph"
        bw.RunWorkerAsync()
    End Sub

    Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw.DoWork
        Dim msp() As String = File.ReadAllLines(firmwarePath & My.Settings.SelectedMSP, System.Text.Encoding.GetEncoding(28591))
        Dim arm() As String = File.ReadAllLines(firmwarePath & My.Settings.SelectedARM, System.Text.Encoding.GetEncoding(28591))
        Dim sent As Integer = 0
        Dim result As String = sendFirmware(bw, "MSP", msp, sent, msp.Length + arm.Length)
        If Not {"Cancel", "Closed", "Timeout", "Refused", "Failed"}.Contains(result) Then
            result = sendFirmware(bw, "ARM", arm, sent, msp.Length + arm.Length)
        End If
        e.Result = result
    End Sub

    ''' <summary>
    ''' Sends the lines of one firmware file: "FW part lines", then "FL line" for each line, then
    ''' "FE sum" (the byte values of the lines, modulo 65536). Returns the version the unit reports
    ''' for the part, or "Cancel", "Closed", "Timeout", "Refused" or "Failed". A canceled or failed
    ''' upload leaves the unit on its present firmware.
    ''' </summary>
    Friend Shared Function sendFirmware(bw As BackgroundWorker, part As String, lines() As String, ByRef sent As Integer, total As Integer) As String
        Dim reply As String = Communication.sendCommand("FW " & part & " " & lines.Length & vbCr)
        If reply = "Closed" Or reply.Length = 0 Then Return If(reply = "Closed", "Closed", "Timeout")
        If Not reply.Contains("READY") Then Return "Refused"

        Dim sum As Integer = 0
        For n As Integer = 0 To lines.Length - 1
            If bw.CancellationPending Then Return "Cancel"
            reply = Communication.sendCommand("FL " & lines(n) & vbCr)
            If reply = "Closed" Or reply.Length = 0 Then Return If(reply = "Closed", "Closed", "Timeout")
            ' The unit answers with the number of lines it holds so far.
            If reply.Trim <> CStr(n + 1) Then Return "Failed"
            For Each b As Byte In System.Text.Encoding.GetEncoding(28591).GetBytes(lines(n))
                sum = (sum + b) Mod 65536
            Next
            sent += 1
            bw.ReportProgress(CInt(100 * sent / total), part)
        Next

        reply = Communication.sendCommand("FE " & sum & vbCr)
        If reply = "Closed" Or reply.Length = 0 Then Return If(reply = "Closed", "Closed", "Timeout")
        If reply.StartsWith("FW OK ") Then Return reply.Substring(6).Trim
        Return "Failed"
    End Function

    Private Sub bw_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bw.ProgressChanged
        pbUpdate.Value = e.ProgressPercentage
        lblStatus.Text = "Sending the " & e.UserState & " firmware... do not disconnect the seismograph"
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        pbUpdate.Value = 0
        lblStatus.Text = "Status: Waiting"
        btnApply.Enabled = True
        If showResult(e.Result, "Mini-Seis III") Then Me.Close()
    End Sub

    ''' <summary>
    ''' Tells the user how the update ended; True when the unit runs the new firmware.
    ''' </summary>
    Friend Shared Function showResult(result As String, model As String) As Boolean
        If result = "Cancel" Then
            MessageBox.Show("The firmware update was canceled. The seismograph keeps its present firmware.", "Firmware Update Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf result = "Closed" Then
            MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf result = "Timeout" Then
            MessageBox.Show("The seismograph did not answer. The firmware was not updated.", "Firmware Update Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf result = "Refused" Then
            MessageBox.Show("The seismograph did not accept this firmware. Check that it is a " & model & ".", "Firmware Update Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf result = "Failed" Then
            MessageBox.Show("The firmware did not arrive intact. The seismograph keeps its present firmware.", "Firmware Update Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("The " & model & " firmware was updated to version " & result & ".", "Firmware Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If
        Return False
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If bw.IsBusy Then
            bw.CancelAsync()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub ApplyFirmware_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The upload must end before the caller uses the stream again.
        If bw.IsBusy Then
            bw.CancelAsync()
            e.Cancel = True
        End If
    End Sub
End Class
