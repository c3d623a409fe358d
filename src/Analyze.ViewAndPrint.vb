' Handles the Analyze form's view menu actions: it checks the window and scale boxes, sets the
' linear acoustic scale, flips channel polarity in the sample data, resets the view, prints or
' previews records, changes headings, picks the analysis type and saves records as text or XML.
' Everything works on shared form state: the summary dictionary, the wave sample array,
' recordCounter for the current record and the polarity, scale and process-type fields. Most
' actions end by calling runAnalysis so the graph is redrawn from that state. Printing and preview
' first call testParameters, because it refreshes linearAcousticScale, which the page code passes
' to doPrint.
Imports System.Drawing.Printing

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Parameter Changes"

    ''' <summary>
    ''' Shows a warning and returns False at the first failing check, so later checks assume the
    ''' earlier ones passed; True means all passed. It also sets linearAcousticScale as a side
    ''' effect. For time-based records the window is in seconds, bounded below by
    ''' -PreTrigger/Samplerate and above by Samples/Samplerate: with PreTrigger 256, Samples 4096
    ''' and Samplerate 1024, valid times run from -0.25 s to 4 s.
    ''' </summary>
    Private Function testParameters() As Boolean

        'Validate the time windows.
        Dim single2test As Single
        ' The record type decides whether the two window boxes hold seconds from the trigger or
        ' calendar dates.
        Select Case summary("Type")
            Case "Waveform", "Simulation", "Cal" 'Time based
                'Test the starting time window.
                If tbWindowStart.TextLength = 0 Or Not Single.TryParse(tbWindowStart.Text, single2test) Then
                    MessageBox.Show("The starting time window is invalid.", "Starting Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                ' Times before the trigger are negative, so the pre-trigger sample count over the
                ' rate gives the earliest allowed time.
                If CDbl(tbWindowStart.Text) < -CDbl(summary("PreTrigger")) / CDbl(summary("Samplerate")) Then
                    MessageBox.Show("The starting time window is less than the pre-trigger.", "Starting Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDbl(tbWindowStart.Text) > CDbl(summary("Samples")) / CDbl(summary("Samplerate")) Then
                    MessageBox.Show("The starting time window is greater than the record time.", "Starting Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                'Test the ending time window.
                If tbWindowEnd.TextLength = 0 Or Not Single.TryParse(tbWindowEnd.Text, single2test) Then
                    MessageBox.Show("The ending time window is invalid.", "Ending Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDbl(tbWindowEnd.Text) < -CDbl(summary("PreTrigger")) / CDbl(summary("Samplerate")) Then
                    MessageBox.Show("The ending time window is less than the pre-trigger.", "Ending Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDbl(tbWindowEnd.Text) > CDbl(summary("Samples")) / CDbl(summary("Samplerate")) Then
                    MessageBox.Show("The ending time window is greater than the record time.", "Ending Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                ' The start must be at most 49 sample periods before the end, so the window spans
                ' at least 50 samples counting both ends. Example: at 1000 samples/s with an end
                ' of 1.000 s, any start above 0.951 s is rejected.
                If CDbl(tbWindowStart.Text) > CDbl(tbWindowEnd.Text) - 49 / CDbl(summary("Samplerate")) Then
                    MessageBox.Show("The starting and ending time windows must be separated by at least 50 samples.", "Time Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            ' Event-based records compare the boxes with hstDateTime, whose first entry marks the
            ' start of the data and whose entry at index Samples marks the end.
            Case Else 'Event based
                Dim date2test As Date
                'Test the starting date window.
                If tbWindowStart.TextLength = 0 Or Not Date.TryParse(tbWindowStart.Text, date2test) Then
                    MessageBox.Show("The starting window date is invalid.", "Starting Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDate(tbWindowStart.Text) < hstDateTime(0) Then
                    MessageBox.Show("The starting window date is less than the start of the data.", "Starting Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDate(tbWindowStart.Text) > hstDateTime(CInt(summary("Samples"))) Then
                    MessageBox.Show("The starting window date is greater than the end of the data.", "Starting Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                'Test the ending date window.
                If tbWindowEnd.TextLength = 0 Or Not Date.TryParse(tbWindowEnd.Text, date2test) Then
                    MessageBox.Show("The ending window date is invalid.", "Ending Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDate(tbWindowEnd.Text) < hstDateTime(0) Then
                    MessageBox.Show("The ending window date is less than the start of the data.", "Ending Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDate(tbWindowEnd.Text) > hstDateTime(CInt(summary("Samples"))) Then
                    MessageBox.Show("The ending window date is greater than the end of the data.", "Ending Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                ' Unlike the time case, only strict order is needed here, so equal start and end
                ' dates are rejected.
                If Not CDate(tbWindowStart.Text) < CDate(tbWindowEnd.Text) Then
                    MessageBox.Show("The starting window date must be less than the ending window date.", "Date Window", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
        End Select

        'Validate the seismic scale.
        If ntbSeismicScale.Enabled = True Then
            If ntbSeismicScale.TextLength = 0 Or Not Single.TryParse(ntbSeismicScale.Text, single2test) Then
                MessageBox.Show("The seismic scale is invalid.", "Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If CDbl(ntbSeismicScale.Text) < 0 Then
                MessageBox.Show("The seismic scale cannot be negative.", "Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        ' When the air channel is off, acoustic checks are skipped and the linear scale is forced
        ' to 0.
        If Not Convert.ToBoolean(summary("AirOff")) Then
            'Validate the acoustic scale.
            If ntbAcousticScale.Enabled = True Then
                If ntbAcousticScale.TextLength = 0 Or Not Single.TryParse(ntbAcousticScale.Text, single2test) Then
                    MessageBox.Show("The acoustic scale is invalid.", "Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If CDbl(ntbAcousticScale.Text) < 0 Then
                    MessageBox.Show("The acoustic scale cannot be negative.", "Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            'Set the acoustic scales if in dB units.
            If My.Settings.AcousticUnits = "dB" And Not ReviewAnalyze.useAdvanced Then
                If summary("AirUnits") = "Mb" Or summary("AirUnits") = "dB" Then
                    linearAcousticScale = CSng(0.0000002 * 10 ^ (CDbl(ntbAcousticScale.Text) / 20))
                ElseIf summary("AirUnits") = "Pa" Then
                    linearAcousticScale = CSng(0.00002 * 10 ^ (CDbl(ntbAcousticScale.Text) / 20))
                ElseIf summary("AirUnits") = "psi" Then
                    linearAcousticScale = CSng(0.0000000029 * 10 ^ (CDbl(ntbAcousticScale.Text) / 20))
                End If
            ElseIf Not Convert.ToBoolean(summary("AirOff")) And Not ReviewAnalyze.useAdvanced Then
                linearAcousticScale = CSng(ntbAcousticScale.Text)
            End If
        Else
            linearAcousticScale = 0
        End If

        Return True

    End Function

#End Region

#Region "Preferences"

    ''' <summary>
    ''' Opens the preferences dialog on the colours tab and disposes it after it closes. It then
    ''' reruns the analysis so any colour change is drawn.
    ''' </summary>
    Private Sub tsmiChannelColors_Click(sender As Object, e As EventArgs) Handles tsmiChannelColors.Click

        'Show the preferences form.
        Preferences.TabControl1.SelectedTab = Preferences.tpColors
        Preferences.ShowDialog()
        Preferences.Dispose()
        runAnalysis()

    End Sub

#End Region

#Region "Polarity"

    ''' <summary>
    ''' Each item negates its sign field, which flips between -1 and 1, and relabels itself to
    ''' match. It then negates the samples of its channel: acoustic 0, radial 1, vertical 2,
    ''' transverse 3. On records with more than four channels it also flips the channel four higher
    ''' (4 to 7). The label test depends on the field only ever holding ±1.
    ''' </summary>
    Private Sub Polarity_Click(sender As Object, e As EventArgs) Handles tsmiPolarityAcoustic.Click, tsmiPolarityRadial.Click, tsmiPolarityVertical.Click, tsmiPolarityTransverse.Click

        'Set the polarity to either inverted (-1) or standard (1).
        If sender Is tsmiPolarityAcoustic Then
            aPolarity = -aPolarity
            If aPolarity = -1 Then
                tsmiPolarityAcoustic.Text = "Acoustic (Inverted)"
            Else
                tsmiPolarityAcoustic.Text = "Acoustic (Standard)"
            End If
            changePolarity(0)
            If CDbl(summary("Channels")) > 4 Then changePolarity(4)
        ElseIf sender Is tsmiPolarityRadial Then
            rPolarity = -rPolarity
            If rPolarity = -1 Then
                tsmiPolarityRadial.Text = "Radial (Inverted)"
            Else
                tsmiPolarityRadial.Text = "Radial (Standard)"
            End If
            changePolarity(1)
            If CDbl(summary("Channels")) > 4 Then changePolarity(5)
        ElseIf sender Is tsmiPolarityVertical Then
            vPolarity = -vPolarity
            If vPolarity = -1 Then
                tsmiPolarityVertical.Text = "Vertical (Inverted)"
            Else
                tsmiPolarityVertical.Text = "Vertical (Standard)"
            End If
            changePolarity(2)
            If CDbl(summary("Channels")) > 4 Then changePolarity(6)
        ElseIf sender Is tsmiPolarityTransverse Then
            tPolarity = -tPolarity
            If tPolarity = -1 Then
                tsmiPolarityTransverse.Text = "Transverse (Inverted)"
            Else
                tsmiPolarityTransverse.Text = "Transverse (Standard)"
            End If
            changePolarity(3)
            If CDbl(summary("Channels")) > 4 Then changePolarity(7)
        End If

        runAnalysis()

    End Sub
    ''' <summary>
    ''' Negates samples 0 through Samples of one channel in place, so a second call restores the
    ''' data. Analysis and printing then use the flipped values.
    ''' </summary>
    Private Sub changePolarity(channel As Integer)

        'Change polarity of the waveform.
        For i As Integer = 0 To CInt(summary("Samples"))
            wave(channel, i) *= -1
        Next

    End Sub

#End Region

#Region "Refresh & Reset"

    Private Sub tsmiRefresh_Click(sender As Object, e As EventArgs) Handles tsmiRefreshView.Click, cmsiRefresh.Click

        runAnalysis()

    End Sub
    ''' <summary>
    ''' Sets the window to the whole record, ending at CalSamples for calibration records and at
    ''' Samples otherwise. It pushes the window onto the startView/endView history and bumps
    ''' viewCount, then reapplies the parameters and reruns the analysis.
    ''' </summary>
    Private Sub tsmiReset_Click(sender As Object, e As EventArgs) Handles tsmiResetView.Click, cmsiReset.Click

        'Reset the graph.
        windowLeft = 1
        If summary("Type") = "Cal" Then
            windowRight = CInt(summary("CalSamples"))
        Else
            windowRight = CInt(summary("Samples"))
        End If

        'Add to the view.
        startView.Add(windowLeft)
        endView.Add(windowRight)
        viewCount += 1

        setParameters()
        runAnalysis()

        'Setup for reviewing the locator.
        nudLocator.Enabled = True
        nudLocator.Maximum = CInt(summary("Samples"))
        nudLocator.Value = 1
        nudLocator.Minimum = 1
        showLocatorData()
        showWindowData()

    End Sub

#End Region

#Region "Print"

    ''' <summary>
    ''' Only a validated window and scale reach the preview. printAll is cleared so PrintPage
    ''' renders just the current record.
    ''' </summary>
    Private Sub tsmiPreview_Click(sender As Object, e As EventArgs) Handles tsmiPreview.Click, cmsiPreview.Click

        If testParameters() Then
            printAll = False

            'launch preview dialog, maximized
            ' Mono's preview leaves a print controller of its own on the document, which then fails to print,
            ' and after a print it would preview through the print's controller; the preview gets a standard
            ' one and the document's own is put back after it.
            Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
            docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
            Using preview As New PrintPreviewDialog()
                preview.Document = docToPrint
                preview.WindowState = FormWindowState.Maximized
                preview.ShowDialog()
            End Using
            docToPrint.PrintController = controller
        End If

    End Sub
    Private Sub docToPrint_BeginPrint(sender As Object, e As PrintEventArgs) Handles docToPrint.BeginPrint
        ' Print All starts at the first row for every preview or print, the preview window's print
        ' button included.
        printCounter = 0
    End Sub

    ''' <summary>
    ''' In single mode one page is drawn for the current record; HasMorePages is left unset, so the
    ''' job ends after it. In print-all mode each page loads row printCounter through recordCounter
    ''' and getRecord, prints it and asks for another page while rows remain. Example: with 3 rows,
    ''' pages print rows 0, 1 and 2, and after the third the counter is 3, which is not below 3.
    ''' </summary>
    Private Sub docToPrint_PrintPage(sender As Object, e As PrintPageEventArgs) Handles docToPrint.PrintPage

        If Not printAll Then
            ' An empty seismic scale box is filled with 1, so the CSng conversion below has a
            ' number to read.
            If ntbSeismicScale.TextLength = 0 Then ntbSeismicScale.Text = "1"
            CommonFunctions.doPrint(ReviewAnalyze.dgvRows(recordCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, linearAcousticScale, CSng(ntbSeismicScale.Text), needRMs, isCorrected, tbNotes.Text)
        Else
            If printCounter <= ReviewAnalyze.dgvRows.Count - 1 Then

                recordCounter = printCounter
                getRecord()

                CommonFunctions.doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, linearAcousticScale, CSng(ntbSeismicScale.Text), needRMs, isCorrected, tbNotes.Text)
                printCounter += 1
                If printCounter < ReviewAnalyze.dgvRows.Count Then e.HasMorePages = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The PrintDialog is bound to docToPrint, so printer choices made in it apply to that
    ''' document. Print then raises BeginPrint followed by PrintPage.
    ''' </summary>
    Private Sub tsmiPrint_Click(sender As Object, e As EventArgs) Handles tsmiPrint.Click, cmsiPrint.Click

        If testParameters() Then
            printAll = False

            Using diag As New PrintDialog
                diag.Document = docToPrint
                If diag.ShowDialog = DialogResult.OK Then
                    docToPrint.Print()
                End If
            End Using
        End If

    End Sub

#End Region

#Region "Headings"

    ''' <summary>
    ''' Prefills the heading dialog with the current heading, if one exists, and gives it the
    ''' current record's row. On OK the text is stored both in the heading field and in the
    ''' summary's RecordHeadings entry, then the graph is redrawn. The dialog is disposed either
    ''' way.
    ''' </summary>
    Private Sub tsmiHeading_Click(sender As Object, e As EventArgs) Handles tsmiChangeHeading.Click

        If heading IsNot Nothing Then AddHeadings.tbHeadings.Text = heading
        AddHeadings.Text = "Change Headings"
        AddHeadings.dgvRow = ReviewAnalyze.dgvRows(recordCounter)

        If AddHeadings.ShowDialog = DialogResult.OK Then
            heading = AddHeadings.tbHeadings.Text
            summary.Item("RecordHeadings") = AddHeadings.tbHeadings.Text
            runAnalysis()
        End If

        AddHeadings.Dispose()

    End Sub

#End Region

#Region "Analysis Parameters"

    ''' <summary>
    ''' Sets both processType and hiProcessType to Standard and disables the curve list.
    ''' </summary>
    Private Sub tsmiStandard_Click(sender As Object, e As EventArgs) Handles tsmiStandard.Click, cmsiStandard.Click

        clearAnalysisChecks()
        processType = ProcessTypes.Standard
        hiProcessType = ProcessTypes.Standard
        tsmiStandard.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()

    End Sub
    ''' <summary>
    ''' Sets only processType; hiProcessType keeps its earlier value.
    ''' </summary>
    Private Sub tsmiFFT_Click(sender As Object, e As EventArgs) Handles tsmiFFT.Click, cmsiFFT.Click

        clearAnalysisChecks()
        processType = ProcessTypes.FFT
        tsmiFFT.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False

        'Adjust endpoints for FFT.
        If ReviewAnalyze.useAdvanced Then
            If channel1FFTStart = 0 Then
                channel1FFTStart = 1
                channel1FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel2FFTStart = 0 Then
                channel2FFTStart = 1
                channel2FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel3FFTStart = 0 Then
                channel3FFTStart = 1
                channel3FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel4FFTStart = 0 Then
                channel4FFTStart = 1
                channel4FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel5FFTStart = 0 Then
                channel5FFTStart = 1
                channel5FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel6FFTStart = 0 Then
                channel6FFTStart = 1
                channel6FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel7FFTStart = 0 Then
                channel7FFTStart = 1
                channel7FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
            If channel8FFTStart = 0 Then
                channel8FFTStart = 1
                channel8FFTend = CInt(CDbl(summary("Samplerate")) / 2)
            End If
        End If

        runAnalysis()

    End Sub
    ''' <summary>
    ''' Clears needRMs and unchecks the twelve top-level analysis items, so each caller can then
    ''' check only the one it selects. The curve sub-items are not touched here.
    ''' </summary>
    Private Sub clearAnalysisChecks()

        'Clear the check menus.
        needRMs = False
        tsmiStandard.CheckState = CheckState.Unchecked
        tsmiFFT.CheckState = CheckState.Unchecked
        tsmiCurves.CheckState = CheckState.Unchecked
        tsmiFilter.CheckState = CheckState.Unchecked
        tsmiDisplacement.CheckState = CheckState.Unchecked
        tsmiAcceleration.CheckState = CheckState.Unchecked
        tsmiCompare.CheckState = CheckState.Unchecked
        tsmiCompareFFT.CheckState = CheckState.Unchecked
        tsmiResponseSpectra.CheckState = CheckState.Unchecked
        tsmiResponseWaveform.CheckState = CheckState.Unchecked
        tsmiPonderation.CheckState = CheckState.Unchecked
        tsmiRMS.CheckState = CheckState.Unchecked

    End Sub
    ''' <summary>
    ''' A standard analysis of a waveform record outside advanced mode has nothing to set. Otherwise
    ''' the basic or advanced parameter dialog opens, depending on useAdvanced. The analysis reruns
    ''' only on OK, and the dialog is disposed afterwards.
    ''' </summary>
    Private Sub btnChangeParameters_Click(sender As Object, e As EventArgs) Handles btnChangeParameters.Click

        If processType = ProcessTypes.Standard And summary("Type") = "Waveform" And Not ReviewAnalyze.useAdvanced Then
            MessageBox.Show("There are no analysis parameters to change for a standard analysis.", "Standard Analysis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If Not ReviewAnalyze.useAdvanced Then
                If AnalysisParameters.ShowDialog = DialogResult.OK Then
                    runAnalysis()
                End If
                AnalysisParameters.Dispose()
            Else
                If ReviewAnalyze.useAdvanced Then
                    If AdvancedAnalysisParameters.ShowDialog = DialogResult.OK Then
                        runAnalysis()
                    End If
                    AdvancedAnalysisParameters.Dispose()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only for items it is attached to. sender is used
    ''' late-bound for CheckState and Text, so it must be a menu item carrying both. The chosen
    ''' item's text is saved in the settings before the curve analysis runs.
    ''' </summary>
    Private Sub tsmiClickHandler(sender As Object, e As EventArgs)

        'Clear the check menus.
        clearAnalysisChecks()

        'Uncheck all curve derivatives.
        For Each mi As ToolStripMenuItem In tsmiCurves.DropDownItems
            mi.CheckState = CheckState.Unchecked
        Next
        tsmiCurves.CheckState = CheckState.Checked
        sender.checkstate = CheckState.Checked

        My.Settings.WFCurvesSelectedItem = sender.text
        My.Settings.Save()

        processType = ProcessTypes.Curve
        hiProcessType = ProcessTypes.Curve
        tsmiListCurves.Enabled = True
        runAnalysis()

    End Sub
    ''' <summary>
    ''' Same steps as tsmiClickHandler for the context menu. It unchecks only the cmsiCurves
    ''' sub-items, not those under tsmiCurves.
    ''' </summary>
    Private Sub cmsiClickHandler(sender As Object, e As EventArgs)

        'Clear the check menus.
        clearAnalysisChecks()

        'Uncheck all curve derivatives.
        For Each mi As ToolStripMenuItem In cmsiCurves.DropDownItems
            mi.CheckState = CheckState.Unchecked
        Next
        cmsiCurves.CheckState = CheckState.Checked
        sender.checkstate = CheckState.Checked

        My.Settings.WFCurvesSelectedItem = sender.text
        My.Settings.Save()

        processType = ProcessTypes.Curve
        hiProcessType = ProcessTypes.Curve
        tsmiListCurves.Enabled = True
        runAnalysis()

    End Sub

#End Region

#Region "Save a Text File"

    ''' <summary>
    ''' Prefills the save dialog from the stored type and delimiter. On OK it stores the new choices
    ''' and saves the settings before writing, so the writer and the next dialog see them. Save-all
    ''' is chosen by which menu item raised the event. The dialog is disposed whether or not OK was
    ''' pressed.
    ''' </summary>
    Private Sub tsmiSaveAsText_Click(sender As Object, e As EventArgs) Handles tsmiSaveAsText.Click, tsmiSaveAllAsText.Click

        'Select the type of file to save.
        If My.Settings.SaveAsType = "Text" Then
            SaveAs.rbText.Checked = True
        Else
            SaveAs.rbXML.Checked = True
        End If

        'Select the delimiter for text files.
        If My.Settings.SaveAsDelimiter = "Comma" Then
            SaveAs.rbComma.Checked = True
        Else
            SaveAs.rbTab.Checked = True
        End If

        If SaveAs.ShowDialog = DialogResult.OK Then
            If SaveAs.rbComma.Checked Then
                My.Settings.SaveAsDelimiter = "Comma"
            Else
                My.Settings.SaveAsDelimiter = "Tab"
            End If
            If SaveAs.rbText.Checked Then
                My.Settings.SaveAsType = "Text"
            Else
                My.Settings.SaveAsType = "XML"
            End If
            My.Settings.Save()
            If sender Is tsmiSaveAllAsText Then
                ' Every record is loaded and saved in turn, then the current one is shown again.
                Dim temp As Integer = recordCounter
                For i As Integer = 0 To ReviewAnalyze.dgvRows.Count - 1
                    recordCounter = i
                    getRecord()
                    saveAsTextXML()
                Next
                recordCounter = temp
                getRecord()
            Else
                saveAsTextXML()
            End If
        End If

        SaveAs.Dispose()

    End Sub

#End Region

End Class
