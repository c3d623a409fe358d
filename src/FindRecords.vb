Imports System.IO

Public Class FindRecords
    ''' <summary>
    ''' Polled by the scan loop; enableControls sets it.
    ''' </summary>
    Private cancelFind As Boolean

    ''' <summary>
    ''' True while a scan runs; blocks closing the form.
    ''' </summary>
    Private inProcess As Boolean

    ''' <summary>
    ''' Wildcard patterns for the chosen file types, built by getFiles.
    ''' </summary>
    Private files As List(Of String)

    ''' <summary>
    ''' Folders to scan, built by getFiles.
    ''' </summary>
    Private directories As List(Of String)

    ''' <summary>
    ''' Nitialization code.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by loaded event.</param>
    ''' <param name="e">Normal parameter rquired by loaded event.</param>
    Private Sub FindRecords_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialize the form.
        Cursor = Cursors.Default
        enableControls(True)
        tbResults.Clear()

        ' Initialize controls.
        ntbMaxRecords.Text = My.Settings.MaxFindRecords
        tbFolder.Text = My.Settings.SearchFolder
        cbIncludeSubdirectories.Checked = My.Settings.SearchSubdirectories
        cbWaveform.Checked = My.Settings.SearchWaveform
        cbHistogram.Checked = My.Settings.SearchHistogram
        cbBargraph.Checked = My.Settings.SearchBargraph

        ' Disable any controls that haven't been enabled.
        dtpDateFrom.Enabled = rbDateFrom.Checked
        dtpDateTo.Enabled = rbDateFrom.Checked
        ntbSeismicFrom.Enabled = rbSeismicFrom.Checked
        ntbSeismicTo.Enabled = rbSeismicFrom.Checked
        ntbAcousticFrom.Enabled = rbAcousticFrom.Checked
        ntbAcousticTo.Enabled = rbAcousticFrom.Checked
        If My.Settings.SeismicUnits = "in/s" Then
            LabelSeismicRange.Text = "Seismic Range (in/s)"
        Else
            LabelSeismicRange.Text = "Seismic Range (mm/s)"
        End If
        If My.Settings.AcousticUnits = "dB" Then
            LabelAcousticRange.Text = "Acoustic Range (dB)"
        Else
            LabelAcousticRange.Text = "Acoustic Range (Linear)"
        End If
    End Sub

    ''' <summary>
    ''' Test to verify the form is not processing before closing the form.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by FormClosing event.</param>
    ''' <param name="e">Normal parameter required by FormClosing event.</param>
    Private Sub FindRecords_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Because DoEvents runs events during the scan, a close request can arrive while the loop
        ' is still using the controls. It is refused until inProcess is cleared.
        If inProcess Then
            MessageBox.Show("Cannot close form while processing.", "Processing...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        Else
            ' Save file type settings.
            My.Settings.SearchWaveform = cbWaveform.Checked
            My.Settings.SearchBargraph = cbBargraph.Checked
            My.Settings.SearchHistogram = cbHistogram.Checked
            ' Save writes every changed setting, including the folder, subdirectory choice and
            ' limit changed elsewhere in this form.
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Performs the serch for files that meet the selection criteria.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by Click event.</param>
    ''' <param name="e">Normal parameter required by Click event.</param>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' Verify the selection fields.
        If testFields() = False Then
            Exit Sub
        End If

        ' Start searching.
        ReviewAnalyze.fileList = New List(Of String)
        enableControls(False)
        tbResults.Clear()
        Cursor = Cursors.WaitCursor
        Try
            getFiles() ' Get all the file names we are searching for.
        Catch ex As Exception
            ' An unreadable subfolder or a folder that is not there ends the search here.
            MessageBox.Show(ex.Message, "Find Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor = Cursors.Default
            enableControls(True)
            Exit Sub
        End Try

        ' Search folders.
        Dim maxFiles As Int32 = -1
        For Each subFolder As String In directories
            ' Get all files from folder and sub-folder.
            tbResults.AppendText("Searching " & subFolder)
            ' The scan runs on the UI thread. DoEvents lets the window repaint and lets a Cancel
            ' click run between folders and files, which is the only way cancelFind can change
            ' during a scan.
            My.Application.DoEvents()
            If cancelFind Then
                ' btnCancel_Click has already cleared the results and re-enabled the controls, so
                ' this message is written after that and stays visible. Files found so far remain
                ' in ReviewAnalyze.fileList.
                tbResults.AppendText("Process canceled by user." & vbNewLine)
                Exit Sub
            End If
            Dim allFiles As New List(Of String)

            ' Get all files.
            Try
                allFiles = My.Computer.FileSystem.GetFiles(subFolder, FileIO.SearchOption.SearchTopLevelOnly, files.ToArray).ToList
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Find Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor = Cursors.Default
                enableControls(True)
                Exit Sub
            End Try
            tbResults.AppendText(" - " & allFiles.Count & " files found. ")
            My.Application.DoEvents()
            Dim numFiles = 0

            ' Process each file.
            For Each file As String In allFiles
                Dim data() As Byte
                ' The path is lowercased before filtering and before being added to the list, so
                ' the file name filter lowercases its text too and the list holds lowercase paths.
                file = LCase(file)
                If cancelFind Then
                    tbResults.AppendText("Process canceled by user." & vbNewLine)
                    Exit Sub
                End If

                ' Read data.
                data = My.Computer.FileSystem.ReadAllBytes(file)

                ' Process data.
                CommonFunctions.getSummary(file, data)
                ' Files with no summary are skipped and do not count toward the limit.
                If summary Is Nothing = False Then
                    ' Each test below runs only while passes is still True, so the first failing
                    ' test skips the rest.
                    Dim passes As Boolean = True ' Assume the file passes the tests.
                    ' Test the serial number.
                    If tbSN.TextLength > 0 Then
                        ' Several serial numbers may be entered; the record passes if its SN
                        ' exactly equals any one of them.
                        Dim separatorChars() As Char = {Chr(9), " "c, ","c, ";"c} ' Tab delimited or common text file delimiters.
                        Dim values() As String = tbSN.Text.Split(separatorChars) ' Get a list comprised of the serial numbers in the file.
                        passes = testSN(values)
                    End If

                    ' Test the file name.
                    If passes And tbFileName.TextLength > 0 Then
                        passes = testFileName(file)
                    End If

                    ' Test the record heading.
                    If passes And tbHeading.TextLength > 0 Then
                        passes = testHeading()
                    End If

                    ' Test the record comments.
                    If passes And tbComments.TextLength > 0 Then
                        passes = testComments()
                    End If

                    ' Test the record date.
                    If passes And rbDateFrom.Checked Then
                        passes = testDates()
                    End If

                    ' Test the record time.
                    If passes And rbTimeFrom.Checked = True Then
                        passes = testTimes()
                    End If

                    ' Test the PPV.
                    If passes And rbSeismicFrom.Checked = True Then
                        passes = testPPV()
                    End If

                    ' Test the ACH.
                    If passes And rbAcousticFrom.Checked = True Then
                        passes = testAcoustic()
                    End If

                    ' Edit the selection based on the user's choice.
                    If passes And cbOmitSelfTest.Checked And (summary("Type") = "Waveform" Or summary("Type") = "Cal") Then
                        If summary("Duration").Contains("N/A") Or summary("Type") = "Cal" Then
                            passes = False
                        End If
                    End If

                    ' Save the file name.
                    If passes Then
                        numFiles += 1
                        maxFiles += 1
                        ReviewAnalyze.fileList.Add(file)
                        If maxFiles = My.Settings.MaxFindRecords - 1 Then
                            ' This leaves only the current folder's loop. The prompt below decides
                            ' whether to stop, keep the results or close.
                            Exit For ' Exit when the max # of records is reached.
                        End If
                    End If
                End If
            Next
            tbResults.AppendText(numFiles & " files satisfied the search criteria." & vbNewLine)
            If maxFiles = My.Settings.MaxFindRecords - 1 Then
                ' Maximum number of files reached; test the user's response.
                Dim res As DialogResult = MessageBox.Show("The search has returned the specified limit of passing files. Would you like to narrow the search criteria? Click Yes to cancel this search in order to change the criteria. Click No to process the files that passed the current criteria. Click Cancel to stop searching and close the form.", "File Limit Reached", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                If res = DialogResult.Yes Then
                    Cursor = Cursors.Default
                    tbResults.Clear()
                    ' The partial list stays in ReviewAnalyze.fileList until the next Start
                    ' replaces it.
                    enableControls(True)
                    Exit Sub
                ElseIf res = DialogResult.No Then
                    Exit For
                ElseIf res = DialogResult.Cancel Then
                    Cursor = Cursors.Default
                    ' inProcess must be cleared before Close, or the FormClosing handler would
                    ' cancel the close.
                    inProcess = False
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next

        ' Test for no files.
        Cursor = Cursors.Default
        ' A negative count means no file passed in any folder; the form stays open with the
        ' controls re-enabled.
        If maxFiles < 0 Then
            MessageBox.Show("No files passed the selection criteria.", "No Files Passed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            enableControls(True)
        Else
            ' inProcess is cleared first because setting DialogResult on a modal form closes it
            ' and raises FormClosing, which refuses to close while inProcess is True.
            inProcess = False
            DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Generate a list of all files based on the file types searching.
    ''' </summary>
    ''' <remarks>This will be used for filtering which files will be discovered.</remarks>
    Private Sub getFiles()
        files = New List(Of String)
        If cbWaveform.Checked Then
            files.Add("*.dtb") ' Seismograph
            files.Add("*.evt") ' Event
            files.Add("*.cal") ' Calibration
            files.Add("*.proevt") ' Protected Event
            files.Add("*.procal") ' Protected Calibration
        End If
        If cbBargraph.Checked Then
            files.Add("*.bar") ' Bargraphs
        End If
        If cbHistogram.Checked Then
            files.Add("*.hst") ' Histogram
            files.Add("*.prohst") ' Protected Histogram
        End If

        ' Getr all folders to be searched.
        directories = New List(Of String)
        If cbIncludeSubdirectories.Checked Then
            directories = Directory.GetDirectories(tbFolder.Text, "*", SearchOption.AllDirectories).ToList
        End If
        ' The root is added after its subfolders, so it is searched last. It is the only folder
        ' when subdirectories are excluded.
        directories.Add(tbFolder.Text)
    End Sub

    ''' <summary>
    ''' Test if the serial number matches one in the file.
    ''' </summary>
    ''' <param name="values">List of serial numbers to be searched for.</param>
    Private Function testSN(ByVal values() As String) As Boolean
        For Each value As String In values
            If value = summary("SN") Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Test if a portion of the file name was entered in the field.
    ''' </summary>
    ''' <param name="file">Full name of the file to be tested.</param>
    Private Function testFileName(ByVal file As String) As Boolean
        ' The text matches anywhere in the full path, so a folder name containing it also passes.
        If file.Contains(LCase(tbFileName.Text)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Test if a portion of the header was enetered in the search field.
    ''' </summary>
    Private Function testHeading() As Boolean
        ' A record without headings fails the heading filter.
        If summary("RecordHeadings") Is Nothing = False Then
            If summary("RecordHeadings").Contains(tbHeading.Text) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Test if a portion of the comments was entered in the search field.
    ''' </summary>
    Private Function testComments() As Boolean
        If summary("RecordComments") IsNot Nothing AndAlso summary("RecordComments").Contains(tbComments.Text) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Test if the record date is within the requested range.
    ''' </summary>
    ''' <returns>True if the date is: on or after the starting date and on or before the ending date.</returns>
    Private Function testDates() As Boolean
        If CDate(summary("RecordDate")) < dtpDateFrom.Value Then
            Return False
        ElseIf CDate(summary("RecordDate")) > dtpDateTo.Value Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Test if the record time is within the requested range.
    ''' </summary>
    ''' <returns>True if the time is: on or after the starting time and on or before the ending time.</returns>
    Private Function testTimes() As Boolean
        ' Zero-padded 24-hour "HH:mm" strings sort in time order, so string comparison works here.
        ' Seconds are ignored, so 14:30:45 passes an end of 14:30, and a range crossing midnight
        ' such as 22:00 to 02:00 matches nothing.
        If CDate(summary("RecordDate")).ToString("HH:mm") < dtpTimeFrom.Value.ToString("HH:mm") Then
            Return False
        ElseIf CDate(summary("RecordDate")).ToString("HH:mm") > dtpTimeTo.Value.ToString("HH:mm") Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Test if the PPV is within the range.
    ''' </summary>
    ''' <returns>True if the PPV is: greater than or equal to the starting PPV and equal to or less than the ending PPV (if either is specified).</returns>
    Private Function testPPV() As Boolean
        Dim result As Single = 0
        ' testFields has already checked that both bounds parse when the range is selected, so
        ' both always apply here. Both ends are inclusive.
        If Single.TryParse(ntbSeismicFrom.Text, result) = True Then
            If CSng(summary("PPV")) < result Then
                Return False
            End If
        End If
        If Single.TryParse(ntbSeismicTo.Text, result) = True Then
            If CSng(summary("PPV")) > result Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Test if the sound pressure is within the range.
    ''' </summary>
    ''' <returns>True if the sound pressure is: greater than or equal to the starting sound pressure and equal to or less than the ending sound pressure (if either is specified).</returns>
    Private Function testAcoustic() As Boolean
        Dim result As Single = 0
        If Single.TryParse(ntbAcousticFrom.Text, result) = True Then
            ' The summary field compared follows the same AcousticUnits setting that picks the
            ' range label at load.
            If My.Settings.AcousticUnits = "dB" Then
                If CSng(summary("MaxdB")) < result Then
                    Return False
                End If
            Else
                If CSng(summary("MaxA")) < result Then
                    Return False
                End If
            End If
        End If
        If Single.TryParse(ntbAcousticTo.Text, result) = True Then
            If My.Settings.AcousticUnits = "dB" Then
                If CSng(summary("MaxdB")) > result Then
                    Return False
                End If
            Else
                If CSng(summary("MaxA")) > result Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Test the selection fields for valid values.
    ''' </summary>
    ''' <returns>Returns true if the test passes and false if one of the values is invalid.</returns>
    Private Function testFields() As Boolean
        Dim numericResult As Integer = 0
        Dim decimalResult As Single = 0

        ' Test the number of records.
        If Integer.TryParse(ntbMaxRecords.Text, numericResult) = False Then
            MessageBox.Show("The maximum number of records is invalid.", "Maximum Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The field is reset to 1000 and the search is not started; Start must be clicked
            ' again.
            ntbMaxRecords.Text = "1000"
            Return False
        End If
        ' A negative entry is stored as its absolute value, so "-250" becomes a limit of 250. The
        ' scan loop reads the limit from settings, not from the text box.
        My.Settings.MaxFindRecords = Math.Abs(CInt(ntbMaxRecords.Text))

        ' Test the file type.
        If cbWaveform.Checked = False And cbBargraph.Checked = False And cbHistogram.Checked = False Then
            MessageBox.Show("There is no file type checked.", "No File Type", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' Test the date range.
        If rbDateFrom.Checked Then
            ' Make sure the dates are at the beginning and end of day.
            dtpDateFrom.Value = CDate(dtpDateFrom.Value.ToString("d") & " 00:00:00")
            dtpDateTo.Value = CDate(dtpDateTo.Value.ToString("d") & " 23:59:59")
        End If

        ' Test the seismic range.
        If rbSeismicFrom.Checked Then
            If Single.TryParse(ntbSeismicFrom.Text, decimalResult) = False Then
                MessageBox.Show("The starting seismic range is invalid.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If Single.TryParse(ntbSeismicTo.Text, decimalResult) = False Then
                MessageBox.Show("The ending seismic range is invalid.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        ' Test the acoustic range.
        If rbAcousticFrom.Checked Then
            If Single.TryParse(ntbAcousticFrom.Text, decimalResult) = False Then
                MessageBox.Show("The starting acoustic range is invalid.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If Single.TryParse(ntbAcousticTo.Text, decimalResult) = False Then
                MessageBox.Show("The ending acoustic range is invalid.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        ' Finished processing.
        Return True
    End Function

    ''' <summary>
    ''' Browse for a folder.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by Click event.</param>
    ''' <param name="e">Normal parameter required by Click event.</param>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The dialog starts at the last saved search folder, and a chosen folder is stored in
        ' settings at once.
        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = "Select the root folder to begin the search."
                .SelectedPath = My.Settings.SearchFolder
                If .ShowDialog() = DialogResult.OK Then
                    tbFolder.Text = .SelectedPath
                    My.Settings.SearchFolder = .SelectedPath
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Cancel processing and close the form.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by Click event.</param>
    ''' <param name="e">Normal parameter required by Click event.</param>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        enableControls(True)
        tbResults.Clear()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enable/disable date range when selected.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by CheckedChanged event.</param>
    ''' <param name="e">Normal parameter required by CheckedChanged event.</param>
    Private Sub rbButtonDateAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbDateAll.CheckedChanged
        ' The From and All buttons share a panel, so toggling either one raises CheckedChanged on
        ' All; one handler per pair is enough.
        dtpDateFrom.Enabled = rbDateFrom.Checked
        dtpDateTo.Enabled = rbDateFrom.Checked
    End Sub

    ''' <summary>
    ''' Enable/disable time range when selected.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by CheckedChanged event.</param>
    ''' <param name="e">Normal parameter required by CheckedChanged event.</param>
    Private Sub rbButtonTimeAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbTimeAll.CheckedChanged
        dtpTimeFrom.Enabled = rbTimeFrom.Checked
        dtpTimeTo.Enabled = rbTimeFrom.Checked
    End Sub

    ''' <summary>
    ''' Enable/disable seismic range when selected.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by CheckedChanged event.</param>
    ''' <param name="e">Normal parameter required by CheckedChanged event.</param>
    Private Sub rbButtonSeismicAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbSeismicAll.CheckedChanged
        ntbSeismicFrom.Enabled = rbSeismicFrom.Checked
        ntbSeismicTo.Enabled = rbSeismicFrom.Checked
    End Sub

    ''' <summary>
    ''' Enable/disable acoustic range when selected.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by CheckedChanged event.</param>
    ''' <param name="e">Normal parameter required by CheckedChanged event.</param>
    Private Sub rbButtonAcousticAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbAcousticAll.CheckedChanged
        ntbAcousticFrom.Enabled = rbAcousticFrom.Checked
        ntbAcousticTo.Enabled = rbAcousticFrom.Checked
    End Sub

    ''' <summary>
    ''' Save the search criteria.
    ''' </summary>
    ''' <param name="sender">Normal parameter required by CheckedChanged event.</param>
    ''' <param name="e">Normal parameter required by CheckedChanged event.</param>
    Private Sub cbIncludeSubdirectories_CheckedChanged(sender As Object, e As EventArgs) Handles cbIncludeSubdirectories.CheckedChanged
        My.Settings.SearchSubdirectories = cbIncludeSubdirectories.Checked
    End Sub

    ''' <summary>
    ''' Enable/disable the appropriate buttons.
    ''' </summary>
    ''' <param name="value">Boolean that specifies if the controls are enabled.</param>
    Private Sub enableControls(ByVal value As Boolean)
        inProcess = Not value
        ' cancelFind is the inverse of the busy state. It is True whenever the controls are
        ' enabled, so the Cancel button, which calls this with True, is what makes a running scan
        ' stop at its next check.
        cancelFind = value
        btnStart.Enabled = value
        btnCancel.Enabled = Not value
        ' Disabling the layout panels disables every filter control inside them. Start and Cancel
        ' sit outside them and are set on their own.
        tlp1.Enabled = value
        tlp2.Enabled = value
    End Sub

End Class
