' Turns the record summary and waveform samples held in the class's shared state into export
' output. The XML header and the text waveform table are both built mostly from the shared summary
' dictionary, My.Settings, and the ReviewAnalyze.useAdvanced flag. writeXMLHeader writes the
' record fields, peaks and gains through an XmlWriter. In standard mode, the per-channel helpers
' are called once per Channel1..Channel10 setting, so the user's channel order sets the output
' order. writeData picks the waveform, histogram or bargraph writer from the record path's
' extension, and picks text or XML from the type argument.
Imports System.IO
Imports System.Xml

Partial Public Class WriteTextXML


#Region "Header"
    ''' <summary>
    ''' Writes the XMLData root and its header fields from summary, then adds peaks and gains in one
    ''' of two layouts. The standard layout uses named channels ordered by settings. The advanced
    ''' layout (ReviewAnalyze.useAdvanced) uses numbered Channel1..Channel8 elements. Any exception
    ''' is shown to the user and swallowed, so the caller goes on with whatever part of the header
    ''' was already written.
    ''' </summary>
    Public Shared Sub writeXMLHeader(ByRef xmlWR As XmlWriter, ByVal path As String, ByVal recordPath As String)
        Try
            ' Runs before anything is written, so any shared channel state it prepares is in place
            ' before the useSeismic and useAcoustic checks below.
            setUseChannels()
            With xmlWR
                .WriteStartDocument() 'Head Tag XML Compliance
                ' The root element is opened here but not closed in this method, so later data
                ' elements written to the same writer nest inside it.
                .WriteStartElement("XMLData")
                .WriteElementString("Title", "SDA V13 XML File")
                ' Only the file-name part of recordPath is stored, not its folder.
                .WriteElementString("Record", My.Computer.FileSystem.GetName(recordPath))
                .WriteElementString("Type", summary.Item("Type"))
                .WriteElementString("SN", summary.Item("SN"))
                .WriteElementString("Number", summary.Item("EventNumber"))
                .WriteElementString("Date", summary.Item("RecordDate"))
                If summary.Item("Type") = "Waveform" Then
                    ' Durations above 50 are written as Duration divided by Samplerate, e.g. 2048
                    ' samples at 1024 gives 2. A value of 50 or less is written as the fixed text
                    ' 50ms.
                    If CInt(summary.Item("Duration")) > 50 Then
                        .WriteElementString("Duration", CInt(summary.Item("Duration")) / CInt(summary.Item("Samplerate")))
                    Else
                        .WriteElementString("Duration", "50ms")
                    End If
                    .WriteElementString("Samplerate", summary.Item("Samplerate"))
                    ' Pre-trigger sample count converted to seconds, e.g. 256 / 1024 = 0.25.
                    .WriteElementString("Pre-Trigger", CInt(summary.Item("PreTrigger")) / CInt(summary.Item("Samplerate")))
                    ' Trigger levels are written only in standard mode. The acoustic trigger is
                    ' skipped when AirOff is true. An A-weighted record always uses dBTrig.
                    ' Otherwise the value follows AcousticUnits, and nothing is written unless
                    ' WFShowAcoustic is set.
                    If Not ReviewAnalyze.useAdvanced Then
                        If useSeismic Then .WriteElementString("SeismicTrigger", summary.Item("SeisTrig"))
                        If useAcoustic And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then
                            If Not System.Convert.ToBoolean(summary.Item("AWeighted")) Then
                                If My.Settings.AcousticUnits = "dB" And My.Settings.WFShowAcoustic Then
                                    .WriteElementString("AcousticTrigger", summary.Item("dBTrig"))
                                ElseIf My.Settings.WFShowAcoustic Then 'AcouPa
                                    .WriteElementString("AcousticTrigger", summary.Item("AirTrig"))
                                End If
                            Else
                                .WriteElementString("AcousticTrigger", summary.Item("dBTrig"))
                            End If
                        End If
                    End If
                ElseIf summary.Item("Type") = "Histogram" Or summary.Item("Type") = "Bargraph" Then
                    .WriteElementString("Samples", summary.Item("Samples"))
                    .WriteElementString("Interval", summary.Item("Interval"))
                End If
                'order peaks
                If Not ReviewAnalyze.useAdvanced Then
                    ' Each call writes at most one channel's elements, so the order of the
                    ' Channel1..Channel10 settings is the order the peaks appear in the file.
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel1)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel2)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel3)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel4)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel5)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel6)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel7)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel8)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel9)
                    writeXMLHeaderOrder(xmlWR, My.Settings.Channel10)
                Else
                    ' Advanced multi-channel layout: channels 1-4 take the first unit's V, R, T, A
                    ' peaks. Channels 5-8, used only above four channels, take the second unit's
                    ' values.
                    If summary.Item("Channels") > 1 Then
                        ' In these single-line Ifs the colon joins both writes to the condition,
                        ' so a channel's peak and its Hz element are written together or not at
                        ' all.
                        If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then .WriteElementString("Channel1", summary.Item("MaxV")) : .WriteElementString("Channel1Hz", summary.Item("VHz"))
                        If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then .WriteElementString("Channel2", summary.Item("MaxR")) : .WriteElementString("Channel2Hz", summary.Item("RHz"))
                        If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then .WriteElementString("Channel3", summary.Item("MaxT")) : .WriteElementString("Channel3Hz", summary.Item("THz"))
                        ' The acoustic channels (4 and 8) are also dropped when the record has
                        ' AirOff set.
                        If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then .WriteElementString("Channel4", summary.Item("MaxA")) : .WriteElementString("Channel4Hz", summary.Item("AHz"))
                        If summary.Item("Channels") > 4 Then
                            If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then .WriteElementString("Channel5", summary.Item("MaxV2")) : .WriteElementString("Channel5Hz", summary.Item("VHz2"))
                            If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then .WriteElementString("Channel6", summary.Item("MaxR2")) : .WriteElementString("Channel6Hz", summary.Item("RHz2"))
                            If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then .WriteElementString("Channel7", summary.Item("MaxT2")) : .WriteElementString("Channel7Hz", summary.Item("THz2"))
                            If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then .WriteElementString("Channel8", summary.Item("MaxA2")) : .WriteElementString("Channel8Hz", summary.Item("AHz2"))
                        End If
                    Else
                        ' A single-channel record reports its peak from the acoustic slot
                        ' (MaxA/AHz), matching the Channel4Gain written for it below.
                        .WriteElementString("Peak", summary.Item("MaxA"))
                        .WriteElementString("PeakHz", summary.Item("AHz"))
                    End If
                End If
                .WriteElementString("Voltage", summary.Item("Voltage"))
                If Not ReviewAnalyze.useAdvanced Then
                    ' Standard mode writes one seismic gain and one acoustic gain. The acoustic
                    ' gain is in dB or the raw unit, following AcousticUnits, and is skipped when
                    ' AirOff is true.
                    If useSeismic And Not ReviewAnalyze.useAdvanced Then .WriteElementString("SeismicGain", summary.Item("SeismicGain"))
                    If useAcoustic And Not System.Convert.ToBoolean(summary.Item("AirOff")) And Not ReviewAnalyze.useAdvanced Then
                        If My.Settings.AcousticUnits = "dB" Then
                            .WriteElementString("AcousticGain", summary.Item("dBGain"))
                        Else
                            .WriteElementString("AcousticGain", summary.Item("AcousticGain"))
                        End If
                    End If
                    ' Seismograph names containing III carry separate seismic and acoustic
                    ' calibration entries. Other models get a single CalibrationDate.
                    If summary.Item("Seismograph").Contains("III") Then
                        ' When the seismic calibration date is absent, all four calibration
                        ' elements read Not Available, whether or not seismic or acoustic channels
                        ' are in use.
                        If Not summary.Item("CalibrationDateSeis") Is Nothing Then
                            If useSeismic Then .WriteElementString("SeismicCalibrationDate", summary.Item("CalibrationDateSeis")) : .WriteElementString("SeismicCalibrationSN", summary.Item("CalibrationSNSeis"))
                            If useAcoustic Then .WriteElementString("AcousticCalibrationDate", summary.Item("CalibrationDateAir")) : .WriteElementString("AcousticCalibrationSN", summary.Item("CalibrationSNAir"))
                        Else
                            .WriteElementString("SeismicCalibrationDate", "Not Available")
                            .WriteElementString("SeismicCalibrationSN", "Not Available")
                            .WriteElementString("AcousticCalibrationDate", "Not Available")
                            .WriteElementString("AcousticCalibrationSN", "Not Available")
                        End If
                    Else
                        If Not summary.Item("CalibrationDateSeis") Is Nothing Then
                            .WriteElementString("CalibrationDate", summary.Item("CalibrationDateSeis"))
                        Else
                            .WriteElementString("CalibrationDate", "Not Available") 'Older models have no calibration date so don't flag as error
                        End If
                    End If
                Else
                    ' Advanced mode writes each shown channel's range as its gain, under the same
                    ' visibility and AirOff rules as the advanced peaks above.
                    If summary.Item("Channels") > 1 Then
                        If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then .WriteElementString("Channel1Gain", channel1Range)
                        If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then .WriteElementString("Channel2Gain", channel2Range)
                        If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then .WriteElementString("Channel3Gain", channel3Range)
                        If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then .WriteElementString("Channel4Gain", channel4Range)
                        If summary.Item("Channels") > 4 Then
                            If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then .WriteElementString("Channel5Gain", channel5Range)
                            If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then .WriteElementString("Channel6Gain", channel6Range)
                            If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then .WriteElementString("Channel7Gain", channel7Range)
                            If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then .WriteElementString("Channel8Gain", channel8Range)
                        End If
                    Else
                        ' The single-channel case always writes Channel4Gain, with no name or
                        ' visibility check.
                        .WriteElementString("Channel4Gain", channel4Range)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Errors stop the rest of the header but are not rethrown.
            MessageBox.Show(ex.Message, "Program Error - WriteTextXML.writeXMLHeader", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Maps one channel label from the ordering settings to its peak elements. Only one branch of
    ''' the ElseIf chain can match, so a call writes at most one channel. Labels that match no
    ''' branch, or whose SaveAs/Show setting is off, write nothing. Nothing is written in advanced
    ''' mode.
    ''' </summary>
    Private Shared Sub writeXMLHeaderOrder(ByVal xmlWR As XmlWriter, ByVal channel As String)
        Try
            If Not ReviewAnalyze.useAdvanced Then
                ' Waveform and histogram records share the full per-channel element set. Bargraph
                ' records use a reduced set below.
                If summary.Item("Type") = "Waveform" Or summary.Item("Type") = "Histogram" Then
                    ' For Acoustic #1, A-weighted records always write MaxdB. Unweighted records
                    ' write MaxdB or MaxA, following AcousticUnits.
                    If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then
                        If Not System.Convert.ToBoolean(summary.Item("AWeighted")) Then
                            If My.Settings.AcousticUnits = "dB" Then
                                xmlWR.WriteElementString("Acoustic1", summary.Item("MaxdB"))
                            Else
                                xmlWR.WriteElementString("Acoustic1", summary.Item("MaxA")) 'AcouPa
                            End If
                        Else
                            xmlWR.WriteElementString("Acoustic1", summary.Item("MaxdB"))
                        End If
                        ' The acoustic frequency is omitted for A-weighted records.
                        If Not System.Convert.ToBoolean(summary.Item("AWeighted")) Then xmlWR.WriteElementString("AcousticHz1", summary.Item("AHz"))
                    ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                        xmlWR.WriteElementString("Radial1", summary.Item("MaxR"))
                        xmlWR.WriteElementString("RadialHz1", summary.Item("RHz"))
                    ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                        xmlWR.WriteElementString("Vertical1", summary.Item("MaxV"))
                        xmlWR.WriteElementString("VerticalHz1", summary.Item("VHz"))
                    ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                        xmlWR.WriteElementString("Transverse1", summary.Item("MaxT"))
                        xmlWR.WriteElementString("TransverseHz1", summary.Item("THz"))
                    ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And summary.ContainsKey("MaxVS") Then
                        xmlWR.WriteElementString("VS1", summary.Item("MaxVS"))
                    ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not System.Convert.ToBoolean(summary.Item("AirOff")) And summary.ContainsKey("MaxA2") Then
                        If My.Settings.AcousticUnits = "dB" Then
                            xmlWR.WriteElementString("Acoustic2", summary.Item("MaxdB2"))
                        Else
                            xmlWR.WriteElementString("Acoustic2", summary.Item("MaxA2"))
                        End If
                        xmlWR.WriteElementString("AcousticHz2", summary.Item("AHz2"))
                    ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And summary.ContainsKey("MaxR2") Then
                        xmlWR.WriteElementString("Radial2", summary.Item("MaxR2"))
                        xmlWR.WriteElementString("RadialHz2", summary.Item("RHz2"))
                    ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And summary.ContainsKey("MaxV2") Then
                        xmlWR.WriteElementString("Vertical2", summary.Item("MaxV2"))
                        xmlWR.WriteElementString("VerticalHz2", summary.Item("VHz2"))
                    ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And summary.ContainsKey("MaxT2") Then
                        xmlWR.WriteElementString("Transverse2", summary.Item("MaxT2"))
                        xmlWR.WriteElementString("TransverseHz2", summary.Item("THz2"))
                    ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And summary.ContainsKey("MaxVS2") Then
                        xmlWR.WriteElementString("VS2", summary.Item("MaxVS2"))
                    End If
                ElseIf summary.Item("Type") = "Bargraph" Then
                    ' Bargraphs report at most three values, tied to the Acoustic #1, Radial #1
                    ' and 1-3 VS slots.
                    If channel = "Acoustic #1" And My.Settings.BGShowAcoustic Then
                        If My.Settings.AcousticUnits = "dB" Then
                            xmlWR.WriteElementString("Acoustic", summary.Item("MaxdB"))
                        Else
                            xmlWR.WriteElementString("Acoustic", summary.Item("MaxA"))
                        End If
                    ElseIf channel = "Radial #1" And My.Settings.BGShowSeismic Then
                        ' The Radial #1 slot carries the combined PPV value for bargraphs, not a
                        ' radial peak.
                        xmlWR.WriteElementString("PPV", summary.Item("PPV"))
                    ElseIf channel = "1-3 VS" And My.Settings.BGShowVS Then
                        xmlWR.WriteElementString("VS", summary.Item("MaxVS"))
                    End If
                End If
            End If
        Catch ex As Exception
            ' Each channel call has its own Try, so a failure on one label does not stop the later
            ' labels from being written.
            MessageBox.Show(ex.Message, "Program Error - WriteTextXML.writeXMLHeaderOrder", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

#Region "Data"
    ''' <summary>
    ''' Dispatches to the writer for the record kind. If recordPath matches none of the listed
    ''' extensions, nothing is written.
    ''' </summary>
    Public Shared Sub writeData(ByRef xmlWR As XmlWriter, ByVal recordPath As String, ByVal txtpath As String, ByVal delimiter As String, ByVal status As String, ByVal type As String)
        Try
            ' The extension test is a case-insensitive substring match on the whole path, not an
            ' end-of-path check.
            If LCase(recordPath).Contains(".evt") Or LCase(recordPath).Contains(".proevt") Or LCase(recordPath).Contains(".dtb") Then
                If summary.Item("Channels") > 1 Then
                    ' Multi-channel waveforms get a two-row vs array sized to the sample count,
                    ' e.g. 2048 samples gives vs(0..1, 0..2048). It is filled before either
                    ' waveform writer runs.
                    ReDim vs(1, CInt(summary.Item("Samples")))
                    CommonFunctions.getVSData(0, CInt(summary.Item("Samples")))
                End If
                ' The exact string Text selects the delimited text writers. Any other value
                ' selects XML.
                If type = "Text" Then
                    writeWaveformData(txtpath, delimiter, status, wave)
                Else
                    writeWaveformXMLData(xmlWR, txtpath, status, wave)
                End If
            ElseIf LCase(recordPath).Contains(".hst") Or LCase(recordPath).Contains(".prohst") Then
                If type = "Text" Then
                    writeHistogramData(txtpath, delimiter, status)
                Else
                    writeHistogramXMLData(xmlWR, txtpath, status)
                End If
            ElseIf LCase(recordPath).Contains(".bar") Then
                If type = "Text" Then
                    writeBargraphData(txtpath, delimiter, status)
                Else
                    writeBargraphXMLData(xmlWR, txtpath, status)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Waveform"
    ''' <summary>
    ''' Appends a delimited time-series table to txtPath. Each row is one sample index from
    ''' windowLeft to windowRight: the time in seconds followed by one column per exported channel.
    ''' If status lacks Okay, only a not-available line is written.
    ''' </summary>
    Public Shared Sub writeWaveformData(ByVal txtPath As String, ByVal delimiter As String, ByVal status As String, ByVal wave(,) As Single)
        Try
            ' File.AppendText creates the file if missing; otherwise the table goes after any
            ' content already in it.
            Using dataFile As StreamWriter = File.AppendText(txtPath)
                With dataFile
                    ' Okay is matched anywhere in status, not as the whole value.
                    If status.Contains("Okay") Then
                        .WriteLine()
                        Dim time As String
                        time = "Time"
                        ' The header line written next is whatever time holds after
                        ' setupWriteHeader has run with it.
                        setupWriteHeader(delimiter, time)
                        .WriteLine(time)
                        Dim j As Integer
                        ' Both window bounds are inclusive, so windowRight - windowLeft + 1 rows
                        ' are written.
                        For j = windowLeft To windowRight
                            ' Time is relative to the trigger, e.g. with PreTrigger 256 and
                            ' Samplerate 1024, sample 0 prints -0.25 and sample 256 prints 0.
                            .Write((((j) - summary.Item("PreTrigger")) / summary.Item("Samplerate")).ToString(My.Settings.TimePrecision))
                            ' Standard-mode columns follow the Channel1..Channel10 ordering
                            ' settings, the same order the XML header uses for peaks.
                            If summary.Item("Channels") > 1 And Not ReviewAnalyze.useAdvanced Then
                                writeWaveformDataOrder(dataFile, My.Settings.Channel1, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel2, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel3, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel4, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel5, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel6, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel7, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel8, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel9, delimiter, j, wave)
                                writeWaveformDataOrder(dataFile, My.Settings.Channel10, delimiter, j, wave)
                            ElseIf summary.Item("Channels") > 1 Then
                                ' Advanced columns read fixed wave rows. Channels 1-4 use rows 2,
                                ' 1, 3, 0, and channels 5-8 use rows 6, 5, 7, 4. Each is formatted
                                ' with its channel's precision.
                                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                                    .Write(delimiter & wave(2, j).ToString(channel1Precision))
                                End If
                                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                                    .Write(delimiter & wave(1, j).ToString(channel2Precision))
                                End If
                                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                                    .Write(delimiter & wave(3, j).ToString(channel3Precision))
                                End If
                                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then
                                    .Write(delimiter & wave(0, j).ToString(channel4Precision))
                                End If
                                ' The second set of four columns exists only for records with more
                                ' than four channels.
                                If summary.Item("Channels") > 4 Then
                                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                                        .Write(delimiter & wave(6, j).ToString(channel5Precision))
                                    End If
                                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                                        .Write(delimiter & wave(5, j).ToString(channel6Precision))
                                    End If
                                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                                        .Write(delimiter & wave(7, j).ToString(channel7Precision))
                                    End If
                                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not System.Convert.ToBoolean(summary.Item("AirOff")) Then
                                        .Write(delimiter & wave(4, j).ToString(channel8Precision))
                                    End If
                                End If
                            Else
                                ' Single-channel records, in either mode, export wave row 0 with
                                ' the channel-4 precision.
                                .Write(delimiter & wave(0, j).ToString(channel4Precision))
                            End If
                            ' Ends the row after the time column and all channel columns.
                            .WriteLine()
                        Next j
                    Else
                        ' Written in place of the table when status does not report Okay.
                        .WriteLine("Waveform data Not available")
                    End If
                    ' Flushes the text before the Using block disposes the stream.
                    .Flush()
                End With
            End Using
        Catch ex As Exception
            ' The exception is reported and swallowed, so rows written before the failure stay in
            ' the file.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeWaveformData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#End Region
End Class
