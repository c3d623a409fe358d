' Shows and changes a device's reporting schedule and daily heartbeat over the stream held by
' MainForm. The caller fills the public reporting fields before the form loads, and the Load
' handler turns them into radio button, checkbox and text box states. Programming validates the
' inputs, then sends one ER command for the chosen mode and one HB command for the heartbeat. Each
' command is a carriage-return-terminated Latin-1 line: sendCommand writes it and readStream waits
' for the reply. Replies are checked by substring, and the sentinels "Closed" and "Timeout" stop
' the sequence.
Imports System
Imports System.IO.Ports
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Data.SQLite
Public Class MSIIIReporting
    Public stream As Stream
    ''' <summary>
    ''' Selected mode, as matched by Load and btnProgram: 0 off, 1 triggered, 2 daily at a fixed
    ''' time, 3 every few hours.
    ''' </summary>
    Public reportingMode As Integer
    ''' <summary>
    ''' btnProgram writes the fixed report time parts as two-digit strings such as "07". Load passes
    ''' them through CInt, so they must be numeric.
    ''' </summary>
    Public reportingHour As String
    Public reportingMinute As String
    ''' <summary>
    ''' Interval in hours for mode 3; btnProgram only accepts values from 1 to 12.
    ''' </summary>
    Public reportingInterval As Integer
    ''' <summary>
    ''' Zero means the heartbeat is off. Any other value shows it as on, with its time taken from
    ''' the two fields below.
    ''' </summary>
    Public reportingHeartbeat As Integer
    Public reportingHeartbeatHour As String
    Public reportingHeartbeatMinute As String
    Private Sub MSIIIReporting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A mode outside 0 to 3 leaves every radio button as designed.
        If reportingMode = 0 Then
            rbTurnOff.Checked = True
        ElseIf reportingMode = 1 Then
            rbTriggeredReporting.Checked = True
        ElseIf reportingMode = 2 Then
            rbFixedReporting.Checked = True
            ' Rebuilds the text as hh:mm, so hour "7" and minute "5" show as "07:05", which
            ' TryParse accepts later.
            tbFixedReport.Text = CInt(reportingHour).ToString("D2") & ":" & CInt(reportingMinute).ToString("D2")
            tbIntervalReport.Text = ""
        ElseIf reportingMode = 3 Then
            rbIntervalReporting.Checked = True
            tbIntervalReport.Text = reportingInterval
            tbFixedReport.Text = ""
        End If
        If reportingHeartbeat = 0 Then
            cbHeartbeat.Checked = False
        Else
            cbHeartbeat.Checked = True
            tbHeartbeat.Text = CInt(reportingHeartbeatHour).ToString("D2") & ":" & CInt(reportingHeartbeatMinute).ToString("D2")
        End If
    End Sub

    Private Sub btnProgram_Click(sender As Object, e As EventArgs) Handles btnProgram.Click
        Dim validTime As DateTime
        ' And evaluates both sides, so TryParse runs even when another mode is chosen; only the
        ' fixed mode's result matters.
        If rbFixedReporting.Checked And DateTime.TryParse(tbFixedReport.Text, validTime) = False Then
            MessageBox.Show("A fixed reporting time must be entered.", "Fixed Reporting Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim validValue As Integer
        If rbIntervalReporting.Checked And Integer.TryParse(tbIntervalReport.Text, validValue) = False Then
            MessageBox.Show("A valid reporting interval from 1 to 12 hours must be entered.", "Report Interval", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A parsed value such as 0 or 24 passes the first check but is refused here.
        If rbIntervalReporting.Checked Then
            If validValue < 1 Or validValue > 12 Then
                MessageBox.Show("A valid reporting interval from 1 to 12 hours must be entered.", "Report Interval", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        If cbHeartbeat.Checked And DateTime.TryParse(tbHeartbeat.Text, validTime) = False Then
            MessageBox.Show("A heartbeat time must be entered.", "Heartbeat Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Holds either a sentinel from sendCommand or the device's text. Closed shuts the form
        ' because the stream is gone, while Timeout only stops so the user can try again.
        Dim gotit As String
        If rbTurnOff.Checked Then
            ' The field is assigned before the reply is checked, so after a failed command it
            ' already holds the new choice.
            reportingMode = 0
            gotit = sendCommand("ER 0" & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            ' The reply only has to contain the echoed digit somewhere to count as success.
            If gotit.Contains("0") = False Then
                MessageBox.Show("The command to turn off reporting failed.", "Reporting", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        ElseIf rbTriggeredReporting.Checked Then
            reportingMode = 1
            gotit = sendCommand("ER 1" & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            If gotit.Contains("1") = False Then
                MessageBox.Show("The command to turn on triggered reporting failed.", "Reporting", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        ElseIf rbFixedReporting.Checked Then
            reportingMode = 2
            ' Hour and Minute convert the text to a date. "7:05" gives "07" and "05", so the
            ' command sent is "ER 2 0705" plus a carriage return.
            reportingHour = Hour(tbFixedReport.Text).ToString("D2")
            reportingMinute = Minute(tbFixedReport.Text).ToString("D2")
            gotit = sendCommand("ER 2 " & reportingHour & reportingMinute & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            ' The integer arguments become strings, so for 07:05 the reply must contain "2", "7"
            ' and "5", and leading zeros are not required.
            If gotit.Contains("2") = False Or gotit.Contains(CInt(reportingHour)) = False Or gotit.Contains(CInt(reportingMinute)) = False Then
                MessageBox.Show("The command to turn on fixed reporting at a specified time failed.", "Reporting", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        ElseIf rbIntervalReporting.Checked Then
            reportingMode = 3
            reportingInterval = CInt(tbIntervalReport.Text)
            gotit = sendCommand("ER 3 " & reportingInterval & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            ' The mode and interval must appear together here, such as "3 6" for a six-hour
            ' interval.
            If gotit.Contains("3 " & reportingInterval) = False Then
                MessageBox.Show("The command to turn on reporting at a specified interval failed.", "Reporting", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' Reached only after the mode command was confirmed, so a mode failure skips the heartbeat
        ' and leaves the form open.
        If cbHeartbeat.Checked Then
            reportingHeartbeat = 1
            reportingHeartbeatHour = Hour(tbHeartbeat.Text).ToString("D2")
            reportingHeartbeatMinute = Minute(tbHeartbeat.Text).ToString("D2")
            ' Uses the same hhmm packing as the fixed report time: 23:30 sends "HB 1 2330".
            gotit = sendCommand("HB 1 " & reportingHeartbeatHour & reportingHeartbeatMinute & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            If gotit.Contains("1") = False Or gotit.Contains(CInt(reportingHeartbeatHour)) = False Or gotit.Contains(CInt(reportingHeartbeatMinute)) = False Then
                MessageBox.Show("The command to turn on the heartbeat failed.", "Heartbeat", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            reportingHeartbeat = 0
            gotit = sendCommand("HB 0" & vbCr)
            If gotit = "Closed" Then
                Me.Close()
                Exit Sub
            End If
            If gotit = "Timeout" Then
                Exit Sub
            End If
            If gotit.Contains("0") = False Then
                MessageBox.Show("The command to turn off the heartbeat failed.", "Hearbeat", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' Reached only when both commands were confirmed.
        MessageBox.Show("The reporting parameters were applied.", "Reporting Applied Successfully", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Function sendCommand(ByVal s As String) As String
        Dim outmessage As String
        ' Code page 28591 is ISO-8859-1, which maps each character to one byte.
        Dim toSend() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(s)
        Try
            MainForm.stream.Write(toSend, 0, toSend.Length)
            outmessage = readStream()
        Catch ex As Exception
            ' readStream catches failures in its own read loop, so errors here come from the write
            ' or from setting the read timeout. The flag on MSIIITerminal records the closed
            ' stream.
            Cursor.Current = Cursors.Default
            MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MSIIITerminal.streamClosed = True
            Return "Closed"
        End Try
        Return outmessage
    End Function

    Private Function readStream() As String
        Dim instring As String
        ' VB array bounds are inclusive, so this buffer holds 1025 bytes.
        Dim toread(1024) As Byte
        Dim numbytes As Integer
        Dim retstring As String = ""
        ' Each Read waits up to ten seconds. A timeout raises an exception that becomes the
        ' Timeout sentinel.
        MainForm.stream.ReadTimeout = 10000
        Try
            ' The pause gives the device time to start replying; a Read returns only what has
            ' arrived so far, so reading goes on until the reply's carriage return.
            Do
                Thread.Sleep(100)
                numbytes = MainForm.stream.Read(toread, 0, toread.Length)
                retstring = retstring & System.Text.Encoding.GetEncoding(28591).GetString(toread, 0, numbytes)
            Loop Until numbytes = 0 Or retstring.Contains(vbCr)
            ' Removes only CR LF pairs, so a reply ending in a lone carriage return keeps it. The
            ' callers' substring checks tolerate that.
            instring = retstring.Replace(vbNewLine, "")
        Catch ex As Exception
            MessageBox.Show("The communication timed out.", "Communication Timeout", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "Timeout"
        End Try
        Return instring
    End Function
End Class
