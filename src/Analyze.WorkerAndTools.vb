' Draws the Analyze form's graph on a background worker and handles the form's tool menu items.
' bw_DoWork picks what to draw from processType, filterType, the advanced mode and the record's
' file extension in tstbRecord. It paints into an off-screen bitmap and hands that bitmap to
' pbAnalysis on the UI thread. bw_ProgressChanged moves the progress bar or flags a cancel, and
' bw_RunWorkerCompleted resets the progress bar and refreshes the side panels. Menu handlers
' change form state such as processType, the view window, isCorrected or needRMs, then call
' runAnalysis to redraw.
Imports System.Drawing.Printing
Imports System.Text
Imports System.IO

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread. The first chain prepares the data (an FFT into fftDT or an
    ''' analysis set-up), and the second chain draws by record type. The bitmap matches pbAnalysis's
    ''' current size, so a resize needs a new run.
    ''' </summary>
    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Dim bm As New Bitmap(pbAnalysis.Width, pbAnalysis.Height)
        Dim barTop As Single
        Using g As Graphics = Graphics.FromImage(bm)
            g.Clear(Color.White)
            ' The heading is drawn only when the summary holds record headings; the graphs below
            ' start from locatorTop.
            If summary("RecordHeadings") IsNot Nothing Then drawHeading(g)
            ' A curve view of a waveform needs the spectrum first only when a filter is chosen;
            ' with filterType "None" it only prepares the analysis.
            If processType = ProcessTypes.Curve And filterType = "None" And summary.Item("Type") = "Waveform" Then
                initializeAnalysis()
            ElseIf processType = ProcessTypes.Curve And summary.Item("Type") = "Waveform" Then
                initializeFFT()
                CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                initializeAnalysis()
            ElseIf processType >= ProcessTypes.ResponseSpectra Then
                initializeAnalysis()
            ElseIf ReviewAnalyze.useAdvanced = False And processType = ProcessTypes.FFT Or processType = ProcessTypes.CompareFFT Or filterType <> "None" Then
                initializeFFT()
                CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
            ElseIf useAdvanced = True Then
                ' In advanced mode the spectrum is computed only if at least one of the eight
                ' channels is filtered or the FFT view is chosen. Otherwise this branch prepares
                ' nothing.
                If channel1UseFilter = True Or channel2UseFilter = True Or channel3UseFilter = True _
                        Or channel4UseFilter = True Or channel5UseFilter = True Or channel6UseFilter = True _
                        Or channel7UseFilter = True Or channel8UseFilter = True Or processType = ProcessTypes.FFT Then
                    initializeFFT()
                    CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                End If
            Else
                initializeAnalysis()
            End If
            ' Event-type records are matched on the lower-cased name. The drawing routines return
            ' barTop, and each analysis below is drawn from that y position, under the waveform.
            If LCase(tstbRecord.Text).Contains(".evt") Or LCase(tstbRecord.Text).Contains(".dtb") Or LCase(tstbRecord.Text).Contains(".absf") Or LCase(tstbRecord.Text).Contains(".proevt") Then
                Dim isABSF As Boolean = False
                If tstbRecord.Text.Contains(".absf") Then isABSF = True
                ' The compare FFT fills the whole area with spectra, so no waveform is drawn for
                ' it.
                If processType <> ProcessTypes.CompareFFT Then
                    If ReviewAnalyze.useAdvanced = False Then
                        barTop = CommonGraphics.drawWaveform(Nothing, g, locatorTop, linearAcousticScale, ntbSeismicScale.Text, pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, isABSF, bw, 0, 0, 1, isCorrected, 0)
                    Else
                        ' Advanced mode passes zero for both scales instead of the form's acoustic
                        ' and seismic scales.
                        barTop = CommonGraphics.drawWaveform(Nothing, g, locatorTop, 0, 0, pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, isABSF, bw, 0, 0, 1, isCorrected, 0)
                    End If
                End If
                If processType = ProcessTypes.FFT And Not wave Is Nothing Then
                    CommonAnalyses.startDrawFFT(Nothing, g, summary, wave, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, 0, My.Settings.AnalysisFFTPowerSpectrum, bw)
                ElseIf processType = ProcessTypes.Curve And Not wave Is Nothing Then
                    CommonAnalyses.doCurves(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, My.Settings.WFCurvesSelectedItem, My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd, bw)
                ElseIf processType = ProcessTypes.Displacement Then
                    ' Displacement recomputes the spectrum into fftDT before drawing, because the
                    ' first chain may not have built it for this process type.
                    initializeFFT()
                    CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                    CommonAnalyses.doDisplacement(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, bw)
                ElseIf processType = ProcessTypes.Acceleration Then
                    CommonAnalyses.doAcceleration(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, bw)
                ElseIf processType = ProcessTypes.Compare Then
                    ' getVS prepares the second record held in analysis, and drawSecondWaveform
                    ' draws it below the first and returns a new barTop for the overlay.
                    CommonAnalyses.getVS(analysis)
                    barTop = CommonGraphics.drawSecondWaveform(Nothing, g, barTop, linearAcousticScale, CSng(ntbSeismicScale.Text), pbAnalysis.Width, pbAnalysis.Height, 0, 0, locatorTop, False, bw, 0, 0, 1)
                    Dim Acoustics As Single = 0
                    If My.Settings.AcousticUnits = "dB" Then
                        ' In dB mode the compare scale is turned into a linear value, for example
                        ' 120 dB gives 10^(120/20) * 0.0000002 = 10^6 * 0.0000002 = 0.2.
                        Acoustics = 10 ^ (My.Settings.CompareAcousticScale / 20) * 0.0000002
                    Else
                        Acoustics = My.Settings.CompareAcousticScale
                    End If
                    CommonGraphics.drawOverlay(Nothing, g, barTop, Acoustics, My.Settings.CompareSeismicScale, pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, False, bw, 0, 0, 1, 0)
                ElseIf processType = ProcessTypes.CompareFFT Then
                    initializeFFT()
                    CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                    ' The area below locatorTop is split into three bands. The fifth and seventh
                    ' arguments bound each band. With a height of 700 and locatorTop 100, the
                    ' first record's spectrum spans 100–300 and the second record's spans 300–490.
                    ' Both spectra are then drawn into 500–700, with the trailing flags marking
                    ' the overlaid pass.
                    CommonAnalyses.startDrawFFT(Nothing, g, summary, wave, locatorTop, pbAnalysis.Width, CInt(locatorTop + (pbAnalysis.Height - locatorTop) / 3), 0, 0, My.Settings.AnalysisFFTPowerSpectrum, bw)
                    ' The second record's spectrum goes into its own table, compareFFTDT, so fftDT
                    ' still holds the first record's spectrum for the overlay.
                    CommonAnalyses.calcFFT(analysis, My.Settings.AnalysisFFTPowerSpectrum, compareFFTDT)
                    CommonAnalyses.startDrawFFT(Nothing, g, compareSummary, analysis, locatorTop + (pbAnalysis.Height - locatorTop) / 3, pbAnalysis.Width, CInt(locatorTop + 2 * (pbAnalysis.Height - locatorTop) / 3 - 10), 0, 0, My.Settings.AnalysisFFTPowerSpectrum, bw, , , , True)
                    CommonAnalyses.startDrawFFT(Nothing, g, summary, wave, locatorTop + 2 * (pbAnalysis.Height - locatorTop) / 3, pbAnalysis.Width, pbAnalysis.Height, 0, 0, My.Settings.AnalysisFFTPowerSpectrum, bw, , , , , True)
                    CommonAnalyses.startDrawFFT(Nothing, g, compareSummary, analysis, locatorTop + 2 * (pbAnalysis.Height - locatorTop) / 3, pbAnalysis.Width, pbAnalysis.Height, 0, 0, My.Settings.AnalysisFFTPowerSpectrum, bw, , , , True, True)
                ElseIf processType = ProcessTypes.ResponseSpectra And Not wave Is Nothing Then
                    CommonAnalyses.doPVRS(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd, bw)
                ElseIf processType = ProcessTypes.ResponseWaveform And Not wave Is Nothing Then
                    CommonAnalyses.doPVRSWaveform(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, bw)
                ElseIf processType = ProcessTypes.Ponderation And Not wave Is Nothing Then
                    CommonAnalyses.doPonderationHeading(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, bw)
                End If
                ' The RMS pass is drawn last, over whatever analysis was drawn.
                If needRMs Then CommonAnalyses.RMS(g, pbAnalysis.Width, pbAnalysis.Height)
            ElseIf LCase(tstbRecord.Text).Contains(".procal") Or LCase(tstbRecord.Text).Contains(".cal") Then
                ' Calibration records get only the waveform, with the ABSF flag always off.
                barTop = CommonGraphics.drawWaveform(Nothing, g, locatorTop, linearAcousticScale, ntbSeismicScale.Text, pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, False, bw, 0, 0, 1, isCorrected, 0)
            ElseIf LCase(tstbRecord.Text).Contains(".hst") Or LCase(tstbRecord.Text).Contains(".prohst") Then
                If ReviewAnalyze.useAdvanced = False Then
                    barTop = CommonGraphics.drawHistogram(Nothing, g, locatorTop, linearAcousticScale, ntbSeismicScale.Text, pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, 0, 0, 1)
                Else
                    ' Advanced mode draws the histogram at unit scales and across the form's
                    ' width, not the picture box's.
                    barTop = CommonGraphics.drawHistogram(Nothing, g, locatorTop, 1, 1, Me.Width, pbAnalysis.Height, 0, locatorTop, 0, 0, 1)
                End If
                If hiProcessType = ProcessTypes.Curve And Not histogram Is Nothing Then
                    ' The menu item belongs to the UI thread, so it is enabled through Invoke from
                    ' this worker.
                    Me.Invoke(New MethodInvoker(Sub() tsmiListCurves.Enabled = True))
                    Using sf As New StringFormat, fnt As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold), br As New SolidBrush(My.Settings.FontGraphColor)
                        sf.Alignment = StringAlignment.Center
                        Dim rw() As DataRow
                        ' The chart title is looked up by the selected curve criteria; if no
                        ' Titles row matches, the plain title is used.
                        rw = dsCurves.Tables("Titles").Select("Criteria='" + My.Settings.WFCurvesSelectedItem + "'")
                        If rw.Length > 0 Then
                            g.DrawString("Velocity vs. Frequency (" & rw(0)("Title") & ")", fnt, br, Me.Width / 2, barTop, sf)
                        Else
                            g.DrawString("Velocity vs. Frequency", fnt, br, Me.Width / 2, barTop, sf)
                        End If
                    End Using
                    ' chan counts the histogram channels that will be drawn, and each
                    ' HICurvesOrder call gets it. Channels 5–7 count only when the record has more
                    ' than four channels. For example, with radial, vertical and Radial2 on and a
                    ' four-channel record, chan is 2.
                    Dim chan As Single = 0
                    If My.Settings.HIShowRadial Then
                        chan += 1
                        analysisDT(1) = CommonAnalyses.curvesHstAnalysis(1)
                    End If
                    If My.Settings.HIShowVertical Then
                        chan += 1
                        analysisDT(2) = CommonAnalyses.curvesHstAnalysis(2)
                    End If
                    If My.Settings.HIShowTransverse Then
                        chan += 1
                        analysisDT(3) = CommonAnalyses.curvesHstAnalysis(3)
                    End If
                    If My.Settings.HIShowRadial2 And summary.Item("Channels") > 4 Then
                        chan += 1
                        analysisDT(5) = CommonAnalyses.curvesHstAnalysis(5)
                    End If
                    If My.Settings.HIShowVertical2 And summary.Item("Channels") > 4 Then
                        chan += 1
                        analysisDT(6) = CommonAnalyses.curvesHstAnalysis(6)
                    End If
                    If My.Settings.HIShowTransverse2 And summary.Item("Channels") > 4 Then
                        chan += 1
                        analysisDT(7) = CommonAnalyses.curvesHstAnalysis(7)
                    End If
                    ' Either all curves share one chart, or HICurvesOrder is called for each of
                    ' the ten channel settings in order. Each call shares the same fromOrder
                    ' variable and chan count.
                    If My.Settings.CurvesOnOneChart Then
                        CommonGraphics.drawCurvesTogether(Nothing, g, barTop, pbAnalysis.Width, pbAnalysis.Height, 0, barTop, My.Settings.WFCurvesSelectedItem, My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd, 0, 0, 1)
                    Else
                        Dim fromOrder As Integer = 0
                        CommonFunctions.HICurvesOrder(My.Settings.Channel1, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel2, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel3, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel4, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel5, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel6, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel7, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel8, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel9, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                        CommonFunctions.HICurvesOrder(My.Settings.Channel10, fromOrder, barTop, 0, barTop, 0, 0, 1, Nothing, g, chan, pbAnalysis.Width, pbAnalysis.Height)
                    End If
                End If
                If needRMs Then CommonAnalyses.RMS(g, pbAnalysis.Width, pbAnalysis.Height)
            ElseIf tstbRecord.Text.Contains(".bar") Then
                ' Bar graph records are drawn from locatorTop with the form's acoustic scale and
                ' the seismic scale text converted to Single.
                CommonGraphics.drawBargraph(Nothing, g, locatorTop, linearAcousticScale, CSng(ntbSeismicScale.Text), pbAnalysis.Width, pbAnalysis.Height, 0, locatorTop, 0, 0, 1)
            End If
            ' The bitmap is built off the UI thread, and only the swap runs on it. The picture box
            ' then owns the new bitmap, and the one it replaces is disposed here. The locator is
            ' redrawn over the fresh graph.
            Me.Invoke(New MethodInvoker(Sub()
                                            Dim oldImage As Image = pbAnalysis.BackgroundImage
                                            pbAnalysis.BackgroundImage = bm
                                            If oldImage IsNot Nothing Then oldImage.Dispose()
                                            drawLocator()
                                        End Sub))
        End Using
    End Sub

    Private Sub bw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' A progress value of -1 is the worker's cancel signal. It is not a step, so it only sets
        ' cancelAnalysis.
        If e.ProgressPercentage = -1 Then
            cancelAnalysis = True
        Else
            ' Steps that would push the bar past Maximum are dropped, since ProgressBar rejects a
            ' Value above Maximum with an exception.
            If ProgressBar1.Value + e.ProgressPercentage <= ProgressBar1.Maximum Then
                ProgressBar1.Value += e.ProgressPercentage
            End If
        End If
    End Sub

    Private Sub bw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        lblProgress.Text = "Progress"
        ProgressBar1.Value = 0
        ' After a cancel, the record is reloaded in the standard view instead of keeping a partly
        ' drawn analysis.
        If cancelAnalysis = True Then
            processType = ProcessTypes.Standard
            getRecord()
        End If
        showProperties()
        showLocatorData()
        showWindowData()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmiListCurves_Click(sender As System.Object, e As System.EventArgs) Handles tsmiListCurves.Click
        ' Histogram records and event records list their curves with separate channel settings (HI
        ' versus WF). Any other record type gets a message instead.
        If LCase(tstbRecord.Text).Contains(".hst") Or LCase(tstbRecord.Text).Contains(".prohst") Then
            ListCurvesData.setupGrid(My.Settings.HIShowRadial, My.Settings.HIShowVertical, My.Settings.HIShowTransverse, My.Settings.HIShowRadial2, My.Settings.HIShowVertical2, My.Settings.HIShowTransverse2, _
                                         My.Settings.HICurvesSelectedItem)
            ListCurvesData.ShowDialog()
            ' The default form instance is disposed after each use, so the next use starts with a
            ' fresh dialog.
            ListCurvesData.Dispose()
        ElseIf LCase(tstbRecord.Text).Contains(".evt") Or LCase(tstbRecord.Text).Contains(".proevt") Or LCase(tstbRecord.Text).Contains(".dtb") Then
            ListCurvesData.setupGrid(My.Settings.WFShowRadial, My.Settings.WFShowVertical, My.Settings.WFShowTransverse, My.Settings.WFShowRadial2, My.Settings.WFShowVertical2, My.Settings.WFShowTransverse2, _
                                         My.Settings.WFCurvesSelectedItem)
            ListCurvesData.ShowDialog()
            ListCurvesData.Dispose()
        Else
            MessageBox.Show("This analysis is not available for this record.", "Curves List", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsmiCompare_Click(sender As System.Object, e As System.EventArgs) Handles tsmiCompare.Click
        If SecondWaveform.ShowDialog() = Windows.Forms.DialogResult.OK Then
            clearAnalysisChecks()
            processType = ProcessTypes.Compare
            tsmiCompare.CheckState = CheckState.Checked
            tsmiListCurves.Enabled = False
            ' The compare seismic scale is twice the largest peak among PPV, PPV2 (only with more
            ' than four channels) and the second record's PPV. For example, PPV 0.5, PPV2 0.8 and
            ' a second-record PPV of 0.6 give 1.6.
            Dim maxPPV As Single = summary("PPV")
            If summary("Channels") > 4 Then
                If summary("PPV2") > maxPPV Then maxPPV = summary("PPV2")
            End If
            My.Settings.CompareSeismicScale = 2 * Math.Max(maxPPV, CSng(compareSummary("PPV")))
            If My.Settings.AcousticUnits = "dB" Then
                ' In dB mode the acoustic scale is 6 dB above the louder record, for example 130
                ' and 124 give 136. In linear mode it is twice the larger MaxA.
                My.Settings.CompareAcousticScale = 6 + Math.Max(CSng(summary("MaxdB")), CSng(compareSummary("MaxdB")))
            Else
                My.Settings.CompareAcousticScale = 2 * Math.Max(CSng(summary("MaxA")), CSng(compareSummary("MaxA")))
            End If
            My.Settings.CompareOffset = 0
            runAnalysis()
            drawLocator()
            Me.Focus()
        End If
        SecondWaveform.Dispose()
    End Sub

    Private Sub tsmiUndoView_Click(sender As Object, e As EventArgs) Handles tsmiUndoView.Click
        ' startView and endView are parallel lists of saved windows, and viewCount indexes the one
        ' shown. Undo steps back one entry only while an earlier entry exists.
        If viewCount > 0 Then
            viewCount -= 1
            windowLeft = startView(viewCount)
            windowRight = endView(viewCount)
            showWindowData()
            runAnalysis()
        End If
    End Sub

    Private Sub tsmiRedoView_Click(sender As Object, e As EventArgs) Handles tsmiRedoView.Click
        ' Redo moves forward only while a later saved window exists in startView.
        If viewCount < startView.Count - 1 Then
            viewCount += 1
            windowLeft = startView(viewCount)
            windowRight = endView(viewCount)
            showWindowData()
            runAnalysis()
        End If
    End Sub

    Private Sub tsmiChannelstoShow_Click(sender As Object, e As EventArgs) Handles tsmiChannelstoShow.Click
        If ReviewAnalyze.useAdvanced = False Then
            If ChannelsToShow.ShowDialog() = DialogResult.OK Then runAnalysis()
        Else
            If AdvancedChannelstoShow.ShowDialog() = DialogResult.OK Then runAnalysis()
        End If
        ' Both channel dialogs are disposed whichever one was shown.
        ChannelsToShow.Dispose()
        AdvancedChannelstoShow.Dispose()
    End Sub

    Private Sub tsmiPreviewAll_Click(sender As Object, e As EventArgs) Handles tsmiPreviewAll.Click
        printAll = True
        ' recordCounter is saved before previewing and put back afterwards. getRecord then reloads
        ' that record, so the form returns to the record it showed before the preview.
        Dim counter As Integer = recordCounter
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using ppv = New PrintPreviewDialog()
            ppv.Document = docToPrint
            ppv.WindowState = FormWindowState.Maximized
            ppv.ShowDialog()
        End Using
        docToPrint.PrintController = controller
        recordCounter = counter
        getRecord()
    End Sub

    Private Sub tsmiCompareFFT_Click(sender As Object, e As EventArgs) Handles tsmiCompareFFT.Click
        If SecondWaveform.ShowDialog() = Windows.Forms.DialogResult.OK Then
            clearAnalysisChecks()
            processType = ProcessTypes.CompareFFT
            tsmiCompareFFT.CheckState = CheckState.Checked
            tsmiListCurves.Enabled = False
            ' The compare FFT lays out its spectra from locatorTop, and the locator is reset to its
            ' first sample before the run.
            nudLocator.Value = nudLocator.Minimum
            runAnalysis()
        End If
        SecondWaveform.Dispose()
    End Sub

    Private Sub btnSaveNotes_Click(sender As Object, e As EventArgs) Handles btnSaveNotes.Click
        ' The record file is read as ISO-8859-1 (code page 28591). That code page maps each byte
        ' to one character and back, so the file's other bytes survive the round trip unchanged.
        Dim theData() As Byte = My.Computer.FileSystem.ReadAllBytes(CStr(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value))
        Dim record As String = System.Text.Encoding.GetEncoding(28591).GetString(theData)
        If record.Contains("<ND") And record.Contains("ND>") Then
            ' The last "<ND" and the last "ND>" bound the old notes. start is the 0-based index of
            ' "<", and last is the index just past ">". For "abc<NDhiND>", InStrRev gives 4 and 9,
            ' so start is 3 and last is 11. Removing 8 characters leaves "abc".
            Dim start As Integer = InStrRev(record, "<ND") - 1
            Dim last As Integer = InStrRev(record, "ND>") + 2
            record = record.Remove(start, last - start)
        End If
        ' New notes are appended at the end of the record text. Empty notes leave the old block
        ' removed and add nothing.
        If tbNotes.TextLength > 0 Then record += "<ND" & tbNotes.Text & "ND>"

        theData = System.Text.Encoding.GetEncoding(28591).GetBytes(record)
        ' The whole file is rewritten, not appended to (the third argument is False).
        My.Computer.FileSystem.WriteAllBytes(CStr(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value), theData, False)
    End Sub

    ''' <summary>
    ''' The left and right arrow keys move the locator one sample, within the window.
    ''' </summary>
    Private Sub pbAnalysis_KeyDown(sender As Object, e As KeyEventArgs) Handles pbAnalysis.KeyDown
        ' The locator is fixed for the compare FFT and when its box is disabled. Otherwise it
        ' stays inside both the view window and the box's own range.
        If processType = ProcessTypes.CompareFFT Or Not nudLocator.Enabled Then Return
        If e.KeyCode = Keys.Left And nudLocator.Value > Math.Max(windowLeft, nudLocator.Minimum) Then
            nudLocator.Value -= 1
        ElseIf e.KeyCode = Keys.Right And nudLocator.Value < Math.Min(windowRight, nudLocator.Maximum) Then
            nudLocator.Value += 1
        End If
    End Sub

    ''' <summary>
    ''' A PictureBox cannot take the focus, so the arrow keys are handed to pbAnalysis.KeyDown here,
    ''' unless a text box or the locator box has the focus and uses them itself.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If (keyData = Keys.Left Or keyData = Keys.Right) And Not TypeOf ActiveControl Is TextBoxBase And Not TypeOf ActiveControl Is UpDownBase Then
            pbAnalysis_KeyDown(pbAnalysis, New KeyEventArgs(keyData))
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' The graph is drawn at the picture box size, so it is drawn again at the new size. Nothing is
    ''' drawn before the first record has been shown, nor while a graph is being drawn or when the
    ''' graph already has this size (the progress text changes the layout under Mono).
    ''' </summary>
    Private Sub pbAnalysis_Resize(sender As Object, e As EventArgs) Handles pbAnalysis.Resize
        If bw Is Nothing Or startView Is Nothing Or pbAnalysis.Width = 0 Or pbAnalysis.Height = 0 Then Return
        ' A size change while the worker runs is skipped, because the worker is still drawing at
        ' the size it read when it started.
        If bw.IsBusy OrElse (pbAnalysis.BackgroundImage IsNot Nothing AndAlso pbAnalysis.BackgroundImage.Size = pbAnalysis.Size) Then Return
        runAnalysis()
    End Sub

    Private Sub tsmiDistribution_Click(sender As Object, e As EventArgs) Handles tsmiDistribution.Click
        ' The distribution is scaled to the larger peak of the two sensor sets.
        AmplitudeDistribution.ppv = CSng(summary("PPV"))
        If summary("Channels") > 4 Then
            If CSng(summary("PPV2")) > AmplitudeDistribution.ppv Then AmplitudeDistribution.ppv = CSng(summary("PPV2"))
        End If
        AmplitudeDistribution.ShowDialog()
        AmplitudeDistribution.Dispose()
    End Sub

    ''' <summary>
    ''' Turns the horizontal offset correction on or off. On, the radial and transverse channels
    ''' are turned through Offset.angle; off, the record is read again from its file.
    ''' </summary>
    Private Sub tsmiOffsetCorrect_Click(sender As Object, e As EventArgs) Handles tsmiOffsetCorrect.Click
        ' A second click undoes the correction by reading the record again. The first click
        ' rotates the channels only if the angle dialog is confirmed.
        If isCorrected Then
            getRecord()
        ElseIf Offset.ShowDialog() = DialogResult.OK Then
            correctOffset(1, 3)
            If summary("Channels") > 4 Then correctOffset(5, 7)
            ' The rotation changes the sample values, so the peak pointers are found again before
            ' the redraw.
            getPeakPointers(wave, summary)
            isCorrected = True
            tsmiOffsetCorrect.Checked = True
            runAnalysis()
        End If
        Offset.Dispose()
    End Sub

    ''' <summary>
    ''' The geophone's radial axis lies angle degrees off the line to the source, so each sample
    ''' of the radial and transverse pair is turned back through that angle.
    ''' </summary>
    Private Sub correctOffset(radial As Integer, transverse As Integer)
        ' The angle is in degrees. For 30°, a sample with r = 1 and t = 0 becomes r = 0.866 and t
        ' = -0.5. At 90° the radial channel takes the transverse values and the transverse takes
        ' the negated radial.
        Dim radians As Double = Offset.angle * Math.PI / 180
        ' Every sample column of the pair is turned in place in wave.
        For i As Integer = 0 To wave.GetUpperBound(1)
            Dim r As Single = wave(radial, i)
            Dim t As Single = wave(transverse, i)
            wave(radial, i) = CSng(r * Math.Cos(radians) + t * Math.Sin(radians))
            wave(transverse, i) = CSng(t * Math.Cos(radians) - r * Math.Sin(radians))
        Next
    End Sub

    ''' <summary>
    ''' Prints one page for each record, as Preview All Records shows them.
    ''' </summary>
    Private Sub tsmiPrintAll_Click(sender As Object, e As EventArgs) Handles tsmiPrintAll.Click
        printAll = True
        ' The shown record is saved before printing and reloaded afterwards, as in Preview All.
        Dim counter As Integer = recordCounter
        Using diag As New PrintDialog
            diag.Document = docToPrint
            If diag.ShowDialog = DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
        recordCounter = counter
        getRecord()
    End Sub

    Private Sub tsmiRMS_Click(sender As Object, e As EventArgs) Handles tsmiRMS.Click
        ' needRMs makes bw_DoWork add the RMS pass after whichever drawing the record type gets.
        clearAnalysisChecks()
        needRMs = True
        tsmiRMS.CheckState = CheckState.Checked
        runAnalysis()
    End Sub

    Private Sub tsmiDRARONIAExport_Click(sender As Object, e As EventArgs) Handles tsmiDRARONIAExport.Click
        ' The export is offered only for waveform records.
        If summary("Type") = "Waveform" Then
            DRARONIADataExport.ShowDialog()
        Else
            MessageBox.Show("This menu selection can only be used with a waveform data file.", "Non-Waveform Data File", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tsmiCloseForm_Click(sender As Object, e As EventArgs) Handles tsmiCloseForm.Click
        Me.Close()
    End Sub

End Class
