Imports System.ComponentModel
Imports System.IO
Public Class CommunicationSuccessful

    ''' <summary>
    ''' This is the total shown in the "Retrieving summary n of m" status text.
    ''' </summary>
    Public Shared eventCount As Integer
    Private Sub CommunicationSuccessful_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Setup form controls
        pbStatus.Maximum = My.Settings.Retries
        pbStatus.Value = 0
        pbStatus.Style = ProgressBarStyle.Continuous
        lblStatus.Text = "Status"

        lblType.Text = instrumentType
        lblSN.Text = instrumentSN
        'If the seismograph type is III then get the current operating mode and voltage
        If instrumentType.Contains("III") Then
            'The seismograph is a Micromate
            Me.Cursor = Cursors.WaitCursor
            btnRefresh.Visible = True
            getStatus()
            Me.Cursor = Cursors.Default
        Else
            'The seismograph is a Mini-Seis
            btnRefresh.Visible = False
            lblMode.Text = operatingMode
            lblVoltage.Text = "Indeterminent"
            lblFiles.Text = "Indeterminent"
        End If

        'Set the starting date to 2 months before today's date
        dtpStart.Value = CDate(DateAdd(DateInterval.Month, -2, Now).ToString("d"))
        'Set the ending date to today's date
        dtpEnd.Value = CDate(Now.ToString("d"))


        enableControls(True)

    End Sub

    ''' <summary>
    ''' Mode markers are tested in the order WF, HI, HW. If no marker matches, operatingMode and
    ''' modeStatus keep their previous values.
    ''' </summary>
    Private Sub getStatus()
        'Get and set the device's operating mode to the screen
        Dim buffer As String = sendCommand("SM" & vbCr)
        'Compare with known responses to set global variables used
        If buffer.Contains("WF") Then
            'Waveform
            operatingMode = "Waveform"
            If buffer.Contains("BUSY") Then
                modeStatus = "Armed"
            Else
                modeStatus = "Disarmed"
            End If
        ElseIf buffer.Contains("HI") Then
            'Histogram
            operatingMode = "Histogram"
            If buffer.Contains("BUSY") Then
                modeStatus = "Active"
            Else
                modeStatus = "Inactive"
            End If
        ElseIf buffer.Contains("HW") Then
            'Histogram & Waveform
            operatingMode = "Histogram/Waveform"
            If buffer.Contains("BUSY") Then
                modeStatus = "Active"
            Else
                modeStatus = "Inactive"
            End If
        End If
        'Set results to screen
        lblMode.Text = operatingMode & " " & modeStatus


        'Get the firmware version
        Dim cntr As Integer = 0
        ' Up to three attempts are made (cntr 0, 1 and 2). A reply is accepted when it is longer
        ' than three characters and contains no Timeout text. If every attempt fails, the label
        ' keeps its earlier text.
        Do
            buffer = sendCommand("TV#" & vbCr)
            If buffer.Length > 3 And Not buffer.Contains("Timeout") Then
                lblFirmware.Text = buffer
                Exit Do
            End If
            cntr += 1
        Loop Until cntr > 2

        'Get the internal battery voltage
        'Try several times since this is not critical
        cntr = 0
        Do
            ' Pro instruments use BV and all other III types use TBV. Both share the same
            ' three-attempt acceptance rule.
            If instrumentType.Contains("Pro") Then
                buffer = sendCommand("BV" & vbCr)
            Else
                buffer = sendCommand("TBV" & vbCr)
            End If
            If buffer.Length > 3 And Not buffer.Contains("Timeout") Then
                lblVoltage.Text = buffer.Replace(" ", "")
                Exit Do
            End If
            cntr += 1
        Loop Until cntr > 2

        'Get the number of files and new events
        cntr = 0
        Do
            buffer = sendCommand("FN" & vbCr)
            ' Only a reply containing # is accepted. The # and line breaks are removed before
            ' display.
            If buffer.Contains("#") Then
                buffer = buffer.Replace("#", "")
                lblFiles.Text = buffer.Replace(vbNewLine, "")
                Exit Do
            End If
            cntr += 1
        Loop Until cntr > 2
    End Sub

    ''' <summary>
    ''' The terminal choice is saved before any validation, so it is kept even when the checks below
    ''' exit early.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Get what the user wants to do with the connection
        My.Settings.CommandTerminal = rbCommandTerminal.Checked

        'Save the settings
        My.Settings.Save()

        'Set the cancel flag to false
        cancel = False

        If Not rbDownloadByDate.Checked And Not rbDownloadByEvent.Checked Then
            'Validate the fields for the review only options
            If rbCommandTerminal.Checked Then
                'Set the status bar
                lblStatus.Text = "Establishing the command terminal... please wait"
            ElseIf rbReviewByDate.Checked Then
                'Set the status bar
                lblStatus.Text = "Accessing records... please wait"
            ElseIf rbReviewByEvent.Checked Then
                'Get the starting event
                Dim startEvent As Integer
                Dim endEvent As Integer
                ' Both boxes must hold whole numbers. Or evaluates both TryParse calls, so both
                ' outputs are filled.
                If Not Int32.TryParse(ntbStartEvent.Text, startEvent) Or Not Int32.TryParse(ntbEndEvent.Text, endEvent) Then
                    MessageBox.Show("Both the starting and ending event range must be specified.", "Event Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    'Check to see if the ending event is less than the starting event for Minimate Pro
                    If instrumentType.Contains("III") Then
                        ' Only III instruments get this check. Other types read by date range in
                        ' bwRead_DoWork, so their event numbers are not used there.
                        If endEvent < startEvent Then
                            MessageBox.Show("The ending event cannot be less than the starting event.", "Event Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If

                'Set the status bar
                lblStatus.Text = "Accessing records... please wait"
            Else
                ' This branch is reached only when Find New SN is selected.
                Dim newSN As Integer = 0
                If Not Int32.TryParse(ntbSN.Text, newSN) Then
                    MessageBox.Show("The new serial number to find must be entered.", "New Serial Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    'Set the status bar
                    lblStatus.Text = "Looking for SN " & newSN & "... please wait"
                End If
            End If

            'Disable the controls
            enableControls(False)

            'Start the communication routine
            bwRead = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            bwRead.RunWorkerAsync()
        Else
            'Validate the download folder entry
            Dim dlStart As Integer
            Dim dlEnd As Integer
            If tbDownloadFolder.TextLength = 0 Then
                MessageBox.Show("The download folder must be specified if Download by Date Range or Download by Event Range is selected.", "Download Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf Not My.Computer.FileSystem.DirectoryExists(tbDownloadFolder.Text) Then
                MessageBox.Show("The download folder does not exist.", "Download Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf rbDownloadByEvent.Checked AndAlso (Not Int32.TryParse(ntbStartEvent.Text, dlStart) Or Not Int32.TryParse(ntbEndEvent.Text, dlEnd)) Then
                MessageBox.Show("Both the starting and ending event range must be specified.", "Event Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'Set the status bar
                lblStatus.Text = "Downloading records... please wait"
                pbStatus.Value = 0
                'Disable the controls
                enableControls(False)

                'Start the communication routine
                tryAgain = False
                ' This follows the same pattern as bwRead: a new worker is created each time, and
                ' its handlers attach on assignment.
                bwDownload = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
                bwDownload.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Neither worker is stopped with CancelAsync here. Only the shared cancel flag is set.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Set cancel flag to true
        cancel = True
    End Sub

    Private WithEvents bwRead As BackgroundWorker

    Private Sub bwRead_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRead.DoWork

        'Set the progress bar to zero
        Me.Invoke(New MethodInvoker(Sub() pbStatus.Value = 0))

        'Clear the cancel flag and the data table
        cancel = False
        ' The table is cleared so a table from an earlier run is never shown. The completion
        ' handler opens the grid only when this run produced a table.
        dt = Nothing

        If rbReviewByDate.Checked Or rbCommandTerminal.Checked Then
            'The user wants to use terminal interface
            communicationFlow(bwRead, dtpStart.Value, DateAdd(DateInterval.Day, 1, dtpEnd.Value))
        ElseIf rbNewSN.Checked Then
            'The user wants to find a new serial number
            'Call the new SN routine
            findInstrument(bwRead, CInt(ntbSN.Text))
        ElseIf rbReviewByEvent.Checked Then
            Dim events As New List(Of Integer)
            'The user wants to review event "X" to "Y"
            Dim startEvent As Integer = CInt(ntbStartEvent.Text)
            Dim endEvent As Integer = CInt(ntbEndEvent.Text)
            ' Both bounds are included, so 5 to 8 adds 5, 6, 7 and 8. If the end is less than the
            ' start, the loop does not run and the list stays empty.
            For cntr As Integer = startEvent To endEvent
                events.Add(cntr)
            Next

            If instrumentType.Contains("III") Then
                'loadEventGrid gets each event and load it into the grid as quickly as possible
                cancel = Not loadEventGrid(events, bwRead)
            Else
                'Old method... the best we can do for Mini-Seis
                communicationFlow(bwRead, dtpStart.Value, DateAdd(DateInterval.Day, 1, dtpEnd.Value))
            End If
        End If
    End Sub

    Private Sub bwRead_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRead.ProgressChanged

        ' States are matched by exact string. Any state not listed here changes nothing on screen.
        If e.UserState = "Cancel" Then
            'Communications are canceled
            lblStatus.Text = "Process canceled."
            pbStatus.Value = 0
        ElseIf e.UserState = "Closed" Then
            'The communication stream is closed
            lblStatus.Text = "Communication stream closed."
            pbStatus.Value = 0
        ElseIf e.UserState = "Timeout" Then
            lblStatus.Text = "Communication stream timed out."
            pbStatus.Value = 0
            ' A timeout also sets the cancel flag, so the completion handler opens no follow-up
            ' dialog.
            cancel = True
        ElseIf e.UserState = "GetList" Then
            'Get the files
            lblStatus.Text = "Getting file list... please wait"
        ElseIf e.UserState = "NoList" Then
            'No events to download
            lblStatus.Text = "There file list returned no events."
        ElseIf e.UserState = "NoFirmware" Then
            lblStatus.Text = "The seismograph's firmware version could not be determined."
        ElseIf e.UserState = "Firmware" Then
            lblStatus.Text = "Firmware version is " & firmware & "."
        ElseIf e.UserState = "NoEvents" Then
            'Connected but no events
            lblStatus.Text = "There are no events that satisfy the range."
            pbStatus.Value = 0
            MessageBox.Show("There are either no events in memory or no events that satisfy the range.", "No Events", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf e.UserState = "Summary" Then
            'Stores each summary record
            lblStatus.Text = "Retrieving summary " & e.ProgressPercentage & " of " & eventCount & "."
            ' Each summary report advances the bar by one. ProgressPercentage is only shown as the
            ' record number. The bar is never pushed past Maximum, because a ProgressBar throws
            ' when Value exceeds it.
            If Not pbStatus.Value + 1 > pbStatus.Maximum Then pbStatus.Value += 1
        ElseIf e.UserState = "MSSummary" Then
            'Displays progress of Mini-Seis summary retrieval
            lblStatus.Text = "Retrieving Mini-Seis summary...Please wait."
            ' The value is applied only when it fits within the current Maximum.
            If Not e.ProgressPercentage > pbStatus.Maximum Then pbStatus.Value = e.ProgressPercentage
        ElseIf e.UserState = "NoSummary" Then
            'Display retrieval error
            lblStatus.Text = "Failed to retrieve summary data."
            pbStatus.Value = 0
        ElseIf e.UserState = "SummaryEmpty" Then
            'Display retrieval error
            lblStatus.Text = "The Mini-Seis summary is empty."
            pbStatus.Value = 0
        ElseIf e.UserState = "SummaryWrong" Then
            'Display retrieval error
            lblStatus.Text = "The Mini-Seis summary is not correctly formatted."
            pbStatus.Value = 0
        ElseIf e.UserState = "Summaries" Then
            'Sets progress bar maximum
            pbStatus.Maximum = e.ProgressPercentage
        ElseIf e.UserState = "MaintenanceMode" Then
            'Failed to access Mini-Seis programming mode
            lblStatus.Text = "Mini-Seis programming mode failed."
        End If
    End Sub

    Private Sub bwRead_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRead.RunWorkerCompleted

        'Enable controls
        enableControls(True)
        'Reset progress bar & clear status
        pbStatus.Value = 0
        lblStatus.Text = "Ready..."
        If e.Error IsNot Nothing Then
            lblStatus.Text = "The process failed."
            MessageBox.Show("The process failed: " & e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' A closed or lost stream ends this dialog, and no grid or terminal is opened.
        If Not MainForm.stream.CanRead Then
            'You've lost connection or the connection timed out... close this form to return to the main form
            Close()
        Else
            If Not cancel And e.Error Is Nothing Then
                If (rbReviewByDate.Checked Or rbReviewByEvent.Checked) And dt IsNot Nothing Then
                    'Set the filename and download folder
                    If tbDownloadFolder.TextLength > 0 Then
                        ' Only non-empty entries overwrite the folder and filename already on the
                        ' review form.
                        SimpleCommunication.tbFolder.Text = tbDownloadFolder.Text
                    End If
                    If tbFilename.TextLength > 0 Then
                        SimpleCommunication.tbFileName.Text = tbFilename.Text
                    End If
                    ' If this is a review or download then display the records for the range and get the user's further input
                    SimpleCommunication.loadGrid(dt)
                    SimpleCommunication.ShowDialog()
                    ' The default form instance is disposed after each use. A new one is created
                    ' the next time it is referenced.
                    SimpleCommunication.Dispose()
                ElseIf rbCommandTerminal.Checked Then
                    If instrumentType.Contains("III") Then
                        'This is the terminal routine
                        MSIIITerminal.ShowDialog()
                        MSIIITerminal.Dispose()
                        ' The terminal may close the stream, so readability is checked again
                        ' before staying open.
                        If Not MainForm.stream.CanRead Then
                            Close()
                        End If
                    Else
                        MSTerminal.ShowDialog()
                        MSTerminal.Dispose()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel is enabled exactly when the rest of the form is disabled, meaning only while a worker
    ''' runs.
    ''' </summary>
    Private Sub enableControls(ByVal value As Boolean)
        tlp.Enabled = value
        btnOK.Enabled = value
        btnCancel.Enabled = Not value
    End Sub
    Private WithEvents bwDownload As BackgroundWorker


    Private Sub bwDownload_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwDownload.DoWork

        'Set the progress bar to zero
        Me.Invoke(New MethodInvoker(Sub() pbStatus.Value = 0))

        'Build a list of files
        Dim fileList As New List(Of String)
        getFileList(bwDownload, fileList)


        Dim events As New List(Of Integer)
        'Create a filtered list of events that will be downloaded
        If rbDownloadByDate.Checked Then
            ' The end date is passed unchanged here, while the review path adds one day to it.
            filterList(fileList, events, dtpStart.Value, dtpEnd.Value)
        ElseIf rbDownloadByEvent.Checked Then
            'Adds each event in the range to the list
            Dim startEvent As Integer = CInt(ntbStartEvent.Text)
            Dim endEvent As Integer = CInt(ntbEndEvent.Text)
            ' Both bounds are included here too. A reversed range leaves the list empty, so
            ' NoEvents is reported and nothing is downloaded.
            For cntr As Integer = startEvent To endEvent
                events.Add(cntr)
            Next
        End If


        'Get the calibration date before we start if it's a Mini-Seis
        Dim cd As String = ""
        ' Mini-Seis units must answer before anything is downloaded. If they do not, the worker
        ' ends before any count is reported.
        If Not instrumentType.Contains("III") Then
            'Check to see if the seismograph is responding to communications
            If Not getCarat(bwDownload) Then
                'Quit if the Mini-Seis is a no show
                Exit Sub
            End If
            cd = getMSCalDate(bwDownload)
            ' Nothing means the calibration date could not be read. If the user continues, cd
            ' stays Nothing and is passed on with each event.
            If cd Is Nothing Then
                'If the software was unsuccessful in obtaining the calibration date ask if we want to quit or continue
                Dim result As DialogResult = MessageBox.Show("The software could Not retrieve the last calibration date. If you continue this date will not be stored with the records. Continue?", "Last Calibration Date", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.No Then
                    'Take the Mini-Seis out of maintenance mode and return
                    sendCommand("GO" & vbCr)
                    'Cancel datat download
                    cancel = True
                    Exit Sub
                End If
            End If
        End If


        ' With no events, only NoEvents is reported. The completion handler still runs and
        ' re-enables the controls.
        If events.Count = 0 Then
            'No events to download
            bwDownload.ReportProgress(0, "NoEvents")
        Else
            'Note the count
            bwDownload.ReportProgress(events.Count, "Count")

            'Clear the cancel flag
            cancel = False

            'Download the file
            For fileCntr As Integer = 0 To events.Count - 1

                'Initialize retry count
                Dim retries As Integer = 0
' Each pass downloads the current event again. The only ways out are Continue For, after a file is
' written or kept, and Exit For, when the user cancels. Every other path reaches GoTo Repeat and
' retries the same event.
Repeat:
                If cancel Then Exit For
                'Increment retry count
                retries += 1
                'Report the file being downloaded
                bwDownload.ReportProgress(fileCntr + 1, "Downloading Event " & events(fileCntr))

                'Download the data
                Dim data As Byte() = Nothing
                'Download the event based on the seismo type
                If instrumentType.Contains("III") Then
                    data = downloadEvent(events(fileCntr), bwDownload)
                Else
                    data = downloadMSEvent(events(fileCntr), cd)
                End If

                If data IsNot Nothing Then 'Valid data was returned

                    'Test the data to see if the records are complete
                    Dim filename As String = ""
                    Dim good As Boolean = testBytes(data, filename)
                    ' retries is incremented before each attempt, so the user is first asked on
                    ' the fourth failed attempt. Answering Yes resets the count to zero, which
                    ' allows four more silent attempts.
                    If Not good And retries > 3 Then
                        bwDownload.ReportProgress(events(fileCntr), "Failed")
                        'If the retries are used up then inform the user of the error
                        Dim result As DialogResult = MessageBox.Show("The download of event " & events(fileCntr) & " failed. Try again?", "Download Failed", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If result = Windows.Forms.DialogResult.No Then
                            'Cancel data download
                            cancel = True
                            Exit For
                        ElseIf result = Windows.Forms.DialogResult.Yes Then
                            'Try the same event again
                            retries = 0
                        End If
                    ElseIf good Then
                        'Get the filename based on the settings properties
                        Dim fnv As String = getFilename(tbDownloadFolder.Text, tbFilename.Text, filename)

                        'Replace Any files that are identical with the same name
                        Dim result As String = saveData(data, tbHeading.Text, fnv)
                        replaceFiles = False
                        ' The file is written only for Write. NoReplace moves on to the next event
                        ' without touching the existing file.
                        If result = "Write" Then
                            'Save the file
                            My.Computer.FileSystem.WriteAllBytes(fnv, data, False)
                            Continue For
                        ElseIf result = "NoReplace" Then
                            'The file exists but the user does not wish it to be replaces
                            Continue For
                        ElseIf result = "Cancel" Then
                            'The user has canceled the download
                            MessageBox.Show("Download canceled.", "Download Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            cancel = True
                            Exit For
                        End If
                    End If

                Else
                    ' This uses the same four-attempt rule as an incomplete record. Below that
                    ' count the event is retried without asking.
                    If retries > 3 Then
                        bwDownload.ReportProgress(events(fileCntr), "NoData")
                        'There were no data returned... ask if the user wants to continue
                        Dim result As DialogResult = MessageBox.Show("Event " & events(fileCntr) & " returned no data. This could indicate a communication timeout or a bad event.", "No Data", MessageBoxButtons.RetryCancel, MessageBoxIcon.Information)
                        If result = Windows.Forms.DialogResult.Cancel Then
                            'Cancel data download
                            cancel = True
                            Exit For
                        Else
                            'Try the same event again
                            retries = 0
                        End If
                    End If
                End If

                ' This is also reached when saveData returns a value other than Write, NoReplace
                ' or Cancel, so the same event is downloaded again.
                GoTo Repeat
            Next

            'Let the user know the download was canceled
            If cancel Then
                bwDownload.ReportProgress(0, "Cancel")
            End If
        End If

    End Sub

    Private Sub bwDownload_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwDownload.ProgressChanged

        If e.UserState = "Cancel" Then
            'Communications are canceled
            lblStatus.Text = "Process canceled."
            pbStatus.Value = 0
        ElseIf e.UserState = "Closed" Then
            'The communication stream is closed
            lblStatus.Text = "Communication stream closed."
            pbStatus.Value = 0
        ElseIf e.UserState = "Timeout" Then
            lblStatus.Text = "Communication stream timed out."
            pbStatus.Value = 0
            cancel = True
        ElseIf e.UserState = "GetList" Then
            'Get the files
            lblStatus.Text = "Getting file list... please wait"
        ElseIf e.UserState = "NoList" Then
            'No events to download
            lblStatus.Text = "There file list returned no events."
        ElseIf e.UserState = "NoEvents" Then
            'No events to download
            lblStatus.Text = "There were no events that satisfied the parameters."
        ElseIf e.UserState = "Count" Then
            'Set the progress bar maximum
            pbStatus.Maximum = e.ProgressPercentage
        ElseIf e.UserState.ToString.Contains("Downloading") Then
            'Show the event being downloaded
            lblStatus.Text = e.UserState
            ' Reports run from 1 to the event count set by the Count report, so this guard only
            ' blocks values above that count.
            If Not e.ProgressPercentage > pbStatus.Maximum Then pbStatus.Value = e.ProgressPercentage
        End If

    End Sub

    Private Sub bwDownload_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwDownload.RunWorkerCompleted

        'Enable controls
        enableControls(True)
        'Reset progress bar & clear status
        If e.Error IsNot Nothing Then
            lblStatus.Text = "Download failed."
            MessageBox.Show("The download failed: " & e.Error.Message, "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            lblStatus.Text = "Download Completed"
        End If
        pbStatus.Value = 0

        If Not MainForm.stream.CanRead Then
            'You've lost connection or the connection timed out... close this form to return to the main form
            Close()
        End If

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = "Select Download Folder"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    'The Main Path needs to end with a slash
                    If Strings.Right(.SelectedPath, 1) <> "\" Then
                        'Add a slash if not present
                        tbDownloadFolder.Text = .SelectedPath & "\"
                    Else
                        'No change needed
                        tbDownloadFolder.Text = .SelectedPath
                    End If
                End If
            End With
        End Using
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' This runs on the UI thread and blocks the form until all four queries finish.
        getStatus()
    End Sub

    Private tryAgain As Boolean

End Class
