' Builds the print form that turns the records chosen in ReviewAnalyze into printed pages, a print
' preview, or one image or PDF file per page. Page settings and the waveform, histogram and
' bargraph choices are loaded from My.Settings on load. Before any output starts, testParameters
' checks them against the active tab and saveSettings writes them back. Printing runs through
' docToPrint: BeginPrint rewinds printCounter, and each PrintPage call reads one record's file,
' loads it with getSummary and getRecordData, and calls doPrint once, using per-record flags to
' step through the checked page types. Image_Click instead walks ReviewAnalyze.dgvRecords, draws
' each page into one shared bitmap and saves it as an image file, or wraps it in a one-page PDF
' through setupPDF. Shared variables such as processType, hiProcessType, analysisScale and heading
' are assigned here just before each doPrint call, so those assignments must stay ahead of the
' call.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.IO

Public Class PrintRecords
    ''' <summary>
    ''' The one document used for both preview and printing; WithEvents lets BeginPrint and
    ''' PrintPage below receive its events, and its page settings are set up in initialize and
    ''' tsbPageSetup_Click.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' Index into ReviewAnalyze.dgvRows of the record PrintPage is working on; it only advances
    ''' once every checked page of that record has been drawn.
    ''' </summary>
    Dim printCounter As Integer = 0
    ''' <summary>
    ''' Used only to carry progress to bw_ProgressChanged through ReportProgress calls made from
    ''' Image_Click; no work is started on it in this class.
    ''' </summary>
    Private WithEvents bw As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Set by the cancel button and read at the start of each record in Image_Click, so a cancel
    ''' takes effect before the next record rather than mid-record.
    ''' </summary>
    Dim cancelPrint As Boolean
    ''' <summary>
    ''' These seven flags record which page types of the current record PrintPage has already drawn;
    ''' they are all cleared together once the record is finished.
    ''' </summary>
    Dim standardPrinted As Boolean
    Dim hiStandardPrinted As Boolean
    Dim fftPrinted As Boolean
    Dim curvesPrinted As Boolean
    Dim hiCurvesPrinted As Boolean
    Dim accelerationPrinted As Boolean
    Dim displacementPrinted As Boolean

    ''' <summary>
    ''' Saves the active tab's choices before closing, so they come back the next time the form
    ''' loads.
    ''' </summary>
    Private Sub Close_Form(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, tsmiClose.Click
        saveSettings()
        Me.Close()
    End Sub

    Private Sub PrintRecords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialize()
    End Sub

    ''' <summary>
    ''' Order matters here: the document margins and orientation are set first, then every control
    ''' is filled from settings, then setupCurves enables the curve lists and enableControls runs
    ''' last so advanced review can disable them again.
    ''' </summary>
    Private Sub initialize()
        tsbCancel.Visible = False
        ToolStripProgressBar1.Visible = False
        tslFile.Visible = False

        Dim pgSet As Printing.PageSettings
        ' With zero margins and OriginAtMargins off, e.MarginBounds in PrintPage covers the whole
        ' page, and drawing starts at the page's top-left corner.
        docToPrint.OriginAtMargins = False
        pgSet = docToPrint.DefaultPageSettings
        pgSet.Margins.Left = 0
        pgSet.Margins.Right = 0
        pgSet.Margins.Top = 0
        pgSet.Margins.Bottom = 0
        pgSet.Landscape = My.Settings.Landscape
        ' Only the local reference is dropped; the changes stay on docToPrint.DefaultPageSettings.
        pgSet = Nothing

        'load waveform parameters from settings
        cbWFAcoustic.Checked = My.Settings.WFShowAcoustic
        cbWFRadial.Checked = My.Settings.WFShowRadial
        cbWFVertical.Checked = My.Settings.WFShowVertical
        cbWFTransverse.Checked = My.Settings.WFShowTransverse
        cbWFVS.Checked = My.Settings.WFShowVS

        cbWFAcoustic2.Checked = My.Settings.WFShowAcoustic2
        cbWFRadial2.Checked = My.Settings.WFShowRadial2
        cbWFVertical2.Checked = My.Settings.WFShowVertical2
        cbWFTransverse2.Checked = My.Settings.WFShowTransverse2
        cbWFVS2.Checked = My.Settings.WFShowVS2

        rbUseStoredHeadings.Checked = My.Settings.UseHeadings
        cbWFIncludeStandard.Checked = My.Settings.WFIncludeStandard
        cbWFIncludeFFT.Checked = My.Settings.WFIncludeFFT
        cbWFIncludeCurves.Checked = My.Settings.WFIncludeCurves
        cbWFIncludeAcceleration.Checked = My.Settings.WFIncludeAcceleration
        cbWFIncludeDisplacement.Checked = My.Settings.WFIncludeDisplacement
        ' The stored-headings option is set from the same setting twice, and the custom option
        ' gets its opposite, so exactly one of the two buttons ends up checked.
        rbUseStoredHeadings.Checked = My.Settings.UseHeadings
        rbUseCustomHeadings.Checked = Not My.Settings.UseHeadings

        'load histogram parameters from settings
        cbHIAcoustic.Checked = My.Settings.HIShowAcoustic
        cbHIRadial.Checked = My.Settings.HIShowRadial
        cbHIVertical.Checked = My.Settings.HIShowVertical
        cbHITransverse.Checked = My.Settings.HIShowTransverse
        cbHIVS.Checked = My.Settings.HIShowVS

        cbHIAcoustic2.Checked = My.Settings.HIShowAcoustic2
        cbHIRadial2.Checked = My.Settings.HIShowRadial2
        cbHIVertical2.Checked = My.Settings.HIShowVertical2
        cbHITransverse2.Checked = My.Settings.HIShowTransverse2
        cbHIVS2.Checked = My.Settings.HIShowVS2

        cbHIIncludeCurves.Checked = My.Settings.HIIncludeCurves

        'load bargraph parameters from settings
        cbBGAcoustic.Checked = My.Settings.BGShowAcoustic
        cbBGSeismic.Checked = My.Settings.BGShowSeismic
        cbBGVectorSum.Checked = My.Settings.BGShowVS

        lbHICurves.Items.Clear()
        lbWFCurves.Items.Clear()
        ' The curve lists are filled only when the curves data set exists; otherwise they stay
        ' empty after the Clear calls above.
        If dsCurves IsNot Nothing Then setupCurves()  'setup curves for selection on print form
        ' Must run after setupCurves, since setupCurves turns both curve lists on and this call
        ' has to turn them off again when ReviewAnalyze.useAdvanced is True.
        enableControls()

        'create background worker to handle saving of images
        bw = New System.ComponentModel.BackgroundWorker
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True
    End Sub

    ''' <summary>
    ''' Each control listed here follows a single rule: enabled when ReviewAnalyze.useAdvanced is
    ''' False, disabled when it is True. Bargraph controls and the non-curve waveform analysis boxes
    ''' are left as they are.
    ''' </summary>
    Private Sub enableControls()
        'disable certain controls if advanced file review is used
        cbWFIncludeCurves.Enabled = Not ReviewAnalyze.useAdvanced
        lbWFCurves.Enabled = Not ReviewAnalyze.useAdvanced

        cbWFAcoustic.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFAcoustic2.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFRadial.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFRadial2.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFVertical.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFVertical2.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFTransverse.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFTransverse2.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFVS.Enabled = Not ReviewAnalyze.useAdvanced
        cbWFVS2.Enabled = Not ReviewAnalyze.useAdvanced

        cbHIIncludeCurves.Enabled = Not ReviewAnalyze.useAdvanced
        lbHICurves.Enabled = Not ReviewAnalyze.useAdvanced

        cbHIAcoustic.Enabled = Not ReviewAnalyze.useAdvanced
        cbHIAcoustic2.Enabled = Not ReviewAnalyze.useAdvanced

        cbHIRadial.Enabled = Not ReviewAnalyze.useAdvanced
        cbHIRadial2.Enabled = Not ReviewAnalyze.useAdvanced

        cbHIVertical.Enabled = Not ReviewAnalyze.useAdvanced
        cbHIVertical2.Enabled = Not ReviewAnalyze.useAdvanced

        cbHITransverse.Enabled = Not ReviewAnalyze.useAdvanced
        cbHITransverse2.Enabled = Not ReviewAnalyze.useAdvanced

        cbHIVS.Enabled = Not ReviewAnalyze.useAdvanced
        cbHIVS2.Enabled = Not ReviewAnalyze.useAdvanced
    End Sub

    ''' <summary>
    ''' Fills both curve lists from the Criteria column of the Titles table, in row order, so both
    ''' lists hold the same entries.
    ''' </summary>
    Private Sub setupCurves()
        If dsCurves.Tables("Titles") IsNot Nothing Then
            lbWFCurves.Enabled = True
            lbHICurves.Enabled = True
            For Each row As DataRow In dsCurves.Tables("Titles").Rows
                lbWFCurves.Items.Add(row("Criteria"))
                lbHICurves.Items.Add(row("Criteria"))
            Next row
            ' A saved name is restored only when it is non-empty; an empty saved value leaves the
            ' list with no selection, and testParameters will then reject a curves analysis
            ' outside advanced mode.
            If My.Settings.WFCurvesSelectedItem.Length > 0 Then lbWFCurves.SelectedItem = My.Settings.WFCurvesSelectedItem
            If My.Settings.HICurvesSelectedItem.Length > 0 Then lbHICurves.SelectedItem = My.Settings.HICurvesSelectedItem
        Else
            ' Without a Titles table the lists are disabled, so no curve can be picked, and
            ' testParameters will block any checked curves option unless advanced review is on.
            MessageBox.Show("Unable to populate curves list.", "Curves List", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbWFCurves.Enabled = False
            lbHICurves.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The chosen headings are copied into tbHeading only when the dialog returns OK; PrintPage
    ''' uses that text when custom headings are selected.
    ''' </summary>
    Private Sub Headings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHeadings.Click, tsmiSelectHeadings.Click
        AddHeadings.Text = "Select Headings"
        If AddHeadings.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbHeading.Text = AddHeadings.tbHeadings.Text
        End If
        ' Disposing the default form instance means the next click gets a fresh AddHeadings form
        ' instead of reusing this one.
        AddHeadings.Dispose()
    End Sub

    ''' <summary>
    ''' PageSetup reads its starting values from the shared fields filled here, so they must be set
    ''' before setupForm and ShowDialog.
    ''' </summary>
    Private Sub tsbPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPageSetup.Click, tsbPageSetup.Click
        'setup global variables used during print process and by pageset up form to save settings
        PageSetup.leftMargin = My.Settings.MarginLeft
        PageSetup.rightMargin = My.Settings.MarginRight
        PageSetup.topMargin = My.Settings.MarginTop
        PageSetup.bottomMargin = My.Settings.MarginBottom
        PageSetup.landscape = My.Settings.Landscape
        ' fit is always reset to False before the dialog opens, whatever was left in it from an
        ' earlier use.
        PageSetup.fit = False
        PageSetup.setupForm()
        ' Margins and orientation are written to settings only on OK; Cancel leaves the stored
        ' values as they were.
        If PageSetup.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Save page setup changes
            My.Settings.MarginBottom = PageSetup.bottomMargin
            My.Settings.MarginLeft = PageSetup.leftMargin
            My.Settings.MarginRight = PageSetup.rightMargin
            My.Settings.MarginTop = PageSetup.topMargin
            My.Settings.Landscape = PageSetup.landscape
            My.Settings.Save()
        End If
        ' Orientation is copied to the document after the dialog however it closed, taking
        ' whatever PageSetup.landscape holds at that point; the margins go only to settings, never
        ' to docToPrint here.
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()
    End Sub

    Private Sub tsbPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreview.Click, tsmiPreview.Click
        ' Preview only opens once the active tab's choices pass validation, and by then they have
        ' also been saved to settings.
        If testParameters() = True Then
            ' Mono's preview leaves a print controller of its own on the document, which then fails to print,
            ' and after a print it would preview through the print's controller; the preview gets a standard
            ' one and the document's own is put back after it.
            Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
            docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
            Using printPreview As New PrintPreviewDialog()
                printPreview.Document = docToPrint
                printPreview.WindowState = FormWindowState.Maximized
                printPreview.ShowDialog()
            End Using
            docToPrint.PrintController = controller
        End If
    End Sub

    ''' <summary>
    ''' Only the tab now shown is checked; choices on the other tabs are neither validated nor
    ''' saved. Each failed check shows a message and returns False before anything is written. For
    ''' example, on the waveform tab with Standard checked but no Set #1 channel, the third check
    ''' fails and nothing is saved.
    ''' </summary>
    Private Function testParameters() As Boolean
        'test that at least one item within the parameter tab is checked and that if include curves is checked that a curve is selected
        'save information to settings if test is valid
        If TabControl1.SelectedIndex = 0 Then  'test Waveform parameters
            If cbWFIncludeStandard.Checked = False And cbWFIncludeCurves.Checked = False And cbWFIncludeFFT.Checked = False And _
                cbWFIncludeAcceleration.Checked = False And cbWFIncludeDisplacement.Checked = False Then
                MessageBox.Show("At least one analysis type must be checked.", "Select Analyses", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' In advanced review the curve list is disabled, so the need for a selected curve is
            ' waived there.
            If cbWFIncludeCurves.Checked = True And lbWFCurves.SelectedIndex < 0 And ReviewAnalyze.useAdvanced = False Then
                MessageBox.Show("A waveform curves analysis cannot be included unless there is a curve selected.", "Include Curves", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Only Set #1 channels count here; Set #2 channels may all be unchecked.
            If cbWFAcoustic.Checked = False And cbWFRadial.Checked = False And cbWFVertical.Checked = False And _
                cbWFTransverse.Checked = False And cbWFVS.Checked = False Then
                MessageBox.Show("At least one Set #1 waveform channel must be selected.", "Waveform Channels", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        ElseIf TabControl1.SelectedIndex = 1 Then  'test histogram parameters
            If cbHIIncludeCurves.Checked = True And lbHICurves.SelectedIndex < 0 And ReviewAnalyze.useAdvanced = False Then
                MessageBox.Show("A histogram curves analysis cannot be included unless there is a curve selected.", "Include Curves", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If cbHIAcoustic.Checked = False And cbHIRadial.Checked = False And cbHIVertical.Checked = False And _
                cbHITransverse.Checked = False And cbHIVS.Checked = False Then
                MessageBox.Show("At least one Set #1 histogram channel must be selected.", "Histogram Channels", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Else
            ' The bargraph branch covers every tab index other than 0 and 1.
            If cbBGAcoustic.Checked = False And cbBGSeismic.Checked = False And cbBGVectorSum.Checked = False Then
                MessageBox.Show("At least one bargraph channel must be selected.", "Bargraph Channels", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        ' Both fixed FFT scale settings are cleared to 0 on every successful validation, before
        ' the settings are saved.
        My.Settings.AnalysisFFTFixedSScale = 0
        My.Settings.AnalysisFFTFixedAScale = 0

        ' Saving happens only after all checks pass, so a rejected set of choices never reaches
        ' settings.
        saveSettings()
        Return True
    End Function

    ''' <summary>
    ''' Writes only the active tab's controls to My.Settings; the heading choice is saved whatever
    ''' tab is shown. Any exception during the save is caught and ignored, so the caller carries on
    ''' with no message.
    ''' </summary>
    Private Sub saveSettings()
        'save settings within saved variables file
        Try
            ' processType is reset to Standard on every save, including the one done when the form
            ' closes.
            processType = ProcessTypes.Standard
            My.Settings.UseHeadings = rbUseStoredHeadings.Checked
            If TabControl1.SelectedIndex = 0 Then  'save Waveform parameters
                ' The saved curve name changes only when an item is selected, so clearing a
                ' selection keeps the previous name in settings.
                If lbWFCurves.SelectedIndex >= 0 Then My.Settings.WFCurvesSelectedItem = lbWFCurves.SelectedItem
                My.Settings.WFShowAcoustic = cbWFAcoustic.Checked
                My.Settings.WFShowRadial = cbWFRadial.Checked
                My.Settings.WFShowVertical = cbWFVertical.Checked
                My.Settings.WFShowTransverse = cbWFTransverse.Checked
                My.Settings.WFShowVS = cbWFVS.Checked

                My.Settings.WFShowAcoustic2 = cbWFAcoustic2.Checked
                My.Settings.WFShowRadial2 = cbWFRadial2.Checked
                My.Settings.WFShowVertical2 = cbWFVertical2.Checked
                My.Settings.WFShowTransverse2 = cbWFTransverse2.Checked
                My.Settings.WFShowVS2 = cbWFVS2.Checked

                My.Settings.WFIncludeStandard = cbWFIncludeStandard.Checked
                My.Settings.WFIncludeFFT = cbWFIncludeFFT.Checked
                My.Settings.WFIncludeCurves = cbWFIncludeCurves.Checked
                My.Settings.WFIncludeAcceleration = cbWFIncludeAcceleration.Checked
                My.Settings.WFIncludeDisplacement = cbWFIncludeDisplacement.Checked
            ElseIf TabControl1.SelectedIndex = 1 Then  'save Histogram parameters
                If lbHICurves.SelectedIndex >= 0 Then My.Settings.HICurvesSelectedItem = lbHICurves.SelectedItem
                My.Settings.HIShowAcoustic = cbHIAcoustic.Checked
                My.Settings.HIShowRadial = cbHIRadial.Checked
                My.Settings.HIShowVertical = cbHIVertical.Checked
                My.Settings.HIShowTransverse = cbHITransverse.Checked
                My.Settings.HIShowVS = cbHIVS.Checked

                My.Settings.HIShowAcoustic2 = cbHIAcoustic2.Checked
                My.Settings.HIShowRadial2 = cbHIRadial2.Checked
                My.Settings.HIShowVertical2 = cbHIVertical2.Checked
                My.Settings.HIShowTransverse2 = cbHITransverse2.Checked
                My.Settings.HIShowVS2 = cbHIVS2.Checked

                My.Settings.HIIncludeCurves = cbHIIncludeCurves.Checked
            Else  'save Bargraph parameters
                My.Settings.BGShowAcoustic = cbBGAcoustic.Checked
                My.Settings.BGShowSeismic = cbBGSeismic.Checked
                My.Settings.BGShowVS = cbBGVectorSum.Checked
            End If

            ' One Save call persists everything assigned above, including the FFT scale values set
            ' by testParameters.
            My.Settings.Save()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub docToPrint_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles docToPrint.BeginPrint
        ' PrintPage resumes from printCounter, so every preview or print (the preview window's print
        ' button included) starts again at the first record.
        printCounter = 0
    End Sub

    ''' <summary>
    ''' Each call draws at most one page. Flags and an early Exit Sub keep printCounter on the same
    ''' record until all its checked page types are done. Example: two event records with Standard
    ''' and FFT checked. Call 1 draws Standard and sees FFT still pending, so it asks for another
    ''' page and returns. Call 2 skips Standard, draws FFT, clears the flags and moves printCounter
    ''' from 0 to 1; since 1 &lt; 2 it asks for another page. Calls 3 and 4 repeat this for the
    ''' second record, and call 4 sets no further page, which ends the job.
    ''' </summary>
    Private Sub docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        'print routine to print selected records
        Dim tempBytes() As Byte

        ' The shared heading is replaced only for custom headings; with stored headings it keeps
        ' whatever value it already has.
        If rbUseCustomHeadings.Checked Then heading = tbHeading.Text 'set headings to custom types if set
        ' Guards the read below; once printCounter passes the last row the handler does nothing
        ' and HasMorePages stays False.
        If printCounter <= ReviewAnalyze.dgvRows.Count - 1 Then 'don't print of the counter is greater than the number of records
            ' The record's file is read again on every page, so a record with three page types is
            ' read three times.
            tempBytes = My.Computer.FileSystem.ReadAllBytes(CType(ReviewAnalyze.dgvRows(printCounter).Cells("Path").Value, String))
            ' When getSummary returns False nothing is drawn on this page, but the code below
            ' still clears the flags and counts the record as done.
            If getSummary(CStr(ReviewAnalyze.dgvRows(printCounter).Cells("Path").Value), tempBytes) = True Then
                getRecordData(tempBytes, ReviewAnalyze.dgvRows(printCounter)) 'need to populate data variables each loop since peaks may vary for each channel, event button may be on any channel
                ' Matching is by substring of the full path, so a path holding evt or dtb
                ' anywhere, a .proevt file included, is printed as a waveform.
                If ReviewAnalyze.dgvRows(printCounter).Cells("Path").Value.ToString.Contains("evt") Or _
                ReviewAnalyze.dgvRows(printCounter).Cells("Path").Value.ToString.Contains("dtb") Then 'print the file
                    ' The branches run in a fixed order: Standard, FFT, Curves, Acceleration,
                    ' Displacement. Each call draws the first type that is checked and not yet
                    ' printed.
                    If cbWFIncludeStandard.Checked And Not standardPrinted Then
                        processType = ProcessTypes.Standard
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        standardPrinted = True
                        ' testForMoreWFPages leaves out Standard, which always comes first and so
                        ' is never pending once a later page is reached.
                        If testForMoreWFPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf cbWFIncludeFFT.Checked And Not fftPrinted Then
                        processType = ProcessTypes.FFT
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        fftPrinted = True
                        If testForMoreWFPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf cbWFIncludeCurves.Checked And Not curvesPrinted Then
                        processType = ProcessTypes.Curve
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        curvesPrinted = True
                        If testForMoreWFPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf cbWFIncludeAcceleration.Checked And Not accelerationPrinted Then
                        ' analysisScale is zeroed before every acceleration and displacement page,
                        ' both here and in the image export path.
                        analysisScale = 0
                        processType = ProcessTypes.Acceleration 'acceleration
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        accelerationPrinted = True
                        If testForMoreWFPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf cbWFIncludeDisplacement.Checked And Not displacementPrinted Then
                        analysisScale = 0
                        processType = ProcessTypes.Displacement 'displacement
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        displacementPrinted = True
                    End If
                ElseIf ReviewAnalyze.dgvRows(printCounter).Cells("Path").Value.ToString.Contains("hst") Then 'print the file
                    ' When curves is checked the curve page is the only histogram page drawn;
                    ' after it testForMoreHIPages returns False, so a histogram record always
                    ' takes one page.
                    If cbHIIncludeCurves.Checked And Not hiCurvesPrinted Then
                        hiProcessType = ProcessTypes.Curve
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        hiCurvesPrinted = True
                        If testForMoreHIPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf Not cbHIIncludeCurves.Checked And Not hiStandardPrinted Then
                        hiProcessType = ProcessTypes.Standard
                        doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                        hiStandardPrinted = True
                        If testForMoreHIPages() = True Then 'test if there are more include pages for this record
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    End If
                Else
                    'print .bar, .cal or .absf file
                    doPrint(ReviewAnalyze.dgvRows(printCounter), e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, docToPrint, 0, 0, False, False, "")
                End If
            End If

            'set printing flags to false - don't print again until flags have been reset if more than one page within a record needs to be printed
            standardPrinted = False
            ' These flags are cleared only here, once a record is finished; an early Exit Sub
            ' above keeps them set so the next call resumes with that record's next page type.
            hiStandardPrinted = False
            fftPrinted = False
            curvesPrinted = False
            hiCurvesPrinted = False
            accelerationPrinted = False
            displacementPrinted = False

            ' Move to the next record; HasMorePages must be set for each further record, or the
            ' print job stops after this page.
            printCounter += 1
            If printCounter < ReviewAnalyze.dgvRows.Count() Then 'test for more records left to print
                e.HasMorePages = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True while any checked later waveform page type has not yet been drawn for the
    ''' current record. The checks follow the same order PrintPage uses.
    ''' </summary>
    Private Function testForMoreWFPages() As Boolean
        'test if there are any more waveform pages to be printed for this record
        If cbWFIncludeFFT.Checked And Not fftPrinted Then
            Return True
        ElseIf cbWFIncludeCurves.Checked And Not curvesPrinted Then
            Return True
        ElseIf cbWFIncludeAcceleration.Checked And Not accelerationPrinted Then
            Return True
        ElseIf cbWFIncludeDisplacement.Checked And Not displacementPrinted Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Only a pending curve page counts here; PrintPage draws that page first, so once it is
    ''' flagged done this returns False.
    ''' </summary>
    Private Function testForMoreHIPages() As Boolean
        If cbHIIncludeCurves.Checked And Not hiCurvesPrinted Then
            Return True
        Else : Return False
        End If
    End Function


    ''' <summary>
    ''' Loads the parts of the record each page type needs, choosing by the lowercased path's
    ''' extension substring. Some branches then call the matching pointer routine only when a data
    ''' object was produced. The first matching branch wins, so the order of the tests decides which
    ''' loader runs.
    ''' </summary>
    Private Sub getRecordData(ByVal bytes() As Byte, ByVal row As DataGridViewRow)
        'obtain needed information to print the record - most will only be needed for the current printed page
        'peaks may be different for printed channels than displayed channels or for different page types, this is why 
        'this is needed for each printed page
        If LCase(row.Cells("Path").Value).Contains(".evt") Or LCase(row.Cells("Path").Value).Contains(".proevt") Then
            getWaveformData(LCase(row.Cells("Path").Value), bytes)
            If Not wave Is Nothing Then
                getPeakPointers(wave, summary)
            End If
        ElseIf LCase(row.Cells("Path").Value).Contains(".hst") Or LCase(row.Cells("Path").Value).Contains(".prohst") Then
            getHistogramData(LCase(row.Cells("Path").Value), bytes)
            If Not histogram Is Nothing Then
                getPeakHstPointers()
            End If
            ' Histogram records also get start and end calibration data read from the same bytes,
            ' with the end value kept in endCal.
            MSIIIStartCal(bytes)
            endCal = MSIIICal(bytes)
        ElseIf LCase(row.Cells("Path").Value).contains(".procal") Or LCase(row.Cells("Path").Value).contains(".cal") Then
            waveCal = MSIIICal(bytes)
        ElseIf LCase(row.Cells("Path").Value).Contains(".dtb") Then
            getWaveformData(LCase(row.Cells("Path").Value), bytes)
            If Not wave Is Nothing Then
                getPeakPointers(wave, summary)
            End If
        ElseIf LCase(row.Cells("Path").Value).Contains(".bar") Then
            getHistogramData(LCase(row.Cells("Path").Value), bytes)
            If Not histogram Is Nothing Then
                getBarPointers()
            End If
        ElseIf LCase(row.Cells("Path").Value).Contains(".absf") Then
            getPeakPointers(wave, summary)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves three toolbar buttons and three menu items; the sender decides which of
    ''' the three font and colour setting pairs is shown and updated.
    ''' </summary>
    Private Sub FontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHeadingFont.Click, tsbSeismographDataFont.Click, tsbGraphFont.Click, tsmiHeadingFont.Click, _
    tsmiSeismographDataFont.Click, tsmiGraphFont.Click
        'display fontdialog form to allow user to select a new font and/or font color - also changes font size for waveform and histogram grid text
        Using fontDlg As New FontDialog
            With fontDlg
                ' If the sender matched none of the three pairs, the dialog would open with its
                ' defaults and nothing would be stored.
                If sender Is tsbHeadingFont Or sender Is tsmiHeadingFont Then
                    .Font = My.Settings.FontHeading
                    .Color = My.Settings.FontHeadingColor
                ElseIf sender Is tsbSeismographDataFont Or sender Is tsmiSeismographDataFont Then
                    .Font = My.Settings.FontSeismographData
                    .Color = My.Settings.FontSeismographDataColor
                ElseIf sender Is tsbGraphFont Or sender Is tsmiGraphFont Then
                    .Font = My.Settings.FontGraph
                    .Color = My.Settings.FontGraphColor
                End If
                fontDlg.ShowColor = True
                fontDlg.ShowEffects = True
                ' The chosen font and colour are stored only on OK; on Cancel the earlier values
                ' stay unchanged.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If sender Is tsbHeadingFont Or sender Is tsmiHeadingFont Then
                        My.Settings.FontHeading = fontDlg.Font
                        My.Settings.FontHeadingColor = fontDlg.Color
                    ElseIf sender Is tsbSeismographDataFont Or sender Is tsmiSeismographDataFont Then
                        My.Settings.FontSeismographData = fontDlg.Font
                        My.Settings.FontSeismographDataColor = fontDlg.Color
                    ElseIf sender Is tsbGraphFont Or sender Is tsmiGraphFont Then
                        My.Settings.FontGraph = fontDlg.Font
                        My.Settings.FontGraphColor = fontDlg.Color
                    End If
                End If
            End With
            ' Settings are saved after the dialog however it closed, so a Cancel rewrites the
            ' stored values unchanged.
            My.Settings.Save()
        End Using
    End Sub

    ''' <summary>
    ''' The PrintDialog is bound to docToPrint, so the printer and settings chosen there apply to
    ''' the document; Print then raises BeginPrint and one PrintPage per page.
    ''' </summary>
    Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click, tsmiPrint.Click
        If testParameters() = True Then
            Using printDlg As New PrintDialog
                With printDlg
                    .Document = docToPrint
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then docToPrint.Print()
                End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Exports each selected record's pages as separate files, one file per checked page type. A
    ''' single bitmap of page size is reused for every page: it is cleared, drawn by doPrint without
    ''' a print event or document, and then saved. Image senders give an ImageFormat and an
    ''' extension; the PDF senders leave fileType as Nothing and take a separate path through
    ''' setupPDF.
    ''' </summary>
    Private Sub Image_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBMP.Click, tsbGIF.Click, tsbJPEG.Click, tsbPNG.Click, _
    tsmiBMP.Click, tsmiGIF.Click, tsmiJPEG.Click, tsmiPNG.Click, tsmiPDF.Click, tsbPDF.Click
        'save images of printed pages to desired file type
        Dim imageHeight, imageWidth As Integer
        Dim fileType As ImageFormat = Nothing
        Dim extType As String = ""
        ' Validation also saves the active tab's choices, so the export uses the same settings a
        ' print would.
        If testParameters() = True Then
            Using fldDlg = New FolderBrowserDialog
                With fldDlg
                    .Description = "Select folder to store images."
                    .SelectedPath = My.Settings.ImageFolder
                    ' Cancelling the folder dialog ends the export before any file is written; the
                    ' chosen folder is stored as the default for next time.
                    If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    My.Settings.ImageFolder = .SelectedPath
                    My.Settings.Save()

                    'determine file type
                    If sender Is tsbBMP Or sender Is tsmiBMP Then
                        fileType = ImageFormat.Bmp
                        extType = "bmp"
                    ElseIf sender Is tsbGIF Or sender Is tsmiGIF Then
                        fileType = ImageFormat.Gif
                        extType = "gif"
                    ElseIf sender Is tsbJPEG Or sender Is tsmiJPEG Then
                        fileType = ImageFormat.Jpeg
                        extType = "jpeg"
                    ElseIf sender Is tsbPNG Or sender Is tsmiPNG Then
                        fileType = ImageFormat.Png
                        extType = "png"
                    Else : extType = "pdf" 'handle separately using XImage class
                    End If

                    Dim myImage As Bitmap = Nothing
                    ' The image size and the bitmap come back from setImageData; the bitmap must
                    ' be non-Nothing for Graphics.FromImage below to work.
                    setImageData(imageWidth, imageHeight, myImage, docToPrint) 'determine image size

                    'loop thru all selected records to save each selected chart
                    Dim cntr = 0
                    Dim tempBytes() As Byte
                    Dim imageName As String

                    ' The bar's maximum is the selected-record count, and cntr rises by one per
                    ' record that loads, so the bar reaches its end when every selected file has
                    ' loaded.
                    ToolStripProgressBar1.Maximum = ReviewAnalyze.recordsSelected
                    tsbCancel.Visible = True
                    ToolStripProgressBar1.Visible = True
                    tslFile.Visible = True
                    ' Cancel is cleared here so a cancel left over from an earlier run does not
                    ' skip this one.
                    cancelPrint = False
                    Using myImage
                    Using g As Graphics = Graphics.FromImage(myImage)
                            For Each dgvr As DataGridViewRow In ReviewAnalyze.dgvRecords.Rows
                                ' Once cancel is set, every remaining row is skipped, though the
                                ' loop still walks to the end of the grid.
                                If cancelPrint = False Then
                                    ' Only rows whose Selected cell equals 1 are exported; this
                                    ' walks dgvRecords, while printing walks dgvRows.
                                    If dgvr.Cells("Selected").Value = 1 Then
                                        tempBytes = My.Computer.FileSystem.ReadAllBytes(CType(dgvr.Cells("Path").Value, String))
                                        ' A record whose summary fails to load is skipped entirely
                                        ' and does not advance the progress count.
                                        If getSummary(CStr(dgvr.Cells("Path").Value), tempBytes) = True Then
                                            getRecordData(tempBytes, dgvr)
                                            g.Clear(Color.White)
                                            imageName = ""
                                            cntr += 1
                                            ' Progress is reported with an empty file label; the
                                            ' handler pumps the message loop, which is what lets a
                                            ' Cancel click register during the export.
                                            bw.ReportProgress(cntr, imageName)

                                            ' PDF output makes one PdfDocument per page type, each
                                            ' saved as its own file with a single page.
                                            If sender Is tsbPDF Or sender Is tsmiPDF Then
                                                ' A new PDF document is created for each file.
                                                Dim doc As PdfDocument = New PdfDocument()
                                                Dim testStatus As String
                                                ' Page type is chosen from the Type entry of the
                                                ' loaded summary, not from the file extension as in
                                                ' PrintPage. Types other than Waveform and Histogram
                                                ' produce no file.
                                                If summary("Type") = "Waveform" Then
                                                    If cbWFIncludeStandard.Checked Then
                                                        testStatus = testImageExists(fldDlg.SelectedPath, dgvr, "Standard", extType, imageName)
                                                        If testStatus = "Yes" Then
                                                            processType = ProcessTypes.Standard
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            ' doc.Save writes to the name testImageExists built,
                                                            ' e.g. record ABC.evt with Standard gives ABC.pdf in
                                                            ' the chosen folder.
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            ' A fresh document replaces the saved one so the
                                                            ' next page type starts with no pages.
                                                            doc = New PdfDocument()

                                                        End If
                                                    End If
                                                    If cbWFIncludeFFT.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "FFT", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            processType = ProcessTypes.FFT
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    End If
                                                    If cbWFIncludeCurves.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Curves", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            processType = ProcessTypes.Curve
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    End If

                                                    If cbWFIncludeAcceleration.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Acceleration", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            analysisScale = 0
                                                            processType = ProcessTypes.Acceleration
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    End If
                                                    If cbWFIncludeDisplacement.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Displacement", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            analysisScale = 0
                                                            processType = ProcessTypes.Displacement
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    End If
                                                ElseIf summary("Type") = "Histogram" Then
                                                    If cbHIIncludeCurves.Checked Then
                                                        Dim testStatus3 As String
                                                        ' Histogram exports follow the print rule: a curve
                                                        ' file when curves is checked, otherwise a standard
                                                        ' file, never both.
                                                        testStatus3 = testImageExists(fldDlg.SelectedPath, dgvr, "Curves", extType, imageName)
                                                        If testStatus3 = "Yes" Then
                                                            hiProcessType = ProcessTypes.Curve
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    Else
                                                        Dim testStatus3 As String
                                                        testStatus3 = testImageExists(fldDlg.SelectedPath, dgvr, "Standard", extType, imageName)
                                                        If testStatus3 = "Yes" Then
                                                            hiProcessType = ProcessTypes.Standard
                                                            setupPDF(g, doc, dgvr, imageHeight, imageWidth, myImage)
                                                            doc.Save(imageName)
                                                            doc.Close()
                                                            doc = New PdfDocument()
                                                        End If
                                                    End If
                                                End If
                                            Else 'not a pdf, determine type of printing based on filetype and settings, this section should reproduce the order in which the pages in each record are printed
                                                ' Same order as PrintPage uses. Each checked type is
                                                ' named, checked against existing files, then drawn
                                                ' on a cleared bitmap and saved in the chosen
                                                ' format.
                                                If summary("Type") = "Waveform" Then
                                                    If cbWFIncludeStandard.Checked Then
                                                        Dim testStatus As String
                                                        testStatus = testImageExists(fldDlg.SelectedPath, dgvr, "Standard", extType, imageName)
                                                        If testStatus = "Yes" Then
                                                            ' The bitmap is cleared before each page because it
                                                            ' is reused, so nothing from the previous page shows
                                                            ' through.
                                                            g.Clear(Color.White)
                                                            processType = ProcessTypes.Standard
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                    If cbWFIncludeFFT.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "FFT", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            g.Clear(Color.White)
                                                            processType = ProcessTypes.FFT
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus1 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                    If cbWFIncludeCurves.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Curves", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            g.Clear(Color.White)
                                                            processType = ProcessTypes.Curve
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus1 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                    If cbWFIncludeAcceleration.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Acceleration", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            analysisScale = 0
                                                            g.Clear(Color.White)
                                                            processType = ProcessTypes.Acceleration
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus1 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                    If cbWFIncludeDisplacement.Checked Then
                                                        Dim testStatus1 As String
                                                        testStatus1 = testImageExists(fldDlg.SelectedPath, dgvr, "Displacement", extType, imageName)
                                                        If testStatus1 = "Yes" Then
                                                            analysisScale = 0
                                                            g.Clear(Color.White)
                                                            processType = ProcessTypes.Displacement
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus1 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                ElseIf summary("Type") = "Histogram" Then
                                                    ' As in PrintPage, curves and standard histogram
                                                    ' exports exclude each other.
                                                    If cbHIIncludeCurves.Checked Then
                                                        Dim testStatus3 As String
                                                        testStatus3 = testImageExists(fldDlg.SelectedPath, dgvr, "Curves", extType, imageName)
                                                        If testStatus3 = "Yes" Then
                                                            g.Clear(Color.White)
                                                            hiProcessType = ProcessTypes.Curve
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus3 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    Else
                                                        Dim testStatus3 As String
                                                        testStatus3 = testImageExists(fldDlg.SelectedPath, dgvr, "Standard", extType, imageName)
                                                        If testStatus3 = "Yes" Then
                                                            g.Clear(Color.White)
                                                            hiProcessType = ProcessTypes.Standard
                                                            doPrint(dgvr, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
                                                            myImage.Save(imageName, fileType)
                                                        ElseIf testStatus3 = "Cancel" Then
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                    End Using
                    End Using
                    ' Reached after the loop ends normally or after a cancel; resets the bar,
                    ' clears the cancel flag and hides the progress controls.
                    cntr = 0
                    bw.ReportProgress(0)
                    cancelPrint = False
                    tsbCancel.Visible = False
                    ToolStripProgressBar1.Visible = False
                    tslFile.Visible = False
            End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Draws the current record into the shared bitmap with doPrint, then places that bitmap as one
    ''' image filling a new page added to doc. The caller must set processType or hiProcessType
    ''' first, since doPrint reads them.
    ''' </summary>
    Private Sub setupPDF(ByRef g As Graphics, ByVal doc As PdfDocument, ByVal row As DataGridViewRow, ByVal imageHeight As Integer, ByVal imageWidth As Integer, ByRef myImage As Bitmap)
        'setup pdf document using XGraphics
        Dim xg As XGraphics
        Dim ms As MemoryStream
        Dim xImg As XImage

        g.Clear(Color.White)
        doPrint(row, Nothing, g, imageWidth, imageHeight, Nothing, 0, 0, False, False, "")
        Dim page As New PdfPage()
        doc.Pages.Add(page)
        xg = XGraphics.FromPdfPage(page)
        ms = New MemoryStream()
        ' The bitmap goes through a BMP-encoded memory stream because XImage is built from a
        ' stream here, not from the Bitmap object.
        myImage.Save(ms, ImageFormat.Bmp)
        ' The stream must be rewound after writing, or XImage would start reading at its end and
        ' find no data.
        ms.Position = 0
        xImg = XImage.FromStream(ms)
        ' The image is stretched to the page's full width and height, so its aspect follows the
        ' page, not the bitmap.
        xg.DrawImage(xImg, 0, 0, page.Width, page.Height)
    End Sub

    ''' <summary>
    ''' Builds the output path from the record's file name, the page type and the extension,
    ''' returning it through imageName. It then asks before replacing an existing file. It returns
    ''' Yes when the file is new or may be replaced, and No or Cancel from the dialog otherwise.
    ''' </summary>
    Private Function testImageExists(ByVal selectedPath As String, ByVal row As DataGridViewRow, ByVal process As String, ByVal selectedType As String, ByRef imageName As String) As String
        'test if filename already exists in the output folder, ask the user if file should be replaced if it exists
        imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.ChangeExtension(My.Computer.FileSystem.GetName(CStr(row.Cells("Record").Value)), selectedType))
        If process = "Standard" Then
            ' Standard keeps the record's base name and changes only the extension, e.g. ABC.evt
            ' becomes ABC.png.
            imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.ChangeExtension(My.Computer.FileSystem.GetName(CStr(row.Cells("Record").Value)), selectedType))
        ElseIf process = "FFT" Then
            ' Other types add their name before the extension, e.g. ABC.evt with FFT and jpeg
            ' gives ABCFFT.jpeg.
            imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.GetFileNameWithoutExtension(CStr(row.Cells("Record").Value)) & "FFT." & selectedType)
        ElseIf process = "Curves" Then
            imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.GetFileNameWithoutExtension(CStr(row.Cells("Record").Value)) & "Curves." & selectedType)
        ElseIf process = "Acceleration" Then
            imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.GetFileNameWithoutExtension(CStr(row.Cells("Record").Value)) & "Acceleration." & selectedType)
        ElseIf process = "Displacement" Then
            imageName = System.IO.Path.Combine(selectedPath, System.IO.Path.GetFileNameWithoutExtension(CStr(row.Cells("Record").Value)) & "Displacement." & selectedType)
        End If

        If My.Computer.FileSystem.FileExists(imageName) Then   'test if file exists
            Dim result As DialogResult
            ' The second button, No, is the default, so pressing Enter keeps the existing file.
            result = MessageBox.Show("The file " & My.Computer.FileSystem.GetName(imageName) & " already exists. Do you want to replace it?", _
                                     "Replace File", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If result = Windows.Forms.DialogResult.No Then
                Return "No"
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                Return "Cancel"
            End If
        End If
        ' Also reached when the user answers Yes, so Yes and a missing file are handled the same
        ' way.
        Return "Yes"
    End Function

    'background worker routines to handle progress and cancel
    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' The value is the running record count from Image_Click, not a percentage; it stays
        ' within range because the bar's maximum is the selected-record count.
        ToolStripProgressBar1.Value = e.ProgressPercentage
        tslFile.Text = CStr(e.UserState)
        ' DoEvents runs pending UI messages during the export loop, which lets the cancel button's
        ' click handler set cancelPrint.
        My.Application.DoEvents()  'allow form to be responsive
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ' Only sets the flag; the export loop notices it at the start of the next record.
        cancelPrint = True
    End Sub
End Class
