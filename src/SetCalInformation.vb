''' <summary>
''' A dialog that writes a serial number and a calibration date to the connected instrument over the
''' shared `MainForm.stream`, checking each reply. On load it selects channels 1–4 and enables the
''' other channel ranges only when `instrumentType` contains "Pro". OK sends commands in a fixed
''' order: unit SN, seismic SN, acoustic SN, seismic date, then acoustic date. Each command goes
''' through `sendCommand`, which writes it and reads until the reply echoes the value, and each
''' reply is checked by `checkResult`; the handler stops at the first failure. `calDate` is built
''' before the date commands because `sendCommand` also waits for it in their replies.
''' </summary>
Public Class SetCalInformation

    ''' <summary>
    ''' A six-character DDMMYY string built in the OK handler. `sendCommand` matches replies to date
    ''' commands against it, so it must be set before any date command is sent.
    ''' </summary>
    Public calDate As String

    Private Sub SetCalInformation_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The default choice. For non-Pro instruments the other two options are disabled below, so
        ' this is their only choice.
        rbChannels1to4.Checked = True

        ntbSN.Text = instrumentSN

        If Not instrumentType.Contains("Pro") Then
            rbChannels5to8.Enabled = False
            rbChannels1to8.Enabled = False
        Else
            rbChannels5to8.Enabled = True
            rbChannels1to8.Enabled = True
        End If

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        Dim result As String = ""

        ' An empty serial-number box skips all SN programming, but the calibration-date steps
        ' below still run.
        If (ntbSN.TextLength > 0) Then

            If cbUnitSN.Checked Then

                ' The unit SN counts as programmed only when the reply contains the typed SN. The
                ' shared `instrumentSN` is updated only after that check passes.
                result = sendCommand("US " & ntbSN.Text & vbCr)
                If result.Contains("Closed") Then
                    MessageBox.Show("The communication stream has closed unexpectedly.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Close()
                    Exit Sub
                Else
                    If Not result.Contains(ntbSN.Text) Then
                        MessageBox.Show("Programming the unit SN failed.", "Unit SN", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    instrumentSN = ntbSN.Text
                End If

            End If

            If cbSeismicSN.Checked Then

                Threading.Thread.Sleep(100)
                ' The channel choice sets the command form. Non-Pro instruments get the bare "SS
                ' <sn>", and Pro instruments get bank argument 1 or 2. Channels 1–8 sends bank 1,
                ' checks it, then sends bank 2.
                If (rbChannels1to4.Checked And Not instrumentType.Contains("Pro")) Then

                    result = sendCommand("SS " & ntbSN.Text & vbCr)

                ElseIf rbChannels1to4.Checked And instrumentType.Contains("Pro") Then

                    result = sendCommand("SS 1 " & ntbSN.Text & vbCr)

                ElseIf rbChannels5to8.Checked Then

                    result = sendCommand("SS 2 " & ntbSN.Text & vbCr)

                ElseIf rbChannels1to8.Checked Then

                    result = sendCommand("SS 1 " & ntbSN.Text & vbCr)

                    If Not checkResult(result, "SN", "Seismic") Then Exit Sub

                    Threading.Thread.Sleep(100)
                    result = sendCommand("SS 2 " & ntbSN.Text & vbCr)

                End If
                ' Checks the single reply, or the bank-2 reply when channels 1–8 is selected.
                If Not checkResult(result, "SN", "Seismic") Then Exit Sub

            End If

            If cbAcousticSN.Checked Then

                Threading.Thread.Sleep(100)
                If (rbChannels1to4.Checked And Not instrumentType.Contains("Pro")) Then

                    result = sendCommand("AS " & ntbSN.Text & vbCr)

                ElseIf rbChannels1to4.Checked And instrumentType.Contains("Pro") Then

                    result = sendCommand("AS 1 " & ntbSN.Text & vbCr)

                ElseIf rbChannels5to8.Checked Then

                    result = sendCommand("AS 2 " & ntbSN.Text & vbCr)

                ElseIf rbChannels1to8.Checked Then

                    result = sendCommand("AS 1 " & ntbSN.Text & vbCr)

                    If Not checkResult(result, "SN", "Acoustic") Then Exit Sub

                    Threading.Thread.Sleep(100)
                    result = sendCommand("AS 2 " & ntbSN.Text & vbCr)

                End If
                If Not checkResult(result, "SN", "Acoustic") Then Exit Sub

            End If

        End If

        ' Each part is padded to two digits. For example, day 7, month 11 and a year of 2000 + 9
        ' give "07", "11", "09", so `calDate` becomes "071109". Subtracting 2000 gives two digits
        ' only for years 2000 through 2099.
        Dim calDay As Integer = Microsoft.VisualBasic.DateAndTime.Day(dtp.Value)
        Dim calMonth As Integer = Microsoft.VisualBasic.DateAndTime.Month(dtp.Value)
        Dim calYear As Integer = Microsoft.VisualBasic.DateAndTime.Year(dtp.Value) - 2000

        calDate = calDay.ToString("D2") & _
                  calMonth.ToString("D2") & _
                  calYear.ToString("D2")

        ' Uses the same channel-to-command mapping as the SN block, with SC and `calDate`. It runs
        ' whether or not any SN step ran.
        If (cbCalDateSeismic.Checked And rbChannels1to4.Checked And Not instrumentType.Contains("Pro")) Then

            Threading.Thread.Sleep(100)
            result = sendCommand("SC " & calDate & vbCr)
            If Not checkResult(result, "Date", "Seismic") Then Exit Sub

        ElseIf cbCalDateSeismic.Checked And rbChannels1to4.Checked And instrumentType.Contains("Pro") Then

            Threading.Thread.Sleep(100)
            result = sendCommand("SC 1 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Seismic") Then Exit Sub

        ElseIf cbCalDateSeismic.Checked And rbChannels5to8.Checked Then

            Threading.Thread.Sleep(100)
            result = sendCommand("SC 2 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Seismic") Then Exit Sub

        ElseIf cbCalDateSeismic.Checked And rbChannels1to8.Checked Then

            Threading.Thread.Sleep(100)
            result = sendCommand("SC 1 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Seismic") Then Exit Sub

            Threading.Thread.Sleep(100)
            result = sendCommand("SC 2 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Seismic") Then Exit Sub

        End If


        ' Mirrors the seismic date block with the AC command.
        If (cbCalDateAcoustic.Checked And rbChannels1to4.Checked And Not instrumentType.Contains("Pro")) Then

            Threading.Thread.Sleep(100)
            result = sendCommand("AC " & calDate & vbCr)
            If Not checkResult(result, "Date", "Acoustic") Then Exit Sub

        ElseIf cbCalDateAcoustic.Checked And rbChannels1to4.Checked And instrumentType.Contains("Pro") Then

            Threading.Thread.Sleep(100)
            result = sendCommand("AC 1 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Acoustic") Then Exit Sub

        ElseIf cbCalDateAcoustic.Checked And rbChannels5to8.Checked Then

            Threading.Thread.Sleep(100)
            result = sendCommand("AC 2 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Acoustic") Then Exit Sub

        ElseIf cbCalDateAcoustic.Checked And rbChannels1to8.Checked Then

            Threading.Thread.Sleep(100)
            result = sendCommand("AC 1 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Acoustic") Then Exit Sub

            Threading.Thread.Sleep(100)
            result = sendCommand("AC 2 " & calDate & vbCr)
            If Not checkResult(result, "Date", "Acoustic") Then Exit Sub

        End If

        ' Reached only when every step that was attempted passed. The status label reads
        ' `instrumentSN`, which changes only when the unit SN step succeeded.
        MessageBox.Show("All programming succeeded.", "Programming Succeeded", MessageBoxButtons.OK, MessageBoxIcon.Information)
        MSIIITerminal.tsslSN.Text = "SN " & instrumentSN
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub

    ''' <summary>
    ''' Encodes the command with code page 28591 (ISO-8859-1, one byte per character) and writes it.
    ''' It then reads repeatedly, appending to the text and removing carriage returns, until the
    ''' text contains the expected echo. It returns "Closed" when the write throws or a read returns
    ''' zero bytes, and "Timeout" when a read throws.
    ''' </summary>
    Private Function sendCommand(s As String) As String

        ' A VB upper bound of 1024 makes 1025 bytes, and each read may fill all of them.
        Dim bytes(1024) As Byte
        Dim Incoming As String = ""

        Dim send() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(s)

        Try
            MainForm.stream.Write(send, 0, send.Length)
        Catch ex As Exception
            ' Callers test for this marker with `Contains`, so any reply text that contains
            ' "Closed" is also treated as a closed stream.
            Return ("Closed")
        End Try

        MainForm.stream.Flush()

        Do
            Try
                Dim numbytes As Integer = MainForm.stream.Read(bytes, 0, bytes.Length)
                ' A zero-byte read means the other end has closed the stream.
                If numbytes = 0 Then Return ("Closed")

                Incoming = Incoming & System.Text.Encoding.GetEncoding(28591).GetString(bytes, 0, numbytes)
                Incoming = Incoming.Replace(vbCr, "")

                ' The outgoing text picks what to wait for. Commands containing US, SS or AS wait
                ' for the typed SN, and all others wait for `calDate`.
                If s.Contains("US") Or s.Contains("SS") Or s.Contains("AS") Then
                    If Incoming.Contains(ntbSN.Text) Then
                        Return Incoming
                    End If
                Else
                    If Incoming.Contains(calDate) Then
                        Return Incoming
                    End If
                End If

            Catch ex As Exception
                ' Any read exception ends the wait, and the caller then receives "Timeout".
                Exit Do
            End Try
        Loop

        Return "Timeout"

    End Function

    ''' <summary>
    ''' Shows a message and returns False when the reply is a closed-stream marker or lacks the
    ''' expected value. The value is the SN for type "SN" and `calDate` for type "Date". A closed
    ''' stream also closes the dialog. Any other `type`/`sensor` pair returns True.
    ''' </summary>
    Private Function checkResult(result As String, type As String, sensor As String) As Boolean

        If calDate Is Nothing Then calDate = Now

        ' The closed-stream test comes first, so a "Closed" reply always closes the dialog,
        ' whatever type and sensor were passed.
        If result.Contains("Closed") Then
            MessageBox.Show("The communication stream has closed.", "Closed Stream", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
            Return False
        ElseIf (type = "SN") And (sensor = "Seismic") And (Not result.Contains(ntbSN.Text)) Then
            MessageBox.Show("Programming the seismic SN failed.", "Seismic SN", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf (type = "SN") And (sensor = "Acoustic") And (Not result.Contains(ntbSN.Text)) Then
            MessageBox.Show("Programming the acoustic SN failed.", "Acoustic SN", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf (type = "Date") And (sensor = "Seismic") And (Not result.Contains(calDate)) Then
            MessageBox.Show("Programming the seismic cal date failed.", "Seismic Cal Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf (type = "Date") And (sensor = "Acoustic") And (Not result.Contains(calDate)) Then
            MessageBox.Show("Programming the acoustic cal date failed.", "Acoustic Cal Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Return True
        End If

    End Function

End Class
