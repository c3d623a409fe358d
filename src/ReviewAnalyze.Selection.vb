' Handles record previews and batch selection for the review form. When a grid row is entered,
' loadData reads the record file, checks its summary and status, and has drawImage build the
' preview. drawThumbnailOrder and doThumbnailDraw draw a thumbnail one band per channel, and share
' a ByRef counter that sets each band's position. Select and clear actions store a mode in
' selectType and start a BackgroundWorker that walks the grid and sends each change through
' ReportProgress, so cells, the progress bar and the status label change only in the UI-thread
' handlers. cancelProcess stops those loops, and every selection change ends with
' getSelectedRecords rebuilding the selected-row list and count.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports Seismograph_Data_Analysis_V13.CommonFunctions
Imports Seismograph_Data_Analysis_V13.CommonGraphics

Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a channel name to its column in wave, its scale, its colour and its pointer, then hands
    ''' off to doThumbnailDraw. The WF colour settings are used only when the summary type is
    ''' exactly Waveform, and the HI set for every other type. A name that matches no branch, or
    ''' whose channel is switched off or missing from summary, draws nothing and leaves currentIndex
    ''' unchanged, so later channels move up and no blank band is left.
    ''' </summary>
    Private Sub drawThumbnailOrder(ByVal myImage As Image, ByVal g As Graphics, ByVal wave(,) As Single, ByVal channels As Byte, ByVal channelName As String, ByRef currentIndex As Integer)
        ' draws a single channel to the screen in the proper order

        If summary("Type") = "Waveform" Then
            ' And does not short-circuit in VB, so AirOff is converted on every call that reaches
            ' this test, whatever the channel name.
            If channelName = "Acoustic #1" And Not Convert.ToBoolean(summary("AirOff")) Then
                ' Unweighted acoustic passes twice its peak as the scale, so MaxA 0.5 gives 1.0;
                ' A-weighted acoustic passes AcousticGain instead.
                If Not Convert.ToBoolean(summary("AWeighted")) Then
                    doThumbnailDraw(g, wave, 0, CSng(2 * summary("MaxA")), currentIndex, myImage, channels, My.Settings.WFColorAcoustic, summary("APointer"))
                Else
                    doThumbnailDraw(g, wave, 0, summary("AcousticGain"), currentIndex, myImage, channels, My.Settings.WFColorAcoustic, summary("APointer"))
                End If
            ElseIf channelName = "Radial #1" Then
                ' The three first-set geophone channels share one scale, twice the summary's PPV,
                ' so their traces are drawn against the same range.
                doThumbnailDraw(g, wave, 1, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.WFColorRadial, summary("RPointer"))
            ElseIf channelName = "Vertical #1" Then
                doThumbnailDraw(g, wave, 2, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.WFColorVertical, summary("VPointer"))
            ElseIf channelName = "Transverse #1" Then
                doThumbnailDraw(g, wave, 3, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.WFColorTransverse, summary("TPointer"))
            ElseIf channelName = "Acoustic #2" And Not Convert.ToBoolean(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
                doThumbnailDraw(g, wave, 4, CSng(2 * summary("MaxA2")), currentIndex, myImage, channels, My.Settings.WFColorAcoustic2, summary("APointer2"))
            ElseIf channelName = "Radial #2" And summary.ContainsKey("MaxR2") Then
                doThumbnailDraw(g, wave, 5, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.WFColorRadial2, summary("RPointer2"))
            ElseIf channelName = "Vertical #2" And summary.ContainsKey("MaxV2") Then
                doThumbnailDraw(g, wave, 6, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.WFColorVertical2, summary("VPointer2"))
            ElseIf channelName = "Transverse #2" And summary.ContainsKey("MaxT2") Then
                doThumbnailDraw(g, wave, 7, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.WFColorTransverse2, summary("TPointer2"))
            End If
        Else
            If channelName = "Acoustic #1" And Not Convert.ToBoolean(summary("AirOff")) Then
                If Not Convert.ToBoolean(summary("AWeighted")) Then
                    doThumbnailDraw(g, wave, 0, CSng(2 * summary("MaxA")), currentIndex, myImage, channels, My.Settings.HIColorAcoustic, summary("APointer"))
                Else
                    doThumbnailDraw(g, wave, 0, summary("AcousticGain"), currentIndex, myImage, channels, My.Settings.HIColorAcoustic, summary("APointer"))
                End If
            ElseIf channelName = "Radial #1" Then
                doThumbnailDraw(g, wave, 1, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.HIColorRadial, summary("RPointer"))
            ElseIf channelName = "Vertical #1" Then
                doThumbnailDraw(g, wave, 2, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.HIColorVertical, summary("VPointer"))
            ElseIf channelName = "Transverse #1" Then
                doThumbnailDraw(g, wave, 3, CSng(2 * summary("PPV")), currentIndex, myImage, channels, My.Settings.HIColorTransverse, summary("TPointer"))
            ElseIf channelName = "Acoustic #2" And Not Convert.ToBoolean(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
                doThumbnailDraw(g, wave, 4, CSng(2 * summary("MaxA2")), currentIndex, myImage, channels, My.Settings.HIColorAcoustic2, summary("APointer2"))
            ElseIf channelName = "Radial #2" And summary.ContainsKey("MaxR2") Then
                doThumbnailDraw(g, wave, 5, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.HIColorRadial2, summary("RPointer2"))
            ElseIf channelName = "Vertical #2" And summary.ContainsKey("MaxV2") Then
                doThumbnailDraw(g, wave, 6, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.HIColorVertical2, summary("VPointer2"))
            ElseIf channelName = "Transverse #2" And summary.ContainsKey("MaxT2") Then
                doThumbnailDraw(g, wave, 7, CSng(2 * summary("PPV2")), currentIndex, myImage, channels, My.Settings.HIColorTransverse2, summary("TPointer2"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each channel gets a horizontal band of height Height/(channels+1), whose top is currentIndex
    ''' times that height; a 500-pixel image with 4 channels gives 100-pixel bands, and index 2
    ''' starts at 200.
    ''' </summary>
    Private Sub doThumbnailDraw(ByVal g As Graphics, ByVal wave(,) As Single, ByVal channel As Integer, ByVal scale As Single, ByRef currentIndex As Integer, ByVal myImage As Image, ByVal channels As Integer, ByVal channelColor As Color, ByVal pointer As Integer)
        ' do the actual drawing of the thumbnail waveforms
        If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
            drawChannel(g, wave, channel, scale, CSng(currentIndex * myImage.Height / (channels + 1)), myImage.Width, CSng(myImage.Height / (channels + 1)), channelColor, pointer, 0, False)
        Else
            drawHistogramChannel(g, wave, channel, scale, CSng(currentIndex * myImage.Height / (channels + 0.5)), myImage.Width, CSng(myImage.Height / (channels + 1)), channelColor, pointer, 0)
        End If
        ' currentIndex is ByRef and is advanced here, so the caller's counter counts only channels
        ' that were actually drawn.
        currentIndex += 1
    End Sub

    ''' <summary>
    ''' Previews the row the user moves onto. Heartbeat rows have no image, so the picture is
    ''' cleared instead. Any failure while reading or drawing is shown in a message box instead of
    ''' leaving the event.
    ''' </summary>
    Private Sub dgvRecords_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRecords.RowEnter
        ' While the loading flag is set, no preview is made.
        If loading Then Exit Sub

        Try
            If Not dgvRecords.Rows(e.RowIndex).Cells("Type").Value.ToString.Contains("Heartbeat") Then
                loadData(dgvRecords.Rows(e.RowIndex))
            Else
                pbReview.BackgroundImage = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.dgvRecords.RowEnter",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole file named in the Path cell. getSummary must succeed before anything else is
    ''' done; if it returns False, the picture box keeps its previous image.
    ''' </summary>
    Private Sub loadData(ByVal dgvRow As DataGridViewRow)
        ' load data from either current extracted file or selected database record
        Dim theFile() As Byte = My.Computer.FileSystem.ReadAllBytes(dgvRow.Cells("Path").Value)

        If Not getSummary(dgvRow.Cells("Path").Value, theFile) Then Exit Sub
        ' Path is tested by substring, so .dtb or .bar anywhere in the path triggers the marker
        ' check.
        If dgvRow.Cells("Path").Value.Contains(".dtb") Or dgvRow.Cells("Path").Value.Contains(".bar") Then
            ' Code page 28591 is ISO-8859-1, which maps each byte to one character, so the text
            ' markers can be searched in the raw bytes.
            Dim fileDetails As String = Encoding.GetEncoding(28591).GetString(theFile)
            If fileDetails.Contains("OVERWRITTEN") Or fileDetails.Contains("BAD") Then
                pbReview.BackgroundImage = Nothing
                Exit Sub
            End If
        End If

        ' Only rows whose Status contains Okay are drawn; any other status clears the picture.
        If dgvRow.Cells("Status").Value.Contains("Okay") Then
            Dim myImage As Image = Nothing

            drawImage(theFile, "Review", dgvRow.Cells("Path").Value, myImage)

            ' The old image is disposed only after the new one is assigned, so the picture box
            ' never paints a disposed image and replaced bitmaps are released.
            Dim oldImage As Image = pbReview.BackgroundImage
            pbReview.BackgroundImage = myImage
            If (oldImage IsNot Nothing) Then oldImage.Dispose()
        Else
            pbReview.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that both worker loops test at the top of each row, so they stop at the next
    ''' row rather than at once.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        cancelProcess = True
        enableControls(True)
    End Sub

    ''' <summary>
    ''' Select and clear all follow one pattern: set the progress maximum, store the mode in
    ''' selectType for the worker to read, show the wait cursor, and start the worker.
    ''' RunWorkerAsync throws if that worker is still busy.
    ''' </summary>
    Private Sub SelectAll(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiSelectAll.Click,
                                                                                tsbSelectAll.Click
        pbProgress.Maximum = dgvRecords.Rows.Count
        selectType = "All"
        Me.Cursor = Cursors.WaitCursor
        bwSelect.RunWorkerAsync()
    End Sub

    Private Sub SelectHighlighted(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiSelectHighlighted.Click,
                                                                                        tsbSelectHighlighted.Click
        pbProgress.Maximum = dgvRecords.SelectedRows.Count
        selectType = "Highlighted"
        Me.Cursor = Cursors.WaitCursor
        bwSelect.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and reads the grid, but sends every change through ReportProgress.
    ''' ProgressPercentage carries a row index or a count, UserState carries a tag, and
    ''' bwSelect_ProgressChanged applies the change on the UI thread.
    ''' </summary>
    Private Sub bwSelect_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bwSelect.DoWork
        If selectType = "All" Then
            For Each row As DataGridViewRow In dgvRecords.Rows
                If cancelProcess Then
                    bwSelect.ReportProgress(0, "cancel")
                    Exit For
                End If
                ' Heartbeats and rows whose Status contains Bad are skipped, matching the rules in
                ' dgvRecords_CellContentClick.
                If row.Cells("Type").Value = "Heartbeat" Then
                    Continue For
                ElseIf row.Cells("Status").Value.ToString.Contains("Bad") Then
                    Continue For
                End If
                ' Three reports go out per row, in this order: mark the row, show its record
                ' number, advance the bar.
                bwSelect.ReportProgress(row.Index, "select")
                bwSelect.ReportProgress(0, row.Cells("Record").Value)
                ' In All mode the bar follows row.Index+1, so skipped rows still move it; after
                ' the last of 10 rows it reads 10 even if earlier rows were heartbeats.
                bwSelect.ReportProgress(row.Index + 1, "progress")
            Next
        Else
            ' In this mode the bar counts only rows actually marked, so skipped rows leave it
            ' short of the maximum taken from SelectedRows.Count.
            Dim i As Integer = 0
            For Each row As DataGridViewRow In dgvRecords.SelectedRows
                If cancelProcess Then
                    bwSelect.ReportProgress(0, "cancel")
                    Exit For
                End If
                If row.Cells("Type").Value = "Heartbeat" Then
                    Continue For
                ElseIf row.Cells("Status").Value.ToString.Contains("Bad") Then
                    Continue For
                End If
                bwSelect.ReportProgress(row.Index, "select")
                bwSelect.ReportProgress(0, row.Cells("Record").Value)
                i += 1
                bwSelect.ReportProgress(i, "progress")
            Next
        End If
    End Sub

    Private Sub bwSelect_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwSelect.ProgressChanged
        ' The UserState tag picks the action; any value other than the three tags is shown as a
        ' record number in the status label.
        If e.UserState = "progress" Then
            ' The guard keeps Value within Maximum, because ProgressBar throws on a larger value.
            If e.ProgressPercentage <= pbProgress.Maximum Then pbProgress.Value = e.ProgressPercentage
            Exit Sub
        ElseIf e.UserState = "cancel" Then
            lblStatus.Text = "Canceling selection... please wait"
        ElseIf e.UserState = "select" Then
            ' Selected holds 1 or 0, the same values that getSelectedRecords tests and the click
            ' toggle flips.
            dgvRecords.Rows(e.ProgressPercentage).Cells("Selected").Value = 1
        Else
            lblStatus.Text = "Status: Selecting Record " & e.UserState
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the loop ends, whether it finished or was cancelled, and rebuilds
    ''' the selection list so the count reflects what was marked.
    ''' </summary>
    Private Sub bwSelect_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwSelect.RunWorkerCompleted
        resetControls()
        lblStatus.Text = "Status: Selection Finished"
        Me.Cursor = Cursors.Default

        getSelectedRecords()
    End Sub

    Private Sub ClearAll(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiClearAll.Click,
                                                                                tsbClearAll.Click
        pbProgress.Maximum = dgvRecords.Rows.Count
        selectType = "All"
        Me.Cursor = Cursors.WaitCursor
        bwClear.RunWorkerAsync()
    End Sub

    Private Sub ClearHighlighted(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiClearHighlighted.Click,
                                                                                       tsbClearHighlighted.Click
        pbProgress.Maximum = dgvRecords.SelectedRows.Count
        selectType = "Highlighted"
        Me.Cursor = Cursors.WaitCursor
        bwClear.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Unlike bwSelect_DoWork, no rows are skipped, since setting Selected to 0 is valid for every
    ''' row.
    ''' </summary>
    Private Sub bwClear_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bwClear.DoWork
        If selectType = "All" Then
            For Each row As DataGridViewRow In dgvRecords.Rows
                If cancelProcess Then
                    bwClear.ReportProgress(0, "cancel")
                    Exit For
                End If

                bwClear.ReportProgress(row.Index, "clear")
                bwClear.ReportProgress(0, row.Cells("Record").Value)
                bwClear.ReportProgress(row.Index + 1, "progress")
            Next
        Else
            Dim i As Integer = 0
            For Each row As DataGridViewRow In dgvRecords.SelectedRows
                If cancelProcess Then
                    bwClear.ReportProgress(0, "cancel")
                    Exit For
                End If

                bwClear.ReportProgress(row.Index, "clear")
                bwClear.ReportProgress(0, row.Cells("Record").Value)
                i += 1
                bwClear.ReportProgress(i, "progress")
            Next
        End If
    End Sub

    Private Sub bwClear_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwClear.ProgressChanged
        If e.UserState = "progress" Then
            If e.ProgressPercentage <= pbProgress.Maximum Then pbProgress.Value = e.ProgressPercentage
            Exit Sub
        ElseIf e.UserState = "cancel" Then
            lblStatus.Text = "Canceling selection... please wait"
        ElseIf e.UserState = "clear" Then
            dgvRecords.Rows(e.ProgressPercentage).Cells("Selected").Value = 0
        Else
            lblStatus.Text = "Status: Clearing selection of Record " & e.UserState
        End If
    End Sub

    Private Sub bwClear_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwClear.RunWorkerCompleted
        resetControls()
        lblStatus.Text = "Status: Selection Clear Finished"
        Me.Cursor = Cursors.Default

        getSelectedRecords()
    End Sub

    ''' <summary>
    ''' Rebuilds dgvRows and recordsSelected from scratch on each call. It takes rows whose Selected
    ''' is 1 and whose Status lacks Bad, so the list and the count always agree, and then refreshes
    ''' the status strip.
    ''' </summary>
    Private Sub getSelectedRecords()
        recordsSelected = 0
        dgvRows = New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In dgvRecords.Rows
            If row.Cells("Selected").Value = 1 Then
                If Not row.Cells("Status").Value.ToString.Contains("Bad") Then
                    dgvRows.Add(row)
                    recordsSelected += 1
                End If
            End If
        Next

        updateStatusStrip()
    End Sub

    ''' <summary>
    ''' Column 0 is handled as the selection column; header clicks give a row index of -1 and are
    ''' ignored.
    ''' </summary>
    Private Sub dgvRecords_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRecords.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' Heartbeats and bad rows are forced back to 0 with a message rather than toggled.
        If e.ColumnIndex = 0 And dgvRecords.Rows(e.RowIndex).Cells("Type").Value.ToString.Contains("Heartbeat") Then
            MessageBox.Show("Cannot select a heartbeat.", "Heartbeat", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dgvRecords.Rows(e.RowIndex).Cells("Selected").Value = 0
        ElseIf e.ColumnIndex = 0 AndAlso dgvRecords.Rows(e.RowIndex).Cells("Status").Value.ToString.Contains("Bad") Then
            MessageBox.Show("Cannot select a bad record.", "Bad Record", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dgvRecords.Rows(e.RowIndex).Cells("Selected").Value = 0
        ElseIf e.ColumnIndex = 0 Then
            ' One minus the value flips 0 to 1 and 1 to 0.
            dgvRecords.Rows(e.RowIndex).Cells("Selected").Value = 1 - dgvRecords.Rows(e.RowIndex).Cells("Selected").Value
        End If
        ' The list is rebuilt after every content click, including clicks in other columns.
        getSelectedRecords()
    End Sub

    ''' <summary>
    ''' Shows the current row's properties in a modal dialog; an empty grid or a heartbeat row shows
    ''' none.
    ''' </summary>
    Private Sub Properties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiRecordProperties.Click,
                                                                                       tsbRecordProperties.Click
        If dgvRecords.Rows.Count = 0 Then Exit Sub

        If dgvRecords.CurrentRow.Cells("Type").Value = "Heartbeat" Then
            MessageBox.Show("There are no properties for a heartbeat.", "Heartbeat", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim myProperties As String = ""

        ' The branch follows the form's summary, not a value read from the current row.
        If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
            myProperties = CommonFunctions.waveformProperties(dgvRecords.CurrentRow.Cells("Record").Value)
        Else
            ' Histogram and Combo
            Dim theFile() As Byte = My.Computer.FileSystem.ReadAllBytes(dgvRecords.CurrentRow.Cells("Path").Value)
            ' Histogram and Combo records need getHistogramData run on the file before
            ' histogramProperties is called.
            getHistogramData(dgvRecords.CurrentRow.Cells("Path").Value, theFile)
            myProperties = CommonFunctions.histogramProperties(dgvRecords.CurrentRow.Cells("Record").Value)
        End If
        ' A Nothing result shows no dialog.
        If Not myProperties Is Nothing Then
            RecordProperties.showProperties(myProperties)
            ' ShowDialog blocks until the dialog closes, and the form is disposed right after.
            RecordProperties.ShowDialog()
            RecordProperties.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Six menu and toolbar handlers share one entry point, and sender is passed on unchanged to
    ''' manageSelectedRecords.
    ''' </summary>
    Private Sub CopyMoveDeleteRecords_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiMoveRecords.Click, tsmiCopyRecords.Click, tsmiDeleteRecords.Click, _
                                                        tsbMoveRecords.Click, tsbCopyRecords.Click, tsbDeleteRecords.Click
        manageSelectedRecords(sender, e)
    End Sub
End Class
