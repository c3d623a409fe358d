''' <summary>
''' Binds an event table to a grid, adds a check-box "Selected" column, and downloads each checked
''' record from the instrument into files in a chosen folder. The download button checks the folder
''' and the selection, locks the controls, then starts one of two background workers, chosen by
''' whether the instrument type text contains "III". Both workers walk the grid rows in display
''' order and stop early once the shared cancel flag is set. They tag each ReportProgress call with
''' a string that their ProgressChanged handlers turn into status text and progress-bar values. The
''' completion handlers report the outcome, clear the flag and unlock the controls.
''' </summary>
Public Class SimpleCommunication
    ''' <summary>
    ''' Set by the Cancel button and the progress handlers on the UI thread and polled by the
    ''' workers between records, so a cancel takes effect only after the current record finishes.
    ''' </summary>
    Public Shared cancel As Boolean
    ''' <summary>
    ''' Filled once per run by the first worker and passed to every event download in that run;
    ''' Nothing means the date could not be read.
    ''' </summary>
    Dim calDate As String
    ''' <summary>
    ''' Count of checked rows from the download click; the workers use it as the progress-bar
    ''' maximum for the record phase.
    ''' </summary>
    Dim totalSelected As Integer
    ''' <summary>
    ''' Heading text from the headings dialog. It lasts until the form loads again or a new
    ''' non-empty heading replaces it.
    ''' </summary>
    Dim heading As String
    ''' <summary>
    ''' Captured on the UI thread when the download starts. Only the first worker reads it; the
    ''' "III" worker reads tbFileName directly.
    ''' </summary>
    Dim customFileName As String

    Private Sub SimpleCommunication_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reset each time the form loads so a cancel from an earlier session cannot stop the first
        ' download.
        cancel = False
        heading = ""
        ' CommunicationSuccessful may already have put its download folder here.
        If tbFolder.TextLength = 0 Then tbFolder.Text = My.Settings.DownloadFolder
        tsslInstrumentType.Text = instrumentType
        tsslSN.Text = instrumentSN
        tsslMode.Text = operatingMode
        tspb.Value = 0
        enableDisable(True)
    End Sub

    ''' <summary>
    ''' Sorting the default view ascending by "Date" makes both workers, which iterate
    ''' dgvEvents.Rows, download oldest records first. Any exception from sorting or binding is
    ''' swallowed, leaving the grid unchanged.
    ''' </summary>
    Public Sub loadGrid(dt As DataTable)
        Try
            dt.DefaultView.Sort = "Date"
            dgvEvents.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvEvents_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvEvents.DataBindingComplete
        ' Binding-complete can fire more than once, so the check-box column is added only the
        ' first time. It always sits at index 0, which the click handler relies on.
        If Not dgvEvents.Columns.Contains("Selected") Then
            Dim column As New DataGridViewCheckBoxColumn
            With column
                .Name = "Selected"
                .HeaderText = "Selected"
                ' 1 and 0 instead of True/False let the rest of the form toggle with 1 - value and
                ' test selection with = 1.
                .TrueValue = 1
                .FalseValue = 0
                .Width = 50
            End With
            Dim dgvCheckBox As DataGridViewCheckBoxColumn = column
            dgvEvents.Columns.Insert(0, dgvCheckBox)
        End If

        dgvEvents.Columns("Date").DefaultCellStyle.Format = "G"
        dgvEvents.Columns("Date").Width = 150
        dgvEvents.Columns("Type").Width = 75
        ' The bound table must carry the columns for the current mode:
        ' Radial/Vertical/Transverse/Acoustic normally, PPV/VS/Acoustic in "Bargraph" mode.
        If operatingMode <> "Bargraph" Then
            dgvEvents.Columns("Radial").Width = 75
            dgvEvents.Columns("Vertical").Width = 75
            dgvEvents.Columns("Transverse").Width = 75
            dgvEvents.Columns("Acoustic").Width = 75
        Else
            dgvEvents.Columns("PPV").Width = 75
            dgvEvents.Columns("VS").Width = 75
            dgvEvents.Columns("Acoustic").Width = 75
        End If
    End Sub

    Private Sub dgvEvents_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvents.CellContentClick
        ' Only clicks in the check-box column of a data row toggle the value; 1 becomes 0 and 0
        ' becomes 1, so the cell always holds 1 or 0 afterward.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then dgvEvents.Rows(e.RowIndex).Cells("Selected").Value = 1 - dgvEvents.Rows(e.RowIndex).Cells("Selected").Value
    End Sub

    Private Sub tsbSelectAll_Click(sender As Object, e As EventArgs) Handles tsbSelectAll.Click
        Cursor = Cursors.WaitCursor
        For Each dr As DataGridViewRow In dgvEvents.Rows
            dr.Cells("Selected").Value = 1
        Next
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbClearAll_Click(sender As Object, e As EventArgs) Handles tsbClearAll.Click
        Cursor = Cursors.WaitCursor
        For Each dr As DataGridViewRow In dgvEvents.Rows
            dr.Cells("Selected").Value = 0
        Next
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbSelectHighlighted_Click(sender As Object, e As EventArgs) Handles tsbSelectHighlighted.Click
        Cursor = Cursors.WaitCursor
        ' SelectedRows holds only the rows highlighted in the grid, unlike the select-all handler
        ' that walks every row.
        For Each dr As DataGridViewRow In dgvEvents.SelectedRows
            dr.Cells("Selected").Value = 1
        Next
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbClearHighlighted_Click(sender As Object, e As EventArgs) Handles tsbClearHighlighted.Click
        Cursor = Cursors.WaitCursor
        For Each dr As DataGridViewRow In dgvEvents.SelectedRows
            dr.Cells("Selected").Value = 0
        Next
        Cursor = Cursors.Default
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The trailing backslash is required because the workers build file paths by plain string
        ' concatenation of this text and a file name.
        tbFolder.Text = CommonFunctions.getFolder("Select folder to store records") & "\"
        My.Settings.DownloadFolder = tbFolder.Text
        ' Both settings get the same folder, and Save persists it for the next Load.
        My.Settings.DataFolder = tbFolder.Text
        My.Settings.Save()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles tsbDownload.Click
        ' Checks run in order: empty folder text, folder missing on disk, then no checked rows;
        ' any failure returns before the controls are locked.
        If tbFolder.TextLength = 0 Then
            MessageBox.Show("The download folder must be specified. Use the Browse button to select this folder.", "Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Not My.Computer.FileSystem.DirectoryExists(tbFolder.Text) Then
            MessageBox.Show("The download folder does not exist.", "Download Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Count the number of selected rows
        totalSelected = 0
        For Each dr As DataGridViewRow In dgvEvents.Rows
            If dr.Cells("Selected").Value = 1 Then totalSelected += 1
        Next
        If totalSelected = 0 Then
            MessageBox.Show("At least one record must be selected.", "Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Locking the selection buttons first keeps the grid's check values stable while a worker
        ' reads them from another thread.
        enableDisable(False)

        If tbFileName.TextLength > 0 Then
            customFileName = tbFileName.Text
        Else
            customFileName = ""
        End If
        ' A fresh worker is assigned on every run; because the field is declared with event
        ' handlers, assigning it hooks up the DoWork, ProgressChanged and RunWorkerCompleted
        ' handlers below.
        If Not tsslInstrumentType.Text.Contains("III") Then
            MSbwDownload = New System.ComponentModel.BackgroundWorker With {
                .WorkerReportsProgress = True,
                .WorkerSupportsCancellation = True
                }
            MSbwDownload.RunWorkerAsync()
        Else
            MSIIIbwDownload = New System.ComponentModel.BackgroundWorker With {
                .WorkerReportsProgress = True,
                .WorkerSupportsCancellation = True
                }
            MSIIIbwDownload.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Cancel is enabled exactly when the other buttons are disabled, so during a download only
    ''' cancelling is possible.
    ''' </summary>
    Private Sub enableDisable(ByVal value As Boolean)
        tsbSelectAll.Enabled = value
        tsbClearAll.Enabled = value
        tsbSelectHighlighted.Enabled = value
        tsbClearHighlighted.Enabled = value
        tsbDownload.Enabled = value
        btnBrowse.Enabled = value
        tsbCancel.Enabled = Not value
    End Sub

#Region "MiniMate"
    Private Sub bwDownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles MSbwDownload.DoWork
        ' The bar's maximum is first set to the retry count for the connection phase, then reset
        ' to totalSelected once records start.
        MSbwDownload.ReportProgress(My.Settings.Retries, "Progress")
        cancel = False

        ' If this step fails, the worker ends without touching any record and the completion
        ' handler still runs.
        If Not getCarat(MSbwDownload) Then Exit Sub

        calDate = getMSCalDate(MSbwDownload)
        If calDate Is Nothing Then
            ' Answering No sends "GO" plus a carriage return and marks the run as cancelled; Yes
            ' continues with calDate still Nothing.
            If MessageBox.Show("The software could Not retrieve the last calibration date. If you continue this date will not be stored with the records. Continue?", "Last Calibration Date", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                sendCommand("GO" & vbCr)
                cancel = True
                Exit Sub
            End If
        End If

        MSbwDownload.ReportProgress(totalSelected, "Progress")

        Dim action As String = ""

        Dim nextRecord As Integer = 0
        ' nextRecord counts only checked rows, so with rows 1, 3 and 4 checked the bar steps 1, 2,
        ' 3 against a maximum of 3.
        For Each dr As DataGridViewRow In dgvEvents.Rows
            If cancel Then Exit For

            If dr.Cells("Selected").Value = 1 Then
                nextRecord += 1

                MSbwDownload.ReportProgress(nextRecord, dr.Cells("Event").Value)

                Dim response() As Byte = Nothing
                response = downloadMSEvent(dr.Cells("Event").Value, calDate)

                If Not response Is Nothing Then
                    ' Code page 28591 (ISO-8859-1) maps each byte to one character and back, so
                    ' the record bytes survive the round trip unchanged. The heading is then added
                    ' as a trailing block: "<UH", CR, the heading, "UH>", CR.
                    If heading.Length > 0 Then
                        Dim s As String = System.Text.Encoding.GetEncoding(28591).GetString(response)
                        s = s & "<UH" & vbCr & heading & "UH>" & vbCr
                        response = System.Text.Encoding.GetEncoding(28591).GetBytes(s)
                    End If

                    Dim filename As String = ""
                    ' With a custom name "Site" and event 12 the name is folder & "Site12".
                    ' Otherwise it is folder & serial number & an 8-digit yyyyMMdd date & a
                    ' 4-digit 24-hour HHmm time & event number.
                    If customFileName.Length > 0 Then
                        filename = tbFolder.Text & customFileName & dr.Cells("Event").Value
                    Else
                        filename = tbFolder.Text & instrumentSN & CDate(dr.Cells("Date").Value).ToString("yyyyMMdd") & CDate(dr.Cells("Date").Value).ToString("HHmm") & dr.Cells("Event").Value
                    End If

                    ' Only "Waveform" mode gives ".dtb"; every other mode, including "Bargraph",
                    ' gives ".bar".
                    If operatingMode = "Waveform" Then
                        filename = filename & ".dtb"
                    Else
                        filename = filename & ".bar"
                    End If

                    If My.Computer.FileSystem.FileExists(filename) Then
                        ' Yes overwrites, No leaves the existing file and moves to the next
                        ' record, and Cancel stops the whole run.
                        action = MessageBox.Show("The file " & filename & " already exists in the download folder. Do you want to replace it?", "File Already Exists", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If action = vbYes Then
                            My.Computer.FileSystem.WriteAllBytes(filename, response, False)
                        ElseIf action = vbCancel Then
                            cancel = True
                            Exit For
                        End If
                    Else
                        My.Computer.FileSystem.WriteAllBytes(filename, response, False)
                    End If
                Else
                    ' The event number travels in the progress value, and the handler asks whether
                    ' to continue, setting cancel on No.
                    MSbwDownload.ReportProgress(dr.Cells("Event").Value, "Failed")
                End If
            End If
        Next
    End Sub

    Private Sub bwDownload_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles MSbwDownload.ProgressChanged
        ' Order matters: a numeric state is an event number from the record loop and must be
        ' caught before the string tags are compared.
        If IsNumeric(e.UserState) Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Downloading Event " & e.UserState
        ElseIf e.UserState = "Progress" Then
            tspb.Value = 0
            tspb.Maximum = e.ProgressPercentage
        ElseIf e.UserState = "getInstrument" Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Looking for response... please wait"
        ElseIf e.UserState = "Closed" Then
            tspb.Value = 0
            tsslRecord.Text = "Communication stream closed."
        ElseIf e.UserState = "NoResponse" Then
            tspb.Value = 0
            tsslRecord.Text = "The seismograph did not respond"
        ElseIf e.UserState = "Mode" And e.ProgressPercentage > 0 Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Setting to download mode... please wait"
        ElseIf e.UserState = "Mode" And e.ProgressPercentage = 0 Then
            tspb.Value = 0
            tsslRecord.Text = "Setting to download mode failed"
        ElseIf e.UserState = "CalDate" And e.ProgressPercentage > 0 Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Getting last calibration date"
        ElseIf e.UserState = "Failed" Then
            tsslRecord.Text = "Download failed"
            ' Runs on the UI thread, so the worker keeps going until it next checks the cancel
            ' flag after this answer.
            If MessageBox.Show("The download of event " & e.ProgressPercentage & " failed. Do you want to continue with the next event?", "Download Failed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then cancel = True
        End If
    End Sub

    Private Sub bwDownload_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles MSbwDownload.RunWorkerCompleted
        ' An exception from DoWork takes priority; otherwise the cancel flag decides between
        ' Finished and Canceled.
        If e.Error IsNot Nothing Then
            tsslRecord.Text = "Download failed"
            MessageBox.Show("The download failed: " & e.Error.Message, "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf cancel = False Then
            tsslRecord.Text = "Download Finished"
        Else
            tsslRecord.Text = "Download Canceled"
        End If
        cancel = False
        tspb.Value = 0
        enableDisable(True)
        ' "GO" plus a carriage return is sent after every run, whatever its outcome, including
        ' runs that failed before any record was read.
        sendCommand("GO" & vbCr)
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        cancel = True
    End Sub
#End Region

#Region "MiniMate Plus III"
    Private Sub MSIIIbwDownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles MSIIIbwDownload.DoWork
        MSIIIbwDownload.ReportProgress(My.Settings.Retries, "Progress")
        ' replaceFiles is reset at the start of each run, so answers from a previous run carry no
        ' effect.
        replaceFiles = False
        Dim response As String = ""

        Dim retries As Integer = 0

        'Wake up the instrument
        Do
            If cancel Then Exit Sub
            retries += 1
            MSIIIbwDownload.ReportProgress(retries, "getInstrument")
            ' With useSN the wake command is byte 3 followed by the low 16 bits of the serial
            ' number, high byte first. On a little-endian machine serial 4660 (0x1234) sends 3,
            ' 0x12, 0x34. Otherwise a single byte 1 is sent.
            If useSN Then
                Dim snBytes() As Byte = BitConverter.GetBytes(instrumentSN)
                response = sendCommand(Chr(3) & ChrW(snBytes(1)) & ChrW(snBytes(0)))
            Else
                response = sendCommand(Chr(1))
            End If

            ' "Closed" is a sentinel reply for a closed stream; the worker stops at once without
            ' trying more times.
            If response = "Closed" Then
                MSIIIbwDownload.ReportProgress(0, "Closed")
                Exit Sub
            End If
        Loop While response.Length <= 0 And Not retries = My.Settings.Retries

        ' "NoResponse" also sets cancel in the progress handler, so the completion handler reports
        ' the run as cancelled.
        If retries = My.Settings.Retries And response.Length <= 0 Then
            'Could not connect to instrument. End downloadsub.
            MSIIIbwDownload.ReportProgress(0, "NoResponse")
        ElseIf response.Length > 0 Then
            MSIIIbwDownload.ReportProgress(totalSelected, "Progress")

            Dim nextRecord As Integer = 0
            ' Compression is assumed on at the start and tracked across records, so one disabled
            ' for a failing record is re-enabled after the next good download.
            Dim compression As Boolean = True
            For n As Integer = 0 To dgvEvents.Rows.Count - 1
                If cancel Then Exit For

                If dgvEvents.Rows(n).Cells("Selected").Value = 1 Then
                    nextRecord += 1
                    Dim filename As String = ""
                    retries = 0
                    ' Each record loops until it is written, skipped, or the run stops. An unknown
                    ' reply from saveData leads to another download attempt of the same record.
                    Do
                        retries += 1
                        'Report progress and name of file currently being downloaded
                        MSIIIbwDownload.ReportProgress(nextRecord, dgvEvents.Rows(n).Cells("Event").Value)

                        'Do the download
                        Dim receivedBytes() As Byte = Nothing
                        receivedBytes = downloadEvent(dgvEvents.Rows(n).Cells("Event").Value, MSIIIbwDownload)

                        If receivedBytes.Length > 0 Then
                            'got some data back from the seismograph
                            'test that the data is good, the first check
                            'If the first check faild and the retry is > 3 stop
                            'turn off compression and try again
                            Dim passed As Boolean = testBytes(receivedBytes, filename)
                            ' The first three failed checks retry silently; from the fourth on,
                            ' each failure asks the user. retries is not reset after turning
                            ' compression off, so a further failure asks again straight away.
                            If Not passed And retries > 3 Then
                                MSIIIbwDownload.ReportProgress(dgvEvents.Rows(n).Cells("Event").Value, "Failed")
                                Dim action As DialogResult = MessageBox.Show("The download of event " & dgvEvents.Rows(n).Cells("Event").Value & " failed. Do you want to turn off compression and try again?", "Download Failed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                If action = Windows.Forms.DialogResult.Cancel Then
                                    cancel = True
                                    Exit For
                                ElseIf action = Windows.Forms.DialogResult.No Then
                                    Exit Do
                                ElseIf action = Windows.Forms.DialogResult.Yes Then
                                    'Turn off compression
                                    response = doGetCommand(MSIIIbwDownload, "COMP 0" & vbCr)
                                    ' The flag changes only when the instrument's reply contains
                                    ' "Disabled"; otherwise the next attempt still runs with
                                    ' compression on.
                                    If response.Contains("Disabled") Then compression = False
                                End If
                            ElseIf passed Then
                                'This passed the tets
                                'Check to see if compression is turned off and turn it back on
                                If Not compression Then
                                    'TEST the return data
                                    response = doGetCommand(MSIIIbwDownload, "COMP 1" & vbCr)
                                    If response.Contains("Enabled") Then compression = True
                                End If

                                ' The path comes from the folder text and the file-name box read
                                ' directly here, not from customFileName.
                                Dim fullFilename As String = getFilename(tbFolder.Text, tbFileName.Text, filename)
                                response = saveData(receivedBytes, heading, fullFilename)
                                ' saveData decides from the heading and the target path whether to
                                ' write, skip, or cancel the whole run.
                                If response = "Write" Then
                                    'Write this file
                                    My.Computer.FileSystem.WriteAllBytes(fullFilename, receivedBytes, False)
                                    Exit Do
                                ElseIf response = "NoReplace" Then
                                    'Don't write this file
                                    Exit Do
                                ElseIf response = "Cancel" Then
                                    'Cancel the download
                                    MessageBox.Show("Download canceled.", "Download Canceled", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    cancel = True
                                    Exit For
                                End If
                            End If
                        Else
                            If Not cancel Then
                                ' An empty reply on a still-readable stream is retried until the
                                ' third attempt, then the record is skipped. A closed stream ends
                                ' the worker, and the completion handler then closes the form.
                                If MainForm.stream.CanRead Then
                                    MSIIIbwDownload.ReportProgress(dgvEvents.Rows(n).Cells("Event").Value, "Failed")
                                    If retries >= 3 Then
                                        MessageBox.Show("The download of event " & dgvEvents.Rows(n).Cells("Event").Value & " returned no data. It will be skipped.", "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Do
                                    End If
                                Else
                                    Exit Sub
                                End If
                            Else
                                MessageBox.Show("Download canceled.", "Download Canceled", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit For
                            End If
                        End If
                    Loop
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Asks whether to retry or cancel the download of the given row's event.
    ''' </summary>
    Private Function reTryDownload(row As DataGridViewRow) As Boolean
        Dim result As DialogResult = MessageBox.Show("The download of event " & row.Cells("Event").Value & " failed. Do you want to retry or cancel the download of this event?", "Download Failed", MessageBoxButtons.RetryCancel, MessageBoxIcon.Question)
        Return result
    End Function

    Private Sub MSIIIbwDownload_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles MSIIIbwDownload.ProgressChanged
        If IsNumeric(e.UserState) Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Downloading Event " & e.UserState
        ElseIf e.UserState.contains("Downloading Event") Then
            tsslRecord.Text = e.UserState & " - " & (e.ProgressPercentage / 1000).ToString("0.0") & "K"
        ElseIf e.UserState = "Progress" Then
            tspb.Value = 0
            tspb.Maximum = e.ProgressPercentage
        ElseIf e.UserState = "getInstrument" Then
            tspb.Value = e.ProgressPercentage
            tsslRecord.Text = "Looking for response... please wait."
        ElseIf e.UserState = "NoResponse" Then
            tspb.Value = 0
            tsslRecord.Text = "The seismograph did not respond."
            cancel = True
        ElseIf e.UserState = "Closed" Then
            tspb.Value = 0
            tsslRecord.Text = "The communication stream was closed"
        ElseIf e.UserState = "Failed" Then
            tsslRecord.Text = "Download of event " & e.ProgressPercentage & " failed"
        End If
    End Sub

    Private Sub MSIIIbwDownload_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles MSIIIbwDownload.RunWorkerCompleted
        ' A closed stream takes priority over any error or cancel result: the form is closed
        ' without resetting the flag or the controls.
        If Not MainForm.stream.CanRead Then
            MessageBox.Show("The communication stream is closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
        Else
            If e.Error IsNot Nothing Then
                tsslRecord.Text = "Download failed"
                MessageBox.Show("The download failed: " & e.Error.Message, "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf cancel = False Then
                tsslRecord.Text = "Download Finished"
            ElseIf cancel Then
                tsslRecord.Text = "Download Canceled"
            End If
            cancel = False
            tspb.Value = 0
            enableDisable(True)
        End If
    End Sub

#End Region

    Private Sub tsbHeadings_Click(sender As Object, e As EventArgs) Handles tsbHeadings.Click
        AddHeadings.Text = "Select Headings"
        ' Both conditions are needed: a cancelled dialog or an empty text box leaves the earlier
        ' heading in place.
        If AddHeadings.ShowDialog = DialogResult.OK And AddHeadings.tbHeadings.TextLength > 0 Then
            heading = AddHeadings.tbHeadings.Text
        End If
        ' Disposing the default instance means the next click gets a fresh dialog rather than the
        ' old text.
        AddHeadings.Dispose()
    End Sub
End Class
