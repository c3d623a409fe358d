' Reads an instrument's stored setup over a command link and passes each value to the form without
' blocking the UI. The Load Setup click resets the timer fields and status flags, disables the
' controls and starts a BackgroundWorker. The worker first asks for the instrument date, with
' retries, and then runs a fixed chain of queries. Each query sends a short command ending in a
' carriage return through sendCommand, stores what it parses in fields of the class, and calls
' ReportProgress with a tag naming the value, so the handler runs on the UI thread. Whether
' instrumentType contains "Pro" decides which air and timer queries run.
Imports System.ComponentModel

Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form

    Public WithEvents tsmiApplyFirmware As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsslSN As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tsslFirmware As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Because this is WithEvents, assigning a new BackgroundWorker to it in the click handler
    ''' moves every Handles bwLoad handler onto the new instance.
    ''' </summary>
    Private WithEvents bwLoad As System.ComponentModel.BackgroundWorker
    Private WithEvents bw As System.ComponentModel.BackgroundWorker

    Private Sub MSIIITerminal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Added 9/3/2025
        streamClosed = False

        ' Clears any rows and gains left from an earlier display of the form, and puts the serial
        ' number and firmware in the status bar.
        dgvReview.Rows.Clear()
        tsslSN.Text = "SN " & instrumentSN
        tsslFirmware.Text = "Firmware " & firmware
        mode = ""
        seismicIPSGain = 0
        seismicMMPSGain = 0
        acousticdBGain = 0
        acousticMbGain = 0
        acousticPaGain = 0
        acousticpsiGain = 0
        Dim currentCulture As System.Globalization.CultureInfo
        currentCulture = System.Globalization.CultureInfo.CurrentCulture
        ' Stores the decimal separator of the current culture, for example "," under many European
        ' cultures.
        sep = currentCulture.NumberFormat.NumberDecimalSeparator

    End Sub
    Private Sub btnLoadSetup_Click(sender As Object, e As EventArgs) Handles btnLoadSetup.Click

        dgvReview.Rows.Clear()

        lblStatus.Text = "Retrieving Setup..."
        pbLoad.Value = 0
        ' Sets the bar's range for the number of progress reports the load is expected to produce.
        pbLoad.Maximum = 27
        ' Clears both timers' on flags, hours and minutes, so values from a previous load cannot
        ' survive when the instrument does not report them.
        rowIndex = 0
        setTimer = False
        timerStartOn = 0
        timerStartHour = 0
        timerStartMinute = 0
        timerEndOn = 0
        timerEndHour = 0
        timerEndMinute = 0
        setIntervalTimer = False
        intervalTimerStartOn = 0
        intervalTimerStartHour = 0
        intervalTimerStartMinute = 0
        intervalTimerEndOn = 0
        intervalTimerEndHour = 0
        intervalTimerEndMinute = 0
        cancel = False

        'Added 9/3/2025
        streamClosed = False
        isTimeout = False

        ' Disables the menu and action buttons and enables Cancel while the worker runs. The same
        ' method must be called with True to restore them.
        enableControls(False)

        ' A new worker is created on each click, with both progress reporting and cancellation
        ' turned on.
        bwLoad = New BackgroundWorker With {
            .WorkerReportsProgress = True,
            .WorkerSupportsCancellation = True
        }

        If bwLoad.IsBusy <> True Then
            bwLoad.RunWorkerAsync()
        End If

    End Sub
    Private Sub enableControls(value As Boolean)

        MenuStrip1.Enabled = value
        btnLoadSetup.Enabled = value
        btnApply.Enabled = value
        ' Cancel is always in the opposite state to the other controls.
        btnCancel.Enabled = Not value

    End Sub
    Private Sub bwLoad_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwLoad.DoWork

        Dim cntr As Integer = 0
        ' cntr runs from 0 to 3 before the test fails, so getDate is tried at most four times.
        Do
            streamClosed = False
            isTimeout = False
            If getDate() Then Exit Do

            cntr += 1
        Loop While cntr <= 3

        ' Both flags are cleared before each attempt, so only a Closed or Timeout reply on the
        ' last attempt skips every later query.
        If Not streamClosed And Not isTimeout Then getDataByCommand()

    End Sub
    Private Function getDate() As Boolean

        ' The reply is expected to be space-separated fields in the order day, month, year, hour,
        ' minute, second.
        Dim response As String = sendCommand("ST" & vbCr)

        '---------------------------------------
        'Added 9/3/2025
        '---------------------------------------
        If response.Contains("Closed") Then
            streamClosed = True
            Return False
        ElseIf response.Contains("Timeout") Then
            isTimeout = True

            Return False
        Else
            Try
                ' For example, "15 6 2024 13 45 10" gives DateSerial(2024, 6, 15) and
                ' TimeSerial(13, 45, 10). Both are joined as text in the current culture's date
                ' format.
                Dim splitResponse() As String = response.Split(" "c)

                ' A reply with fewer than six fields still returns True, but no date is stored or
                ' reported.
                If splitResponse.Length >= 6 Then
                    instDateTime = DateSerial(splitResponse(2), splitResponse(1), splitResponse(0)) &
                       " " & TimeSerial(splitResponse(3), splitResponse(4), splitResponse(5))


                    bwLoad.ReportProgress(0, "Date")
                End If

                Return True
            Catch ex As Exception

                ' A field that cannot be converted to a number throws, and the attempt counts as
                ' failed, so the retry loop tries again.
                Return False
            End Try
        End If
        '---------------------------------------


    End Function
    Private Sub getDataByCommand()

        Dim response As String = getMode()
        ' Each reply goes to testResult, and a No result stops all remaining queries. The queries
        ' therefore always run in this order.
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getRate()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getDuration()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getPeriod()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getInterval()
        If testResult(response) = DialogResult.No Then Exit Sub

        If instrumentType.Contains("Pro") Then
            response = getAirUsed()
            If testResult(response) = DialogResult.No Then Exit Sub
        Else
            ' Models without "Pro" are treated as if the air channel were in use, so the
            ' weighting, air range and air trigger queries always run for them.
            response = 1
        End If

        'get Air Weighting
        'get Air Units and Range and Gain
        'get Air Trigger Level
        If CInt(response) = 1 Then
            response = getWeighting()
            If testResult(response) = DialogResult.No Then Exit Sub

            response = getAirUnitsRange()
            If testResult(response) = DialogResult.No Then Exit Sub

            response = getAirTrigger()
            If testResult(response) = DialogResult.No Then Exit Sub
        End If

        response = getSeisUnitsRange()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getSeismicTrigger()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getResolution()
        If testResult(response) = DialogResult.No Then Exit Sub

        response = getTimer()
        If testResult(response) = DialogResult.No Then Exit Sub

        If Not instrumentType.Contains("Pro") Then
            response = gethstTimer()
            If testResult(response) = DialogResult.No Then Exit Sub
        End If

    End Sub
    Private Function getMode() As String

        Dim response As String = sendCommand("SM" & vbCr)

        ' The mode codes are checked in the order WF, HI, HW. Any other reply is returned
        ' unchanged for testResult to judge.
        If response.Contains("WF") Then
            operatingMode = "Waveform"
            bwLoad.ReportProgress(0, "Mode")
            ' BUSY in the reply means the instrument is recording. The progress value 1 or 0
            ' carries this busy state to the handler along with the text.
            If response.Contains("BUSY") Then
                modeStatus = "Armed"
                bwLoad.ReportProgress(1, "Status")
            Else
                modeStatus = "Disarmed"
                bwLoad.ReportProgress(0, "Status")
            End If
            Return "WF"
        ElseIf response.Contains("HI") Then
            operatingMode = "Histogram"
            bwLoad.ReportProgress(0, "Mode")
            If response.Contains("BUSY") Then
                modeStatus = "Active"
                bwLoad.ReportProgress(1, "Status")
            Else
                modeStatus = "Inactive"
                bwLoad.ReportProgress(0, "Status")
            End If
            Return "HI"
        ElseIf response.Contains("HW") Then
            operatingMode = "Histogram/Waveform"
            bwLoad.ReportProgress(0, "Mode")
            If response.Contains("BUSY") Then
                modeStatus = "Active"
                bwLoad.ReportProgress(1, "Status")
            Else
                modeStatus = "Inactive"
                bwLoad.ReportProgress(0, "Status")
            End If
            Return "HW"
        Else
            Return response
        End If

    End Function
    Private Function getRate() As String

        Dim response As String = sendCommand("RT" & vbCr)

        If IsNumeric(response) Then
            ' The numeric reply itself is passed as the progress value. For example, a reply of
            ' "1024" reports 1024 with the tag "Samplerate". Non-numeric replies report nothing
            ' but are still returned.
            bwLoad.ReportProgress(response, "Samplerate")
        End If

        Return response

    End Function
    Private Function getDuration() As String

        Dim response As String = sendCommand("DU" & vbCr)

        If IsNumeric(response) Then
            ' The reply goes through Long and is then narrowed to the Integer that ReportProgress
            ' takes.
            bwLoad.ReportProgress(CLng(response), "Duration")
        End If

        Return response

    End Function
    Private Function getPeriod() As String

        Dim response As String = sendCommand("SP" & vbCr)

        If IsNumeric(response) Then
            bwLoad.ReportProgress(CLng(response), "Period")
        End If

        Return response

    End Function
    Private Function getInterval() As String

        ' The command text HI matches the histogram mode code, but here it reads the histogram
        ' interval.
        Dim response As String = sendCommand("HI" & vbCr)

        If IsNumeric(response) Then
            bwLoad.ReportProgress(CLng(response), "Interval")
        End If

        Return response

    End Function
    Private Function getAirUsed() As String

        Dim response As String = sendCommand("AU" & vbCr)

        If IsNumeric(response) Then
            bwLoad.ReportProgress(response, "AirUsed")
        End If

        Return response

    End Function
    Private Function getWeighting() As String

        Dim response As String = sendCommand("AW" & vbCr)

        If IsNumeric(response) Then
            ' A reply of 1 means the air channel is not A-weighted. Any other number selects
            ' A-weighting in dB and reads its gain.
            If CInt(response) = 1 Then
                AWeighted = False
            Else
                AWeighted = True
                acousticUnits = "dB"
                ' The gain reply is trimmed and split on spaces, and the second field is taken.
                ' For example, "2 1.5 0" sets acousticdBGain from "1.5". Fewer than three fields
                ' leave the gain at the value it already had.
                Dim tmpGain() As String = Trim(sendCommand("SSP 2" & vbCr)).Split(" ")
                If tmpGain.Length >= 3 Then
                    acousticdBGain = tmpGain(1)
                End If
            End If
            ' The weighting code is reported only when the AW reply is numeric.
            bwLoad.ReportProgress(response, "Weighting")
        End If

        Return response

    End Function

End Class
