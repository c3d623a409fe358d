' Sends the settings edited in the dgvReview grid to the connected instrument as text commands,
' and synchronizes its clock. In each grid row, column 0 holds the setting label, column 1 the
' current value and column 2 the new value. btnApply_Click walks the rows in grid order and calls
' one set* function per changed device setting. Each function sends its command through
' sendCommand and judges the text reply. Timer rows only fill class-level timer fields, which go
' out together as one TM command and, on non-Pro instruments, one HIT command after the loop. A
' "Closed" reply sets the shared streamClosed flag, which showMessage reads to decide whether to
' close the form.
Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form

#Region "Button Clicks"
    ''' <summary>
    ''' Applies the grid row by row. The first write that fails shows a message and exits, so rows
    ''' already written stay changed, while later rows, the timer commands and the reload are all
    ''' skipped. A row with an empty new cell sends nothing, but for timer rows it still copies the
    ''' current value into the timer fields so the combined timer command carries every component.
    ''' </summary>
    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click

        Dim msg, caption As String

        ' The user is asked only when the instrument reports busy. The default button is No, so
        ' pressing Enter cancels the whole apply.
        If testIdle() = "BUSY" Then
            Dim myResult As DialogResult = _
            MessageBox.Show("The operating mode must be inactivated to apply changes. Continue?", "Inactivate Mode", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If myResult = Windows.Forms.DialogResult.No Then Exit Sub
            'Put the instrument in idle mode.
            If setModeIdle() = False Then
                msg = "Could not set the mode to idle."
                caption = "Write Idle Mode Failed"
                showMessage(msg, caption)
                Exit Sub
            End If
        End If

        ' Device commands go out in grid row order, as each row is reached. Timer values are only
        ' collected here and sent after the loop ends.
        For Each row As DataGridViewRow In dgvReview.Rows

            ' The first branches match labels by substring and the timer branches match exact
            ' labels. Because ElseIf takes the first match, any label containing an earlier
            ' substring goes to that earlier branch.
            If row.Cells(0).Value.ToString.Contains("Mode") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                ' The mode is compared as text, so any textual difference between current and new
                ' counts as a change.
                If row.Cells(1).Value.ToString <> row.Cells(2).Value.ToString Then 'Different value in the second column means that it has been changed.

                    'Change the operating mode.
                    If setMode(row) = False Then
                        msg = "Could not set the operating mode."
                        caption = "Write Operating Mode Failed"
                        showMessage(msg, caption)
                        Exit Sub
                    End If
                End If


            ElseIf row.Cells(0).Value.ToString.Contains("Sample Rate") And row.Cells(2).FormattedValue.ToString.Length > 0 Then 'New Sample Rate Value

                ' CInt rounds before comparing, so a new value of "10.4" against a current 10
                ' gives 10 = 10 and nothing is sent.
                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then


                    'Change the sample rate.
                    If setSamplerate(row) = False Then
                        msg = "Could not set the sample rate."
                        caption = "Write Sample Rate Failed"
                        showMessage(msg, caption)
                        Exit Sub
                    End If
                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Duration") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                Dim newDurationVal As Integer
                ' Only Duration is checked with TryParse before CInt. A non-numeric entry shows a
                ' notice and the loop moves on to the next row without exiting.
                If Integer.TryParse(row.Cells(2).Value, newDurationVal) Then

                    If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                        'Change the duration.
                        If setDuration(row) = False Then

                            msg = "Could not set the duration."
                            caption = "Write Duration Failed"
                            showMessage(msg, caption)
                            Exit Sub

                        End If

                    End If
                Else

                    ' This is informational only; later rows are still applied.
                    MessageBox.Show("The new duration value must be numeric.", "Duration", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Period") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    'Change the sample period.
                    If setPeriod(row) = False Then

                        msg = "Could not set the histogram sample period."
                        caption = "Write Sample Period Failed"
                        showMessage(msg, caption)
                        Exit Sub

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Histogram Interval") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    'Change the histogram update interval.
                    If setInterval(row) = False Then

                        msg = "Could not set the histogram interval."
                        caption = "Write Interval Failed"
                        showMessage(msg, caption)
                        Exit Sub

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Acoustic Units") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                ' setAirUnits takes no row argument. It writes whatever the acousticUnits field
                ' holds at this point, not the text in this row's new cell.
                If row.Cells(1).Value <> row.Cells(2).Value Then 'If the unit is changed.
                    If setAirUnits() = False Then

                        msg = "Could not set the acoustic units and gain."
                        caption = "Write Acoustic Units/Gain Failed"
                        showMessage(msg, caption)
                        Exit Sub

                    End If
                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Acoustic Trigger") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                ' The parsed value is used only as a numeric check. A non-numeric acoustic trigger
                ' is skipped silently, with no message.
                Dim newSeisTrigVal As Single = 0.0
                If Single.TryParse(row.Cells(2).Value, newSeisTrigVal) Then

                    If CSng(row.Cells(1).Value) <> CSng(row.Cells(2).Value) Then

                        'Change the acoustic trigger level.
                        If setAirTrig(row) = False Then

                            msg = "Could not set the acoustic trigger."
                            caption = "Write Acoustic Trigger Failed"
                            showMessage(msg, caption)
                            Exit Sub

                        End If

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Seismic Units") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                ' Like setAirUnits, setSeisUnits reads the seismicUnits field rather than this
                ' row's new cell.
                If row.Cells(1).Value <> row.Cells(2).Value Then 'If the unit is changed.
                    If setSeisUnits() = False Then

                        msg = "Could not set the seismic units and gain."
                        caption = "Write Seismic Units/Gain Failed"
                        showMessage(msg, caption)
                        Exit Sub

                    End If
                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Seismic Trigger") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                Dim newSeisTrigVal As Single = 0.0
                ' A non-numeric seismic trigger is skipped without a message. A numeric one is
                ' compared as Single before being converted to counts by setSeisTrig.
                If Single.TryParse(row.Cells(2).Value, newSeisTrigVal) Then

                    If CSng(row.Cells(1).Value) <> CSng(row.Cells(2).Value) Then

                        'Change the seismic trigger level.
                        If setSeisTrig(row) Then

                        Else
                            msg = "Could not set the seismic trigger."
                            caption = "Write Seismic Trigger Failed"
                            showMessage(msg, caption)
                            Exit Sub
                        End If

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString.Contains("Resolution") And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                ' setResolution sends a command only for the exact texts "12 bit" or "16 bit".
                If row.Cells(1).Value <> row.Cells(2).Value Then 'If the resolution is changed.
                    If setResolution(row) Then

                    Else

                        msg = "Could not set the resolution."
                        caption = "Write Resolution Failed"
                        showMessage(msg, caption)
                        Exit Sub

                    End If
                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Enabled" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the interval timer on enabled state.
                If row.Cells(1).Value <> row.Cells(2).Value Then

                    ' The flag makes the HIT command go out after the loop. Either branch fills
                    ' the field, so unchanged components are resent with their current values.
                    setIntervalTimer = True
                    ' Only the exact text "On" maps to 1; any other text maps to 0.
                    intervalTimerStartOn = If(row.Cells(2).Value = "On", 1, 0)

                Else

                    intervalTimerStartOn = If(row.Cells(1).Value = "On", 1, 0)

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Enabled" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the interval timer on enabled state.
                If row.Cells(1).Value = "On" Then

                    intervalTimerStartOn = 1

                Else

                    intervalTimerStartOn = 0

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Hour" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the interval timer on hour.
                If Not Integer.TryParse(row.Cells(2).Value, Nothing) Then
                    ' A non-numeric hour keeps the current value and does not set the flag. The
                    ' rest of the apply continues.
                    MessageBox.Show("The new hour value must be numeric.", "Interval Timer On Hour", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    intervalTimerStartHour = CInt(row.Cells(1).Value)
                ElseIf CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setIntervalTimer = True
                    intervalTimerStartHour = CInt(row.Cells(2).Value)

                Else

                    intervalTimerStartHour = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Hour" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the interval timer on hour.
                intervalTimerStartHour = CInt(row.Cells(1).Value)

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Minute" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the interval timer on minute.
                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    ' Minutes, unlike hours, go straight to CInt without a TryParse check.
                    setIntervalTimer = True
                    intervalTimerStartMinute = CInt(row.Cells(2).Value)

                Else

                    intervalTimerStartMinute = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer On Minute" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the interval timer on minute.
                intervalTimerStartMinute = CInt(row.Cells(1).Value)

            ElseIf row.Cells(0).Value.ToString = "Interval Timer Off Hour" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the interval timer off hour.
                If Not Integer.TryParse(row.Cells(2).Value, Nothing) Then
                    MessageBox.Show("The new hour value must be numeric.", "Interval Timer Off Hour", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    intervalTimerEndHour = CInt(row.Cells(1).Value)
                ElseIf CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setIntervalTimer = True
                    intervalTimerEndHour = CInt(row.Cells(2).Value)

                Else

                    intervalTimerEndHour = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer Off Hour" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the interval timer off hour.
                intervalTimerEndHour = CInt(row.Cells(1).Value)

            ElseIf row.Cells(0).Value.ToString = "Interval Timer Off Minute" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the interval timer off minute.
                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setIntervalTimer = True
                    intervalTimerEndMinute = CInt(row.Cells(2).Value)

                Else

                    intervalTimerEndMinute = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Interval Timer Off Minute" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the interval timer off minute.
                intervalTimerEndMinute = CInt(row.Cells(1).Value)


            ElseIf row.Cells(0).Value.ToString = "Timer On Enabled" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer on enabled state.
                If row.Cells(1).Value <> row.Cells(2).Value Then

                    ' Any changed Timer row sets this flag. Nothing in this method sets it back to
                    ' False.
                    setTimer = True

                    ' "On" becomes 1 in the TM command, and anything else becomes 0.
                    If row.Cells(2).Value = "On" Then

                        timerStartOn = 1

                    Else

                        timerStartOn = 0

                    End If

                Else

                    If row.Cells(1).Value = "On" Then

                        timerStartOn = 1

                    Else

                        timerStartOn = 0

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer On Enabled" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer on enabled state.
                If row.Cells(1).Value = "On" Then

                    timerStartOn = 1

                Else

                    timerStartOn = 0

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer On Hour" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer on hour.
                If Not Integer.TryParse(row.Cells(2).Value, Nothing) Then
                    ' A non-numeric hour falls back to the current hour, so the TM command still
                    ' gets a whole number in this position.
                    MessageBox.Show("The new hour value must be numeric.", "Timer On Hour", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    timerStartHour = CInt(row.Cells(1).Value)
                ElseIf CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setTimer = True
                    timerStartHour = CInt(row.Cells(2).Value)

                Else

                    timerStartHour = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer On Hour" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer on hour.
                timerStartHour = CInt(row.Cells(1).Value)


            ElseIf row.Cells(0).Value.ToString = "Timer On Minute" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer on minute.
                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    ' The new minute is stored only when it differs after CInt rounding; otherwise
                    ' the current one is kept.
                    setTimer = True
                    timerStartMinute = CInt(row.Cells(2).Value)

                Else

                    timerStartMinute = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer On Minute" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer on minute.
                timerStartMinute = CInt(row.Cells(1).Value)

            ElseIf row.Cells(0).Value.ToString = "Timer Off Enabled" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer off enabled state.
                If row.Cells(1).Value <> row.Cells(2).Value Then

                    ' The off-enabled state is written only in the six-field Pro form of TM. The
                    ' five-field form omits timerEndOn.
                    setTimer = True

                    If row.Cells(2).Value = "On" Then

                        timerEndOn = 1

                    Else

                        timerEndOn = 0

                    End If

                Else

                    If row.Cells(1).Value = "On" Then

                        timerEndOn = 1

                    Else

                        timerEndOn = 0

                    End If

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer Off Enabled" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer off enabled state.
                If row.Cells(1).Value = "On" Then

                    timerEndOn = 1

                Else

                    timerEndOn = 0

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer Off Hour" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer off hour.
                If Not Integer.TryParse(row.Cells(2).Value, Nothing) Then
                    MessageBox.Show("The new hour value must be numeric.", "Timer Off Hour", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    timerEndHour = CInt(row.Cells(1).Value)
                ElseIf CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setTimer = True
                    timerEndHour = CInt(row.Cells(2).Value)

                Else

                    timerEndHour = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer Off Hour" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer off hour.
                timerEndHour = CInt(row.Cells(1).Value)

            ElseIf row.Cells(0).Value.ToString = "Timer Off Minute" And row.Cells(2).FormattedValue.ToString.Length > 0 Then

                'Change the timer off minute.
                If CInt(row.Cells(1).Value) <> CInt(row.Cells(2).Value) Then

                    setTimer = True
                    timerEndMinute = CInt(row.Cells(2).Value)

                Else

                    timerEndMinute = CInt(row.Cells(1).Value)

                End If

            ElseIf row.Cells(0).Value.ToString = "Timer Off Minute" And row.Cells(2).FormattedValue.ToString.Length = 0 Then

                'Set the timer off minute.
                timerEndMinute = CInt(row.Cells(1).Value)

            End If

        Next

        'Reset the timer.
        If setTimer = True Then

            ' Pro instruments get six fields; for example, on at 8:30 and off enabled at 17:00
            ' give "1 8 30 1 17 0". Other instruments get five fields, such as "1 8 30 17 0", or
            ' just "0" when the start timer is off. If timerStartOn is neither 0 nor 1, the string
            ' stays empty.
            Dim timeString As String = ""

            If sharedVariables.instrumentType.Contains("Pro") Then

                timeString = timerStartOn.ToString & " " & timerStartHour.ToString & " " & timerStartMinute.ToString & " " & timerEndOn.ToString & " " & timerEndHour.ToString & " " & timerEndMinute.ToString

            Else

                If timerStartOn = 1 Then

                    timeString = timerStartOn.ToString & " " & timerStartHour.ToString & " " & timerStartMinute.ToString & " " & timerEndHour.ToString & " " & timerEndMinute.ToString

                ElseIf timerStartOn = 0 Then

                    timeString = "0"

                End If

            End If

            Dim response As String

            response = sendCommand("TM " & timeString & vbCr)

            ' Only "Closed" or "Timeout" in the reply count as failure; any other reply is
            ' accepted. This path doesn't set streamClosed itself, so showMessage closes the form
            ' only if an earlier call set it.
            If response.Contains("Closed") Or response.Contains("Timeout") Then

                msg = "Could not set the timer data."
                caption = "Write Timer Data Failed"
                showMessage(msg, caption)
                Exit Sub

            End If

        End If

        ' The HIT interval-timer command is sent only to non-Pro instruments, even if interval
        ' rows were changed.
        If sharedVariables.instrumentType.Contains("Pro") = False Then

            'Reset the interval timer.
            If setIntervalTimer = True Then

                ' Five fields, on-flag then start and end hour and minute; for example, "1 6 0 18
                ' 0" sends "HIT 1 6 0 18 0".
                Dim timeString As String = intervalTimerStartOn.ToString & " " & intervalTimerStartHour.ToString & " " & intervalTimerStartMinute.ToString & " " & intervalTimerEndHour.ToString & " " & intervalTimerEndMinute.ToString
                Dim response As String

                response = sendCommand("HIT " & timeString & vbCr)

                If response.Contains("Closed") Or response.Contains("Timeout") Then

                    msg = "Could not set the interval timer data."
                    caption = "Write Interval Timer Data Failed"
                    showMessage(msg, caption)
                    Exit Sub

                End If

            End If

        End If


        ' Reached only when no step exited early. Clicking the load button rereads the setup so
        ' the grid shows the instrument's state after the writes.
        btnLoadSetup.PerformClick()

    End Sub

    ''' <summary>
    ''' Shows the specific failure when the stream is still open. Once a setter has set streamClosed
    ''' after a "Closed" reply, it shows a stream-closed notice and closes this form instead.
    ''' </summary>
    Private Sub showMessage(msg As String, caption As String)

        If streamClosed = False Then
            MessageBox.Show(msg, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

    End Sub


#End Region

#Region "Terminal"
    ''' <summary>
    ''' Synchronizes the instrument clock. A busy instrument makes this return silently, without
    ''' prompting to go idle.
    ''' </summary>
    Private Sub tsmiSyncTime_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSyncTime.Click

        If testIdle() = "BUSY" Then

            Exit Sub

        End If

        ' The time is synced only when the time-zone dialog returns OK; cancelling skips straight
        ' to disposal and reenableMode.
        If SelectTimeZone.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim TimeSetting As String

            'Synchronize the time.
            TimeSetting = Communication.syncTime(MainForm.stream)

            ' syncTime returns either the time that was set or one of the status words "Failed",
            ' "Timeout" or "Closed". Any non-empty text other than those three counts as the new
            ' time and is shown to the user.
            If TimeSetting.Length > 0 And TimeSetting <> "Failed" And TimeSetting <> "Timeout" And TimeSetting <> "Closed" Then

                MessageBox.Show("The seismograph time was set to " & TimeSetting, "Sync Time Succeeded", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf TimeSetting = "Timeout" Then

                MessageBox.Show("The communication stream timed out. Please check to see if the time was set.", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf TimeSetting = "Closed" Then

                MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub here skips the dialog disposal and reenableMode below, because the form
                ' is closing.
                Me.Close()
                Exit Sub

            Else

                MessageBox.Show("The time sync failed.", "Sync Time Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

        ' Runs after both a sync and a cancelled dialog.
        SelectTimeZone.Dispose()

        reenableMode()

    End Sub
#End Region
#Region "Send Commands"
    ''' <summary>
    ''' Sends "SM ID" and succeeds only when the reply contains "IDLE". A "Closed" reply also sets
    ''' streamClosed, so the caller's showMessage closes the form.
    ''' </summary>
    Private Function setModeIdle() As Boolean

        Dim command As String = "SM ID" & vbCr
        Dim response = sendCommand(command)

        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains("IDLE") Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes the seismic gain and unit flag as "SSP 1 gain flag". The flag is 0 when seismicUnits
    ''' is "IPS", and 1 for any other value, using the mm/s gain.
    ''' </summary>
    Private Function setSeisUnits() As Boolean

        Dim gain As Single
        Dim gainString, command As String

        If seismicUnits = "IPS" Then

            gain = seismicIPSGain
            gainString = gain.ToString
            ' Replacing sep with "." sends a point decimal whatever the culture; if sep is a
            ' comma, a gain of 0.5 formats as "0,5" and is sent as "0.5".
            gainString = gainString.Replace(sep, ".")
            command = "SSP 1 " & gainString & " 0"

        Else

            gain = seismicMMPSGain
            gainString = gain.ToString
            gainString = gainString.Replace(sep, ".")
            command = "SSP 1 " & gainString & " 1"

        End If


        Dim response = sendCommand(command & vbCr)

        If response.Contains("Closed") Then

            streamClosed = True
            Return False

        Else

            ' The grid's current column is updated only when the reply echoes the gain text. Any
            ' reply other than "Closed" still returns True, whether or not it echoed the gain.
            If response.Contains(gainString) Then

                For Each row As DataGridViewRow In dgvReview.Rows

                    If row.Cells(0).Value = "Seismic Units" Then

                        row.Cells(1).Value = seismicUnits

                    ElseIf row.Cells(0).Value = "Seismic Gain" Then

                        row.Cells(1).Value = gainString

                    End If

                Next

            End If

            Return True

        End If


    End Function

    ''' <summary>
    ''' Converts the new trigger value to instrument counts, with the scale given by the gain for
    ''' the current seismic unit. The count is sent as "TS count" and the current column is
    ''' rewritten with the value that count actually represents.
    ''' </summary>
    Private Function setSeisTrig(row As DataGridViewRow) As Boolean

        'Convert the value to counts.
        Dim trigSeis As Single
        If seismicUnits = "IPS" Then

            trigSeis = seismicIPSGain

        Else

            trigSeis = seismicMMPSGain

        End If

        ' This step takes the remainder modulo 16 of the scaled value, and the next line subtracts
        ' it from the value offset by 32768. Since 32768 is a multiple of 16, the result lands on
        ' a multiple of 16. For example, with gain 10 and value 0.5, 1638.4 rounds to 1638, the
        ' remainder is 6, and 34406 - 6 = 34400.
        Dim countVal As Integer = CInt((row.Cells(2).Value / trigSeis) * 32768) Mod 16
        countVal = CInt(((row.Cells(2).Value / trigSeis) * 32768) + 32768) - countVal

        ' Counts from 32784 to 65536 are accepted, which means at least one 16-count step above
        ' 32768. A value of zero or a negative value gives a lower count and returns False without
        ' sending anything.
        If countVal >= 32784 And countVal <= 65536 Then

            Dim response = sendCommand("TS " & countVal.ToString & vbCr)

            If response.Contains("Closed") Then

                streamClosed = True
                Return False

            ElseIf IsNumeric(response) Then

                ' The count is converted back for display, so 34400 with gain 10 gives
                ' 1632/32768*10, about 0.498. That value is formatted with the SeismicPrecision
                ' setting.
                row.Cells(1).Value = ((countVal - 32768) / 32768 * trigSeis).ToString(My.Settings.SeismicPrecision)
                Return True

            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Writes the resolution from the new cell. Any text other than "12 bit" or "16 bit" sends
    ''' nothing; the empty reply is not numeric, so the function returns False.
    ''' </summary>
    Private Function setResolution(row As DataGridViewRow) As Boolean

        Dim response As String = ""

        If row.Cells(2).Value = "12 bit" Then

            response = sendCommand("RE 12" & vbCr)

        ElseIf row.Cells(2).Value = "16 bit" Then

            response = sendCommand("RE 16" & vbCr)

        End If

        If response.Contains("Closed") Then

            streamClosed = True
            Return False

        ElseIf IsNumeric(response) Then

            ' Success needs a numeric reply, and a "Closed" reply sets streamClosed.
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Writes the acoustic gain and a unit code as "SSP 0 gain code 0". The codes are 0 for dB, 1
    ''' for Mb, 2 for Pa and 3 for psi. Both dB and Mb send acousticMbGain, and the decimal
    ''' separator is normalized to "." as in setSeisUnits.
    ''' </summary>
    Private Function setAirUnits() As Boolean

        Dim gain As Single = 0
        Dim gainString As String = ""
        Dim command As String = ""

        If acousticUnits = "dB" Then

            gain = acousticMbGain
            gainString = gain.ToString
            gainString = gainString.Replace(sep, ".")
            command = "SSP 0 " & gainString & " 0 0"

        ElseIf acousticUnits = "Mb" Then

            gain = acousticMbGain
            gainString = gain.ToString
            gainString = gainString.Replace(sep, ".")
            command = "SSP 0 " & gainString & " 1 0"

        ElseIf acousticUnits = "Pa" Then

            gain = acousticPaGain
            gainString = gain.ToString
            gainString = gainString.Replace(sep, ".")
            command = "SSP 0 " & gainString & " 2 0"

        ElseIf acousticUnits = "psi" Then

            gain = acousticpsiGain
            gainString = gain.ToString
            gainString = gainString.Replace(sep, ".")
            command = "SSP 0 " & gainString & " 3 0"

        End If

        Dim response = sendCommand(command & vbCr)

        If response.Contains("Closed") Then

            streamClosed = True
            Return False

        Else

            ' As with the seismic units, the grid changes only when the gain is echoed. Any reply
            ' other than "Closed" returns True.
            If response.Contains(gainString) Then

                For Each row As DataGridViewRow In dgvReview.Rows

                    If row.Cells(0).Value = "Acoustic Units" Then

                        row.Cells(1).Value = acousticUnits

                    ElseIf row.Cells(0).Value = "Acoustic Gain" Then

                        row.Cells(1).Value = gainString

                    End If

                Next

            End If

            Return True

        End If

    End Function

#End Region

End Class
