' Copies, moves or deletes the records checked in the dgvRecords grid, and exports checked records
' as delimited text or XML files. manageSelectedRecords picks the operation from the control that
' raised the event and asks for a folder or a confirmation. It then hands a list of strings to the
' bwManage background worker. The worker walks the grid from the last row to the first and reports
' each step, so ProgressChanged updates the label and progress bar and removes rows.
' RunWorkerCompleted then resets state and reloads the file list. The save paths run on the UI
' thread, calling DoEvents between records, and every path resets the shared cancelProcess flag to
' False when it ends.
Imports System.IO
Imports System.Xml

Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The branch taken depends on sender being one of the copy, move or delete toolbar buttons or
    ''' menu items. The progress bar's Maximum is set to recordsSelected so that each finished row
    ''' can add one step. Nothing starts when no record is checked.
    ''' </summary>
    Private Sub manageSelectedRecords(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If recordsSelected > 0 Then
                pbProgress.Value = 0
                pbProgress.Maximum = recordsSelected

                If ((sender Is tsbCopyRecords) Or (sender Is tsbMoveRecords) Or (sender Is tsmiCopyRecords) Or (sender Is tsmiMoveRecords)) Then
                    'Move or Copy selected records
                    Using fbdManage As New FolderBrowserDialog
                        With fbdManage
                            If ((sender Is tsbCopyRecords) Or (sender Is tsmiCopyRecords)) Then
                                .Description = "Select folder to copy selected records"
                            Else
                                .Description = "Select folder to move selected records"
                            End If
                            .SelectedPath = My.Settings.DataFolder
                            If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                                ' Copying or moving into the data folder itself would target the
                                ' very files being processed, so that choice is rejected and no
                                ' worker is started.
                                If (.SelectedPath = My.Settings.DataFolder) Then
                                    MessageBox.Show("The destination folder must be different than the source folder.", "Destination Folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    getSelectedRecords()

                                    ' DoWork reads this list by position: index 0 holds the
                                    ' operation name ("Copy" or "Move"), and index 1 holds the
                                    ' destination folder. The strings must match DoWork's
                                    ' comparisons exactly.
                                    Dim selectArgs As New List(Of String)
                                    If ((sender Is tsbCopyRecords) Or (sender Is tsmiCopyRecords)) Then
                                        selectArgs.Add("Copy")
                                    Else
                                        selectArgs.Add("Move")
                                    End If
                                    selectArgs.Add(fbdManage.SelectedPath)

                                    Cursor = Cursors.WaitCursor
                                    dgvRecords.FirstDisplayedScrollingRowIndex = 0

                                    ' A fresh worker is created for each run. Because bwManage is
                                    ' bound through Handles clauses, assigning a new instance
                                    ' rewires DoWork, ProgressChanged and RunWorkerCompleted to
                                    ' it.
                                    bwManage = New System.ComponentModel.BackgroundWorker
                                    bwManage.WorkerReportsProgress = True
                                    bwManage.WorkerSupportsCancellation = True
                                    ' RunWorkerAsync returns at once, so the wait cursor stays
                                    ' until manageFinished restores it.
                                    bwManage.RunWorkerAsync(selectArgs)
                                End If
                            End If
                        End With
                    End Using
                ElseIf ((sender Is tsbDeleteRecords) Or (sender Is tsmiDeleteRecords)) Then
                    ' Button2 (No) is the default, so pressing Enter on this prompt does not
                    ' delete anything.
                    If (MessageBox.Show("Deleted the selected records? Are you sure?", "Delete Selected Records", MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                        getSelectedRecords()

                        Dim selectArgs As New List(Of String)
                        ' A delete run carries only the operation name. DoWork treats any value
                        ' other than "Copy" or "Move" as a delete.
                        selectArgs.Add("Delete")

                        Cursor = Cursors.WaitCursor
                        bwManage = New System.ComponentModel.BackgroundWorker
                        bwManage.WorkerReportsProgress = True
                        bwManage.WorkerSupportsCancellation = True
                        bwManage.RunWorkerAsync(selectArgs)
                    End If
                End If
            Else
                MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' After a failure, the bar, status and cancel flag are reset so that the next run
            ' starts clean.
            pbProgress.Value = 0
            lblStatus.Text = "Status: Process Error"
            cancelProcess = False

            MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.manageSelectedRecords", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bwManage_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwManage.DoWork
        Dim selectArgs As List(Of String) = CType(e.Argument, List(Of String))
        If ((selectArgs(0) = "Copy") Or (selectArgs(0) = "Move")) Then
            ' Rows are visited from the last to the first so that removing a finished row does not
            ' shift the indexes still to come. For example, with rows 1 and 3 checked in five
            ' rows, row 3 is removed first and row 1 keeps index 1.
            For i As Integer = (dgvRecords.Rows.Count - 1) To 0 Step -1
                ' The flag is checked once per row, so a row already being copied or moved
                ' finishes before the loop stops.
                If cancelProcess Then Exit For
                If dgvRecords.Rows(i).Cells("Selected").Value = 1 Then
                    Dim doProcess As Boolean = True

                    ' The source is the full path in the Path column, and the destination is the
                    ' chosen folder joined with the Record column value.
                    If My.Computer.FileSystem.FileExists(selectArgs(1) + "\" + dgvRecords.Rows(i).Cells("Record").Value) Then
                        Dim msg As String = "The record " & dgvRecords.Rows(i).Cells("Record").Value & " already exists in the destination folder. Overwrite this record?"
                        Dim invokeArgs As Object() = New Object() {msg, doProcess}
                        ' Invoke runs showMessage on the form's thread and blocks the worker until
                        ' the user answers. The ByRef doProcess result is read back from slot 1 of
                        ' the argument array, so myDelegate must match showMessage's parameters.
                        Invoke(New myDelegate(AddressOf showMessage), invokeArgs)
                        doProcess = CBool(invokeArgs(1))
                    End If

                    If doProcess Then
                        If selectArgs(0) = "Copy" Then
                            ' The row index travels in the ProgressPercentage slot, and the
                            ' handler uses it as a row index, not a percentage. The status message
                            ' is sent before the copy, and "Copy" is sent after it to advance the
                            ' bar.
                            bwManage.ReportProgress(i, "copystatus")
                            ' Overwrite is True because an existing destination file only reaches
                            ' this line after the user answered Yes.
                            My.Computer.FileSystem.CopyFile(dgvRecords.Rows(i).Cells("Path").Value, selectArgs(1) + "\" + dgvRecords.Rows(i).Cells("Record").Value, True)
                            bwManage.ReportProgress(i, "Copy")
                        Else
                            bwManage.ReportProgress(i, "movestatus")
                            My.Computer.FileSystem.MoveFile(dgvRecords.Rows(i).Cells("Path").Value, selectArgs(1) + "\" + dgvRecords.Rows(i).Cells("Record").Value, True)
                            ' A moved file has left the data folder, so its row is removed and
                            ' fileCount is lowered. manageFinished tests fileCount to decide
                            ' whether any row is left to select.
                            bwManage.ReportProgress(i, "Remove")
                            fileCount -= 1
                        End If
                    End If
                End If
            Next
        Else
            ' Deletion asks nothing per file; the single confirmation in manageSelectedRecords
            ' covers every checked row.
            For i As Integer = (dgvRecords.Rows.Count - 1) To 0 Step -1
                If cancelProcess Then Exit For
                If dgvRecords.Rows(i).Cells("Selected").Value = 1 Then
                    bwManage.ReportProgress(i, "delete")
                    My.Computer.FileSystem.DeleteFile(dgvRecords.Rows(i).Cells("Path").Value)
                    bwManage.ReportProgress(i, "Remove")
                    fileCount -= 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' When reached through the worker's Invoke, this runs on the UI thread. Its default button is
    ''' No, so Enter alone does not overwrite.
    ''' </summary>
    Private Sub showMessage(ByVal msg As String, ByRef doProcess As Boolean)
        Dim choice As DialogResult = MessageBox.Show(msg, "Replace Record", MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        ' Yes leaves doProcess as passed in (True), No skips only this record, and Cancel skips
        ' this record and sets cancelProcess, which the worker loop checks at the top of its next pass.
        If choice = Windows.Forms.DialogResult.No Then
            doProcess = False
        ElseIf choice = Windows.Forms.DialogResult.Cancel Then
            doProcess = False
            cancelProcess = True
        End If
    End Sub

    Private Sub bwManage_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwManage.ProgressChanged
        ' "Remove" drops the row at the reported index and advances the bar. The bar is capped at
        ' Maximum because a ProgressBar throws when Value is set above Maximum.
        If ((e.ProgressPercentage >= 0) And (e.UserState = "Remove")) Then
            dgvRecords.Rows.RemoveAt(e.ProgressPercentage)
            If pbProgress.Value < pbProgress.Maximum Then pbProgress.Value += 1
        ElseIf e.UserState = "Copy" Then
            If pbProgress.Value < pbProgress.Maximum Then pbProgress.Value += 1
        ElseIf e.UserState = "copystatus" Then
            ' Status messages are reported before the matching "Remove", so the row is still
            ' present when its Record name is read here.
            lblStatus.Text = "Copying file: " & dgvRecords.Rows(e.ProgressPercentage).Cells("Record").Value
        ElseIf e.UserState = "movestatus" Then
            lblStatus.Text = "Moving file: " & dgvRecords.Rows(e.ProgressPercentage).Cells("Record").Value
        ElseIf e.UserState = "delete" Then
            lblStatus.Text = "Deleting file: " & dgvRecords.Rows(e.ProgressPercentage).Cells("Record").Value
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork returns, including after a cancel.
    ''' </summary>
    Private Sub bwManage_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwManage.RunWorkerCompleted
        manageFinished()
    End Sub

    ''' <summary>
    ''' The finished or canceled message is chosen from cancelProcess before the flag is cleared.
    ''' The list is then reloaded from the data folder, so the grid shows what remains on disk.
    ''' </summary>
    Private Sub manageFinished()
        Cursor = Cursors.Default
        If Not cancelProcess Then
            lblStatus.Text = "Status: Process Finished"
        Else
            lblStatus.Text = "Status: Process Canceled"
        End If
        cancelProcess = False
        pbProgress.Value = 0
        getSelectedRecords()
        getFiles(My.Settings.DataFolder)
        If fileCount > 0 Then
            ' Selecting row 0 needs at least one row. With no files left, the preview image is
            ' cleared instead.
            dgvRecords.CurrentCell = dgvRecords.Rows(0).Cells(0)
        Else
            pbReview.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item mirror each other, and vbCr splits the button text over
    ''' two lines. Setting tsmiShowThumbnails.Checked raises its handler, which sets the button back
    ''' to the same value; since the value is unchanged, no further event fires.
    ''' </summary>
    Private Sub tsbShowThumbnails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbShowThumbnails.CheckedChanged
        If tsbShowThumbnails.Checked Then
            tsbShowThumbnails.Text = "Thumbnails" & vbCr & "Visible"
        Else
            tsbShowThumbnails.Text = "Thumbnails" & vbCr & "Hidden"
        End If
        My.Settings.ShowThumbnails = tsbShowThumbnails.Checked
        tsmiShowThumbnails.Checked = tsbShowThumbnails.Checked
    End Sub

    Private Sub tsmiShowThumbnails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiShowThumbnails.CheckedChanged
        If tsbShowThumbnails.Checked Then
            tsbShowThumbnails.Text = "Thumbnails" & vbCr & "Visible"
        Else
            tsbShowThumbnails.Text = "Thumbnails" & vbCr & "Hidden"
        End If
        tsbShowThumbnails.Checked = tsmiShowThumbnails.Checked
        My.Settings.ShowThumbnails = tsmiShowThumbnails.Checked
    End Sub

    ''' <summary>
    ''' The SaveAs dialog is prefilled from the stored settings. The choices are written back and
    ''' persisted only on OK. Disposing the default form instance makes the next use create a fresh
    ''' dialog.
    ''' </summary>
    Private Sub SaveAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSaveAsText.Click, tsbSaveAsText.Click
        If recordsSelected > 0 Then
            If My.Settings.SaveAsType = "Text" Then
                SaveAs.rbText.Checked = True
            Else
                SaveAs.rbXML.Checked = True
            End If
            If My.Settings.SaveAsDelimiter = "Comma" Then
                SaveAs.rbComma.Checked = True
            Else
                SaveAs.rbTab.Checked = True
            End If
            If SaveAs.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SaveAs.rbText.Checked Then
                    If SaveAs.rbComma.Checked Then
                        My.Settings.SaveAsDelimiter = "Comma"
                    Else
                        My.Settings.SaveAsDelimiter = "Tab"
                    End If
                    My.Settings.SaveAsType = "Text"
                    saveAsText()
                Else
                    My.Settings.SaveAsType = "XML"
                    saveAsXML()
                End If
                My.Settings.Save()
            End If
            SaveAs.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' getFolder returning Nothing means the user chose no folder, and nothing is written or
    ''' changed.
    ''' </summary>
    Private Sub saveAsText()
        Try
            Dim exportFolder As String = ""
            Dim delim As String = ""
            If My.Settings.SaveAsDelimiter = "Comma" Then
                exportFolder = "Save selected records as comma delimited text file"
                delim = ","
            Else
                exportFolder = "Save selected records as tab delimited text file"
                delim = vbTab
            End If

            Dim selectFolder As String = getFolder(exportFolder)
            If selectFolder IsNot Nothing Then
                ' Once "do for all" is ticked, later duplicates skip the dialog and reuse the last
                ' answer. Answering Yes with the box ticked overwrites every later existing file.
                ' Answering No with it ticked skips every existing file while new ones are still
                ' written.
                Dim dupOverwrite As Boolean = False
                Dim doAll As DialogResult = Windows.Forms.DialogResult.Yes
                enableControls(False)

                pbProgress.Value = 0
                pbProgress.Maximum = recordsSelected

                For Each drwVisible As DataGridViewRow In dgvRecords.Rows
                    If cancelProcess Then Exit For
                    If drwVisible.Cells("Selected").Value = 1 Then
                        ' The output name is the source file name with its extension changed. For
                        ' example, a source ending in abc.dat becomes abc.txt in the chosen
                        ' folder.
                        Dim newFile As String = selectFolder & "\" & My.Computer.FileSystem.GetName(Path.ChangeExtension(drwVisible.Cells("Path").Value, "txt"))
                        If (My.Computer.FileSystem.FileExists(newFile) And Not dupOverwrite) Then
                            DuplicateFile.lblMsg.Text = "The file " & newFile & " already exists. Which of the following options would you Like To Do?"
                            doAll = DuplicateFile.ShowDialog()
                            dupOverwrite = DuplicateFile.cbDoForAll.Checked
                            DuplicateFile.Dispose()
                        End If

                        If (doAll = Windows.Forms.DialogResult.Yes) Or Not My.Computer.FileSystem.FileExists(newFile) Then
                            lblStatus.Text = "Status: Writing text file for " & drwVisible.Cells("Record").Value
                            pbProgress.Value += 1
                            ' DoEvents lets the label and progress bar repaint while the loop
                            ' holds the UI thread.
                            My.Application.DoEvents()

                            Dim binPrint As Byte() = My.Computer.FileSystem.ReadAllBytes(drwVisible.Cells("Path").Value)
                            ' When getSummary returns False, no file is written for the record,
                            ' though the progress bar has already advanced.
                            If getSummary(drwVisible.Cells("Path").Value, binPrint) Then
                                ' Each record is written whole, as the preview shows it.
                                setWholeRecordWindow()
                                ' The summary type chooses the data reader, and any type other
                                ' than Waveform or Histogram is read by Mini_Seis.getBarData.
                                If summary("Type") = "Waveform" Then
                                    getWaveformData(LCase(drwVisible.Cells("Path").Value), binPrint)
                                ElseIf summary("Type") = "Histogram" Then
                                    getHistogramData(LCase(drwVisible.Cells("Path").Value), binPrint)
                                Else
                                    Mini_Seis.getBarData(binPrint)
                                End If
                                writeCommonHeader(newFile, delim, drwVisible.Cells("Path").Value)
                                Dim xtwData As XmlWriter = Nothing
                                ' In text mode, writeData receives a Nothing XmlWriter, the
                                ' delimiter and the mode string "Text". The XML export passes a
                                ' real writer and "XML" instead.
                                writeData(xtwData, drwVisible.Cells("Path").Value, newFile, delim, drwVisible.Cells("Status").Value, "Text")
                            End If
                        ElseIf (doAll = Windows.Forms.DialogResult.Cancel) Then
                            Exit For
                        End If
                    End If
                Next
                ' Clearing the flag keeps a cancel from this export from stopping the next one at
                ' its first row.
                cancelProcess = False
                pbProgress.Value = 0

                lblStatus.Text = "Status: Write finished."
                enableControls(True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.saveAsText", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same per-record flow as saveAsText, but gives each record its own indented
    ''' XmlWriter.
    ''' </summary>
    Private Sub saveAsXML()
        Try
            Dim selectFolder As String = getFolder("Save selected records as XML file")
            If selectFolder IsNot Nothing Then
                Dim dupOverwrite As Boolean = False
                Dim doAll As DialogResult = Windows.Forms.DialogResult.Yes
                enableControls(False)

                pbProgress.Value = 0
                pbProgress.Maximum = recordsSelected

                For Each drwVisible As DataGridViewRow In dgvRecords.Rows
                    If cancelProcess Then Exit For
                    If drwVisible.Cells("Selected").Value = 1 Then
                        ' The output name uses the source file name with an xml extension.
                        Dim newFile As String = selectFolder & "\" & My.Computer.FileSystem.GetName(Path.ChangeExtension(drwVisible.Cells("Path").Value, "xml"))
                        If (My.Computer.FileSystem.FileExists(newFile) And Not dupOverwrite) Then
                            DuplicateFile.lblMsg.Text = "The file " & newFile & " already exists. Which of the following options would you Like To Do?"
                            doAll = DuplicateFile.ShowDialog()
                            dupOverwrite = DuplicateFile.cbDoForAll.Checked
                            DuplicateFile.Dispose()
                        End If

                        If (doAll = Windows.Forms.DialogResult.Yes) Or Not My.Computer.FileSystem.FileExists(newFile) Then
                            pbProgress.Value += 1
                            lblStatus.Text = "Status: Writing text file for " & drwVisible.Cells("Record").Value
                            My.Application.DoEvents()

                            Dim binPrint As Byte() = My.Computer.FileSystem.ReadAllBytes(drwVisible.Cells("Path").Value)
                            If getSummary(drwVisible.Cells("Path").Value, binPrint) Then
                                setWholeRecordWindow()
                                If summary("Type") = "Waveform" Then
                                    getWaveformData(LCase(drwVisible.Cells("Path").Value), binPrint)
                                ElseIf summary("Type") = "Histogram" Then
                                    getHistogramData(LCase(drwVisible.Cells("Path").Value), binPrint)
                                Else
                                    Mini_Seis.getBarData(binPrint)
                                End If

                                Dim xtwSettings As New XmlWriterSettings()
                                xtwSettings.Indent = True

                                Dim xtwData As XmlWriter = XmlWriter.Create(newFile, xtwSettings)
                                Try
                                    writeXMLHeader(xtwData, newFile, drwVisible.Cells("Path").Value)

                                    writeData(xtwData, drwVisible.Cells("Path").Value, drwVisible.Cells("Path").Value, Nothing, drwVisible.Cells("Status").Value, "XML")
                                Finally
                                    ' Closing in Finally releases the output file even when
                                    ' writing throws, before the outer Catch reports the error.
                                    xtwData.Close()
                                End Try
                            End If
                        ElseIf (doAll = Windows.Forms.DialogResult.Cancel) Then
                            Exit For
                        End If
                    End If
                Next
                cancelProcess = False
                pbProgress.Value = 0

                lblStatus.Text = "Status: Write finished."
                enableControls(True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.saveAsXML", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsbAddHeadings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiStoreHeadings.Click, tsbAddHeadings.Click
        If recordsSelected > 0 Then
            AddHeadings.Text = "Add Headings"
            AddHeadings.ShowDialog()
            AddHeadings.Dispose()
            ' The current row is reloaded so that headings added in the dialog show at once.
            loadData(dgvRecords.CurrentRow)
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsbPrintRecords_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiPrintRecords.Click, tsbPrintRecords.Click
        If recordsSelected > 0 Then
            PrintRecords.ShowDialog()
            PrintRecords.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsbSummaryReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiSummaryReport.Click, tsbSummaryReport.Click
        ' In the non-advanced mode, SummarySetup must return OK before the report opens. In the
        ' advanced mode, the report opens directly.
        If (recordsSelected > 0) And Not useAdvanced Then
            If SummarySetup.ShowDialog = Windows.Forms.DialogResult.OK Then
                SummaryReport.ShowDialog()
                SummaryReport.Dispose()
            End If
            SummarySetup.Dispose()
        ElseIf (recordsSelected > 0) And useAdvanced Then
            SummaryReport.ShowDialog()
            SummaryReport.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsbGraphPeaks_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsmiGraphPeaks.Click, tsbGraphPeaks.Click
        If recordsSelected > 0 Then
            GraphPeaks.ShowDialog()
            GraphPeaks.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub dgvRecords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRecords.KeyDown
        'Select/Deselect record
        If e.KeyData = Keys.Enter Then
            ' Heartbeat rows cannot be checked. For other rows, 1 minus the value flips the
            ' Selected cell between 0 and 1, and getSelectedRecords is called after the flip.
            If dgvRecords.CurrentRow.Cells("Type").Value = "Heartbeat" Then Exit Sub
            dgvRecords.CurrentRow.Cells("Selected").Value = 1 - dgvRecords.CurrentRow.Cells("Selected").Value
            getSelectedRecords()
        End If
    End Sub
End Class
