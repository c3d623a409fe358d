' Runs the command and reply exchange between this terminal form and the instrument over the
' shared MainForm.stream. sendCommand encodes a command as Latin-1, writes it, and hands off to
' readStream, which gathers the reply until it passes a check chosen by the command, or returns
' the markers "Closed", "Timeout" or "Cancel". Before changing a setting, a handler calls
' testIdle, which may call setToIdle to idle the instrument and save its old mode in the mode
' field; reenableMode later offers to restore that mode. Memory erase and log download run on the
' bw worker, while myTimer advances the progress bar through ReportProgress. The fields cancel,
' streamClosed, mode and action carry state between these methods.
Imports System.Text
Imports System.IO
Imports System.IO.Ports
Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks the user first, with No as the default button. It returns True only when the
    ''' instrument's reply confirms idle and names WF, HI or HW; that mode is saved in mode so
    ''' reenableMode can offer it again. A closed stream closes the form.
    ''' </summary>
    Private Function setToIdle() As Boolean
        If MessageBox.Show("In order to perform this action it will be necessary to idle the current operating mode. Continue?", "Idle Operating Mode", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return False
        End If

        Dim SM As String = sendCommand("SM ID" & vbCr)

        ' Contains is case-sensitive, so the markers "Closed" and "Timeout" never match "ID" here.
        If SM.Contains("ID") Then
            ' An idle reply naming none of the three modes, such as one with MA, falls through to
            ' Return False with no message.
            If SM.Contains("WF") Then
                mode = "WF"
                Return True
            ElseIf SM.Contains("HI") Then
                mode = "HI"
                Return True
            ElseIf SM.Contains("HW") Then
                mode = "HW"
                Return True
            End If
        ElseIf SM.Contains("Closed") Then
            streamClosed = True
            Me.Close()
        Else
            MessageBox.Show("Unable to set the operating mode to idle.", "Deactivate Mode Failed", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return False
    End Function


    ''' <summary>
    ''' Returns the validated reply text, Nothing for GR and RM, or "Closed" or "Timeout" if the
    ''' write or flush throws.
    ''' </summary>
    Private Function sendCommand(ByVal s As String) As String
        ' Code page 28591 is ISO-8859-1, which maps each character to one byte; readStream decodes
        ' replies with the same page.
        Dim toSend() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(s)

        Try
            MainForm.stream.Write(toSend, 0, toSend.Length)
            MainForm.stream.Flush()
            ' The test is a substring match, so any command text containing GR or RM is sent
            ' without waiting for a reply.
            If s.Contains("GR") Or s.Contains("RM") Then
                Return Nothing
            Else
                Return readStream(s)
            End If

        Catch ex As Exception
            ' A stream that can no longer be read after a failed write is reported as "Closed",
            ' which callers treat as a lost connection; any other failure counts as a timeout.
            If MainForm.stream.CanRead = False Then
                Return "Closed"
            Else
                Return "Timeout"
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reads until the accumulated reply passes the check for the sent command s, then returns it.
    ''' A reply that fails its check does not end the call: the loop keeps reading and re-tests the
    ''' whole text, so only a valid reply, cancel, a zero-byte read or a read timeout stops it.
    ''' </summary>
    Private Function readStream(ByVal s As String) As String
        ' The upper bound is 1024, so this buffer holds 1025 bytes per read.
        Dim message(1024) As [Byte]
        Dim sentence As String = ""
        Dim byteCount As Integer = 0

        ' A memory erase gets a fixed 10 second timeout; every other command waits the Latency
        ' setting in seconds, converted to milliseconds.
        If s.Contains("EM") Then
            MainForm.stream.ReadTimeout = 10000
        Else
            MainForm.stream.ReadTimeout = My.Settings.Latency * 1000
        End If

        Try
            While (1)
                ' The cancel flag is set from the UI thread by btnCancel, but it is checked only
                ' between reads, so a blocked Read still runs until data arrives or it times out.
                If cancel = True Then
                    Return "Cancel"
                End If
                byteCount = MainForm.stream.Read(message, 0, message.Length)
                ' Stream.Read returns zero only when the other end has closed.
                If byteCount = 0 Then Return "Closed"
                ' Replies can arrive in several pieces, so text is appended and each check runs on
                ' everything read so far.
                sentence = sentence & System.Text.Encoding.GetEncoding(28591).GetString(message, 0, byteCount)

                ' The first branch whose command substring matches s is taken, so order matters:
                ' "SSP 1" also contains "SP", and "HIT" also contains "HI", hence the exclusions
                ' in those branches. Each branch waits for a carriage return before testing.
                If (s.Contains("SM") And sentence.Contains(vbCr) = True) Then
                    If (sentence.Contains("WF") Or sentence.Contains("HI") Or sentence.Contains("HW") Or sentence.Contains("MA")) Then
                        Return sentence
                    End If
                ElseIf (s.Contains("RT") And sentence.Contains(vbCr) = True) Then
                    Dim rate As Integer = 0
                    ' Integer.TryParse allows leading and trailing white space, so "4096" followed
                    ' by a carriage return parses as 4096, which is inside 1024 to 131072 and is
                    ' returned.
                    If (Integer.TryParse(sentence, rate) = True) Then
                        If (rate >= 1024 And rate <= 131072) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("DU") And sentence.Contains(vbCr) = True) Then
                    Dim secs As Integer = 0
                    If (Integer.TryParse(sentence, secs) = True) Then
                        If (secs >= 1 And secs <= 120) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("SP") And s.Contains("SSP") = False And sentence.Contains(vbCr) = True) Then
                    Dim spBaud As Integer = 0
                    If (Integer.TryParse(sentence, spBaud) = True) Then
                        Select Case spBaud
                            Case 1, 10, 20, 30, 40, 50, 60, 900
                                ' This returns the parsed Integer, which becomes a string with no
                                ' carriage return, unlike the other branches.
                                Return spBaud
                            Case Else
                                'Do nothing
                        End Select
                    End If
                ElseIf (s.Contains("HI") And s.Contains("HIT") = False And sentence.Contains(vbCr) = True) Then
                    Dim hi As Integer = 0
                    If (Integer.TryParse(sentence, hi) = True) Then
                        If (hi >= 0 And hi <= 12) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("AU") And sentence.Contains(vbCr) = True) Then
                    Dim au As Integer
                    If (Integer.TryParse(sentence, au) = True) Then
                        If (au = 0 Or au = 1) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("AW") And sentence.Contains(vbCr) = True) Then
                    Dim aw As Integer = 0
                    If (Integer.TryParse(sentence, aw) = True) Then
                        If (aw <= 2) Then
                            Return sentence
                        End If
                    End If
                ElseIf ((s.Contains("SSP 0") Or s.Contains("SSP 1") Or s.Contains("SSP 2")) And sentence.Contains(vbCr) = True) Then
                    ' Split on spaces: "a b c" gives three parts and passes, "a b" gives two and
                    ' keeps reading.
                    Dim components() As String = Trim(sentence).Split(New Char() {" "c})
                    If (components.Length > 2) Then
                        Return sentence
                    End If
                ElseIf (s.Contains("TA") And (sentence.Contains(vbCr) Or sentence.Contains(vbCrLf) = True)) Then
                    Dim Ta As Integer = 0
                    If (Integer.TryParse(sentence, Ta) = True) Then
                        ' Accepts 1 to 65536. Without A-weighting the value is shifted down by
                        ' 32768 (&H8000), so a reply of 40000 returns "7232"; with A-weighting it
                        ' returns "40000" without the carriage return.
                        If (Ta > 0 And Ta <= &H10000) Then
                            If AWeighted = False Then
                                Return CStr(CInt(sentence) - &H8000)
                            Else
                                Return CInt(sentence)
                            End If
                        End If
                    End If
                ElseIf (s.Contains("TS") And sentence.Contains(vbCr) = True) Then
                    Dim ts As Integer = 0
                    If (Integer.TryParse(sentence, ts) = True) Then
                        ' Only values above 32768 and up to 65536 are accepted.
                        If (ts > &H8000 And ts <= &H10000) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("RE") And sentence.Contains(vbCr) = True) Then
                    Dim re As Integer = 0
                    If (Integer.TryParse(sentence, re) = True) Then
                        If (re = 12 Or re = 16) Then
                            Return sentence
                        End If
                    End If
                ElseIf (s.Contains("TM") And sentence.Contains(vbCr) = True) Then
                    Dim components() = Trim(sentence).Split(New [Char]() {" "c})
                    If (components.Length >= 5) Then
                        Return sentence
                    End If
                ElseIf (s.Contains("HIT") And sentence.Contains(vbCr) = True) Then
                    Dim components() As String = Trim(sentence).Split(New Char() {" "c})
                    If (components.Length >= 5) Then
                        Return sentence
                    End If
                ElseIf (s.Contains("EM") And sentence.Contains(vbCr) = True) Then
                    If sentence.Contains("Complete") Then
                        Return sentence
                    End If
                ElseIf ((s.Contains("TDL") Or s.Contains("TDS")) And sentence.Contains(vbCr) = True) Then
                    If sentence.Contains("END") Then
                        Return sentence
                    End If
                ElseIf (s.Contains("CL") And sentence.Contains(vbCr) = True) Then
                    If sentence.Length > 0 Then
                        Return sentence
                    End If
                ElseIf ((s.Contains("ER") Or s.Contains("HB")) And sentence.Contains(vbCr) = True) Then
                    ' The mode comes first: ER 0|1, "2 HH MM" or "3 n"; HB 0 or "1 HH MM".
                    Dim num As Integer = 0
                    ' Only the first space-separated token is parsed, so "2 10 30" passes on its
                    ' 2; CR LF pairs are removed from the returned text.
                    If (Integer.TryParse(Trim(sentence).Split(" "c)(0), num) = True) Then
                        If (num >= 0 And num <= 3) Then
                            Return sentence.Replace(vbCrLf, "")
                        End If
                    End If
                ElseIf (s.Contains("RM") And sentence.Contains(vbCr) = True) Then
                    Return "Reset"
                ElseIf (s.Contains("V#") And sentence.Contains(vbCr) = True) Then
                    Return sentence
                ElseIf (s.Contains("ST") And sentence.Contains(vbCr) = True) Then
                    Dim components() As String = Trim(sentence).Split(New Char() {" "c})
                    If (components.Length >= 6) Then
                        Return sentence
                    End If
                ElseIf (s.Contains("COMP") And (sentence.Contains("Disabled") Or sentence.Contains("Enabled")) And sentence.Contains(vbCr) = True) Then
                    Return sentence
                End If
            End While

        Catch ex As Exception
            ' A log download ends when the instrument stops sending, so on a read timeout the text
            ' gathered so far is returned as the log; other commands report "Timeout".
            If s.Contains("TDL") Or s.Contains("TDS") Then
                Return sentence
            Else
                Return "Timeout"
            End If
        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Only sets the flag that readStream and testResult poll; nothing is stopped directly.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        cancel = True
    End Sub

  
    ''' <summary>
    ''' Turns a reply into Cancel or Yes for the caller, checking the user's cancel flag first, then
    ''' a closed stream, then a timeout. Each Cancel path also asks bwLoad to stop.
    ''' </summary>
    Private Function testResult(ByVal result As String) As DialogResult
        If cancel = True Then
            MessageBox.Show("Retrieval of setup parameters canceled by the user.", "Process Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bwLoad.CancelAsync()
            Return Windows.Forms.DialogResult.Cancel
        End If
        If result = "Closed" Then
            MessageBox.Show("The communication stream closed.", "Communication Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            streamClosed = True
            bwLoad.CancelAsync()
            Return Windows.Forms.DialogResult.Cancel
        End If
        ' Any reply other than these markers counts as success.
        If result = "Timeout" Then
            If MessageBox.Show("The command timed out. Continue?", "Data Timeout", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bwLoad.CancelAsync()
                Return Windows.Forms.DialogResult.Cancel
            Else
                Return Windows.Forms.DialogResult.Yes
            End If
        End If
        Return Windows.Forms.DialogResult.Yes
    End Function

    ''' <summary>
    ''' Returns "IDLE" when the instrument is idle or was idled here, and "BUSY" otherwise,
    ''' including a closed stream, a timeout or the user declining.
    ''' </summary>
    Private Function testIdle() As String
        Dim SM As String = sendCommand("SM" & vbCr)
        If SM.Contains("ID") Then
            Return "IDLE"
        ElseIf SM.Contains("BUSY") And SM.Contains("WF") Then
            If setToIdle() = False Then
                MessageBox.Show("Could not make the waveform mode inactive.", "Inactivate Waveform Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return "BUSY"
            Else
                Return "IDLE"
            End If
        ElseIf SM.Contains("BUSY") And SM.Contains("HI") Then
            Dim result As DialogResult = MessageBox.Show("The instrument is in histogram mode. If the mode is inactivated the histogram will close. If reporting is enabled the report will fail, but the instrument will keep trying. Do you want to inactivate the histogram?", "Inactivate Histogram", _
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                If setToIdle() = False Then
                    MessageBox.Show("Could not make the histogram mode inactive.", "Inactivate Histogram Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return "BUSY"
                Else
                    Return "IDLE"
                End If
            End If
        ElseIf SM.Contains("BUSY") And SM.Contains("HW") Then
            Dim result As DialogResult = MessageBox.Show("The instrument is in histogram/waveform mode. If the mode is inactivated the histogram will close. If reporting is enabled the report will fail, but the instrument will keep trying. Do you want to inactivate the histogram?", "Inactivate Histogram", _
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                If setToIdle() = False Then
                    MessageBox.Show("Could not make the histogram/waveform mode inactive.", "Inactivate Histogram/Waveform Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return "BUSY"
                Else
                    Return "IDLE"
                End If
            End If
        End If
        ' A user who answers No to the histogram warning also reaches this line.
        Return "BUSY"
    End Function


    ''' <summary>
    ''' Runs on the worker thread, so results go to the UI only through ReportProgress; action picks
    ''' the job.
    ''' </summary>
    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork

        If action = "Erase Memory" Then
            Dim EM As String = sendCommand("EM" & vbCr)

            If EM.Contains("Closed") Then
                streamClosed = True
                bw.CancelAsync()
            ElseIf EM.Contains("Complete") Then
                ' "Timeout" and "Cancel" both fall to the else branch and are shown as an erase
                ' failure.
                bw.ReportProgress(0, "Finished")
            Else
                bw.ReportProgress(0, "Erase Failed")
            End If
        ElseIf action = "Download Log" Then
            Dim TDL As String = sendCommand("TDL" & vbCr)

            If TDL.Contains("Closed") Then
                streamClosed = True
                bw.CancelAsync()
            ElseIf TDL.Length > 0 Then
                ' Percentage 10 marks real log text, which bw_ProgressChanged stores; the failure
                ' message uses 0.
                bw.ReportProgress(10, TDL)
            Else
                bw.ReportProgress(0, "Log Failed")
            End If
        End If
    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' The timer sends "Progress". The erase outcomes show a message. Any other state is the end
        ' of a log download, failed (with its message) or not: it stops the timer, resets the status,
        ' and stores the downloaded text.
        If e.UserState = "Progress" Then
            ' The bar stops at its maximum rather than throwing when a long job outlasts it.
            If pbLoad.Value < pbLoad.Maximum Then
                pbLoad.Value += 1
            End If
        ElseIf e.UserState = "Finished" Then
            MessageBox.Show("The memory is erased.", "Memory Erase Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf e.UserState = "Erase Failed" Then
            MessageBox.Show("The memory erase failed.", "Memory Erase Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If e.UserState = "Log Failed" Then
                MessageBox.Show("The system log download failed.", "Download System Log Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            myTimer.Stop()
            pbLoad.Value = 0
            lblStatus.Text = "Status: Waiting"
            enableControls(True)
            ' Only a report with percentage 10 carries log text; "Log Failed" arrives with 0 and
            ' stores nothing.
            If e.ProgressPercentage = 10 Then
                MSIIIProSystemLog.logText = e.UserState
            End If
        End If
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        ' A closed stream ends the form and skips the mode restore, since nothing more can be
        ' sent.
        If streamClosed = True Then
            Me.Close()
            Exit Sub
        End If
        If action = "Download Log" Then
            ' The log form is shown modally and then disposed, so the next download starts from a
            ' fresh default instance.
            MSIIIProSystemLog.ShowDialog()
            MSIIIProSystemLog.Dispose()
        ElseIf action.Contains("Erase") Then
            lblStatus.Text = "Status: Waiting"
            pbLoad.Value = 0
            enableControls(True)
        End If
        ' Every path that did not close the form offers to restore the mode saved by setToIdle.
        reenableMode()
    End Sub


    ''' <summary>
    ''' Does nothing unless setToIdle saved a mode; sending "SM" with that mode should re-arm it.
    ''' </summary>
    Private Sub reenableMode()
        If mode.Length > 0 Then
            If MessageBox.Show("Do you want to enable " & mode & " operating mode?", "Enable Operating Mode", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim SM As String = sendCommand("SM " & mode & vbCr)

                ' The instrument answers BUSY once a mode is running, so a reply without BUSY,
                ' including "Timeout", is treated as failure.
                If SM.Contains("BUSY") = False Then
                    MessageBox.Show("The mode was not successfully armed or activated. Please do this manually from the Actions menu.", "Activate Mode Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("The mode was successfully reactivated.", "Activate Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any exception from ReportProgress is ignored, so a failing report on one tick never disturbs
    ''' the form.
    ''' </summary>
    Private Sub myTimer_Tick(sender As Object, e As System.EventArgs) Handles myTimer.Tick
        Try
            bw.ReportProgress(0, "Progress")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends COMP 0 only once testIdle reports the instrument is not busy.
    ''' </summary>
    Private Sub tsmiDisableCompression_Click(sender As System.Object, e As System.EventArgs) Handles tsmiDisableCompression.Click
        If testIdle() = "BUSY" Then
            Exit Sub
        End If

        ' readStream accepts only a reply containing "Disabled" or "Enabled", so any other answer
        ' ends as "Timeout" and shows the failure message.
        Dim result As String = sendCommand("COMP 0" & vbCr)


        ' The form is closed here without setting streamClosed, and reenableMode is skipped.
        If result.Contains("Closed") Then
            Me.Close()
            Exit Sub
        ElseIf result.Contains("Disabled") Then
            MessageBox.Show("Compression is disabled.", "Disable Compression", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Command failed. Compression was not disabled.", "Disable Compression", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        reenableMode()
    End Sub

    ''' <summary>
    ''' Mirrors the disable handler, sending COMP 1 and expecting "Enabled" in the reply.
    ''' </summary>
    Private Sub tsmiEnableCompression_Click(sender As System.Object, e As System.EventArgs) Handles tsmiEnableCompression.Click
        If testIdle() = "BUSY" Then
            Exit Sub
        End If

        Dim result As String = sendCommand("COMP 1" & vbCr)


        If result.Contains("Closed") Then
            Me.Close()
            Exit Sub
        ElseIf result.Contains("Enabled") Then
            MessageBox.Show("Compression is enabled.", "Enable Compression", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Command failed. Compression was not enabled.", "Enable Compression", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        reenableMode()
    End Sub
End Class
