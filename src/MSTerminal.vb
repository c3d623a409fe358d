''' <summary>
''' Shows a terminal window for the shared MainForm.stream: incoming bytes are appended to TextBox1,
''' each typed key goes out as one byte, and menu commands drive the seismograph through
''' Communication.doGetCommand. Loading the form starts loadTimer. Its single tick sets a short read
''' timeout and starts readTimer, which calls readStream every half second until the form closes.
''' While captureData is set, every read also writes the whole window text to fileName. The
''' multi-step commands (time log and memory clearing, reset, calibration date, comments) first send
''' "^", close the form if the reply is "Closed", then send their command, followed on many paths by
''' "GO".
''' </summary>
Public Class MSTerminal

    ''' <summary>
    ''' readTimer polls the stream every 500 ms once loadTimer starts it; FormClosing and Force
    ''' Report stop it so no read runs after the form begins closing.
    ''' </summary>
    Private WithEvents readTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' loadTimer fires once, 100 ms after Load, and stops itself on its first tick.
    ''' </summary>
    Private WithEvents loadTimer As New System.Windows.Forms.Timer

    Dim streamClosed As Boolean
    ''' <summary>
    ''' While True, every successful read rewrites the capture file from the full TextBox1 text;
    ''' Capture sets it and Stop Capture clears it.
    ''' </summary>
    Dim captureData As Boolean
    Dim fileName As String

    Private Sub MSTerminal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TextBox1.Clear()
        streamClosed = False
        Me.tsslSN.Text = "SN " & sharedVariables.instrumentSN
        loadTimer.Interval = 100
        loadTimer.Start()

    End Sub

    Private Sub readStream()
        ' An array declared with upper bound 1024 holds 1025 bytes, and Read is asked for its full
        ' Length, so one call takes at most 1025 bytes.
        Dim readBuffer(1024) As Byte
        '
        Try
            ' A read that throws, for example after the 100 ms ReadTimeout set in loadTimer_Tick,
            ' is swallowed by the empty Catch, so that tick appends and writes nothing; a return
            ' of 0 appends an empty string.
            Dim length As Integer = MainForm.stream.Read(readBuffer, 0, readBuffer.Length)
            ' Only the first length bytes are decoded, using code page 28591, the same one the
            ' capture write uses to turn the text back into bytes.
            Dim response As String = System.Text.Encoding.GetEncoding(28591).GetString(readBuffer, 0, length)

            Me.TextBox1.AppendText(response)

            If captureData = True Then
                ' The file is overwritten with the entire window contents each time rather than
                ' appended to, so it also holds text shown before capture started; after Clear
                ' Window, the next write shrinks the file to the new text only.
                System.IO.File.WriteAllBytes(fileName, System.Text.Encoding.GetEncoding(28591).GetBytes(TextBox1.Text))
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub readTimer_Tick(sender As Object, e As EventArgs) Handles readTimer.Tick
        '
        readStream()
        '
    End Sub

    Private Sub tsmiCapture_Click(sender As Object, e As EventArgs) Handles tsmiCaptureKeystrokes.Click

        Using SaveFileDialog1 = New SaveFileDialog

            With SaveFileDialog1
                .DefaultExt = "bcf"
                .FileName = sharedVariables.instrumentSN & "Capture"
                .Title = "File Name for Capture File"
                ' Cancelling leaves captureData and fileName unchanged, so a capture already
                ' running continues to its old file.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    captureData = True
                    fileName = .FileName
                End If
            End With

        End Using

    End Sub

    Private Sub tsmiStopCapture_Click(sender As Object, e As EventArgs) Handles tsmiStopCapture.Click
        ' The file keeps whatever was last written; nothing more goes to it until capture is
        ' turned on again.
        captureData = False
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown

        ' Home sends the byte 9, the same value as the vbTab the Clear Memory handler sends after
        ' SELECT; it is handled in KeyDown because Home raises no KeyPress.
        If e.KeyCode = Keys.Home Then
            MainForm.stream.WriteByte(9)
            MainForm.stream.Flush()
        End If

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Try
            ' Each character is written as one byte and flushed at once; any exception from the
            ' write or flush is reported as a closed stream, but the form stays open.
            MainForm.stream.WriteByte(Asc(e.KeyChar))
            MainForm.stream.Flush()

        Catch ex As Exception

            MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    Private Sub tsmiEraseSystemLog_Click(sender As Object, e As EventArgs) Handles tsmiClearTimeLog.Click
        ' No is the default button, so pressing Enter does not clear the log.
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to clear the time log?", "Clear Time Log", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then
            ' An empty reply to "^" skips everything below, including GO.
            Dim doResponse As String = Communication.doGetCommand(Nothing, "^")

            If doResponse.Length > 0 Then
                If doResponse = "Closed" Then
                    MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                    Exit Sub
                End If

                ' Success is judged only by a non-empty reply to XF, not by its content.
                doResponse = Communication.doGetCommand(Nothing, "XF" & vbCr)
                If doResponse.Length > 0 Then
                    MessageBox.Show("The time log was cleared.", "Time Log Clear Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("The time log was not cleared!", "Time Log Clear Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' GO is sent whatever the XF outcome, and its reply is ignored.
                doResponse = Communication.doGetCommand(Nothing, "GO" & vbCr)

            End If
        End If

    End Sub

    Private Sub tsmiGetTimeLog_Click(sender As Object, e As EventArgs) Handles tsmiGetTimeLog.Click
        Communication.doGetCommand(Nothing, "F")
    End Sub

    Private Sub tsmiEraseMemory_Click(sender As Object, e As EventArgs) Handles tsmiClearMemory.Click
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to clear the memory?", "Clear Memory", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then
            Dim doResponse As String = Communication.doGetCommand(Nothing, "^")

            ' Unlike the time log handler, an empty "^" reply is not rejected here; it contains
            ' neither substring below, so it leads to the manual-steps message.
            If doResponse = "Closed" Then
                MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Exit Sub
            End If

            ' Both substrings must appear, and And evaluates both Contains calls; if either is
            ' missing, no GO is sent and the user gets the manual steps instead.
            If doResponse.Contains("256") And doResponse.Contains("336") Then

                doResponse = Communication.doGetCommand(Nothing, "XY" & vbCr)
                ' The XY reply must contain SELECT before the tab-plus-Enter confirmation is sent;
                ' otherwise GO is sent and the handler stops.
                If doResponse.Contains("SELECT") Then
                    doResponse = Communication.doGetCommand(Nothing, vbTab & vbCr)
                Else
                    MessageBox.Show("The command to clear the memory was not accepted!", "Memory Clear Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    doResponse = Communication.doGetCommand(Nothing, "GO" & vbCr)
                    Exit Sub
                End If

                ' Here doResponse is the reply to the tab confirmation, and any non-empty reply
                ' counts as cleared.
                If doResponse.Length > 0 Then
                    MessageBox.Show("The memory was cleared.", "Memory Clear Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("The memory was not cleared!", "Memory Clear Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                doResponse = Communication.doGetCommand(Nothing, "GO" & vbCr)
            Else

                MessageBox.Show("Failed to activate programming mode. The memory can be cleared manually from the terminal with the following steps." & vbCrLf & vbCrLf & _
                                "1. Press the ^ character. The screen will show a series of three numbers." & vbCrLf & _
                                "2. Type XY and press Enter. When you see the message to use the SELECT function press HOME." & vbCrLf & _
                                "3. When finished type GO and press Enter. Your entries may be echoed on the terminal, but ignore that.", _
                                "Programming Mode Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

    End Sub

    Private Sub tsmiReconnect_Click(sender As Object, e As EventArgs) Handles tsmiReconnect.Click

        Communication.doGetCommand(Nothing, Chr(1))

    End Sub

    Private Sub tsmiReportingOn_Click(sender As Object, e As EventArgs) Handles tsmiReportingOn.Click

        ' These star commands are sent alone, without "^" or GO, and their replies are discarded.
        Communication.doGetCommand(Nothing, "*4")

    End Sub

    Private Sub tsmiReportingOff_Click(sender As Object, e As EventArgs) Handles tsmiReportingOff.Click

        Communication.doGetCommand(Nothing, "*0")

    End Sub

    Private Sub tsmiIncrementCounter_Click(sender As Object, e As EventArgs) Handles tsmiIncrementCounter.Click

        Communication.doGetCommand(Nothing, "*2")

    End Sub

    Private Sub tsmiResetCounter_Click(sender As Object, e As EventArgs) Handles tsmiResetCounter.Click

        Communication.doGetCommand(Nothing, "*3")

    End Sub

    Private Sub tsmiForceReport_Click(sender As Object, e As EventArgs) Handles tsmiForceReport.Click

        Dim result As DialogResult = MessageBox.Show("To force a report, the seismograph will perform a self-test. Also, the communication must close. Continue?", "Force Report", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then

            ' Polling is switched off before the byte is written and the form closes, so no tick
            ' reads the stream during closing.
            Me.readTimer.Enabled = False
            MainForm.stream.WriteByte(84)

            Me.Close()

        End If

    End Sub

    Private Sub tsmiResetSeismograph_Click(sender As Object, e As EventArgs) Handles tsmiResetSeismograph.Click
        Dim doResponse As String = Communication.doGetCommand(Nothing, "^")

        If doResponse.Length > 0 Then
            If doResponse = "Closed" Then
                MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Exit Sub
            End If

            ' After a non-empty COLD reply no GO is sent; GO follows only when that reply is
            ' empty.
            doResponse = Communication.doGetCommand(Nothing, "COLD" & vbCr)
            If doResponse.Length > 0 Then
                MessageBox.Show("The seismograph was reset.", "Reset Seismograph", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("The seismograph was not reset!", "Reset Seismograph", MessageBoxButtons.OK, MessageBoxIcon.Information)
                doResponse = Communication.doGetCommand(Nothing, "GO" & vbCr)
            End If

        End If
    End Sub

    Private Sub tsmiClose_Click(sender As Object, e As EventArgs) Handles tsmiClose.Click

        Me.Close()

    End Sub

    Private Sub tsmiLabCodes_Click(sender As Object, e As EventArgs) Handles tsmiLabCodes.Click
        ' Disposing the default instance after the modal dialog means the next use gets a fresh
        ' form.
        LabCodes.ShowDialog()
        LabCodes.Dispose()

    End Sub

    Private Sub tsmiUpdateCalDate_Click(sender As Object, e As EventArgs) Handles tsmiUpdateCalDate.Click
        ' No command reaches the instrument unless testPasswords returns True.
        Dim passwordsOK As Boolean = CommonFunctions.testPasswords()

        If passwordsOK = True Then
            ' Capture is paused for this exchange and restored afterwards; the Closed path exits
            ' before restoring, while the form is already closing.
            Dim cap As Boolean = Me.captureData
            Me.captureData = False

            Dim doResponse As String = Communication.doGetCommand(Nothing, "^")
            If doResponse.Length > 0 Then
                If doResponse = "Closed" Then
                    MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                    Exit Sub
                End If
                doResponse = Communication.doGetCommand(Nothing, "XV" & vbCr)
                ' The XV reply is not checked, so the user is asked to confirm the result.
                MessageBox.Show("Please verify that the seismograph calibration date was updated.", "Calibration Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' GO is sent even when the "^" reply was empty.
            Communication.doGetCommand(Nothing, "GO" & vbCr)

            Me.captureData = cap
        Else
            MessageBox.Show("You do not have the proper codes to access this feature. Use Enter Lab/Authorization Codes to supply the required information.", "Lab Codes", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


    Private Sub tsmiComments_Click(sender As Object, e As EventArgs) Handles tsmiComments.Click

        ' Nothing is sent unless the comments dialog returns OK; the dialog is disposed either way
        ' at the end, after its fields have been read.
        If MSComments.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.AppendText(vbCrLf & "Uploading Comments")

            Dim doResponse As String = Communication.doGetCommand(Nothing, "^")
            If doResponse.Length > 0 Then
                If doResponse = "Closed" Then
                    MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                    Exit Sub
                End If

                Dim comment As String
                ' Each comment is padded with spaces to exactly 40 characters, e.g. a 12-character
                ' comment gets 28 spaces, and an empty one becomes 40 spaces so its slot is
                ' blanked; Space needs a non-negative count, so each comment must be at most 40
                ' characters.
                If MSComments.comment1.Length > 0 Then
                    comment = MSComments.comment1 & Space(40 - MSComments.comment1.Length)
                Else
                    comment = Space(40)
                End If
                ' Each field goes out as its code C1 to C6, Enter, the 40-character text, Enter;
                ' each reply is overwritten by the next without being checked.
                doResponse = Communication.doGetCommand(Nothing, "C1" & vbCr & comment & vbCr)

                If MSComments.comment2.Length > 0 Then
                    comment = MSComments.comment2 & Space(40 - MSComments.comment2.Length)
                Else
                    comment = Space(40)
                End If
                doResponse = Communication.doGetCommand(Nothing, "C2" & vbCr & comment & vbCr)

                If MSComments.comment3.Length > 0 Then
                    comment = MSComments.comment3 & Space(40 - MSComments.comment3.Length)
                Else
                    comment = Space(40)
                End If
                doResponse = Communication.doGetCommand(Nothing, "C3" & vbCr & comment & vbCr)

                If MSComments.comment4.Length > 0 Then
                    comment = MSComments.comment4 & Space(40 - MSComments.comment4.Length)
                Else
                    comment = Space(40)
                End If
                doResponse = Communication.doGetCommand(Nothing, "C4" & vbCr & comment & vbCr)

                If MSComments.comment5.Length > 0 Then
                    comment = MSComments.comment5 & Space(40 - MSComments.comment5.Length)
                Else
                    comment = Space(40)
                End If
                doResponse = Communication.doGetCommand(Nothing, "C5" & vbCr & comment & vbCr)

                If MSComments.comment6.Length > 0 Then
                    comment = MSComments.comment6 & Space(40 - MSComments.comment6.Length)
                Else
                    comment = Space(40)
                End If
                doResponse = Communication.doGetCommand(Nothing, "C6" & vbCr & comment & vbCr)

                ' E1 follows the six fields; its reply is also unchecked, so the message only asks
                ' the user to verify.
                doResponse = Communication.doGetCommand(Nothing, "E1" & vbCr)
                MessageBox.Show("Please verify that the comments were stored. Also, uploading comments does not turn them on in the seismograph.", "Comments", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' GO also runs when the "^" reply was empty.
            doResponse = Communication.doGetCommand(Nothing, "GO" & vbCr)
        End If
        MSComments.Dispose()
    End Sub

    Private Sub tsmiClearWindow_Click(sender As Object, e As EventArgs) Handles tsmiClearWindow.Click
        Me.TextBox1.Clear()
    End Sub

    Private Sub loadTimer_Tick(sender As Object, e As EventArgs) Handles loadTimer.Tick
        Try
            loadTimer.Stop()
            ' If setting ReadTimeout throws, polling never starts and the form closes with the
            ' closed-stream message.
            MainForm.stream.ReadTimeout = 100
            readTimer.Interval = 500
            readTimer.Start()
        Catch ex As Exception
            MessageBox.Show("The communication stream has closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End Try
    End Sub

    Private Sub MSTerminal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer here keeps any later tick from calling readStream once closing has
        ' begun.
        readTimer.Stop()
    End Sub

End Class
