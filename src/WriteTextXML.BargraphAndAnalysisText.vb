' Exports a loaded record's bargraph histogram and its frequency analysis results, either by
' appending delimited text to a file or by writing elements into an XML writer the caller has
' already opened. Most data comes from shared state rather than parameters: summary, histogram,
' the window bounds, processType, the channel names and the fftDT and analysisDT table lists. Many
' My.Settings values choose columns, units, precision and frequency ranges. writeAnalysisTxtData
' either orders channels by settings through writeAnalysisDataOrder or walks fixed channels; both
' paths write each channel section through writeAnalysisValues, except the single-channel case,
' which writes its rows inline. Each method catches its own exceptions and shows them in a message
' box instead of throwing them to the caller.
Imports System.Xml

Partial Public Class WriteTextXML

    ''' <summary>
    ''' Appends the histogram as delimited text: a header row, then one row per sample from 1 to
    ''' summary("Samples"). AppendText creates the file if it is missing and keeps earlier content,
    ''' so other sections can be written to the same path before or after this one.
    ''' </summary>
    Public Shared Sub writeBargraphData(ByVal txtPath As String, ByVal delimiter As String, ByVal status As String)
        Try
            ' The Try sits outside the Using, so the writer is disposed before the Catch runs, and
            ' rows written before a failure stay in the file.
            Using sw As IO.StreamWriter = IO.File.AppendText(txtPath)
                With sw
                    ' Status is tested with Contains, which is case-sensitive, so any status text
                    ' that includes "Okay" selects the data path.
                    If status.Contains("Okay") Then
                        .WriteLine()
                        ' The optional header columns use the same BGShowSeismic and BGShowVS
                        ' settings as the row writes below, so header and rows have the same
                        ' column count; change both together. BGShowAcoustic is not consulted in
                        ' the text export.
                        .WriteLine("Date And Time" & delimiter & "Acoustic(" & My.Settings.AcousticUnits & ")" & If(My.Settings.BGShowSeismic, delimiter & "PPV(" & My.Settings.SeismicUnits & ")", "") & If(My.Settings.BGShowVS, delimiter & "Vector Sum(" & My.Settings.SeismicUnits & ")", ""))
                        ' With zero samples the loop body never runs, and the output is only the
                        ' blank line and the header. Samples are indexed from 1, so histogram
                        ' position 0 is not read here.
                        Dim samples As Integer = summary("Samples")
                        For s As Integer = 1 To samples
                            ' Each timestamp is RecordDate plus s intervals in seconds, so the
                            ' first row falls one interval after the record start: with Interval 5
                            ' and RecordDate 10:00:00, s = 3 gives 10:00:15. CInt rounds a
                            ' fractional Interval to whole seconds before the multiply.
                            .Write(DateAdd("s", s * CInt(summary("Interval")), CDate(summary("RecordDate"))))
                            ' The value goes through getdBValue whenever the units are dB.
                            ' Otherwise the raw value is written with
                            ' AcousticPrecision, so every row carries an acoustic column.
                            If My.Settings.AcousticUnits = "dB" Then
                                .Write(delimiter & CStr(getdBValue(summary, histogram(0, s))))
                            Else
                                .Write(delimiter & histogram(0, s).ToString(My.Settings.AcousticPrecision))
                            End If
                            ' Histogram row 1 feeds the PPV column and row 2 the Vector Sum
                            ' column, both formatted with SeismicPrecision.
                            If My.Settings.BGShowSeismic Then
                                .Write(delimiter & histogram(1, s).ToString(My.Settings.SeismicPrecision))
                            End If
                            ' Whichever branch runs, exactly one line break ends each row; without
                            ' the Else, rows would run together when the vector sum is hidden.
                            If My.Settings.BGShowVS Then
                                .WriteLine(delimiter & histogram(2, s).ToString(My.Settings.SeismicPrecision)) 'last one write a line instead
                            Else
                                .WriteLine()
                            End If

                        Next
                    Else
                        ' The blank line and header are not written on this path, so the message
                        ' follows directly after whatever the file already ends with.
                        .WriteLine("Bargraph data Not available")
                    End If
                    .Flush()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeBargraphData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one Data element per sample into the caller's writer, then ends the document and
    ''' closes the writer. The caller must therefore have started the document and any root element,
    ''' and must not write to xmlWR after this call.
    ''' </summary>
    Public Shared Sub writeBargraphXMLData(ByRef xmlWR As XmlWriter, ByVal xmlPath As String, ByVal status As String)

        Try
            With xmlWR
                If status.Contains("Okay") Then
                    ' Only samples from windowLeft to windowRight inclusive are exported, unlike
                    ' the text export, which writes samples 1 through Samples; for example,
                    ' windowLeft 10 and windowRight 12 give three Data elements.
                    For s = windowLeft To windowRight
                        .WriteStartElement("Data")
                        ' Uses the same timestamp rule as the text export; the Date value is
                        ' converted to a string implicitly for WriteElementString.
                        .WriteElementString("Date", DateAdd("s", s * CInt(summary("Interval")), CDate(summary("RecordDate"))))
                        ' Each child element depends on its own setting, so consumers cannot rely
                        ' on Acoustic, PPV or VS being present in a Data element. Here, unlike the
                        ' text export, BGShowAcoustic can leave out the acoustic value.
                        If My.Settings.BGShowAcoustic Then
                            If My.Settings.AcousticUnits = "dB" Then
                                .WriteElementString("Acoustic", getdBValue(summary, histogram(0, s)))
                            Else
                                .WriteElementString("Acoustic", histogram(0, s).ToString(My.Settings.AcousticPrecision))
                            End If
                        End If
                        If My.Settings.BGShowSeismic Then
                            .WriteElementString("PPV", histogram(1, s).ToString(My.Settings.SeismicPrecision))
                        End If
                        If My.Settings.BGShowVS Then
                            .WriteElementString("VS", histogram(2, s).ToString(My.Settings.SeismicPrecision))
                        End If
                        .WriteEndElement()
                    Next
                Else
                    ' Without usable data, a single Data element carries the message text instead
                    ' of child elements.
                    .WriteElementString("Data", "Bargraph data Not available")
                End If
                ' WriteEndDocument closes every element still open, including a root the caller
                ' started, so it must be the last write on this writer.
                .WriteEndDocument()
                .Close()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeBargraphXMLData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Appends an analysis section titled by processType. Standard mode orders channels by the
    ''' Channel1 to Channel10 settings and reads fftDT or analysisDT. Advanced mode
    ''' (ReviewAnalyze.useAdvanced) walks fixed channels 1 to 8 in the dt argument, each with its
    ''' own frequency range. The dt argument is read only in advanced mode.
    ''' </summary>
    Public Shared Sub writeAnalysisTxtData(ByVal txtpath As String, ByVal delimiter As String, ByVal dt As List(Of DataTable))
        Try
            Using sw As IO.StreamWriter = IO.File.AppendText(txtpath)
                With sw
                    .WriteLine()
                    ' A processType outside these three gets no title line, but the rest of the
                    ' method still runs.
                    If processType = ProcessTypes.FFT Then
                        .WriteLine("FFT Data")
                    ElseIf processType = ProcessTypes.Curve Then
                        .WriteLine("Curves Data")
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        .WriteLine("Response Spectra Data")
                    End If
                    If Not ReviewAnalyze.useAdvanced Then
                        If processType = ProcessTypes.FFT Then
                            ' Each setting holds a channel label, and the call order fixes the
                            ' section order in the file: the label in Channel1 is written first. A
                            ' label that writeAnalysisDataOrder does not recognize writes nothing,
                            ' and a label repeated in two settings is written twice.
                            writeAnalysisDataOrder(sw, My.Settings.Channel1, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel2, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel3, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel4, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel5, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel6, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel7, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel8, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel9, delimiter, fftDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel10, delimiter, fftDT)
                        Else
                            ' Curve and response spectra results both come from analysisDT; only
                            ' FFT uses fftDT.
                            writeAnalysisDataOrder(sw, My.Settings.Channel1, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel2, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel3, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel4, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel5, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel6, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel7, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel8, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel9, delimiter, analysisDT)
                            writeAnalysisDataOrder(sw, My.Settings.Channel10, delimiter, analysisDT)
                        End If
                    Else
                        ' More than one channel uses the multi-channel mapping below; a single
                        ' channel falls to the branch at the end.
                        If summary("Channels") > 1 Then
                            ' Channel numbers do not map to list positions in order: channel 1
                            ' reads dt(2), channel 2 reads dt(1), channel 3 reads dt(3) and
                            ' channel 4 reads dt(0). These are the positions
                            ' writeAnalysisDataOrder labels Vertical, Radial, Transverse and
                            ' Acoustic. A channel is written only when its name is non-empty and
                            ' its Show setting is on.
                            If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                                .WriteLine()
                                writeAnalysisValues(sw, delimiter, dt(2), channel1Name, My.Settings.Channel1FStart, My.Settings.Channel1FEnd)
                            End If
                            If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                                .WriteLine()
                                writeAnalysisValues(sw, delimiter, dt(1), channel2Name, My.Settings.Channel2FStart, My.Settings.Channel2FEnd)
                            End If
                            If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                                .WriteLine()
                                writeAnalysisValues(sw, delimiter, dt(3), channel3Name, My.Settings.Channel3FStart, My.Settings.Channel3FEnd)
                            End If
                            ' Channel 4 reads the acoustic position and is skipped when
                            ' summary("AirOff") is true. VB's And does not short-circuit, so
                            ' AirOff is converted even when the name is empty or the channel is
                            ' hidden.
                            If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Convert.ToBoolean(summary("AirOff")) = False Then
                                .WriteLine()
                                writeAnalysisValues(sw, delimiter, dt(0), channel4Name, My.Settings.Channel4FStart, My.Settings.Channel4FEnd)
                            End If
                            ' Channels 5 to 8 need more than four channels and repeat the pattern
                            ' on the second group: 5 reads dt(6), 6 reads dt(5), 7 reads dt(7) and
                            ' 8 reads dt(4). Channel 8 is again skipped when AirOff is true.
                            If summary("Channels") > 4 Then
                                If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                                    .WriteLine()
                                    writeAnalysisValues(sw, delimiter, dt(6), channel5Name, My.Settings.Channel5FStart, My.Settings.Channel5FEnd)
                                End If
                                If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                                    .WriteLine()
                                    writeAnalysisValues(sw, delimiter, dt(5), channel6Name, My.Settings.Channel6FStart, My.Settings.Channel6FEnd)
                                End If
                                If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                                    .WriteLine()
                                    writeAnalysisValues(sw, delimiter, dt(7), channel7Name, My.Settings.Channel7FStart, My.Settings.Channel7FEnd)
                                End If
                                If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Convert.ToBoolean(summary("AirOff")) = False Then
                                    .WriteLine()
                                    writeAnalysisValues(sw, delimiter, dt(4), channel8Name, My.Settings.Channel8FStart, My.Settings.Channel8FEnd)
                                End If

                            End If
                        Else
                            ' This branch writes inline rather than through writeAnalysisValues,
                            ' so its header says only Value, without units. It filters dt(0) with
                            ' the channel 4 range and does not check ShowChannel4 or the name's
                            ' length.
                            .WriteLine()
                            .WriteLine(channel4Name) 'in the case of extendeds and other data systems where the only geo is tran.
                            .WriteLine("Frequency" & delimiter & "Value")
                            For Each r As DataRow In dt(0).Rows
                                If (r("Hz") >= My.Settings.Channel4FStart) And (r("Hz") <= My.Settings.Channel4FEnd) Then
                                    .WriteLine(r("Hz") & delimiter & r("Amp"))
                                End If
                            Next
                        End If
                    End If
                    .Flush()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeFFTTxtData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the section for one channel label in standard mode. The label chooses the table
    ''' position, and the channel type together with processType chooses the frequency range.
    ''' Nothing is written when useAdvanced is set, when the label matches none of the eight
    ''' branches, or when its SaveAs setting is off.
    ''' </summary>
    Private Shared Sub writeAnalysisDataOrder(ByVal wr As IO.StreamWriter, ByVal channel As String, ByVal delimiter As String, ByVal dt As List(Of DataTable))
        Try
            If Not ReviewAnalyze.useAdvanced Then
                ' The ElseIf conditions are tested in order until one holds. Because And does not
                ' short-circuit, this first test reads summary("AirOff") on every call, whatever
                ' the label. Acoustic channels use the AnalysisAFFT range for every processType.
                If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Convert.ToBoolean(summary("AirOff")) = False Then
                    wr.WriteLine()
                    writeAnalysisValues(wr, delimiter, dt(0), "Acoustic #1", My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)
                ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(1), "Radial #1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(1), "Radial #1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(1), "Radial #1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(2), "Vertical #1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(2), "Vertical #1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(2), "Vertical #1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(3), "Transverse #1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(3), "Transverse #1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(3), "Transverse #1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Convert.ToBoolean(summary("AirOff")) = False And summary.ContainsKey("MaxA2") Then
                    wr.WriteLine()
                    writeAnalysisValues(wr, delimiter, dt(4), "Acoustic #2", My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)
                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And summary.ContainsKey("MaxR2") Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(5), "Radial #2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(5), "Radial #2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(5), "Radial #2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And summary.ContainsKey("MaxV2") Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(6), "Vertical #2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(6), "Vertical #2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(6), "Vertical #2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And summary.ContainsKey("MaxT2") Then
                    wr.WriteLine()
                    If processType = ProcessTypes.FFT Then
                        writeAnalysisValues(wr, delimiter, dt(7), "Transverse #2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf processType = ProcessTypes.Curve Then
                        writeAnalysisValues(wr, delimiter, dt(7), "Transverse #2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf processType = ProcessTypes.ResponseSpectra Then
                        writeAnalysisValues(wr, delimiter, dt(7), "Transverse #2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextAnalysisDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one channel section: the label line, a header line, then a Hz and Amp row for each
    ''' table row whose Hz lies in range, in the table's own order. Errors are caught here, so the
    ''' caller goes on to the next channel, and rows already written stay in the output.
    ''' </summary>
    Public Shared Sub writeAnalysisValues(ByVal wr As IO.StreamWriter, ByVal delimiter As String, ByVal dt As DataTable, ByVal channel As String, ByVal fstart As Integer, ByVal fend As Integer)
        Try
            wr.WriteLine(channel)
            wr.WriteLine("Frequency (Hz)" & delimiter & "Value (" & My.Settings.SeismicUnits & ")")
            For Each r As DataRow In dt.Rows
                ' Both bounds are inclusive: with fstart 2 and fend 100, rows at 2 and 100 Hz are
                ' written, but rows at 1.5 and 100.5 are not. If fstart is greater than fend, no
                ' rows pass, and only the two header lines appear.
                If (r("Hz") >= fstart) And (r("Hz") <= fend) Then
                    wr.WriteLine(r("Hz") & delimiter & r("Amp"))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeAnalysisValues", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
