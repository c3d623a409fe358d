' Sends instrument settings and menu commands to a connected seismograph over the shared
' `MainForm.stream`, using text commands such as "TA", "DU", "RT", "SM" and "ER". The row setters
' each take one review-grid row, send the value from column 2, and judge success from the echoed
' reply. Most handlers follow the same order: check that the instrument is not busy with
' `testIdle`, then send the command, then check the reply for "Closed", then report to the user.
' The shared `streamClosed` flag records a lost connection so that the form can close once the
' work ends. Changes to unit rows in `dgvReview` swap the range and trigger cells to the stored
' values for the new units.
Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the trigger level in column 2 to the instrument's 16-bit offset code and sends it
    ''' as "TA". The reply is converted back into the current units and written to column 1.
    ''' Dividing by the range gain for the chosen units maps full scale to 32768.
    ''' </summary>
    Private Function setAirTrig(ByVal row As DataGridViewRow) As Boolean
        Dim referenceGain As Single = 0.0
        ' dB and Mb both scale against the Mb gain. If the units match none of these branches,
        ' referenceGain stays 0.
        If acousticUnits = "dB" Or acousticUnits = "Mb" Then
            referenceGain = acousticMbGain
        ElseIf acousticUnits = "Pa" Then
            referenceGain = acousticPaGain
        ElseIf acousticUnits = "psi" Then
            referenceGain = acousticpsiGain
        End If
        Dim test As Integer
        If Not AWeighted Then
            If acousticUnits = "dB" Then
                ' Turns a dB figure into pressure with 20·10^(dB/20)·2e-7, so that it can be
                ' scaled like the other units.
                Dim temp As Single = CSng(10 ^ (row.Cells(2).Value / 20) * 0.0000002)
                ' Keeps the remainder of the scaled value modulo 16. The next line subtracts it,
                ' so the code steps down to a multiple of 16 before being offset by 32768.
                test = CInt((temp / referenceGain) * 32768) Mod 16
                test = ((temp / referenceGain) * 32768 + 32768) - test
            Else
                ' Example with gain 100 and value 50: 50/100·32768 = 16384, and 16384 Mod 16 = 0,
                ' so test = 16384 + 32768 − 0 = 49152.
                test = CInt((row.Cells(2).Value / referenceGain) * 32768) Mod 16
                test = ((row.Cells(2).Value / referenceGain) * 32768 + 32768) - test
            End If
            'checks to make sure that the value entered is acceptable for storing as an integer
            If test >= 32784 And test <= 65536 Then
                Dim ack As String = sendCommand("TA " & test & vbCr)
                ' The setters only set streamClosed here. Closing the form is left to code that
                ' reads the flag, such as bwLoad_RunWorkerCompleted.
                If ack.Contains("Closed") Then
                    streamClosed = True
                    Return False
                ElseIf IsNumeric(ack) And acousticUnits <> "dB" Then
                    ' Reverses the scaling on the echoed code. For example, an ack of 49152 with
                    ' gain 100 gives (16384/32768)·100 = 50.
                    row.Cells(1).Value = ((CInt(ack) - 32768) / 32768) * referenceGain
                    Return True
                ElseIf IsNumeric(ack) And acousticUnits = "dB" Then
                    ' Converts the echoed pressure back to dB against the same 2e-7 reference used
                    ' above.
                    row.Cells(1).Value = 20 * Math.Log10(((CInt(ack) - 32768) / 32768) * referenceGain / 0.0000002)
                    Return True
                End If
            End If
        Else
            ' In A-weighted mode the value maps linearly from 50 onward, at 70 units per 65535
            ' counts. For example, 85 gives 35·65535/70 = 32767.5, which is stored in the Integer
            ' as 32768. No range check is made on this path.
            test = (((row.Cells(2).Value - 50) * 65535) / 70)
            Dim ack As String = sendCommand("TA " & test & vbCr)
            If ack.Contains("Closed") Then
                streamClosed = True
                Return False
            End If
            ' Success here only needs a numeric reply. Column 1 is not updated.
            Return IsNumeric(ack)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sends the duration "DU" and counts it as a success when the reply contains the same text
    ''' that was sent.
    ''' </summary>
    Private Function setDuration(ByVal row As DataGridViewRow) As Boolean
        Dim response As String = sendCommand("DU " & row.Cells(2).Value & vbCr)
        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains(row.Cells(2).Value) Then
            Return True
        Else : Return False
        End If

    End Function

    ''' <summary>
    ''' Sends the sample rate "RT". The command form depends on whether the instrument type contains
    ''' "Pro".
    ''' </summary>
    Private Function setSamplerate(ByVal row As DataGridViewRow) As Boolean
        Dim response As String = ""
        If instrumentType.Contains("Pro") Then
            response = sendCommand("RT " & row.Cells(2).Value & vbCr) 'for Pros, value is in samples/second
        Else : response = sendCommand("RT " & row.Cells(2).Value / 1024 & vbCr) ' for III's, value needs to be saved in kilosamples/second and examined in samples/second
        End If
        ' Any numeric reply counts as success. The echoed rate is not compared with the value that
        ' was requested.
        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf IsNumeric(response) Then
            Return True
        Else : Return False
        End If

    End Function

    ''' <summary>
    ''' Sends the "SP" period setting. It succeeds when the reply echoes the value that was sent.
    ''' </summary>
    Private Function setPeriod(ByVal row As DataGridViewRow) As Boolean
        Dim response As String = sendCommand("SP " & row.Cells(2).Value & vbCr)
        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains(row.Cells(2).Value) Then
            Return True
        Else : Return False
        End If

    End Function

    ''' <summary>
    ''' Sends the "HI" interval setting. The echo check is the same as in setPeriod.
    ''' </summary>
    Private Function setInterval(ByVal row As DataGridViewRow) As Boolean
        Dim response As String = sendCommand("HI " & row.Cells(2).Value & vbCr)
        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains(row.Cells(2).Value) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Maps the mode text in the grid to a two-letter code. Any text other than "Waveform" or
    ''' "Histogram" selects HW.
    ''' </summary>
    Private Function setMode(ByVal row As DataGridViewRow) As Boolean
        Dim response As String
        If row.Cells(2).Value.ToString = "Waveform" Then
            response = sendCommand("SM WF" & vbCr)
        ElseIf row.Cells(2).Value.ToString = "Histogram" Then
            response = sendCommand("SM HI" & vbCr)
        Else : response = sendCommand("SM HW" & vbCr)
        End If

        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains("WF") Or response.Contains("HI") Or response.Contains("HW") Then
            Return True
        Else : Return False
        End If


    End Function

    ''' <summary>
    ''' Runs on the UI thread after bwLoad finishes. It resets the status text and progress bar,
    ''' re-enables the controls, and closes the form if a setter recorded a closed stream.
    ''' </summary>
    Private Sub bwLoad_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwLoad.RunWorkerCompleted
        lblStatus.Text = "Status: Waiting"
        pbLoad.Value = 0
        enableControls(True)

        If streamClosed Then Me.Close()

    End Sub

    ''' <summary>
    ''' One handler serves all three activate items. The sender decides the command, and the reply
    ''' is then checked for a "BUSY" echo of the mode.
    ''' </summary>
    Private Sub tsmiActivateMode_Click(sender As Object, e As EventArgs) Handles tsmiActivateWF.Click, tsmiActivateHI.Click, tsmiActivateHW.Click
        If testIdle() = "BUSY" Then Exit Sub
        Dim command As String = ""
        If sender Is tsmiActivateWF Then command = "SM WF" & vbCr
        If sender Is tsmiActivateHI Then command = "SM HI" & vbCr
        If sender Is tsmiActivateHW Then command = "SM HW" & vbCr

        Dim response As String = sendCommand(command)

        ' The reply checks run in order. A reply with no matching "BUSY" text is reported as a
        ' failed activation.
        If response.Contains("Closed") Then
            streamClosed = True
            Me.Close()
        ElseIf response.Contains("WF BUSY") Then
            MessageBox.Show("Waveform Mode is active.", "Waveform Mode Active", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf response.Contains("HI BUSY") Then
            MessageBox.Show("Histogram Mode is active.", "Histogram Mode Active", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf response.Contains("HW BUSY") Then
            MessageBox.Show("Histogram/Waveform Mode is active.", "Histogram Mode Active", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Mode activation failed.", "Mode Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Starts the log download. It disables the controls, sets the progress bar to 20 steps, starts
    ''' a one-second timer, and starts a new BackgroundWorker. The action string records which long
    ''' operation is running.
    ''' </summary>
    Private Sub tsmiGetSystemLog_Click(sender As Object, e As EventArgs) Handles tsmiGetSystemLog.Click
        If testIdle() = "BUSY" Then Exit Sub
        action = "Download Log"
        lblStatus.Text = "Downloading Log..."
        enableControls(False)
        pbLoad.Maximum = 20
        pbLoad.Value = 0

        myTimer = New Timer
        myTimer.Interval = 1000
        myTimer.Start()

        bw = New System.ComponentModel.BackgroundWorker
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
        bw.RunWorkerAsync()
    End Sub

    Private Sub tsmiResetSeismograph_Click(sender As Object, e As EventArgs) Handles tsmiResetSeismograph.Click
        ' Asks first, with No as the default. The busy check runs only after the user agrees.
        If MessageBox.Show("If you reset the seismograph and it is in histogram or histogram/waveform mode, it will not automatically re-activate. Also the terminal will close. Continue?", "Reset Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If testIdle() = "BUSY" Then Exit Sub
        ' The reply to "RM" is ignored. The shared stream is closed no matter what, and then the
        ' terminal closes.
        sendCommand("RM" & vbCr)

        MainForm.stream.Close()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Firmware update. Non-Pro instruments can only be updated when localUpgrade is set. Pro
    ''' instruments always go through the Pro apply dialog, after which the terminal closes.
    ''' </summary>
    Private Sub tsmiApplyFirmware_Click(sender As Object, e As EventArgs) Handles tsmiApplyFirmware.Click
        If testIdle() = "BUSY" Then Exit Sub
        If Not instrumentType.Contains("Pro") Then 'update for a Mini-Seis III
            If localUpgrade Then
                If FindFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If SelectFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Picks the MSP image that pairs with the ARM image chosen in
                        ' SelectFirmware. Substring matches are tried in order. If no pattern
                        ' matches, the saved selection is left unchanged.
                        If My.Settings.SelectedARM.Contains("1.19.7") Then
                            My.Settings.SelectedMSP = "MSPv1.21.hex"
                        ElseIf My.Settings.SelectedARM.Contains("1.19.5") Then
                            My.Settings.SelectedMSP = "MSPv1.20.hex"
                        ElseIf My.Settings.SelectedARM.Contains("1.18") Then
                            My.Settings.SelectedMSP = "MSPv1.17.hex"
                        ElseIf My.Settings.SelectedARM.Contains("1.17") Then
                            My.Settings.SelectedMSP = "MSPv1.17.hex"
                        ElseIf My.Settings.SelectedARM.Contains("1.15") Then
                            My.Settings.SelectedMSP = "MSPv1.14.hex"
                        End If
                        ApplyFirmware.ShowDialog()
                        ApplyFirmware.Dispose()

                        ' Asks the instrument for its version after the update, so that the status
                        ' strip shows what is now installed.
                        Dim response As String = sendCommand("V#" & vbCr)
                        ' This check needs the reply to equal "Closed" exactly, unlike the
                        ' Contains checks used elsewhere.
                        If response = "Closed" Then
                            streamClosed = True
                            Me.Close()
                            Exit Sub
                        End If

                        'removes non-numeric information from the response
                        response = response.Replace("V#", "")
                        response = response.Replace(vbCr, "")
                        response = response.Replace(vbLf, "")

                        'extracts firmware version
                        firmware = Trim(response)
                        ' Saves the SelectedMSP setting chosen above.
                        My.Settings.Save()
                        tsslFirmware.Text = "Firmware " & firmware
                    End If
                    ' Each dialog is disposed only after the dialogs nested inside it have closed,
                    ' whichever way the user answered.
                    SelectFirmware.Dispose()
                End If
                FindFirmware.Dispose()
            Else : MessageBox.Show("Mini-Seis III instruments cannot be updated remotely.", "Remote Update Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else 'update for a Minimate Pro
            If FindFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SelectFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ApplyProFirmware.ShowDialog()

                    ApplyProFirmware.Dispose()

                    ' After a Pro firmware apply, the connection is treated as closed and the
                    ' terminal shuts.
                    streamClosed = True
                    Me.Close()
                End If
                SelectFirmware.Dispose()
            End If
            FindFirmware.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes the shared stream before the form, so no later handler can use it.
    ''' </summary>
    Private Sub tsmiClose_Click(sender As Object, e As EventArgs) Handles tsmiClose.Click
        MainForm.stream.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends "GR" without checking whether the instrument is busy. The reply is ignored, and the
    ''' stream is closed so that the report can be sent.
    ''' </summary>
    Private Sub tsmiForceReport_Click(sender As Object, e As EventArgs) Handles tsmiForceReport.Click
        If MessageBox.Show("In order for the report to be sent, the communication will need to close. Continue?", "Generate Report", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        sendCommand("GR" & vbCr)
        MainForm.stream.Close()
        Me.Close()
    End Sub

    Private Sub tsmiEraseSystemLog_Click(sender As Object, e As EventArgs) Handles tsmiEraseSystemLog.Click
        If testIdle() = "BUSY" Then Exit Sub
        If MessageBox.Show("Clear the system log. Continue?", "Clear System Log", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The reply to "CL" is not checked, which is why the user is told to verify the result by
        ' downloading the log.
        sendCommand("CL" & vbCr)
        MessageBox.Show("The command to clear the system log was sent. The result can be verified by downloading the log.", "Clear System Log", MessageBoxButtons.OK, MessageBoxIcon.Information)
        reenableMode()
    End Sub

    ''' <summary>
    ''' One handler serves both resolution items. The Byte size is turned into text both for the
    ''' "RE" command and for the echo check.
    ''' </summary>
    Private Sub tsmi16Bits_Click(sender As Object, e As EventArgs) Handles tsmi16Bits.Click, tsmi12Bits.Click
        If testIdle() = "BUSY" Then Exit Sub
        Dim size As Byte
        If sender Is tsmi16Bits Then
            size = 16
        Else
            size = 12
        End If

        Dim response As String = sendCommand("RE " & size & vbCr)
        If response.Contains("Closed") Then
            ' Unlike the setters, this handler closes the form at once without setting
            ' streamClosed.
            Me.Close()
        Else
            If response.Contains(size) Then
                MessageBox.Show("The download resolution is set to " & size & " bits.", "Download Resolution", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Command failed. The download resolution was not set.", "Download Resolution", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            reenableMode()
        End If
    End Sub

    ''' <summary>
    ''' The confirmation comes before the busy check. The erase then starts the same timer and
    ''' worker setup as the log download, with a different action string.
    ''' </summary>
    Private Sub tsmiEraseMemory_Click(sender As Object, e As EventArgs) Handles tsmiEraseMemory.Click
        If MessageBox.Show("Are you sure? This action cannot be reversed.", "Erase Memory", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If testIdle() = "BUSY" Then Exit Sub
            action = "Erase Memory"
            lblStatus.Text = "Erasing Memory..."
            enableControls(False)
            pbLoad.Maximum = 20
            pbLoad.Value = 0

            myTimer = New Timer
            myTimer.Interval = 1000
            myTimer.Start()

            bw = New System.ComponentModel.BackgroundWorker
            bw.WorkerReportsProgress = True
            bw.WorkerSupportsCancellation = True
            bw.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Reads the reporting ("ER") and heartbeat ("HB") settings into MSIIIReporting before showing
    ''' it. An unreadable reply stops the process before the dialog opens.
    ''' </summary>
    Private Sub tsmiReporting_Click(sender As Object, e As EventArgs) Handles tsmiReporting.Click
        If testIdle() = "BUSY" Then Exit Sub
        Dim response As String = sendCommand("ER" & vbCr)
        If response.Contains("Closed") Then
            Me.Close()
            Exit Sub
        End If

        Dim tokens() As String = response.Split(" ")
        ' Only the first character is checked for modes 0 and 1. Modes 2 and 3 need a space after
        ' the digit and a set number of tokens.
        If response.StartsWith("0") Then
            MSIIIReporting.reportingMode = 0
        ElseIf response.StartsWith("1") Then
            MSIIIReporting.reportingMode = 1
        ElseIf response.StartsWith("2 ") And tokens.Length >= 3 Then
            MSIIIReporting.reportingMode = 2
            ' Mid is 1-based. For "2 08 30", characters 3 and 4 give hour "08", and characters 6
            ' and 7 give minute "30".
            MSIIIReporting.reportingHour = Mid(response, 3, 2)
            MSIIIReporting.reportingMinute = Mid(response, 6, 2)
        ElseIf response.StartsWith("3 ") And tokens.Length = 2 Then
            MSIIIReporting.reportingMode = 3
            ' For "3 15", tokens(1) gives an interval of 15.
            MSIIIReporting.reportingInterval = CInt(tokens(1))
        Else : MessageBox.Show("Could not determine reporting parameters.", "Reporting Parameters", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        response = sendCommand("HB" & vbCr)
        If response.Contains("Closed") Then
            Me.Close()
            Exit Sub
        End If

        ' The heartbeat reply is read the same way as the timed reporting mode: "0" means off, and
        ' "1 HH MM" gives the fixed positions read by Mid.
        tokens = response.Split(" ")
        If tokens(0) = "0" Then
            MSIIIReporting.reportingHeartbeat = 0
        ElseIf tokens(0) = "1" And tokens.Length >= 3 Then
            MSIIIReporting.reportingHeartbeat = 1
            MSIIIReporting.reportingHeartbeatHour = Mid(response, 3, 2)
            MSIIIReporting.reportingHeartbeatMinute = Mid(response, 6, 2)
        Else : MessageBox.Show("Could not determine heartbeat parameters.", "Heartbeat Parameters", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        MSIIIReporting.ShowDialog()
        MSIIIReporting.Dispose()
        ' The dialog may set streamClosed, so the flag is checked again after it closes.
        If streamClosed Then
            Me.Close()
        Else
            reenableMode()
        End If

    End Sub

    Private Sub tsmiLabCodes_Click(sender As Object, e As EventArgs) Handles tsmiLabCodes.Click
        LabCodes.ShowDialog()
        LabCodes.Dispose()
        ' The stream is checked after the dialog instead of through a reply, because this handler
        ' sends nothing itself.
        If Not MainForm.stream.CanRead Then Me.Close()

    End Sub

    Private Sub tsmiUploadSNCal_Click(sender As Object, e As EventArgs) Handles tsmiUploadSNCal.Click
        If testIdle() = "BUSY" Then Exit Sub
        ' Calibration upload requires testPasswords to pass. reenableMode runs on both branches
        ' unless the stream has closed.
        If testPasswords() Then
            SetCalInformation.ShowDialog()
            SetCalInformation.Dispose()
            If Not MainForm.stream.CanRead Then
                Me.Close()
                Exit Sub
            End If
        Else : MessageBox.Show("You do not have the proper codes to access this feature. Use Enter Lab/Authorization Codes to supply the required information.", "Lab Codes", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        reenableMode()
    End Sub

    Private Sub tsmiCommandPrompt_Click(sender As Object, e As EventArgs) Handles tsmiCommandPrompt.Click
        ' Errors from the prompt dialog are swallowed unless the stream can no longer read. In
        ' that case the user is told, and the form closes.
        Try
            CommandPrompt.ShowDialog()
            CommandPrompt.Dispose()
        Catch ex As Exception
            If Not MainForm.stream.CanRead Then
                MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End Try

    End Sub

    Private Sub tsmiComments_Click(sender As Object, e As EventArgs) Handles tsmiComments.Click
        ' Refuses instruments whose type string lacks "III", before any busy check or command is
        ' made.
        If Not instrumentType.Contains("III") Then
            MessageBox.Show("Comments cannot be uploaded to a Mini-Seis.", "Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If testIdle() = "BUSY" Then Exit Sub

        MSIIIComments.ShowDialog()
        MSIIIComments.Dispose()
        reenableMode()
    End Sub

    ''' <summary>
    ''' Sends "SM ID" without a busy check. The reply must contain "IDLE" to count as a success.
    ''' </summary>
    Private Sub tsmiDeactivateMode_Click(sender As Object, e As EventArgs) Handles tsmiDeactivateMode.Click
        Dim response As String = sendCommand("SM ID" & vbCr)
        If response.Contains("Closed") Then
            Me.Close()
        ElseIf Not response.Contains("IDLE") Then
            MessageBox.Show("Could not deactivate current mode.", "Mode Deactivation Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf response.Contains("IDLE") Then
            MessageBox.Show("The current operating mode is idle.", "Mode Deactivation Succeeded", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsmiReviewCalDates_Click(sender As Object, e As EventArgs) Handles tsmiReviewCalDates.Click
        ReviewCalDates.ShowDialog()
        ReviewCalDates.Dispose()
    End Sub

    ''' <summary>
    ''' Commits edits straight away, so that CellValueChanged fires while a cell is still being
    ''' edited instead of when focus leaves it.
    ''' </summary>
    Private Sub dgvReview_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvReview.CurrentCellDirtyStateChanged
        If dgvReview.IsCurrentCellDirty Then
            dgvReview.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub dgvReview_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReview.CellValueChanged
        If dgvReview.CurrentRow IsNot Nothing Then
            ' Column 0 holds the row label and column 2 holds the value. Only a change to a units
            ' row's value starts the swap below.
            If e.ColumnIndex = 2 And dgvReview.CurrentRow.Cells(0).Value.ToString.Contains("Seismic Units") Then
                ' Any value other than "IPS" selects MMPS.
                If dgvReview.CurrentRow.Cells(2).Value = "IPS" Then
                    seismicUnits = "IPS"
                Else
                    seismicUnits = "MMPS"
                End If

                ' Puts the stored range and trigger for the new seismic units into every row whose
                ' label matches.
                For Each row As DataGridViewRow In dgvReview.Rows
                    If row.Cells(0).Value.ToString.Contains("Seismic Range") Then
                        If seismicUnits = "IPS" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = seismicIPSGain
                        Else
                            dgvReview.Rows(row.Index).Cells(2).Value = seismicMMPSGain
                        End If
                    End If
                    If row.Cells(0).Value.ToString.Contains("Seismic Trigger") Then
                        If seismicUnits = "IPS" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = seismicIPSTrigger
                        Else
                            dgvReview.Rows(row.Index).Cells(2).Value = seismicMMPSTrigger
                        End If
                    End If
                Next

            ElseIf e.ColumnIndex = 2 And dgvReview.CurrentRow.Cells(0).Value.ToString.Contains("Acoustic Units") Then
                ' Text that is not recognised leaves acousticUnits unchanged, so the loop below
                ' refills the rows with the values for the previous units.
                If dgvReview.CurrentRow.Cells(2).Value = "dB" Then
                    acousticUnits = "dB"
                ElseIf dgvReview.CurrentRow.Cells(2).Value = "Mb" Then
                    acousticUnits = "Mb"
                ElseIf dgvReview.CurrentRow.Cells(2).Value = "Pa" Then
                    acousticUnits = "Pa"
                ElseIf dgvReview.CurrentRow.Cells(2).Value = "psi" Then
                    acousticUnits = "psi"
                End If

                For Each row As DataGridViewRow In dgvReview.Rows
                    If row.Cells(0).Value.ToString.Contains("Acoustic Range") Then
                        If acousticUnits = "dB" Then
                            ' The range row uses the dB gain here, while setAirTrig scales dB
                            ' triggers against the Mb gain.
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticdBGain
                        ElseIf acousticUnits = "Mb" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticMbGain
                        ElseIf acousticUnits = "Pa" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticPaGain
                        ElseIf acousticUnits = "psi" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticpsiGain
                        End If
                    End If
                    If row.Cells(0).Value.ToString.Contains("Acoustic Trigger") Then
                        If acousticUnits = "dB" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticdBTrigger
                        ElseIf acousticUnits = "Mb" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticMbTrigger
                        ElseIf acousticUnits = "Pa" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticPaTrigger
                        ElseIf acousticUnits = "psi" Then
                            dgvReview.Rows(row.Index).Cells(2).Value = acousticpsiTrigger
                        End If
                    End If
                Next

            End If
        End If
    End Sub
End Class
