''' <summary>
''' Turns a Mini-Seis III event summary, held as a string-keyed dictionary, into display-ready
''' values: unit labels, peaks scaled from raw counts, decibel figures, sample counts and status
''' fields. Each of the three public entry points (standard waveform, Pro and histogram records)
''' prepares keys and then calls formatSummaryData. That method either scales channels through
''' formatChannel using the record's gain settings, or uses per-channel ranges that
''' CommonFunctions.getAdvancedData leaves in sharedVariables. It takes the second route when
''' ReviewAnalyze.useAdvanced is on and the serial number appears in advancedDT. Raw counts are
''' treated as offset around a midpoint of 2^(MSIIIResolution-1). Because keys are added with Add,
''' each entry point must run once per dictionary.
''' </summary>
Public Class ParseMSIIISummary

    ''' <summary>
    ''' Handles a standard record. addKeys must run before formatSummaryData, because
    ''' formatSummaryData reads the SeisUnits and AirUnits text that addKeys produces from numeric
    ''' codes. Any exception, including Add on a key that already exists, shows a message and skips
    ''' every remaining step.
    ''' </summary>
    Public Shared Sub doParse(ByRef summary As Dictionary(Of String, String))

        Try

            summary.Add("Seismograph", "Mini-Seis III")

            Call CommonFunctions.setTimeFormat(summary)

            addKeys(summary)

            formatSummaryData(summary)

            ' Duration is multiplied by Samplerate and Samples adds PreTrigger to that result. For
            ' example, Duration 2, Samplerate 1024 and PreTrigger 256 give Duration 2048 and
            ' Samples 2304, so Samples depends on Duration having been rescaled first.
            summary("Duration") = (CInt(summary("Duration")) * CInt(summary("Samplerate"))).ToString
            summary.Add("Samples", CStr(CInt(summary("Duration")) + CInt(summary("PreTrigger"))))
            ' CalSamples is computed as a Double and stored through implicit string conversion, so
            ' Samplerate 1024 gives "50" and Samplerate 1000 gives "48.828125".
            summary.Add("CalSamples", (50 * CInt(summary("Samplerate"))) / 1024)

            summary.Add("Status", "Okay")
            ' Fields this format does not supply get placeholder text. JobEndDateTime is the time
            ' of parsing, formatted with the current culture's general pattern.
            summary.Add("VoltageEnd", "N/A")
            summary.Add("JobEndDateTime", Now.ToString("G"))
            summary.Add("Interval", "N/A")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ParseMSIIISummary.doParse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Handles a Pro record, which carries unit names as text, so addKeys is not used. AirUnits is
    ''' mapped from lowercase names instead, with "db" and "mb" both becoming "Mb" and any other
    ''' value left unchanged. A Nothing dictionary is skipped without a message.
    ''' </summary>
    Public Shared Sub doProParse(ByRef summary As Dictionary(Of String, String))

        Try

            If Not summary Is Nothing Then

                ' Units are normalized only while the air channel is on; with AirOff true, the
                ' acoustic formatting in formatSummaryData is skipped as well.
                If Not Convert.ToBoolean(summary("AirOff")) Then
                    Select Case summary("AirUnits")
                        Case "db", "mb"
                            summary("AirUnits") = "Mb"
                        Case "pa"
                            summary("AirUnits") = "Pa"
                        Case "psi"
                            summary("AirUnits") = "psi"
                    End Select
                End If

                Call CommonFunctions.setTimeFormat(summary)

                If Not summary.ContainsKey("RecordHeadings") Then summary.Add("RecordHeadings", Nothing)
                If Not summary.ContainsKey("RecordComments") Then summary.Add("RecordComments", Nothing)

                formatSummaryData(summary)

                ' Only waveform records get sample counts. Samples is assigned through the
                ' indexer, so it may already exist or be created here.
                If summary("Type") = "Waveform" Then
                    summary("Duration") = (CInt(summary("Duration")) * CInt(summary("Samplerate"))).ToString
                    summary("Samples") = (CInt(summary("Duration")) + CInt(summary("PreTrigger"))).ToString
                End If
                ' Pro records use 100 where the other paths use 50, so Samplerate 1024 gives
                ' "100".
                summary.Add("CalSamples", (100 * CInt(summary("Samplerate"))) / 1024)

                summary.Add("Status", "Okay")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ParseMSIIISummary.doProParse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Works on the shared sharedVariables.summary rather than a parameter. Samplerate must already
    ''' be present because CalSamples is computed before addKeys and formatSummaryData run. Trigger
    ''' fields and Duration are preset to "N/A" so the trigger corrections in formatSummaryData and
    ''' formatChannel skip them.
    ''' </summary>
    Public Shared Sub doHistogramParse()


        Try

            sharedVariables.summary.Add("Seismograph", "Mini-Seis III")
            sharedVariables.summary.Add("Type", "Histogram")
            Call CommonFunctions.setTimeFormat(sharedVariables.summary)
            sharedVariables.summary.Add("SeisTrig", "N/A")
            sharedVariables.summary.Add("AirTrig", "N/A")
            sharedVariables.summary.Add("dBTrig", "N/A")
            sharedVariables.summary.Add("CalSamples", (50 * CInt(sharedVariables.summary("Samplerate"))) / 1024)
            sharedVariables.summary.Add("Duration", "N/A")
            addKeys(sharedVariables.summary)
            formatSummaryData(sharedVariables.summary)
            sharedVariables.summary.Add("Status", "Okay")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ParseMSIIISummary.doHistogramParse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Converts raw peak counts into engineering values in place. The Throw passes a failure back
    ''' to the calling parse method, whose own handler then reports it a second time.
    ''' </summary>
    Private Shared Sub formatSummaryData(ByRef summary As Dictionary(Of String, String))

        Try

            ' sharedVariables.useAdvanced ends up True only when advanced mode is enabled and some
            ' row of advancedDT has an SN equal to this record's SN; the whole table is scanned
            ' even after a match.
            If ReviewAnalyze.useAdvanced Then

                'Look to see if there is advanced data in the DB
                sharedVariables.useAdvanced = False
                For Each row As DataRow In ReviewAnalyze.advancedDT.Rows
                    If row("SN") = summary("SN") Then sharedVariables.useAdvanced = True
                Next

                If sharedVariables.useAdvanced Then

                    'Populate globals with proper values.  
                    Call CommonFunctions.getAdvancedData(summary)

                End If

            Else
                sharedVariables.useAdvanced = False
            End If

            'Find the midpoint for the DC offset
            Dim midPoint As Integer = 2 ^ (CInt(summary("MSIIIResolution")) - 1)

            If Not sharedVariables.useAdvanced Then

                'Setup acoustic data
                If Not System.Convert.ToBoolean(summary("AirOff")) Then
                    Call formatChannel("Acoustic", midPoint, summary)
                End If

                'Setup seismic data
                Dim convert As Single = 1.0
                ' Gain is converted when the preferred seismic units differ from the record's: by
                ' 25.4 from inches to millimetres, or by 0.03937008 the other way. Both tests read
                ' SeisUnits, so that key must exist.
                If My.Settings.SeismicUnits.Contains("m") And summary("SeisUnits").Contains("i") Then
                    convert = 25.4
                ElseIf My.Settings.SeismicUnits.Contains("i") And summary("SeisUnits").Contains("m") Then
                    convert = 0.03937008
                End If

                summary("SeismicGain") = CDbl(summary("SeismicGain")) * convert
                ' Round-trips the gain through Single before storing it. Every later seismic
                ' scaling in this branch uses this converted gain.
                summary("SeismicGain") = CSng(summary("SeismicGain"))

                Dim PPVstring As String
                Dim PeakHzstring As String


                ' Channels is compared as a number through implicit conversion. PPV is the largest
                ' of the three seismic peaks and PeakHz follows the same channel. On a tie between
                ' radial and vertical, vertical wins; on a tie with transverse, the earlier pick
                ' is kept.
                If summary("Channels") > 1 Then
                    Call formatChannel("Radial", midPoint, summary)
                    Call formatChannel("Vertical", midPoint, summary)
                    Call formatChannel("Transverse", midPoint, summary)

                    'Determine max PPV and Hz
                    If CSng(summary("MaxR")) > CSng(summary("MaxV")) Then
                        PPVstring = summary("MaxR")
                        PeakHzstring = summary("RHz")
                    Else
                        PPVstring = summary("MaxV")
                        PeakHzstring = summary("VHz")
                    End If
                    If CSng(summary("MaxT")) > CSng(PPVstring) Then
                        PPVstring = summary("MaxT")
                        PeakHzstring = summary("THz")
                    End If

                    summary.Add("PPV", PPVstring)
                    summary.Add("PeakHz", PeakHzstring)

                Else

                    ' A single-channel record takes PPV and PeakHz from the acoustic keys, which
                    ' formatChannel has already scaled when air is on.
                    summary.Add("PPV", summary("MaxA"))
                    summary.Add("PeakHz", summary("AHz"))

                End If

                'coorect VSPL for resolution and gain
                If summary.ContainsKey("MaxVS") Then
                    ' The square root is taken before scaling. For example, MaxVS 16777216 gives
                    ' 4096, and with gain 10 and midpoint 32768 that becomes 1.25 in
                    ' SeismicPrecision format.
                    Dim vspl As Single = Math.Sqrt(CSng(summary("MaxVS")))
                    summary("MaxVS") = (vspl * CDbl(summary("SeismicGain")) / midPoint).ToString(My.Settings.SeismicPrecision)
                End If
                ' A second seismic set exists above four channels and follows the same selection
                ' and tie rules, producing PPV2 and PeakHz2. MaxR2, MaxV2 and MaxT2 were already
                ' scaled by formatChannel.
                If summary("Channels") > 4 Then
                    Dim PPVstring2 As String
                    Dim PeakHzstring2 As String

                    If CSng(summary("MaxR2")) > CSng(summary("MaxV2")) Then
                        PPVstring2 = summary("MaxR2")
                        PeakHzstring2 = summary("RHz2")
                    Else
                        PPVstring2 = summary("MaxV2")
                        PeakHzstring2 = summary("VHz2")
                    End If
                    If CSng(summary("MaxT2")) > CSng(PPVstring2) Then
                        PPVstring2 = summary("MaxT2")
                        PeakHzstring2 = summary("THz2")
                    End If

                    summary.Add("PPV2", PPVstring2)
                    summary.Add("PeakHz2", PeakHzstring2)

                    If summary.ContainsKey("MaxVS2") Then
                        Dim vspl As Single = Math.Sqrt(CSng(summary("MaxVS2")))
                        summary("MaxVS2") = (vspl * CDbl(summary("SeismicGain")) / midPoint).ToString(My.Settings.SeismicPrecision)
                    End If
                End If

                'Correct seismic trigger
                If summary("SeisTrig") <> "N/A" Then
                    ' The trigger is measured from the midpoint before scaling. For example,
                    ' SeisTrig 36864 with midpoint 32768 and gain 10 gives 10 * 4096 / 32768 =
                    ' 1.25.
                    summary("SeisTrig") = (CDbl(summary("SeismicGain")) * (CDbl(summary("SeisTrig")) - midPoint) / midPoint).ToString(My.Settings.SeismicPrecision)
                End If

            Else

                ' Each peak is scaled by its channel's range over the midpoint and formatted with
                ' that channel's precision. Slots 1 to 4 map to V, R, T and A, and slots 5 to 8
                ' map to the second set. A slot with an empty name leaves its value raw. This
                ' branch adds no PPV or PeakHz and does not correct triggers.
                If summary("Channels") > 1 Then

                    If Not sharedVariables.channel1Name.Length = 0 Then summary("MaxV") = (CDbl(summary("MaxV")) * sharedVariables.channel1Range / midPoint).ToString(sharedVariables.channel1Precision)
                    If Not sharedVariables.channel2Name.Length = 0 Then summary("MaxR") = (CDbl(summary("MaxR")) * sharedVariables.channel2Range / midPoint).ToString(sharedVariables.channel2Precision)
                    If Not sharedVariables.channel3Name.Length = 0 Then summary("MaxT") = (CDbl(summary("MaxT")) * sharedVariables.channel3Range / midPoint).ToString(sharedVariables.channel3Precision)
                    If Not sharedVariables.channel4Name.Length = 0 And Not Convert.ToBoolean(summary("AirOff")) Then summary("MaxA") = (CDbl(summary("MaxA")) * sharedVariables.channel4Range / midPoint).ToString(sharedVariables.channel4Precision)

                    If summary("Channels") > 4 Then


                        If Not sharedVariables.channel5Name.Length = 0 Then summary("MaxV2") = (CDbl(summary("MaxV2")) * sharedVariables.channel5Range / midPoint).ToString(sharedVariables.channel5Precision)
                        If Not sharedVariables.channel6Name.Length = 0 Then summary("MaxR2") = (CDbl(summary("MaxR2")) * sharedVariables.channel6Range / midPoint).ToString(sharedVariables.channel6Precision)
                        If Not sharedVariables.channel7Name.Length = 0 Then summary("MaxT2") = (CDbl(summary("MaxT2")) * sharedVariables.channel7Range / midPoint).ToString(sharedVariables.channel7Precision)
                        If Not sharedVariables.channel8Name.Length = 0 And Not Convert.ToBoolean(summary("AirOff")) Then summary("MaxA2") = (CDbl(summary("MaxA2")) * sharedVariables.channel8Range / midPoint).ToString(sharedVariables.channel8Precision)

                    End If


                Else

                    ' With a single channel, MaxA is scaled with slot 4's range and precision
                    ' regardless of that slot's name or AirOff.
                    summary("MaxA") = (CDbl(summary("MaxA")) * sharedVariables.channel4Range / midPoint).ToString(sharedVariables.channel4Precision)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ParseMSIIISummary.formatsummaryData", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' resolution receives the midpoint, not a bit count. A linear acoustic peak becomes MaxA *
    ''' AcousticGain / midpoint; for example, 16384 * 10 / 32768 = 5. AirTrig is offset by the
    ''' midpoint in the same way as the seismic trigger.
    ''' </summary>
    Private Shared Sub formatChannel(ByVal channel As String, ByVal resolution As Single, ByRef summary As Dictionary(Of String, String))

        If channel = "Acoustic" Then
            ' As called from formatSummaryData, air is always on at this point, so reaching the
            ' Else branch means the record is A-weighted.
            If Not Convert.ToBoolean(summary("AWeighted")) And Not Convert.ToBoolean(summary("AirOff")) Then

                summary("MaxA") = (CDbl(summary("MaxA")) * summary("AcousticGain") / resolution).ToString(My.Settings.AcousticPrecision)
                If summary("AirTrig") <> "N/A" Then
                    summary("AirTrig") = (CDbl(summary("AcousticGain")) * (CDbl(summary("AirTrig")) - resolution) / resolution).ToString(My.Settings.AcousticPrecision)
                End If

                ' Decibel keys are added only when the preferred acoustic unit is "dB". Each value
                ' is 20·log10 of the pressure over a constant chosen by AirUnits, with psi
                ' additionally divided by 0.0145. Peaks at or below zero give MaxdB 0, since Log10
                ' would return -Infinity or NaN. An AirUnits value outside the three handled ones
                ' adds no dB keys.
                If My.Settings.AcousticUnits = "dB" Then
                    'convert to dB
                    If summary("AirUnits") = "Mb" Then
                        If CDbl(summary("MaxA")) > 0 Then
                            summary.Add("MaxdB", (20 * Math.Log10(CDbl(summary("MaxA")) / 0.0000002)).ToString("F1"))
                        Else
                            summary.Add("MaxdB", 0)
                        End If
                        If summary("AirTrig") <> "N/A" Then summary.Add("dBTrig", (20 * Math.Log10(CDbl(summary("AirTrig")) / 0.0000002)).ToString("F1"))
                        summary.Add("dBGain", (20 * Math.Log10(CDbl(summary("AcousticGain")) / 0.0000002)).ToString("F1"))

                    ElseIf summary("AirUnits") = "Pa" Then
                        If CDbl(summary("MaxA")) > 0 Then
                            summary.Add("MaxdB", (20 * Math.Log10(CDbl(summary("MaxA")) / 0.00002)).ToString("F1"))
                        Else
                            summary.Add("MaxdB", 0)
                        End If
                        If summary("AirTrig") <> "N/A" Then summary.Add("dBTrig", (20 * Math.Log10(CDbl(summary("AirTrig")) / 0.00002)).ToString("F1"))
                        summary.Add("dBGain", (20 * Math.Log10(CDbl(summary("AcousticGain")) / 0.00002)).ToString("F1"))

                    ElseIf summary("AirUnits") = "psi" Then
                        If CDbl(summary("MaxA")) > 0 Then
                            summary.Add("MaxdB", (20 * Math.Log10((CDbl(summary("MaxA")) / 0.0000002) / 0.0145)).ToString("F1"))
                        Else
                            summary.Add("MaxdB", 0)
                        End If
                        If summary("AirTrig") <> "N/A" Then summary.Add("dBTrig", (20 * Math.Log10((CDbl(summary("AirTrig")) / 0.0000002) / 0.0145)).ToString("F1"))
                        summary.Add("dBGain", (20 * Math.Log10((CDbl(summary("AcousticGain")) / 0.0000002) / 0.0145)).ToString("F1"))
                    End If

                End If

                ' The second acoustic channel is scaled the same way. MaxdB2 is computed even when
                ' the preferred unit is not "dB". A non-positive peak gives 0 only for the three
                ' recognized units.
                If CDbl(summary("Channels")) > 4 Then
                    summary("MaxA2") = (CDbl(summary("MaxA2")) * summary("AcousticGain") / resolution).ToString(My.Settings.AcousticPrecision)

                    If Not CDbl(summary("MaxA2")) > 0 Then
                        If summary("AirUnits") = "Mb" Or summary("AirUnits") = "Pa" Or summary("AirUnits") = "psi" Then summary.Add("MaxdB2", 0)
                    ElseIf summary("AirUnits") = "Mb" Then
                        summary.Add("MaxdB2", (20 * Math.Log10(CDbl(summary("MaxA2")) / 0.0000002)).ToString("F1"))
                    ElseIf summary("AirUnits") = "Pa" Then
                        summary.Add("MaxdB2", (20 * Math.Log10(CDbl(summary("MaxA2")) / 0.00002)).ToString("F1"))
                    ElseIf summary("AirUnits") = "psi" Then
                        summary.Add("MaxdB2", (20 * Math.Log10((CDbl(summary("MaxA2")) / 0.0000002) / 0.0145)).ToString("F1"))
                    End If

                End If

            Else
                ' An A-weighted peak is mapped linearly onto a 70-unit span above MinAcoustic,
                ' with full scale 65535, or 4095 at 12-bit resolution. For example, at 12-bit,
                ' MaxA 2048 with MinAcoustic 50 gives 50 + 35.0 = 85.0. MaxdB copies that result
                ' and dBGain is MinAcoustic + 70. MaxA2 is not handled on this path.
                Dim scaleFactor As Single = 65535
                If CDbl(summary("MSIIIResolution")) = 12 Then scaleFactor = 4095

                summary("MaxA") = (CDbl(summary("MinAcoustic")) + (CInt(summary("MaxA")) * 70 / scaleFactor)).ToString("F1")
                summary.Add("MaxdB", summary("MaxA"))
                summary.Add("dBGain", CDbl(summary("MinAcoustic")) + 70)
                If summary("AirTrig") <> "N/A" Then
                    summary("AirTrig") = (CDbl(summary("MinAcoustic")) + (CInt(summary("AirTrig")) * 70 / scaleFactor)).ToString("F1")
                    summary.Add("dBTrig", summary("AirTrig"))
                End If

            End If

        ElseIf channel = "Radial" Then

            ' Seismic peaks are scaled by SeismicGain over the midpoint, including the second set
            ' above four channels. The gain used is the one already unit-converted in
            ' formatSummaryData.
            summary("MaxR") = (CDbl(summary("MaxR")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)
            If CDbl(summary("Channels")) > 4 Then summary("MaxR2") = (CDbl(summary("MaxR2")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)

        ElseIf channel = "Vertical" Then

            summary("MaxV") = (CDbl(summary("MaxV")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)
            If CDbl(summary("Channels")) > 4 Then summary("MaxV2") = (CDbl(summary("MaxV2")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)

        ElseIf channel = "Transverse" Then

            summary("MaxT") = (CDbl(summary("MaxT")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)
            If CDbl(summary("Channels")) > 4 Then summary("MaxT2") = (CDbl(summary("MaxT2")) * summary("SeismicGain") / resolution).ToString(My.Settings.SeismicPrecision)

        End If

    End Sub

    ''' <summary>
    ''' Supplies keys a record may lack and turns numeric unit codes into labels. If a pointer key
    ''' or Notes already exists, Add throws, a message is shown, and later keys stay unset.
    ''' </summary>
    Private Shared Sub addKeys(ByRef summary As Dictionary(Of String, String))

        Try

            ' The four calibration keys are added as a group, based only on whether
            ' CalibrationDateSeis is present.
            If Not summary.ContainsKey("CalibrationDateSeis") Then

                summary.Add("CalibrationDateSeis", Nothing)
                summary.Add("CalibrationSNSeis", Nothing)
                summary.Add("CalibrationDateAir", Nothing)
                summary.Add("CalibrationSNAir", Nothing)

            End If

            ' When SeisUnits is absent, in/s and Mb are assumed. Otherwise the stored values must
            ' be numeric codes: SeisUnits 0 gives in/s and any other code gives mm/s. AirUnits 0
            ' or 1 gives Mb, 2 gives Pa and 3 gives psi; other codes are left as they are.
            If Not summary.ContainsKey("SeisUnits") Then
                summary.Add("SeisUnits", "in/s")
                summary.Add("AirUnits", "Mb")
            Else

                If summary("SeisUnits") = 0 Then
                    summary("SeisUnits") = "in/s"
                Else
                    summary("SeisUnits") = "mm/s"
                End If

                If summary("AirUnits") = 0 Or summary("AirUnits") = 1 Then
                    summary("AirUnits") = "Mb"
                ElseIf summary("AirUnits") = 2 Then
                    summary("AirUnits") = "Pa"
                ElseIf summary("AirUnits") = 3 Then
                    summary("AirUnits") = "psi"
                End If

            End If

            If Not summary.ContainsKey("RecordHeadings") Then summary.Add("RecordHeadings", Nothing)
            If Not summary.ContainsKey("RecordComments") Then summary.Add("RecordComments", Nothing)
            ' The pointer keys start at "0" and Notes starts empty, all added without checking
            ' whether they already exist.
            summary.Add("APointer", "0")
            summary.Add("RPointer", "0")
            summary.Add("VPointer", "0")
            summary.Add("TPointer", "0")
            summary.Add("VSPointer", "0")
            summary.Add("Notes", "")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ParseMSIIIsharedVariables.summary.addKeys", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
