''' <summary>
''' Reads calibration dates from the connected instrument when the form loads and shows each one on
''' its own label. Load sends one query per sensor over the shared MainForm stream through getData,
''' strips line endings and any "Sensor n:" prefix from the reply, and passes the digits to
''' showCalDate. Instruments whose type contains "Pro" are queried for two sensors, and others for
''' one. getData reports failure with the strings "Timeout" and "Closed", and a "Closed" result goes
''' to streamClosed, which tells the user and closes the form.
''' </summary>
Public Class ReviewCalDates

    Private Sub ReviewCalDates_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblInstrument.Text = sharedVariables.instrumentType

        Dim s As String = ""

        lblSeis1CalDate.Text = ""
        lblAir1CalDate.Text = ""

        lblSeis2CalDate.Text = ""
        lblAir2CalDate.Text = ""
        ' Single-sensor instruments use the plain SC and AC queries and mark the second sensor's
        ' labels as not applicable. The Else branch queries sensors 1 and 2 by number.
        If Not sharedVariables.instrumentType.Contains("Pro") Then
            lblSeis2CalDate.Text = "Not Applicable"
            lblAir2CalDate.Text = "Not Applicable"

            lblSeis1CalDate.Text = "Retrieving..."
            s = getData("SC" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                ' The stripped reply is DDMMYYYY. For example, "15032021" gives day 15, month 3,
                ' year 2021, shown as a short date in the current culture. A reply that is not all
                ' digits is shown as invalid.
                showCalDate(lblSeis1CalDate, s)
            ElseIf s = "Timeout" Then
                lblSeis1CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                streamClosed()
                ' streamClosed has begun closing the form, so the sub returns instead of sending
                ' more queries on a stream that has failed.
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------

            lblAir1CalDate.Text = "Retrieving..."
            s = getData("AC" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                showCalDate(lblAir1CalDate, s)
            ElseIf s = "Timeout" Then
                lblAir1CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                ' The air query is the last one in this branch, so nothing runs after streamClosed
                ' and no Exit Sub is needed.
                streamClosed()
            Else
            End If
        Else

            lblSeis1CalDate.Text = "Retrieving..."
            s = getData("SC 1" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                ' Numbered replies carry a sensor label. For example, "Sensor 1: 15032021" plus a
                ' line ending becomes "15032021". The replacement is case-sensitive, so any other
                ' prefix stays in the string and the date shows as invalid.
                s = s.Replace("Sensor 1: ", "")
                s = s.Replace(" ", "")
                showCalDate(lblSeis1CalDate, s)
            ElseIf s = "Timeout" Then
                lblSeis1CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                streamClosed()
                Exit Sub
            End If

            '--------------------------------------------------------------------------------------------

            lblAir1CalDate.Text = "Retrieving..."
            s = getData("AC 1" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                s = s.Replace("Sensor 1: ", "")
                s = s.Replace(" ", "")
                showCalDate(lblAir1CalDate, s)
            ElseIf s = "Timeout" Then
                lblAir1CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                streamClosed()
                Exit Sub
            End If

            '---------------------------------------------------------------------------------------------

            lblSeis2CalDate.Text = "Retrieving..."
            s = getData("SC 2" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                s = s.Replace("Sensor 2: ", "")
                s = s.Replace(" ", "")
                showCalDate(lblSeis2CalDate, s)
            ElseIf s = "Timeout" Then
                lblSeis2CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                streamClosed()
                Exit Sub
            End If

            '------------------------------------------------------------------------------------------

            lblAir2CalDate.Text = "Retrieving..."
            s = getData("AC 2" & vbCr)
            If s <> "Timeout" And s <> "Closed" Then
                s = s.Replace(vbCr, "")
                s = s.Replace(vbLf, "")
                s = s.Replace(vbCrLf, "")
                s = s.Replace("Sensor 2: ", "")
                s = s.Replace(" ", "")
                showCalDate(lblAir2CalDate, s)
            ElseIf s = "Timeout" Then
                lblAir2CalDate.Text = "Data Timeout"
            ElseIf s = "Closed" Then
                streamClosed()
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows a stripped DDMMYYYY reply as a short date on the label, or "Invalid Data" when it is not one.
    ''' </summary>
    Private Sub showCalDate(label As Label, s As String)
        Try
            ' Substring(4) takes everything after the fourth character as the year, so a reply
            ' shorter than five characters throws and shows "Invalid Data". DateSerial rolls over
            ' out-of-range parts, so "32012021" shows as 1 February 2021 instead of failing.
            label.Text = (DateSerial(CInt(s.Substring(4)), CInt(s.Substring(2, 2)), CInt(s.Substring(0, 2))).ToString("d"))
        Catch ex As Exception
            label.Text = "Invalid Data"
        End Try
    End Sub

    Private Function getData(ByVal s As String) As String
        ' The bound of 1024 gives 1025 bytes per read. Code page 28591 (ISO-8859-1) maps each byte
        ' to exactly one character, so the number of bytes read equals the number of characters
        ' appended.
        Dim inData(1024) As Byte
        Dim fullString As String = ""

        Dim byteCount As Integer
        Dim Command = System.Text.Encoding.GetEncoding(28591).GetBytes(s)

        Try
            ' A failed write is treated as a closed stream, and the cursor is reset to the default
            ' before returning.
            MainForm.stream.Write(Command, 0, Command.Length)
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            getData = "Closed"
            Exit Function
        End Try
        MainForm.stream.Flush()
        Do
            Try
                byteCount = MainForm.stream.Read(inData, 0, inData.Length)
                ' By the Stream convention, a read of zero bytes means the other end has closed
                ' the connection.
                If byteCount = 0 Then
                    Return "Closed"
                End If
                fullString = fullString & System.Text.Encoding.GetEncoding(28591).GetString(inData, 0, byteCount)
                ' Returns once at least 8 characters after any "Sensor n:" prefix have built up over
                ' one or more reads, the length of a DDMMYYYY date. It does not wait for a line ending.
                Dim datePart As String = fullString
                ' Only the text after the first colon counts. For example, "Sensor 1: 1503" leaves
                ' "1503", which is four characters, so the loop reads again.
                If datePart.Contains(":") Then datePart = datePart.Substring(datePart.IndexOf(":") + 1)
                datePart = datePart.Replace(vbCr, "").Replace(vbLf, "").Replace(" ", "")
                If datePart.Length >= 8 Then
                    Return fullString
                End If
            Catch ex As Exception
                ' Any exception from Read ends the loop, and the caller receives "Timeout"
                ' whatever the cause.
                Exit Do
            End Try
        Loop

        getData = "Timeout"
    End Function

    Private Sub streamClosed()
        ' MessageBox.Show is modal, so the form closes only after the user dismisses the message.
        MessageBox.Show("The communication stream closed unexpectedly.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
