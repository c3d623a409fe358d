' Runs the review form's export and tool commands: each menu or toolbar handler first checks that
' the grid has records, or that records are selected, then opens a modal dialog or works through
' the grid. The upload path starts in tsmCDC_Click, which walks the rows of dgvRecords whose
' Selected cell is 1 and passes each one to doCDCUpload. That method reads the row's file, calls
' CommonFunctions.getSummary, fills a new database row from the shared summary dictionary and
' pushes it through a MySqlDataAdapter. The handlers share recordsSelected, summary and the grid's
' Record, Path, Type, Status and Date cells. pbReview_Resize redraws the current record whenever
' the picture box is resized, and enableControls switches the form between its idle and busy
' states.
Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    Private Sub tsmiDataExport_Click(sender As Object, e As EventArgs) Handles tsmiDataExport.Click

        ' Export needs at least one row in the grid, and this is checked before the file type.
        If (dgvRecords.Rows.Count = 0) Then
            MessageBox.Show("There are no records.", "Data Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Only a summary Type of exactly "Waveform" opens the export dialog; any other type gets
        ' the message instead.
        If (summary("Type") = "Waveform") Then
            DRARONIADataExport.ShowDialog()
        Else
            MessageBox.Show("This menu selection can only be used with a waveform data file.", "Non-Waveform Data File", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsmCDC_Click(sender As Object, e As EventArgs) Handles tsmiCDC.Click
        ' An upload needs at least one selected record and a non-empty stored user name and
        ' password. With no selected records the second branch always wins; with records selected
        ' but either credential empty, the credentials warning is shown.
        If (recordsSelected > 0 And My.Settings.CDCUserName.Length > 0 And My.Settings.CDCPassword.Length > 0) Then
            ' Cancelling the station dialog skips the whole upload, and no progress or status is
            ' changed.
            If (SelectCDCStation.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Cursor = Cursors.WaitCursor
                pbProgress.Value = 0
                ' The bar advances by one for each uploaded row, so its maximum is the
                ' selected-record count.
                pbProgress.Maximum = recordsSelected

                For Each currentRow As DataGridViewRow In dgvRecords.Rows
                    If (currentRow.Cells("Selected").Value = 1) Then
                        pbProgress.Value += 1
                        ' The loop runs on the UI thread, so DoEvents lets the bar and status
                        ' label repaint between uploads.
                        My.Application.DoEvents()

                        lblStatus.Text = "Uploading " & currentRow.Cells("Record").Value & " to CDC."
                        My.Application.DoEvents()

                        ' doCDCUpload catches and shows its own errors, so a failed row does not
                        ' stop the loop, and "Upload Complete!" still appears afterwards.
                        doCDCUpload(currentRow)
                    End If
                Next currentRow

                pbProgress.Value = 0
                Me.Cursor = Cursors.Default
                MessageBox.Show("Upload Complete!", "Upload to CDC", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf (recordsSelected = 0) Then
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("There CDC credentials are invalid.", "CDC Credentials", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub doCDCUpload(myRow As DataGridViewRow)
        Try
            Dim myConn As New MySql.Data.MySqlClient.MySqlConnection
            ' Each call builds its own connection from the stored CDC settings, and the adapter
            ' opens and closes it around Fill and Update.
            Dim myConnString As String = "Server=" & My.Settings.CDCServer & ";Database=" & My.Settings.CDCDatabase & ";Uid=" & My.Settings.CDCUserName & ";Password=" & My.Settings.CDCPassword
            myConn.ConnectionString = myConnString
            ' The SELECT gives the DataSet the records table's columns for NewRow and gives the
            ' command builder the text from which it derives the INSERT. Fetched rows stay
            ' Unchanged, so Update sends only the added row.
            Dim command As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM records WHERE stationid=" & CStr(cdcStationID), myConn)
            Dim myData As New DataSet
            Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter(command)

            '  now we populate it with the DataAdapter.Fill function
            myAdapter.Fill(myData, "records")

            ' we create a command builder for the DataAdapter
            Dim mybuilder As New MySql.Data.MySqlClient.MySqlCommandBuilder(myAdapter)
            ' OverwriteChanges makes any generated UPDATE or DELETE match on the key alone; here
            ' only an INSERT is issued.
            mybuilder.ConflictOption = ConflictOption.OverwriteChanges

            ' create a new row 
            Dim changedRow As DataRow
            changedRow = myData.Tables("records").NewRow
            changedRow("stationid") = cdcStationID

            ' Any Type that does not contain "Heartbeat" is treated as an event file and uploaded
            ' with its parsed fields and raw bytes.
            If (myRow.Cells("Type").Value.ToString.Contains("Heartbeat") = False) Then
                Dim eventTItle As String = ""
                If (myRow.Cells("Record").Value.ToString.Contains(".proevt")) Then
                    eventTItle = "proevt"
                ElseIf (myRow.Cells("Record").Value.ToString.Contains(".prohst")) Then
                    eventTItle = "prohst"
                ElseIf (myRow.Cells("Record").Value.ToString.Contains(".evt")) Then
                    eventTItle = "evt"
                ElseIf (myRow.Cells("Record").Value.ToString.Contains(".hst")) Then
                    eventTItle = "hst"
                End If

                ' The whole file is read once, and the same bytes go to getSummary and later into
                ' recorddata.
                Dim myFileData As Byte() = My.Computer.FileSystem.ReadAllBytes(myRow.Cells("Path").Value)
                If (CommonFunctions.getSummary(myRow.Cells("Path").Value, myFileData) = True) Then

                End If

                changedRow("instrumenttype") = summary("Seismograph")
                changedRow("eventtype") = summary("Type")
                changedRow("sn") = summary("SN")
                changedRow("event") = summary("EventNumber")
                changedRow("eventdatetime") = summary("RecordDate")
                changedRow("seismicunits") = summary("SeisUnits")
                changedRow("radialpeak") = summary("MaxR")
                changedRow("verticalpeak") = summary("MaxV")
                changedRow("transversepeak") = summary("MaxT")
                ' Convert.ToBoolean needs text such as "True" or "False"; any other AirOff value
                ' throws into the Catch and this row is not uploaded.
                If (Convert.ToBoolean(summary("AirOff")) = False) Then
                    changedRow("airoff") = 0
                    changedRow("airunits") = summary("AirUnits")
                    ' The units decide the source of the air peak: "dB" takes MaxdB, and any other
                    ' unit takes MaxA.
                    If (summary("AirUnits") = "dB") Then
                        changedRow("airpeak") = summary("MaxdB")
                    Else
                        changedRow("airpeak") = summary("MaxA")
                    End If
                    changedRow("airhz") = summary("AHz")
                    changedRow("airtrig") = summary("AirTrig")
                    changedRow("acousticgain") = summary("AcousticGain")
                    If (Convert.ToBoolean(summary("AWeighted")) = False) Then
                        ' Flags are stored as 0 or 1 integers rather than booleans.
                        changedRow("aweighted") = 0
                    Else
                        changedRow("aweighted") = 1
                    End If
                Else
                    ' With the air channel off, the other air columns are left at the new row's
                    ' column defaults.
                    changedRow("airoff") = 1
                End If

                changedRow("radialhz") = summary("RHz")
                changedRow("verticalhz") = summary("VHz")
                changedRow("transversehz") = summary("THz")
                changedRow("seistrig") = summary("SeisTrig")

                ' Only waveform records carry a duration; every other type stores 0.
                If (summary("Type") = "Waveform") Then
                    changedRow("duration") = summary("Duration")
                Else
                    changedRow("duration") = 0
                End If

                changedRow("pretrigger") = summary("PreTrigger")
                changedRow("samplerate") = summary("Samplerate")
                ' Samples is written whenever Interval exists, but a non-numeric Interval leaves
                ' hstinterval at its default.
                If (summary.ContainsKey("Interval")) Then
                    If (IsNumeric(summary("Interval"))) Then
                        changedRow("hstinterval") = summary("Interval")
                    End If
                    changedRow("hstsamples") = summary("Samples")
                End If
                changedRow("voltage") = summary("Voltage")
                changedRow("seismicgain") = summary("SeismicGain")
                If (summary.ContainsKey("Comments")) Then
                    changedRow("comments") = summary("Comments")
                End If
                changedRow("headings") = summary("RecordHeadings")

                ' The raw file is stored beside the parsed fields, so the full record can be read
                ' back from the database.
                changedRow("recorddata") = myFileData

                ' An empty status becomes "Okay"; any other status is stored as it is.
                If (summary("Status").Length = 0) Then
                    changedRow("status") = "Okay"
                Else
                    changedRow("status") = summary("Status")
                End If
                changedRow("calibrationdate") = summary("CalibrationDateSeis")
            Else
                ' A heartbeat file holds only its date, so its row has no serial number; the
                ' station tells whose it is.
                changedRow("sn") = DBNull.Value
                ' The event time comes from the grid's Date cell, not from the file.
                changedRow("eventdatetime") = myRow.Cells("Date").Value
                changedRow("status") = "Heartbeat"
            End If

            ' add the row to the DataSet
            myData.Tables("records").Rows.Add(changedRow)

            ' update the database
            myAdapter.Update(myData.Tables("records"))
            ' any errors will return an error message

        Catch ex As Exception
            ' The error is shown and swallowed, so the calling loop carries on with the next
            ' selected row.
            MessageBox.Show(ex.Message, "Upload to CDC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub tsbCombineCurves_Click(sender As Object, e As EventArgs) Handles tsbCombineCurves.Click, tsmiCombineCurves.Click
        ' Combining curves needs dsCurves to hold a Titles table, and this is checked before the
        ' selection count.
        If (dsCurves.Tables("Titles") Is Nothing) Then
            MessageBox.Show("Unable to populate curves list.", "Curves List", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If (recordsSelected > 0) Then
                CombineCurves.ShowDialog()
                ' A modal dialog is not disposed when it closes; disposing it here means the next
                ' use of the default instance creates a fresh form.
                CombineCurves.Dispose()
            Else
                MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub tsbAnalyzeRecords_Click(sender As Object, e As EventArgs) Handles tsbAnalyzeRecords.Click, tsmiAnalyzeRecords.Click
        If (recordsSelected > 0) Then
            Analyze.ShowDialog()
            Analyze.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsbAddRegression_Click(sender As Object, e As EventArgs) Handles tsbAddRegression.Click, tsmiAddRegression.Click
        If (recordsSelected > 0) Then
            AddToRegression.ShowDialog()
            AddToRegression.Dispose()
        Else
            MessageBox.Show("There are no records selected.", "No Selected Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub pbReview_Resize(sender As Object, e As EventArgs) Handles pbReview.Resize
        ' With no current row nothing changes, and the existing background image stays.
        If (dgvRecords.CurrentRow IsNot Nothing) Then
            ' A heartbeat row has no status.
            If (Convert.ToString(dgvRecords.CurrentRow.Cells("Status").Value).Contains("Okay")) Then
                Dim myData As Byte() = My.Computer.FileSystem.ReadAllBytes(dgvRecords.CurrentRow.Cells("Path").Value)
                Dim temp As Image = Nothing

                drawImage(myData, "Review", dgvRecords.CurrentRow.Cells("Path").Value, temp)
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never shows a disposed image.
                Dim oldImage As Image = pbReview.BackgroundImage
                pbReview.BackgroundImage = temp
                If (oldImage IsNot Nothing) Then
                    oldImage.Dispose()
                End If
            Else
                ' Rows without an "Okay" status show a blank picture box.
                pbReview.BackgroundImage = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passing False puts the form in its busy state: menus, toolbar, browsing, loading, closing
    ''' and record-type choices are disabled, and Cancel is enabled. Passing True reverses each of
    ''' these.
    ''' </summary>
    Private Sub enableControls(value As Boolean)
        MenuStrip1.Enabled = value
        ToolStrip1.Enabled = value
        btnBrowse.Enabled = value
        btnLoadRecords.Enabled = value
        btnClose.Enabled = value
        btnCancel.Enabled = Not value
        rbStandardRecords.Enabled = value
        rbAdvancedRecords.Enabled = value
    End Sub

    ''' <summary>
    ''' Because doProcess is ByRef, a method called through this delegate can change the caller's
    ''' flag as well as receive the message.
    ''' </summary>
    Public Delegate Sub myDelegate(ByVal msg As String, ByRef doProcess As Boolean)

End Class
