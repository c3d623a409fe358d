' Implements drag-to-zoom on the analysis picture box and the per-channel peak readout for the
' current window. MouseDown turns the click's X position into a sample index for the locator and
' stores the start corner in topLeft. MouseMove reads topLeft to draw a dashed selection
' rectangle. MouseUp turns the drag into a new windowLeft..windowRight range, adds it to the
' startView/endView history, refreshes the start and end text boxes and calls runAnalysis. The
' analysis menu handlers each reset the scale, switch processType and rerun the analysis; all
' three mouse handlers do nothing while processType is CompareFFT.
Imports System.Math
Imports Seismograph_Data_Analysis_V13.CommonFunctions
Imports System.Deployment.Application
Imports System.Deployment.Internal.CodeSigning
Imports System.Drawing.Drawing2D

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one line to tbWindowData for the named channel: the largest value in that channel's
    ''' row between windowLeft and windowRight inclusive, and for rows other than vs the hstHz
    ''' frequency at the same column. A channel is reported only when its HIShow setting is on, and
    ''' for second-unit channels only when summary holds the matching Max key.
    ''' </summary>
    Private Sub windowHIPeaksOrder(ByVal channelName As String)
        ' Starting at 0 means that if no value in the window is above zero, the readout shows 0
        ' and the frequency at column 0.
        Dim peak As Single = 0.0
        Dim index As Integer = 0
        ' VB's And does not short-circuit, so summary("AirOff") is read whenever this test runs,
        ' even if the channel name does not match.
        If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then
            For i As Integer = windowLeft To windowRight
                ' A strict > keeps the first column when several share the peak. For example,
                ' values 3, 7, 7 report column 1.
                If histogram(0, i) > peak Then
                    peak = histogram(0, i)
                    index = i
                End If
            Next

            ' In dB mode the peak goes through getdBValue with the summary, and AcousticPrecision
            ' is not applied.
            If My.Settings.AcousticUnits = "dB" Then
                tbWindowData.Text &= channel4Label & ": " & getdBValue(summary, peak) & " " & My.Settings.AcousticUnits & " @ " & hstHz(0, index).ToString("F1") & " Hz" & vbCrLf
            Else
                tbWindowData.Text &= channel4Label & ": " & peak.ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & hstHz(0, index).ToString("F1") & " Hz" & vbCrLf
            End If
        ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial Then
            For i As Integer = windowLeft To windowRight
                If histogram(1, i) > peak Then
                    peak = histogram(1, i)
                    index = i
                End If
            Next

            ' Rows and labels are not in the same order: row 1 (radial) uses channel2Label, row 2
            ' (vertical) uses channel1Label and row 3 (transverse) uses channel3Label.
            tbWindowData.Text &= channel2Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(1, index).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical Then
            For i As Integer = windowLeft To windowRight
                If histogram(2, i) > peak Then
                    peak = histogram(2, i)
                    index = i
                End If
            Next

            tbWindowData.Text &= channel1Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(2, index).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse Then
            For i As Integer = windowLeft To windowRight
                If histogram(3, i) > peak Then
                    peak = histogram(3, i)
                    index = i
                End If
            Next

            tbWindowData.Text &= channel3Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(3, index).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) Then
            ' Rows 4 to 7 belong to the second unit and are only read when summary has the
            ' matching Max key (MaxA2, MaxR2, MaxV2, MaxT2).
            If summary.ContainsKey("MaxA2") Then
                For i As Integer = windowLeft To windowRight
                    If histogram(4, i) > peak Then
                        peak = histogram(4, i)
                        index = i
                    End If
                Next

                If My.Settings.AcousticUnits = "dB" Then
                    tbWindowData.Text &= channel8Label & ": " & getdBValue(summary, peak) & " " & My.Settings.AcousticUnits & " @ " & hstHz(4, index).ToString("F1") & " Hz" & vbCrLf
                Else
                    tbWindowData.Text &= channel8Label & ": " & peak.ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & hstHz(4, index).ToString("F1") & " Hz" & vbCrLf
                End If
            End If
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 Then
            If summary.ContainsKey("MaxR2") Then
                For i As Integer = windowLeft To windowRight
                    If histogram(5, i) > peak Then
                        peak = histogram(5, i)
                        index = i
                    End If
                Next

                tbWindowData.Text &= channel6Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(5, index).ToString("F1") & " Hz" & vbCrLf
            End If
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 Then
            If summary.ContainsKey("MaxV2") Then
                For i As Integer = windowLeft To windowRight
                    If histogram(6, i) > peak Then
                        peak = histogram(6, i)
                        index = i
                    End If
                Next

                tbWindowData.Text &= channel5Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(6, index).ToString("F1") & " Hz" & vbCrLf
            End If
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 Then
            If summary.ContainsKey("MaxT2") Then
                For i As Integer = windowLeft To windowRight
                    If histogram(7, i) > peak Then
                        peak = histogram(7, i)
                        index = i
                    End If
                Next

                tbWindowData.Text &= channel7Label & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(7, index).ToString("F1") & " Hz" & vbCrLf
            End If
        ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS Then
            ' The vs rows are scanned the same way, but the line shows no frequency, so the index
            ' found here is not used.
            For i As Integer = windowLeft To windowRight
                If vs(0, i) > peak Then
                    peak = vs(0, i)
                    index = i
                End If
            Next

            tbWindowData.Text &= My.Settings.Channel9 & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
        ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 Then
            If summary.ContainsKey("MaxVS2") Then
                For i As Integer = windowLeft To windowRight
                    If vs(1, i) > peak Then
                        peak = vs(1, i)
                        index = i
                    End If
                Next

                tbWindowData.Text &= My.Settings.Channel10 & ": " & peak.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a left click to a sample index in the current window and stores the click point as the
    ''' drag origin for MouseMove and MouseUp. Each branch uses the plot's own pixel span for that
    ''' record type and view mode, and ignores clicks outside it.
    ''' </summary>
    Private Sub pbAnalysis_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbAnalysis.MouseDown
        If processType = ProcessTypes.CompareFFT Then
            Return
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only the left button is handled. The record type and ReviewAnalyze.useAdvanced
            ' decide where the plot area starts and ends in pixels.
            If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Then
                If Not ReviewAnalyze.useAdvanced Then
                    If (Not wave Is Nothing) And e.X <= (pbAnalysis.Width - calWidth) Then
                        If processType = ProcessTypes.Compare Then
                            ' "/" is floating-point division in VB, so the fraction is not
                            ' truncated before scaling. The compare view has no calWidth strip, so
                            ' labelMargin 50, Width 550 and a window of 1000..3000 give a plot 500 px wide. A
                            ' click at x 300 is 250/500 = 0.5 across, which is sample 2000. CInt
                            ' rounds halves to even.
                            nudLocator.Value = CInt(windowLeft + (e.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin) * (windowRight - windowLeft))
                        Else
                            nudLocator.Value = CInt(windowLeft + (e.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin - calWidth) * (windowRight - windowLeft))
                        End If

                        topLeft = e.Location
                    End If
                Else
                    ' In the advanced view the only bound checked is the right edge of the box,
                    ' but the mapping still subtracts labelMargin and calWidth.
                    If e.X <= pbAnalysis.Width Then
                        nudLocator.Value = CInt(windowLeft + (e.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin - calWidth) * (windowRight - windowLeft))
                        topLeft = e.Location
                    End If
                End If
            ElseIf summary("Type") = "Histogram" Then
                If Not ReviewAnalyze.useAdvanced Then
                    ' Histogram plots have a calWidth strip on both sides, so clicks count only
                    ' between calWidth and Width - calWidth.
                    If (Not histogram Is Nothing) And (e.X <= (pbAnalysis.Width - calWidth)) And e.X >= calWidth Then
                        ' Example: calWidth 40, Width 640 and window 0..1200 give a 560 px plot. A
                        ' click at x 320 is 280/560 = 0.5 across, which is sample 600.
                        nudLocator.Value = CInt(windowLeft + (e.X - calWidth) / (pbAnalysis.Width - (2 * calWidth)) * (windowRight - windowLeft))
                        topLeft = e.Location
                    End If
                Else
                    If (Not histogram Is Nothing) And (e.X <= pbAnalysis.Width) And e.X >= 0 Then
                        ' The advanced histogram view uses the whole box width with no margins, so
                        ' x 0 is windowLeft and x Width is windowRight.
                        nudLocator.Value = CInt(windowLeft + e.X / pbAnalysis.Width * (windowRight - windowLeft))
                        topLeft = e.Location
                    End If
                End If
            Else
                ' Any other record type keeps the label margin on the left but has no calibration
                ' strip on the right.
                If (Not histogram Is Nothing) And e.X <= pbAnalysis.Width Then
                    nudLocator.Value = CInt(windowLeft + (e.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin) * (windowRight - windowLeft))
                    topLeft = e.Location
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the left button is held, draws a dashed rectangle from topLeft to the pointer. It
    ''' applies the same per-type bounds as MouseDown and returns early when the pointer leaves the
    ''' plot area.
    ''' </summary>
    Private Sub pbAnalysis_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbAnalysis.MouseMove
        If processType = ProcessTypes.CompareFFT Then
            Return
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Then
                If Not ReviewAnalyze.useAdvanced Then
                    If (wave Is Nothing) Or e.X > (pbAnalysis.Width - calWidth) Or e.X < My.Settings.labelMargin Then
                        Return
                    End If
                Else
                    If (e.X > pbAnalysis.Width) Or e.X < My.Settings.labelMargin Then
                        Return
                    End If
                End If
            ElseIf summary("Type") = "Histogram" Then
                If Not ReviewAnalyze.useAdvanced Then
                    If histogram Is Nothing Or (e.X > (pbAnalysis.Width - calWidth)) Or e.X < calWidth Then
                        Return
                    End If
                Else
                    If (e.X > pbAnalysis.Width) Or (e.X < 0) Then
                        Return
                    End If
                End If
            Else
                If histogram Is Nothing Then
                    Return
                End If
            End If

            ' Each move starts from a new blank bitmap the size of the box, so earlier rectangles
            ' do not pile up.
            Dim selectionImage As Image = New Bitmap(pbAnalysis.Width, pbAnalysis.Height)

            Using g As Graphics = Graphics.FromImage(selectionImage)
                Using p As New Pen(Color.Black)
                    p.DashStyle = DashStyle.Dash
                    ' Width and height can be negative when dragging left or upward. MouseUp only
                    ' accepts drags to the right.
                    g.DrawRectangle(p, topLeft.X, topLeft.Y, e.X - topLeft.X, e.Y - topLeft.Y)
                End Using

                ' The PictureBox now holds selectionImage, so only the replaced image is disposed.
                ' The Using block frees the Graphics, not the bitmap.
                Dim oldImage As Image = pbAnalysis.Image
                pbAnalysis.Image = selectionImage
                If oldImage IsNot Nothing Then
                    oldImage.Dispose()
                End If
                pbAnalysis.Refresh()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag. It turns topLeft.X and the release X into window bounds, and applies them only
    ''' when the drag went right and covers more than 5 samples.
    ''' </summary>
    Private Sub pbAnalysis_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbAnalysis.MouseUp
        If processType = ProcessTypes.CompareFFT Then
            Return
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Both start at 0. In the branches with no Else, a leftward drag leaves them at 0, so
            ' the > 5 test below rejects it.
            Dim newLeft, newRight As Integer

            If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Then
                If Not ReviewAnalyze.useAdvanced Then
                    If (wave Is Nothing) Or e.X > (pbAnalysis.Width - calWidth) Or e.X < My.Settings.labelMargin Then
                        Return
                    End If

                    ' This branch uses the same margin-based mapping as MouseDown for this view.
                    ' For example, labelMargin 50, calWidth 50, Width 600 and window 0..1000 map x
                    ' 150..400 to samples 200..700.
                    If e.X > topLeft.X Then
                        newLeft = CInt(windowLeft + (topLeft.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin - calWidth) * (windowRight - windowLeft))
                        newRight = CInt(windowLeft + (e.X - My.Settings.labelMargin) / (pbAnalysis.Width - My.Settings.labelMargin - calWidth) * (windowRight - windowLeft))
                    Else
                        Return
                    End If
                Else
                    If (e.X > pbAnalysis.Width) Then
                        Return
                    End If

                    If e.X > topLeft.X Then
                        ' The advanced waveform mapping treats the whole box width as the window,
                        ' with no label margin.
                        newLeft = CInt(windowLeft + topLeft.X / pbAnalysis.Width * (windowRight - windowLeft))
                        newRight = CInt(windowLeft + e.X / pbAnalysis.Width * (windowRight - windowLeft))
                    Else
                        Return
                    End If
                End If
            ElseIf summary("Type") = "Histogram" Then
                If Not ReviewAnalyze.useAdvanced Then
                    If (histogram Is Nothing) Or e.X > (pbAnalysis.Width - calWidth) Or e.X < calWidth Then
                        Return
                    End If

                    If e.X > topLeft.X Then
                        newLeft = CInt(windowLeft + (topLeft.X - calWidth) / (pbAnalysis.Width - (2 * calWidth)) * (windowRight - windowLeft))
                        newRight = CInt(windowLeft + (e.X - calWidth) / (pbAnalysis.Width - (2 * calWidth)) * (windowRight - windowLeft))
                    Else
                        Return
                    End If
                Else
                    If e.X > pbAnalysis.Width Or e.X < 0 Then
                        Return
                    End If

                    If e.X > topLeft.X Then
                        newLeft = CInt(windowLeft + topLeft.X / pbAnalysis.Width * (windowRight - windowLeft))
                        newRight = CInt(windowLeft + e.X / pbAnalysis.Width * (windowRight - windowLeft))
                    End If
                End If
            Else
                If histogram Is Nothing Then
                    Return
                End If

                If e.X > topLeft.X Then
                    newLeft = CInt(windowLeft + topLeft.X / pbAnalysis.Width * (windowRight - windowLeft))
                    newRight = CInt(windowLeft + e.X / pbAnalysis.Width * (windowRight - windowLeft))
                End If
            End If

            ' A span of 5 samples or fewer is treated as a click rather than a zoom, and the
            ' window is left as it was.
            If newRight - newLeft > 5 Then
                windowLeft = newLeft
                windowRight = newRight
                ' Each accepted zoom is added to the startView/endView history and viewCount goes
                ' up by one, so the two lists stay the same length.
                startView.Add(windowLeft)
                endView.Add(windowRight)
                viewCount += 1
                showWindowData()

                ' Moves the locator into the new window if it now falls outside, clamping it to
                ' the nearer edge.
                If windowLeft > nudLocator.Value Then
                    nudLocator.Value = windowLeft
                ElseIf windowRight < nudLocator.Value Then
                    nudLocator.Value = windowRight
                End If

                If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Then
                    ' Times are shown in seconds relative to the trigger: (index - PreTrigger) /
                    ' Samplerate. For example, PreTrigger 256, Samplerate 1024 and index 768 give
                    ' 0.5.
                    tbWindowStart.Text = CSng((windowLeft - summary("PreTrigger")) / summary("Samplerate")).ToString(My.Settings.TimePrecision)
                    tbWindowEnd.Text = CSng((windowRight - summary("PreTrigger")) / summary("Samplerate")).ToString(My.Settings.TimePrecision)
                Else
                    ' Histogram records show the timestamp for the boundary index instead of a
                    ' time offset.
                    tbWindowStart.Text = hstDateTime(windowLeft)
                    tbWindowEnd.Text = hstDateTime(windowRight)
                End If

                ' Called after the window, locator and text boxes are updated.
                runAnalysis()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each analysis handler uses the same order: reset analysisScale to 0, call
    ''' clearAnalysisChecks, set processType and check its own item, disable tsmiListCurves, then
    ''' call runAnalysis. This handler and Acceleration also handle the matching context menu item.
    ''' </summary>
    Private Sub tsmiDisplacement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDisplacement.Click, cmsiDisplacement.Click
        analysisScale = 0.0
        clearAnalysisChecks()
        processType = ProcessTypes.Displacement
        tsmiDisplacement.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()
    End Sub

    Private Sub tsmiAcceleration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAcceleration.Click, cmsiAcceleration.Click
        analysisScale = 0.0
        clearAnalysisChecks()
        processType = ProcessTypes.Acceleration
        tsmiAcceleration.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()
    End Sub

    ''' <summary>
    ''' Response spectra has no context menu entry here; only the toolbar item is handled.
    ''' </summary>
    Private Sub tsmiResponseSpectra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiResponseSpectra.Click
        analysisScale = 0.0
        clearAnalysisChecks()
        processType = ProcessTypes.ResponseSpectra
        tsmiResponseSpectra.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()
    End Sub

    Private Sub tsmiResponseWaveform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiResponseWaveform.Click
        analysisScale = 0.0
        clearAnalysisChecks()
        processType = ProcessTypes.ResponseWaveform
        tsmiResponseWaveform.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()
    End Sub

    ''' <summary>
    ''' Same steps as the other analysis handlers, with ProcessTypes.Ponderation.
    ''' </summary>
    Private Sub tsmiPonderation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPonderation.Click
        analysisScale = 0.0
        clearAnalysisChecks()
        processType = ProcessTypes.Ponderation
        tsmiPonderation.CheckState = CheckState.Checked
        tsmiListCurves.Enabled = False
        runAnalysis()
    End Sub

    ''' <summary>
    ''' Opens the list dialog only when the record name contains .hst, .prohst or .bar. The
    ''' case-insensitive test matches the text anywhere in the name, not just at the end.
    ''' </summary>
    Private Sub tsmiListData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListData.Click
        If LCase(tstbRecord.Text).Contains(".hst") Or LCase(tstbRecord.Text).Contains(".prohst") Or LCase(tstbRecord.Text).Contains(".bar") Then
            ListHstData.setupGrid()
            ListHstData.ShowDialog()
        End If

        ' Dispose runs whether or not the dialog was shown.
        ListHstData.Dispose()
    End Sub
End Class
