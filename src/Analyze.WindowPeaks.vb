' Builds the "Peaks in Window" text box by scanning the samples from windowLeft to windowRight and
' appending one line per enabled channel with its peak value. The line usually also shows the
' frequency at that peak. showWindowData overwrites the box first, then picks a path from
' ReviewAnalyze.useAdvanced and summary("Type"), and calls helpers that only append lines. The
' helpers share the form's state: summary, the wave, analysis, histogram, hstHz and vs arrays, the
' window bounds, processType and My.Settings. Because the helpers only append, each refresh has to
' start with showWindowData or the old lines stay in the box.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    Private Sub showWindowData()
        ' Assigning instead of appending clears the previous window's lines. Every later write
        ' uses &=, so this reset has to come first.
        tbWindowData.Text = "Peaks in Window" & vbNewLine

        ' On the simple path, the order of the calls sets the order of the lines in the box.
        If Not ReviewAnalyze.useAdvanced Then 'both wave and simulation look like a waveform
            If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
                ' Each call passes whatever channel name the setting holds. windowPeaksOrder
                ' compares it with fixed names, so a name that matches none adds no line. A name
                ' stored in two settings is printed twice.
                windowPeaksOrder(My.Settings.Channel1, wave)
                windowPeaksOrder(My.Settings.Channel2, wave)
                windowPeaksOrder(My.Settings.Channel3, wave)
                windowPeaksOrder(My.Settings.Channel4, wave)
                windowPeaksOrder(My.Settings.Channel5, wave)
                windowPeaksOrder(My.Settings.Channel6, wave)
                windowPeaksOrder(My.Settings.Channel7, wave)
                windowPeaksOrder(My.Settings.Channel8, wave)
                windowPeaksOrder(My.Settings.Channel9, wave)
                windowPeaksOrder(My.Settings.Channel10, wave)

                ' Compare mode adds a second block built from the analysis array, passed in the
                ' same parameter slot as wave.
                If processType = ProcessTypes.Compare Then
                    tbWindowData.Text &= vbNewLine
                    tbWindowData.Text &= "Second Waveform" & vbNewLine
                    ' Example: locator 100 with CompareOffset -20 gives 80, which is inside
                    ' 0..Samples, so the block prints. With offset -150 it gives -50, and only the
                    ' "Second Waveform" heading appears.
                    If nudLocator.Value + My.Settings.CompareOffset >= 0 And
                           nudLocator.Value + My.Settings.CompareOffset <= CInt(compareSummary("Samples")) Then
                        windowPeaksOrder(My.Settings.Channel1, analysis)
                        windowPeaksOrder(My.Settings.Channel2, analysis)
                        windowPeaksOrder(My.Settings.Channel3, analysis)
                        windowPeaksOrder(My.Settings.Channel4, analysis)
                        windowPeaksOrder(My.Settings.Channel5, analysis)
                        windowPeaksOrder(My.Settings.Channel6, analysis)
                        windowPeaksOrder(My.Settings.Channel7, analysis)
                        windowPeaksOrder(My.Settings.Channel8, analysis)
                        windowPeaksOrder(My.Settings.Channel9, analysis)
                        windowPeaksOrder(My.Settings.Channel10, analysis)
                    End If
                End If


            ElseIf summary("Type") = "Histogram" Then
                ' Histogram records go through windowHIPeaksOrder in the same Channel1..Channel10
                ' order and get no comparison block.
                windowHIPeaksOrder(My.Settings.Channel1)
                windowHIPeaksOrder(My.Settings.Channel2)
                windowHIPeaksOrder(My.Settings.Channel3)
                windowHIPeaksOrder(My.Settings.Channel4)
                windowHIPeaksOrder(My.Settings.Channel5)
                windowHIPeaksOrder(My.Settings.Channel6)
                windowHIPeaksOrder(My.Settings.Channel7)
                windowHIPeaksOrder(My.Settings.Channel8)
                windowHIPeaksOrder(My.Settings.Channel9)
                windowHIPeaksOrder(My.Settings.Channel10)
            Else
                ' Any other record type reads histogram rows 0, 1 and 2 directly. max1 and maxI1
                ' are reset before each scan so one row's peak cannot carry into the next.
                Dim max1 As Single
                Dim maxI1 As Integer
                If My.Settings.BGShowAcoustic Then
                    max1 = 0
                    maxI1 = 0
                    ' There is no Math.Abs here and the start value is 0. If every value in the
                    ' window is 0 or below, the reported peak is 0.
                    For i = windowLeft To windowRight
                        If histogram(0, i) > max1 Then
                            max1 = histogram(0, i)
                            maxI1 = i
                        End If
                    Next
                    If My.Settings.AcousticUnits = "dB" Then
                        ' In dB mode the raw peak goes to CommonFunctions.getdBValue together with
                        ' summary. In other modes it is formatted with the AcousticPrecision
                        ' format string. On this path the line ends at " @ " with no frequency
                        ' after it.
                        tbWindowData.Text &= "A: " & CommonFunctions.getdBValue(summary, max1) & " " & My.Settings.AcousticUnits & " @ " & vbNewLine
                    Else
                        tbWindowData.Text &= max1.ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & vbNewLine
                    End If
                End If
                If My.Settings.BGShowSeismic Then
                    max1 = 0
                    maxI1 = 0
                    For i = windowLeft To windowRight
                        If histogram(1, i) > max1 Then
                            max1 = histogram(1, i)
                            maxI1 = i
                        End If
                    Next
                    ' Uses the seismic precision and units settings, and also ends at " @ ".
                    tbWindowData.Text &= "PPV: " & max1.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & vbNewLine
                End If
                If My.Settings.BGShowVS Then
                    max1 = 0
                    maxI1 = 0
                    For i = windowLeft To windowRight
                        If histogram(2, i) > max1 Then
                            max1 = histogram(2, i)
                            maxI1 = i
                        End If
                    Next
                    ' The VS line takes the seismic units and has no " @ " part at all.
                    tbWindowData.Text &= "VS: " & max1.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbNewLine
                End If
            End If
        Else
            ' Advanced path. Records with more than one channel use the per-channel labels.
            ' Otherwise only the channel 4 settings are used, read from row 0.
            If CDbl(summary("Channels")) > 1 Then
                ' Settings channels 1 to 8 read rows 2, 1, 3, 0, 6, 5, 7 and 4. VB's And evaluates
                ' every operand, so summary("AirOff") is read and converted even when the name is
                ' empty.
                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then _
                    windowPeaksAdvanced(2, channel1Label, channel1Precision, channel1Units)
                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then _
                    windowPeaksAdvanced(1, channel2Label, channel2Precision, channel2Units)
                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then _
                    windowPeaksAdvanced(3, channel3Label, channel3Precision, channel3Units)
                ' When AirOff is true, channels 4 and 8 (rows 0 and 4) are left out.
                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then _
                    windowPeaksAdvanced(0, channel4Label, channel4Precision, channel4Units)
                ' Example: with Channels = 4 only the first four lines can appear; rows 4 to 7
                ' need more than 4.
                If CDbl(summary("Channels")) > 4 Then
                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then _
                        windowPeaksAdvanced(6, channel5Label, channel5Precision, channel5Units)
                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then _
                        windowPeaksAdvanced(5, channel6Label, channel6Precision, channel6Units)
                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then _
                        windowPeaksAdvanced(7, channel7Label, channel7Precision, channel7Units)
                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then _
                        windowPeaksAdvanced(4, channel8Label, channel8Precision, channel8Units)
                End If
                ' For processType "3" or "4", a second block from the analysis array follows after
                ' two blank lines. It uses the same channel-to-row mapping and the same
                ' conditions.
                If processType = "3" Or processType = "4" Then
                    tbWindowData.Text &= vbNewLine & vbNewLine
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then _
                        windowPeaksAdvancedAnalysis(2, channel1Label, channel1Precision, channel1Units)
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then _
                        windowPeaksAdvancedAnalysis(1, channel2Label, channel2Precision, channel2Units)
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then _
                        windowPeaksAdvancedAnalysis(3, channel3Label, channel3Precision, channel3Units)
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then _
                        windowPeaksAdvancedAnalysis(0, channel4Label, channel4Precision, channel4Units)
                    If CDbl(summary("Channels")) > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then _
                            windowPeaksAdvancedAnalysis(6, channel5Label, channel5Precision, channel5Units)
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then _
                            windowPeaksAdvancedAnalysis(5, channel6Label, channel6Precision, channel6Units)
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then _
                            windowPeaksAdvancedAnalysis(7, channel7Label, channel7Precision, channel7Units)
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then _
                            windowPeaksAdvancedAnalysis(4, channel8Label, channel8Precision, channel8Units)
                    End If
                End If
            Else
                ' A single-channel record always prints row 0 with the channel 4 label, precision
                ' and units. No name, show flag or AirOff check is made.
                windowPeaksAdvanced(0, channel4Label, channel4Precision, channel4Units)
                If processType = "3" Or processType = "4" Then
                    tbWindowData.Text &= vbNewLine & vbNewLine
                    windowPeaksAdvancedAnalysis(0, channel4Label, channel4Precision, channel4Units)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For Waveform records this finds the largest absolute value in the given wave row and asks
    ''' CommonFunctions.getLocatorFrequency for the frequency at that index. For Histogram records
    ''' it scans the raw values and reads the frequency from hstHz. Any other type appends nothing.
    ''' </summary>
    Private Sub windowPeaksAdvanced(channel As Integer, channelLabel As String, precision As String, units As String)
        Dim max As Single = 0
        Dim maxI As Integer = 0

        If summary("Type") = "Waveform" Then
            For i = windowLeft To windowRight
                ' The strict > keeps the first of several equal peaks. Example: with values -3, 2,
                ' 3 the peak is 3 at the first index, because the later 3 is not greater.
                If Math.Abs(wave(channel, i)) > max Then
                    max = Math.Abs(wave(channel, i))
                    maxI = i
                End If
            Next
            If CDbl(summary("Channels")) > 1 Then
                tbWindowData.Text &= channelLabel & ": " & max.ToString(precision) & " " & units &
                        " @ " & CommonFunctions.getLocatorFrequency(wave, channel, maxI, summary) & " Hz" & vbNewLine
            Else
                tbWindowData.Text &= channelLabel & ": " & max.ToString(precision) & " " & units &
                        " @ " & CommonFunctions.getLocatorFrequency(wave, channel, maxI, summary) & " Hz" & vbNewLine
            End If

        ElseIf summary("Type") = "Histogram" Then
            ' Histogram values are compared unsigned-free, with no Math.Abs, starting from 0. If
            ' no value in the window is above 0, the line reports 0 at index 0.
            For i = windowLeft To windowRight
                If histogram(channel, i) > max Then
                    max = histogram(channel, i)
                    maxI = i
                End If
            Next
            ' The frequency comes from hstHz at the same row and peak index and is shown with one
            ' decimal.
            tbWindowData.Text &= channelLabel & ": " & max.ToString(precision) & " " & units & " @ " & hstHz(channel, maxI).ToString("F1") & " Hz" & vbNewLine
        End If

    End Sub

    ''' <summary>
    ''' Scans the analysis array for the largest absolute value. The unit suffix depends on
    ''' processType. For any process type other than Displacement or Acceleration the scan still
    ''' runs but no line is added.
    ''' </summary>
    Private Sub windowPeaksAdvancedAnalysis(channel As Integer, channelLabel As String, precision As String, units As String)
        Dim max As Single = 0
        Dim maxI As Integer = 0
        For i = windowLeft To windowRight
            If Math.Abs(analysis(channel, i)) > max Then
                max = Math.Abs(analysis(channel, i))
                maxI = i
            End If
        Next
        ' Example: with units "X", Displacement prints "X - sec" and Acceleration prints "X/sec".
        ' Both then add the frequency taken from the analysis array.
        If processType = ProcessTypes.Displacement Then
            tbWindowData.Text &= channelLabel & ": " & max.ToString(precision) & " " & units & " - sec" &
                    " @ " & CommonFunctions.getLocatorFrequency(analysis, channel, maxI, summary) & " Hz" & vbNewLine
        ElseIf processType = ProcessTypes.Acceleration Then
            tbWindowData.Text &= channelLabel & ": " & max.ToString(precision) & " " & units & "/sec" &
                    " @ " & CommonFunctions.getLocatorFrequency(analysis, channel, maxI, summary) & " Hz" & vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' The wave parameter hides the form's wave field, so the same code can report either the main
    ''' array or the comparison array. Each recognized name reads a fixed row from 0 to 7. The
    ''' ElseIf chain means at most one line is added per call.
    ''' </summary>
    Private Sub windowPeaksOrder(channelName As String, wave As Single(,))
        Dim max As Single = 0
        Dim maxI As Integer = 0
        ' The AirOff check sits in the first condition, which is evaluated on every call. So
        ' summary must hold an "AirOff" value that converts to Boolean, whatever name is passed.
        If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(0, i)) > max Then
                    max = Math.Abs(wave(0, i))
                    maxI = i
                End If
            Next
            ' The dB branch gives the raw absolute peak to getdBValue. The other branch formats it
            ' with AcousticPrecision. Both get the frequency from the passed array at row 0.
            If My.Settings.AcousticUnits = "dB" Then
                tbWindowData.Text &= "A: " & CommonFunctions.getdBValue(summary, max) & " " & My.Settings.AcousticUnits & " @ " &
                       CommonFunctions.getLocatorFrequency(wave, 0, maxI, summary) & " Hz" & vbNewLine
            Else
                tbWindowData.Text &= "A: " & max.ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " &
                        CommonFunctions.getLocatorFrequency(wave, 0, maxI, summary) & " Hz" & vbNewLine
            End If
        ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial Then
            ' The seismic channels (Radial, Vertical, Transverse) all format with SeismicPrecision
            ' and SeismicUnits and differ only in row and prefix.
            For i = windowLeft To windowRight
                If Math.Abs(wave(1, i)) > max Then
                    max = Math.Abs(wave(1, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "R: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " &
                     CommonFunctions.getLocatorFrequency(wave, 1, maxI, summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(2, i)) > max Then
                    max = Math.Abs(wave(2, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "V: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " &
                     CommonFunctions.getLocatorFrequency(wave, 2, maxI, summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(3, i)) > max Then
                    max = Math.Abs(wave(3, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "T: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " &
                     CommonFunctions.getLocatorFrequency(wave, 3, maxI, summary) & " Hz" & vbNewLine


        ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(4, i)) > max Then
                    max = Math.Abs(wave(4, i))
                    maxI = i
                End If
            Next
            If My.Settings.AcousticUnits = "dB" Then
                tbWindowData.Text &= "A #2: " & CommonFunctions.getdBValue(summary, max) & " " & My.Settings.AcousticUnits &
                        " @ " & CommonFunctions.getLocatorFrequency(wave, 4, maxI, summary) & " Hz" & vbNewLine
            Else
                tbWindowData.Text &= "A #2: " & max.ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits &
                        " @ " & CommonFunctions.getLocatorFrequency(wave, 4, maxI, summary) & " Hz" & vbNewLine
            End If
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And summary.ContainsKey("MaxR2") Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(5, i)) > max Then
                    max = Math.Abs(wave(5, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "R #2: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits &
                    " @ " & CommonFunctions.getLocatorFrequency(wave, 5, maxI, summary) & " Hz" & vbNewLine
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And summary.ContainsKey("MaxV2") Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(6, i)) > max Then
                    max = Math.Abs(wave(6, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "V #2: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits &
                    " @ " & CommonFunctions.getLocatorFrequency(wave, 6, maxI, summary) & " Hz" & vbNewLine
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And summary.ContainsKey("MaxT2") Then
            For i = windowLeft To windowRight
                If Math.Abs(wave(7, i)) > max Then
                    max = Math.Abs(wave(7, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "T #2: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits &
                    " @ " & CommonFunctions.getLocatorFrequency(wave, 7, maxI, summary) & " Hz" & vbNewLine

        ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
            ' The VS channels read the form's vs field, not the wave parameter. So the comparison
            ' block repeats the same VS values. These lines carry no frequency, so maxI is not
            ' shown.
            For i = windowLeft To windowRight
                If Math.Abs(vs(0, i)) > max Then
                    max = Math.Abs(vs(0, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "VS #1: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbNewLine
        ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And summary.ContainsKey("MaxVS2") Then
            For i = windowLeft To windowRight
                If Math.Abs(vs(1, i)) > max Then
                    max = Math.Abs(vs(1, i))
                    maxI = i
                End If
            Next
            tbWindowData.Text &= "VS #2: " & max.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbNewLine
        End If
    End Sub

End Class
