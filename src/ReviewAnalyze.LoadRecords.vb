' Loads a folder of seismograph data files into the review grid, one summary row per accepted
' record. The load button checks and saves the folder, loads the active Advanced table from the
' SQLite preferences database when Advanced mode is chosen, prepares the grid, gathers the file
' list and then starts the bwLoad background worker. For each file the worker calls testFile,
' which reads the file's summary, marks overwritten or bad events, applies any filter, and either
' passes the file to loadGrid or counts it as skipped. Progress, file names, cancellation and new
' rows reach the form through ReportProgress and bwLoad_ProgressChanged. When the worker finishes,
' the columns that hold data are shown, the rows are sorted by date and the status strip is
' refreshed. Shared state links these steps: summary is filled by getSummary and then read by
' testFilter and testFile, and fileList, fileCount, useAdvanced, useFilter and the show flags pass
' between them.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports Seismograph_Data_Analysis_V13.CommonFunctions
Imports Seismograph_Data_Analysis_V13.sharedVariables
Imports System.Data.SQLite

Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    'Filter variables

    Private Sub setupAdvancedDGV()
        ' Builds the grid columns for Advanced records. The eight channel columns start hidden and
        ' are shown only when data for them is found. The Path column holds a value that is never
        ' displayed.
        With dgvRecords
            ' Checked cells hold 1 and cleared cells hold 0, not Boolean values, so any code
            ' reading this column gets integers.
            Dim C7 As New DataGridViewCheckBoxColumn With {
                    .Name = "Selected",
                    .HeaderText = "Selected",
                    .FalseValue = 0,
                    .TrueValue = 1,
                    .Width = 50
                }
            dgvRecords.Columns.Add(C7)

            Dim C As New DataGridViewTextBoxColumn With {
                    .Name = "Record",
                    .HeaderText = "Record",
                    .Width = 200
                }
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Type",
                    .HeaderText = "Type",
                    .Width = 75
                }
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Number",
                    .HeaderText = "Number",
                    .Width = 75
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Date",
                    .HeaderText = "Date",
                    .Width = 150
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The "G" format uses the current culture's general date with long time, so cultures
            ' that use AM/PM show it. The other branch forces 24-hour time: with a short date
            ' pattern of "M/d/yyyy" the format becomes "M/d/yyyy HH:mm:ss", so two in the
            ' afternoon shows as 14:00:00.
            If My.Settings.TimeFormat = "AM/PM" Then
                C.DefaultCellStyle.Format = "G"
            Else
                C.DefaultCellStyle.Format = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm:ss"
            End If
            dgvRecords.Columns.Add(C)

            ' Channel columns 1 to 8 stay hidden here; bwLoad_RunWorkerCompleted makes each one
            ' visible only if its showChannel flag was set during the load.
            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel1",
                    .HeaderText = "Channel 1",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel2",
                    .HeaderText = "Channel 2",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel3",
                    .HeaderText = "Channel 3",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel4",
                    .HeaderText = "Channel 4",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel5",
                    .HeaderText = "Channel 5",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel6",
                    .HeaderText = "Channel 6",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel7",
                    .HeaderText = "Channel 7",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Channel8",
                    .HeaderText = "Channel 8",
                    .Width = 75,
                    .Visible = False
                }
            C.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRecords.Columns.Add(C)

            C = New DataGridViewTextBoxColumn With {
                    .Name = "Status",
                    .HeaderText = "Status"
                }
            dgvRecords.Columns.Add(C)

            ' The thumbnail column starts visible only if the toolbar's show-thumbnails button is
            ' checked when the grid is built.
            Dim C2 As New DataGridViewImageColumn With {
                                    .Name = "Image",
                                    .HeaderText = "Image",
                                    .Width = 55,
                                    .Visible = tsbShowThumbnails.Checked
                                    }
            dgvRecords.Columns.Add(C2)
            C = New DataGridViewTextBoxColumn With {
                                    .Name = "Path",
                                    .HeaderText = "Path",
                                    .Visible = False
                                   }
            dgvRecords.Columns.Add(C)
        End With
    End Sub

    Private Sub tsmiClose_Click(sender As Object, e As EventArgs) Handles tsmiClose.Click
        Close()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' A Nothing result from the folder dialog changes nothing. Otherwise the grid and controls
        ' are reset before the new path is shown, and the status asks the user to load.
        Dim tempFolder As String = getFolder("Browse for folder containing seismograph data files")
        If tempFolder IsNot Nothing Then
            setupDGV()
            resetControls()
            tbDataPath.Text = tempFolder
            tsslRecordsSelected.Text = "Records Selected: 0"
            lblStatus.Text = "Status: Ready to Load Records"
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the path box is empty. Otherwise it prepares the grid and starts the
    ''' background load. Every early exit after controls are disabled re-enables them.
    ''' </summary>
    Private Sub btnLoadRecords_Click(sender As Object, e As EventArgs) Handles btnLoadRecords.Click
        'Load records button
        If tbDataPath.TextLength > 0 Then
            If My.Computer.FileSystem.DirectoryExists(tbDataPath.Text) = False Then
                MessageBox.Show("The entered folder does not exist.", "Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Save Folder setting
            My.Settings.DataFolder = tbDataPath.Text
            ' The folder is saved before any records load, so it is kept even if the load is later
            ' cancelled in the ShowRecords dialog.
            My.Settings.Save()

            ' Advanced mode turns off peak graphs, combined curves and regression in both the menu
            ' and the toolbar; standard mode turns them back on.
            useAdvanced = rbAdvancedRecords.Checked
            If useAdvanced Then
                tsmiGraphPeaks.Enabled = False
                tsbGraphPeaks.Enabled = False
                tsmiCombineCurves.Enabled = False
                tsbCombineCurves.Enabled = False
                tsmiAddRegression.Enabled = False
                tsbAddRegression.Enabled = False

                'Load Advanced Records table
                advancedDT = New DataTable
                ' Fills advancedDT with every column of the Advanced rows whose Inactive value is
                ' 0, using the preferences database path from settings. The nested Using blocks
                ' close the command and the connection even if Fill throws.
                Using advancedConnect As New SQLiteConnection With {
                    .ConnectionString = "Data Source=" & My.Settings.PreferencesDatabase & ";Version=3;"
                }

                Using advancedCommand As New SQLiteCommand("SELECT * FROM Advanced WHERE Inactive=0", advancedConnect) With {
                    .Connection = advancedConnect
                }

                advancedConnect.Open()

                Using SDA As New SQLiteDataAdapter(advancedCommand)
                    SDA.Fill(advancedDT)
                End Using

                advancedConnect.Close()
                End Using
                End Using
            Else
                tsmiGraphPeaks.Enabled = True
                tsbGraphPeaks.Enabled = True
                tsmiCombineCurves.Enabled = True
                tsbCombineCurves.Enabled = True
                tsmiAddRegression.Enabled = True
                tsbAddRegression.Enabled = True
            End If

            ' The selection count restarts at zero because the grid is rebuilt next.
            recordsSelected = 0

            setupDGV()
            ' The thumbnail column visibility is synced with the toolbar button and saved, so the
            ' setting persists between sessions.
            dgvRecords.Columns("Image").Visible = tsbShowThumbnails.Checked
            My.Settings.ShowThumbnails = tsbShowThumbnails.Checked
            My.Settings.Save()
            ' Controls stay disabled for the whole load. They are re-enabled on dialog cancel, on
            ' an empty folder, or in bwLoad_RunWorkerCompleted.
            enableControls(False)

            ' After this scan of the saved folder, fileCount is read just below and fileList is
            ' walked by bwLoad_DoWork.
            getFiles(My.Settings.DataFolder)
            ' useFilter is cleared before the dialog, so only a folder with more than 100 files
            ' can be filtered. For example, 100 files load without the dialog, while 101 files
            ' open ShowRecords first.
            useFilter = False

            If fileCount > 100 Then
                If ShowRecords.ShowDialog = DialogResult.Cancel Then
                    enableControls(True)
                    Exit Sub
                End If
                ' Disposing the default form instance makes the next use of ShowRecords create a
                ' new one.
                ShowRecords.Dispose()
            End If
            resetControls()

            ' The bar's maximum equals fileCount because the worker reports a running count from 1
            ' up to the number of files.
            If fileCount > 0 Then
                pbProgress.Maximum = fileCount
                Me.Cursor = Cursors.WaitCursor
                bwLoad.RunWorkerAsync()
            Else
                enableControls(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It clears the display counter and the acoustic/PPV show flags,
    ''' then tests each file in fileList in turn. cancelProcess is checked before each file, so a
    ''' cancel stops after the current file and keeps the rows already added.
    ''' </summary>
    Private Sub bwLoad_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwLoad.DoWork
        'Go through each record.Testing for file formats and channel count
        Dim progress As Integer = 0
        recordsDisplayed = 0
        loading = True
        showAcoustic = False
        showPPV = False
        showAcoustic2 = False
        showPPV2 = False

        Dim singleChannelCount As Integer = 0
        Dim nonAdvancedCount As Integer = 0

        For Each file As String In fileList
            If cancelProcess = False Then
                progress += 1
                ' Each file sends two reports: the running count tagged "progress" for the bar,
                ' then 0 with the file path as UserState, which the handler shows as the file
                ' name.
                bwLoad.ReportProgress(progress, "progress")

                bwLoad.ReportProgress(0, file)
                testFile(file, singleChannelCount, nonAdvancedCount)
            Else
                bwLoad.ReportProgress(0, "cancel")
                Exit For
            End If
        Next

        ' At most one message is shown. Single-channel skips matter only in standard mode, and
        ' non-advanced skips matter only in Advanced mode.
        If useAdvanced = False And singleChannelCount > 0 Then
            MessageBox.Show("Single channel records were not loaded. These must be loaded as Advanced Records.", "Single Channel Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf useAdvanced = True And nonAdvancedCount > 0 Then
            MessageBox.Show("There were records that were not loaded because their serial number is not in the Advanced Database. Please see Preferences - Advanced.", "Advanced Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub bwLoad_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bwLoad.ProgressChanged
        ' The report kind is chosen by value. A percentage of -1 carries a ready DataGridViewRow.
        ' The tags "progress" and "cancel" update the bar and the status. Any other UserState is
        ' treated as a file path and only its name is displayed.
        If e.ProgressPercentage = -1 Then
            ' Rows.Add returns the new row's index, which is used to fetch the added row so it can
            ' be coloured.
            Dim newRow As DataGridViewRow = dgvRecords.Rows(dgvRecords.Rows.Add(CType(e.UserState, DataGridViewRow)))
            ' The row's text takes the Review Records colour of its status: overwritten or bad
            ' records, self-tests (calibration records), or normal events.
            Dim status As String = Convert.ToString(newRow.Cells("Status").Value)
            ' Matches the status texts set in testFile ("Waveform Data Overwritten", "Bargraph
            ' Data Overwritten", "Bad Event"). Because this test comes first, a Cal record with a
            ' bad status gets the bad colour.
            If status.Contains("Overwritten") Or status.Contains("Bad") Then
                newRow.DefaultCellStyle.ForeColor = My.Settings.RRColorBad
            ElseIf newRow.Cells("Type").Value = "Cal" Then
                newRow.DefaultCellStyle.ForeColor = My.Settings.RRColorTests
            Else
                newRow.DefaultCellStyle.ForeColor = My.Settings.RRColorNormal
            End If
        ElseIf e.UserState = "progress" Then
            ' The bound check keeps the value from going above Maximum, which would throw an
            ' ArgumentOutOfRangeException.
            If e.ProgressPercentage <= pbProgress.Maximum Then
                pbProgress.Value = e.ProgressPercentage
            End If
        ElseIf e.UserState = "cancel" Then
            lblStatus.Text = "Canceling record load... please wait"
        Else
            lblStatus.Text = "Testing and loading records... please wait (" & My.Computer.FileSystem.GetName(e.UserState) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Chooses by Contains on the whole path. .hbt files go straight to loadGrid without a summary,
    ''' a filter or a channel count. All other files are read once and the same bytes are passed on
    ''' to loadGrid.
    ''' </summary>
    Private Sub testFile(ByVal file As String, ByRef singleChannelCount As Integer, ByRef nonAdvancedCount As Integer)
        'Test file format and determine channel count
        If file.Contains(".hbt") Then
            loadGrid(file, Nothing)
        Else
            Try
                Dim byteArray As Byte()
                byteArray = My.Computer.FileSystem.ReadAllBytes(file)
                ' When getSummary returns False the file is skipped without being counted or
                ' reported.
                If getSummary(file, byteArray) Then
                    If file.Contains(".dtb") Then
                        'Test if bad event
                        Dim temp As String = System.Text.Encoding.GetEncoding(28591).GetString(byteArray)
                        If temp.Contains("OVERWRITTEN") Then
                            summary("Status") = "Waveform Data Overwritten"
                        ElseIf temp.Contains("BAD EVENT") Then
                            summary("Status") = "Bad Event"
                        End If
                    ElseIf file.Contains(".bar") Then
                        ' Bargraph files use the shorter "BAD" marker, which also matches any
                        ' longer text that contains it.
                        Dim temp As String = System.Text.Encoding.GetEncoding(28591).GetString(byteArray)
                        If temp.Contains("OVERWRITTEN") Then
                            summary("Status") = "Bargraph Data Overwritten"
                        ElseIf temp.Contains("BAD") Then
                            summary("Status") = "Bad Event"
                        End If
                    ElseIf file.Contains(".absf") Then
                        'Test if there is waveform data by getting the ABSF summary
                        Dim result(,) As Single = Nothing
                        ' The result array is not read afterwards; only the call's effect on the
                        ' shared summary is used by the tests below.
                        getABSFSummary(file, result)
                    End If

                    ' A Nothing summary at this point drops the file without counting it.
                    If summary IsNot Nothing Then
                        ' Only records with more than one channel are filtered. A single-channel
                        ' record skips testFilter and goes on to the mode checks below.
                        If useFilter And summary("Channels") > 1 Then
                            If testFilter() = False Then
                                'Skip record if not passing filter
                                Exit Sub
                            End If
                        End If

                        'load summary record to grid
                        If useAdvanced Then
                            'Only load advanced records
                            If sharedVariables.useAdvanced Then
                                ' In Advanced mode the record loads only when
                                ' sharedVariables.useAdvanced is True. Otherwise it is added to
                                ' nonAdvancedCount, which is reported after the loop.
                                loadGrid(file, byteArray)
                            Else
                                nonAdvancedCount += 1
                            End If
                        Else
                            'Don't load advanced records
                            If summary("Channels") > 1 Then
                                ' Standard mode loads records with two or more channels and counts
                                ' records with one channel. A channel count of zero or less is
                                ' neither loaded nor counted.
                                loadGrid(file, byteArray)
                            ElseIf summary("Channels") = 1 Then
                                singleChannelCount += 1
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' A failure in one file shows its message and returns, and the worker loop moves
                ' on to the next file.
                MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.testFile", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each enabled range is inclusive at both ends, and the first failed test returns False. For
    ''' example, with eventRange of 10 and 20, event 20 passes and event 21 fails. The record date
    ''' is formatted with the short date pattern ("d") before it is compared with the dateRange
    ''' bounds.
    ''' </summary>
    Private Function testFilter() As Boolean
        'Test summary record to see if it passes filters
        If useDateRange Then
            If CDate(summary("RecordDate")).ToString("d") < dateRange(0) Or CDate(summary("RecordDate")).ToString("d") > dateRange(1) Then
                Return False
            End If
        End If
        If useEventRange Then
            If summary("EventNumber") < eventRange(0) Or summary("EventNumber") > eventRange(1) Then
                Return False
            End If
        End If
        If useSeismicRange Then
            If summary("PPV") < seismicRange(0) Or summary("PPV") > seismicRange(1) Then
                Return False
            End If
            ' Records with more than four channels carry a second set of values, and PPV2 must
            ' also fall within seismicRange for the record to pass.
            If summary("Channels") > 4 Then
                'Test for second set of channels
                If summary("PPV2") < seismicRange(0) Or summary("PPV2") > seismicRange(1) Then
                    Return False
                End If
            End If
        End If
        ' The acoustic range is skipped when AirOff is true. The AcousticUnits setting decides
        ' whether the dB maxima or the MaxA values are compared, and the second set is checked for
        ' records with more than four channels.
        If useAcousticRange And Convert.ToBoolean(summary("AirOff")) = False Then
            If My.Settings.AcousticUnits = "dB" Then
                If summary("MaxdB") < acousticRange(0) Or summary("MaxdB") > acousticRange(1) Then
                    Return False
                End If
            Else
                If summary("MaxA") < acousticRange(0) Or summary("MaxA") > acousticRange(1) Then
                    Return False
                End If
            End If
            If summary("Channels") > 4 Then
                If My.Settings.AcousticUnits = "dB" Then
                    If summary("MaxdB2") < acousticRange(0) Or summary("MaxdB2") > acousticRange(1) Then
                        Return False
                    End If
                Else
                    If summary("MaxA2") < acousticRange(0) Or summary("MaxA2") > acousticRange(1) Then
                        Return False
                    End If
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs back on the UI thread after the worker ends, whether it finished or was cancelled. It
    ''' reports recordsDisplayed, refreshes the controls and the status strip, and then shows the
    ''' columns for which data was flagged.
    ''' </summary>
    Private Sub bwLoad_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwLoad.RunWorkerCompleted
        loading = False
        lblStatus.Text = "Status: " & recordsDisplayed & " Records Loaded"
        resetControls()
        updateStatusStrip()

        ' In standard mode the acoustic and PPV column groups are only switched on here, and each
        ' group is shown as a whole when its flag was set by a loaded record.
        If fileCount > 0 And useAdvanced = False Then
            If showAcoustic Then
                dgvRecords.Columns("Acoustic").Visible = True
            End If
            If showPPV Then
                dgvRecords.Columns("PPV").Visible = True
                dgvRecords.Columns("Radial").Visible = True
                dgvRecords.Columns("Vertical").Visible = True
                dgvRecords.Columns("Transverse").Visible = True
            End If
            If showAcoustic2 Then
                dgvRecords.Columns("Acoustic2").Visible = True
            End If
            If showPPV2 Then
                dgvRecords.Columns("PPV2").Visible = True
                dgvRecords.Columns("Radial2").Visible = True
                dgvRecords.Columns("Vertical2").Visible = True
                dgvRecords.Columns("Transverse2").Visible = True
            End If
        ElseIf fileCount > 0 And useAdvanced = True Then
            'Show only columns with data for advanced records
            dgvRecords.Columns("Channel1").Visible = showChannel1
            dgvRecords.Columns("Channel2").Visible = showChannel2
            dgvRecords.Columns("Channel3").Visible = showChannel3
            dgvRecords.Columns("Channel4").Visible = showChannel4
            dgvRecords.Columns("Channel5").Visible = showChannel5
            dgvRecords.Columns("Channel6").Visible = showChannel6
            dgvRecords.Columns("Channel7").Visible = showChannel7
            dgvRecords.Columns("Channel8").Visible = showChannel8
        End If

        'Sort the grid by record date and select the first row
        If recordsDisplayed > 0 Then
            ' Sorting and selecting row 0 are skipped when no records were displayed, since
            ' Rows(0) would fail on an empty grid.
            dgvRecords.Focus()
            dgvRecords.Sort(dgvRecords.Columns("Date"), ListSortDirection.Ascending)
            dgvRecords.CurrentCell = dgvRecords.Rows(0).Cells(0)
        End If

        Me.Cursor = Cursors.Default
        dgvRecords.Cursor = Cursors.Default
        enableControls(True)
    End Sub

    ''' <summary>
    ''' Records Displayed comes from the grid's actual row count. With no files, every counter reads
    ''' zero, Filtered shows N/A and the preview image is cleared. The preview is also cleared when
    ''' files exist but no row was loaded.
    ''' </summary>
    Private Sub updateStatusStrip()
        If fileCount > 0 Then
            tsslRecordsInFolder.Text = "Records In Folder: " & fileCount
            If useFilter Then
                tsslFiltered.Text = "Filtered: Yes"
            Else
                tsslFiltered.Text = "Filtered: No"
            End If
            tsslRecordsDisplayed.Text = "Records Displayed: " & dgvRecords.Rows.Count
            tsslRecordsSelected.Text = "Records Selected: " & recordsSelected
            If dgvRecords.Rows.Count = 0 Then pbReview.Image = Nothing
        Else
            tsslRecordsInFolder.Text = "Records In Folder: 0"
            tsslFiltered.Text = "Filtered: N/A"
            tsslRecordsDisplayed.Text = "Records Displayed: 0"
            tsslRecordsSelected.Text = "Records Selected: 0"
            pbReview.Image = Nothing
        End If
    End Sub
End Class
