' Handles record navigation, the sample locator and applying a new view window on the Analyze
' form. The four navigation buttons keep recordCounter within the rows of ReviewAnalyze.dgvRows
' and reload through getRecord. A locator change is clamped to windowLeft..windowRight, shown as a
' time or timestamp, and then shown as data and drawn. The two locatorAnalysisOrder routines each
' append one channel's reading at the locator sample to tbLocatorData, taken from
' sharedVariables.analysis or vsAnalysis. Apply turns the typed window bounds into sample indices,
' adds them to the view history and re-runs the analysis.
Imports System.Convert
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one line for the named channel when that channel's display setting is on, with no
    ''' acoustic branch; an unknown name or a disabled channel adds nothing. The row mapping is
    ''' fixed: radial row 1, vertical row 2, transverse row 3, then rows 5, 6, 7 for the second set.
    ''' Because VB's And evaluates every operand, summary must hold "Channels" whenever the later
    ''' branches are tested.
    ''' </summary>
    Private Sub locatorAnalysisOrderNoA(ByVal channelName As String, ByVal units As String)
        'use this if acoustic is not an option

        'add locator information if enabled
        If channelName = "Radial #1" And My.Settings.WFShowRadial = True Then
            ' The reading is analysis(row, locator sample), formatted with the SeismicPrecision
            ' format string; for example, a locator at 250 reads analysis(1, 250). The frequency
            ' comes from getLocatorFrequency with the same row and sample. Text is appended with
            ' +=, so earlier lines stay unless something clears the box first.
            tbLocatorData.Text += sharedVariables.channel2Label & ": " & sharedVariables.analysis(1, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 1, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical = True Then
            ' Vertical uses channel1Label while radial uses channel2Label, so the label numbers do
            ' not follow the analysis row order.
            tbLocatorData.Text += sharedVariables.channel1Label & ": " & sharedVariables.analysis(2, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 2, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse = True Then
            tbLocatorData.Text += sharedVariables.channel3Label & ": " & sharedVariables.analysis(3, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 3, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += sharedVariables.channel6Label & ": " & sharedVariables.analysis(5, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 5, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += sharedVariables.channel5Label & ": " & sharedVariables.analysis(6, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 6, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += sharedVariables.channel7Label & ": " & sharedVariables.analysis(7, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 7, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS = True Then
            ' Vector-sum lines read vsAnalysis row 0 or 1 and carry no frequency part, unlike the
            ' single-axis channels.
            tbLocatorData.Text += "1-3 VS" & ": " & sharedVariables.vsAnalysis(0, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & vbNewLine
        ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += "5-7 VS" & ": " & sharedVariables.vsAnalysis(1, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & vbNewLine
        End If

    End Sub

    ''' <summary>
    ''' Same layout as locatorAnalysisOrderNoA, with acoustic rows 0 and 4 added. Acoustic lines are
    ''' skipped whenever summary("AirOff") converts to True.
    ''' </summary>
    Private Sub locatorAnalysisOrder(ByVal channelName As String, ByVal units As String)

        'add locator information if enabled
        If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic = True And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
            ' In dB mode, the raw row 0 value goes through getdBValue before printing, rather than
            ' being formatted with AcousticPrecision.
            If My.Settings.AcousticUnits = "dB" Then
                ' The acoustic branches pass compareSummary, not summary, to both getdBValue and
                ' getLocatorFrequency, while the seismic rows use summary.
                tbLocatorData.Text += sharedVariables.channel4Label & ": " & CommonFunctions.getdBValue(sharedVariables.compareSummary, sharedVariables.analysis(0, CInt(nudLocator.Value))) & " " & My.Settings.AcousticUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 0, CInt(nudLocator.Value), sharedVariables.compareSummary) & " Hz" & vbNewLine
            Else
                tbLocatorData.Text += sharedVariables.channel4Label & ": " & sharedVariables.analysis(0, CInt(nudLocator.Value)).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 0, CInt(nudLocator.Value), sharedVariables.compareSummary) & " Hz" & vbNewLine
            End If
        ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial = True Then
            tbLocatorData.Text += sharedVariables.channel2Label & ": " & sharedVariables.analysis(1, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 1, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical = True Then
            tbLocatorData.Text += sharedVariables.channel1Label & ": " & sharedVariables.analysis(2, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 2, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse = True Then
            tbLocatorData.Text += sharedVariables.channel3Label & ": " & sharedVariables.analysis(3, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 3, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 = True And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False And sharedVariables.summary("Channels") > 4 Then
            If My.Settings.AcousticUnits = "dB" Then
                tbLocatorData.Text += sharedVariables.channel8Label & ": " & CommonFunctions.getdBValue(sharedVariables.compareSummary, sharedVariables.analysis(4, CInt(nudLocator.Value))) & " " & My.Settings.AcousticUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 4, CInt(nudLocator.Value), sharedVariables.compareSummary) & " Hz" & vbNewLine
            Else
                tbLocatorData.Text += sharedVariables.channel8Label & ": " & sharedVariables.analysis(4, CInt(nudLocator.Value)).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 4, CInt(nudLocator.Value), sharedVariables.compareSummary) & " Hz" & vbNewLine
            End If
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 = True And sharedVariables.summary("Channels") > 4 Then
            ' Second-set seismic lines print My.Settings.SeismicUnits rather than the units
            ' argument, so the two sets can differ if a caller passes other units.
            tbLocatorData.Text += sharedVariables.channel6Label & ": " & sharedVariables.analysis(5, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 5, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += sharedVariables.channel5Label & ": " & sharedVariables.analysis(6, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 6, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += sharedVariables.channel7Label & ": " & sharedVariables.analysis(7, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & CommonFunctions.getLocatorFrequency(sharedVariables.analysis, 7, CInt(nudLocator.Value), sharedVariables.summary) & " Hz" & vbNewLine
        ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS = True Then
            ' Here the vector-sum labels come from the Channel9 and Channel10 settings instead of
            ' fixed text.
            tbLocatorData.Text += My.Settings.Channel9 & ": " & sharedVariables.vsAnalysis(0, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & vbNewLine
        ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 = True And sharedVariables.summary("Channels") > 4 Then
            tbLocatorData.Text += My.Settings.Channel10 & ": " & sharedVariables.vsAnalysis(1, CInt(nudLocator.Value)).ToString(My.Settings.SeismicPrecision) & " " & units & vbNewLine
        End If

    End Sub

    Private Sub bnMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMoveFirstItem.Click
        ' Index 0 is the first row of ReviewAnalyze.dgvRows.
        recordCounter = 0
        getRecord()
    End Sub

    Private Sub bnMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMovePreviousItem.Click
        ' At the first record the click does nothing, so getRecord is not called again.
        If recordCounter - 1 < 0 Then
            Exit Sub
        Else
            recordCounter -= 1
            getRecord()
        End If 'end of if statement
    End Sub
    Private Sub bnMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMoveNextItem.Click
        ' The upper bound is Count - 1. With 5 rows and recordCounter at 4, the test is 5 > 4, so
        ' the click is ignored.
        If recordCounter + 1 > ReviewAnalyze.dgvRows.Count - 1 Then Exit Sub

        recordCounter += 1
        getRecord()
    End Sub

    Private Sub bnMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMoveLastItem.Click
        ' Jumps straight to the last row index, Count - 1.
        recordCounter = ReviewAnalyze.dgvRows.Count - 1
        getRecord()
    End Sub

    Private Sub nudLocator_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLocator.ValueChanged
        ' CInt rounds the Decimal value. showLocatorValue then reads nudLocator.Value itself, so
        ' the argument is not used for the display.
        showLocatorValue(CInt(nudLocator.Value))
    End Sub

    Private Sub showLocatorValue(ByVal value As Integer)
        ' Clamps the locator into the current window. Setting Value to a different number raises
        ' ValueChanged again, which re-enters this routine with the clamped value before the outer
        ' call finishes.
        If nudLocator.Value > sharedVariables.windowRight Then nudLocator.Value = sharedVariables.windowRight
        If nudLocator.Value < sharedVariables.windowLeft Then nudLocator.Value = sharedVariables.windowLeft

        'support time display
        If sharedVariables.summary("Type") = "Waveform" Or sharedVariables.summary("Type") = "Simulation" Or sharedVariables.summary("Type") = "Cal" Then
            ' Converts the sample index to seconds relative to the trigger: (sample - PreTrigger)
            ' / Samplerate. For example, sample 1500 with PreTrigger 500 and rate 1000 gives 1.0
            ' s, and samples before the trigger show negative times.
            Dim locatorTime As Single = (nudLocator.Value - CInt(sharedVariables.summary("PreTrigger"))) / CInt(sharedVariables.summary("Samplerate"))
            tbLocator.Text = locatorTime.ToString(My.Settings.TimePrecision)
        Else
            ' Other record types show the stored timestamp for that sample instead of an elapsed
            ' time.
            tbLocator.Text = sharedVariables.hstDateTime(CInt(nudLocator.Value))
        End If 'end of if statement

        ' Text is refreshed first, then the locator line is drawn, and focus goes back to the
        ' plot.
        showLocatorData()
        drawLocator()
        pbAnalysis.Focus()

    End Sub

    ''' <summary>
    ''' When testParameters fails, setParameters restores the fields and the window, the history and
    ''' the analysis stay unchanged.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        'make sure the data is valid
        If testParameters() = True Then
            ' For Waveform and Simulation, the typed bounds are seconds, converted as seconds *
            ' Samplerate + PreTrigger. For example, 0.5 s at 1000 Hz with PreTrigger 500 gives
            ' sample 1000.
            If sharedVariables.summary("Type") = "Waveform" Or sharedVariables.summary("Type") = "Simulation" Then
                sharedVariables.windowLeft = CDbl(tbWindowStart.Text) * sharedVariables.summary("Samplerate") + sharedVariables.summary("PreTrigger")
                sharedVariables.windowRight = CDbl(tbWindowEnd.Text) * sharedVariables.summary("Samplerate") + sharedVariables.summary("PreTrigger")
            Else
                ' Other types scan for the first sample whose timestamp is at or after the typed
                ' start date. The loop reads indexes 0 through Samples inclusive, and if no
                ' timestamp qualifies, windowLeft keeps its old value.
                For i As Integer = 0 To sharedVariables.summary("Samples")
                    If sharedVariables.hstDateTime(i) >= CDate(tbWindowStart.Text) Then
                        sharedVariables.windowLeft = i
                        Exit For
                    End If
                Next
                ' The end bound uses the same first-match search, which leaves windowRight
                ' unchanged when the end date is past every timestamp.
                For i As Integer = 0 To sharedVariables.summary("Samples")
                    If sharedVariables.hstDateTime(i) >= CDate(tbWindowEnd.Text) Then
                        sharedVariables.windowRight = i
                        Exit For
                    End If
                Next
            End If

            ' The new bounds are added to the startView and endView history lists and viewCount is
            ' increased before the analysis is re-run and the window display refreshed.
            startView.Add(sharedVariables.windowLeft)
            endView.Add(sharedVariables.windowRight)
            viewCount += 1
            runAnalysis()
            showWindowData()

        Else
            'the user entered a bad value, reset and try again
            setParameters()
            ' Leaves without touching the view history, so a rejected entry adds no history entry.
            Exit Sub
        End If

    End Sub

End Class
