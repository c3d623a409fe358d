' Builds the column header and writes per-sample waveform values for text and XML exports, in a
' classic layout driven by ten configured channel slots or an advanced layout driven by the shared
' channel names. The header is accumulated in a ByRef string, with each column preceded by the
' delimiter. The value writers must be called with the same channel sequence and conditions so
' values land under the matching headers. writeWaveformXMLData walks the sample window, emitting
' one Data element per sample with its time and channel values, then ends and closes the document.
' All methods read shared state from sharedVariables, My.Settings and ReviewAnalyze.useAdvanced,
' and report exceptions in a message box instead of rethrowing.
Imports System.Xml
Imports System.IO

Partial Public Class WriteTextXML


    ''' <summary>
    ''' Appends one header column per exported channel to whatever the caller has already put in
    ''' line. Every column is prefixed with the delimiter, so the result never ends with a trailing
    ''' delimiter. One Try covers the whole header, so an exception stops the remaining columns
    ''' after the message is shown.
    ''' </summary>
    Private Shared Sub setupWriteHeader(ByVal delimiter As String, ByRef line As String)
        Try
            ' Classic mode hands each of the ten configured slots to writeHeader in slot order. A
            ' slot whose name matches no known channel, or whose SaveAs setting is off, adds
            ' nothing.
            If Not ReviewAnalyze.useAdvanced Then
                'V13+
                'write classic header to file
                writeHeader(My.Settings.Channel1, delimiter, line)
                writeHeader(My.Settings.Channel2, delimiter, line)
                writeHeader(My.Settings.Channel3, delimiter, line)
                writeHeader(My.Settings.Channel4, delimiter, line)
                writeHeader(My.Settings.Channel5, delimiter, line)
                writeHeader(My.Settings.Channel6, delimiter, line)
                writeHeader(My.Settings.Channel7, delimiter, line)
                writeHeader(My.Settings.Channel8, delimiter, line)
                writeHeader(My.Settings.Channel9, delimiter, line)
                writeHeader(My.Settings.Channel10, delimiter, line)
            Else
                'V13+
                'write advanced header to file
                If sharedVariables.summary.Item("Channels") > 1 Then
                    ' Advanced headers take the label as "name (units)" and skip any channel whose
                    ' shared name is empty or whose Show setting is off. The order 1 to 8 here
                    ' must stay the same as the Channel1 to Channel8 elements written in
                    ' writeWaveformXMLData.
                    If sharedVariables.channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                        line = line & delimiter & sharedVariables.channel1Name & " (" & sharedVariables.channel1Units & ")"
                        ' Histogram records get a second column per channel for its frequency.
                        ' With delimiter "," and channel name "Tran" in "mm/s", that gives ",Tran
                        ' (mm/s),Tran Hz".
                        If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel1Name & " Hz"
                    End If
                    If sharedVariables.channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                        line = line & delimiter & sharedVariables.channel2Name & " (" & sharedVariables.channel2Units & ")"
                        If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel2Name & " Hz"
                    End If
                    If sharedVariables.channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                        line = line & delimiter & sharedVariables.channel3Name & " (" & sharedVariables.channel3Units & ")"
                        If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel3Name & " Hz"
                    End If
                    ' Channels 4 and 8 are also dropped when the summary marks AirOff as true,
                    ' matching the same test in the XML data writer.
                    If sharedVariables.channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                        line = line & delimiter & sharedVariables.channel4Name & " (" & sharedVariables.channel4Units & ")"
                        If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel4Name & " Hz"
                    End If
                    ' Channels 5 to 8 exist only when the summary reports more than four channels.
                    ' With Channels = 4, only columns 1 to 4 are considered.
                    If sharedVariables.summary.Item("Channels") > 4 Then
                        If sharedVariables.channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                            line = line & delimiter & sharedVariables.channel5Name & " (" & sharedVariables.channel5Units & ")"
                            If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel5Name & " Hz"
                        End If
                        If sharedVariables.channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                            line = line & delimiter & sharedVariables.channel6Name & " (" & sharedVariables.channel6Units & ")"
                            If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel6Name & " Hz"
                        End If
                        If sharedVariables.channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                            line = line & delimiter & sharedVariables.channel7Name & " (" & sharedVariables.channel7Units & ")"
                            If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel7Name & " Hz"
                        End If
                        If sharedVariables.channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                            line = line & delimiter & sharedVariables.channel8Name & " (" & sharedVariables.channel8Units & ")"
                            If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & sharedVariables.channel8Name & " Hz"
                        End If
                    End If
                Else
                    ' With one channel, only channel 4's label is written. The name-length and
                    ' ShowChannel4 tests are not applied here, and neither is the histogram
                    ' frequency column.
                    line = line & delimiter & sharedVariables.channel4Name & " (" & sharedVariables.channel4Units & ")"
                End If
            End If
        Catch ex As Exception
            ' The message title names the method, so a failure can be traced to header building.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.setupWriteHeader", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Maps one configured channel name to its header label and appends it to line. Only the exact
    ''' strings tested below produce output. Second-unit channels also need their Max key in the
    ''' summary, which ties the column to data that was actually recorded.
    ''' </summary>
    Private Shared Sub writeHeader(ByVal channel As String, ByVal delimiter As String, ByRef line As String)
        Try
            ' Nothing is appended in advanced mode, so this method only contributes to classic
            ' headers.
            If Not ReviewAnalyze.useAdvanced Then
                'V13+
                If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                    ' In dB mode the label shows dBA when the summary's AWeighted flag is true,
                    ' otherwise dB. In any other unit mode the unit text comes from the summary's
                    ' AirUnits entry.
                    If (My.Settings.AcousticUnits = "dB") Then
                        If Not Convert.ToBoolean(sharedVariables.summary.Item("AWeighted")) Then
                            line = line & delimiter & "A (dB)"
                        Else
                            line = line & delimiter & "A (dBA)"
                        End If
                    Else
                        line = line & delimiter & "A (" & sharedVariables.summary.Item("AirUnits") & ")"
                    End If
                    ' A histogram record adds a frequency column right after the amplitude column,
                    ' so each such channel takes two columns.
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "A Hz"
                ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                    line = line & delimiter & "R (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "R Hz"
                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                    line = line & delimiter & "V (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "V Hz"
                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                    line = line & delimiter & "T (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "T Hz"
                ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 Then
                    ' The VS channels never get a Hz column, even for histograms.
                    line = line & delimiter & "VS (" & My.Settings.SeismicUnits & ")"

                ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) And sharedVariables.summary.ContainsKey("MaxA2") Then
                    ' Unlike the first acoustic channel, the second always shows plain dB in dB
                    ' mode, whatever the AWeighted flag says.
                    If (My.Settings.AcousticUnits = "dB") Then
                        line = line & delimiter & "A #2 (dB)"
                    Else
                        line = line & delimiter & "A #2 (" & sharedVariables.summary.Item("AirUnits") & ")"
                    End If
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "A #2 Hz"
                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
                    ' The MaxR2, MaxV2, MaxT2, MaxA2 and MaxVS2 keys must be present in the
                    ' summary for second-unit columns to appear.
                    line = line & delimiter & "R #2 (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "R #2 Hz"
                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
                    line = line & delimiter & "V #2 (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "V #2 Hz"
                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
                    line = line & delimiter & "T #2 (" & My.Settings.SeismicUnits & ")"
                    If (sharedVariables.summary.Item("Type") = "Histogram") Then line = line & delimiter & "T #2 Hz"
                ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And sharedVariables.summary.ContainsKey("MaxVS2") Then
                    line = line & delimiter & "VS #2 (" & My.Settings.SeismicUnits & ")"
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeHeader", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the value of one channel at sample index i as a delimiter-prefixed field, with no
    ''' newline. The caller ends the row. Rows of wave are read as 0 acoustic, 1 radial, 2 vertical
    ''' and 3 transverse for the first unit, and 4 to 7 in the same order for the second. VS values
    ''' come from rows 0 and 1 of sharedVariables.vs. The useAdvanced flag is not checked here.
    ''' </summary>
    Private Shared Sub writeWaveformDataOrder(ByVal wr As StreamWriter, ByVal channel As String, ByVal delimiter As String, ByVal i As Integer, ByVal wave(,) As Single)
        Try
            If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                If (My.Settings.AcousticUnits = "dB") Then
                    If Not Convert.ToBoolean(sharedVariables.summary.Item("AWeighted")) Then
                        ' Unweighted values are turned into dB by getdBValue, which also receives
                        ' the summary.
                        wr.Write(delimiter & getdBValue(sharedVariables.summary, wave(0, i)))
                    Else
                        ' When the summary marks the record as A-weighted, the stored value is
                        ' written with one decimal and is not passed through getdBValue.
                        wr.Write(delimiter & wave(0, i).ToString("F1"))
                    End If
                Else
                    ' Non-dB acoustic values use three significant digits ("G3"), so 0.012345 is
                    ' written as 0.0123.
                    wr.Write(delimiter & wave(0, i).ToString("G3"))
                End If
            ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                ' Seismic values use the SeismicPrecision format string from settings, the same
                ' one that supplies the unit label in the header.
                wr.Write(delimiter & wave(1, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                wr.Write(delimiter & wave(2, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                wr.Write(delimiter & wave(3, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And sharedVariables.summary.ContainsKey("MaxVS") Then
                ' The first VS value is written only if the summary holds MaxVS, a condition
                ' writeHeader does not test for its VS column.
                wr.Write(delimiter & sharedVariables.vs(0, i).ToString(My.Settings.SeismicPrecision))

            ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) And sharedVariables.summary.ContainsKey("MaxA2") Then
                If (My.Settings.AcousticUnits = "dB") Then
                    ' The second acoustic channel always goes through getdBValue in dB mode, in
                    ' line with its plain dB header label.
                    wr.Write(delimiter & getdBValue(sharedVariables.summary, wave(4, i)))
                Else
                    wr.Write(delimiter & wave(4, i).ToString(My.Settings.AcousticPrecision))
                End If
            ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
                ' Second-unit values read rows 5 to 7 of wave and are written only when the
                ' matching Max key is in the summary.
                wr.Write(delimiter & wave(5, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
                wr.Write(delimiter & wave(6, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
                wr.Write(delimiter & wave(7, i).ToString(My.Settings.SeismicPrecision))
            ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And sharedVariables.summary.ContainsKey("MaxVS2") Then
                wr.Write(delimiter & sharedVariables.vs(1, i).ToString(My.Settings.SeismicPrecision))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeWaveformDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the sample window as XML and then finishes the document, so the writer cannot be used
    ''' after this call. The writer must already be positioned inside an open element. The else
    ''' branch's WriteEndElement closes that element, and WriteEndDocument closes anything still
    ''' open.
    ''' </summary>
    Public Shared Sub writeWaveformXMLData(ByRef xmlWR As XmlWriter, ByVal xmlPath As String, ByVal status As String, ByVal wave(,) As Single)
        Try
            With xmlWR
                ' Any status text containing "Okay" counts as having waveform data. Any other
                ' status writes a single placeholder Data element.
                If status.Contains("Okay") Then
                    ' Both window bounds are included, so windowLeft = 0 and windowRight = 1023
                    ' produce 1024 Data elements.
                    For ii = sharedVariables.windowLeft To sharedVariables.windowRight
                        .WriteStartElement("Data")
                        ' Time is measured from the trigger point. At ii = 1280 with PreTrigger =
                        ' 256 and Samplerate = 1024, the time is (1280 - 256) / 1024 = 1.0 s.
                        ' Samples before PreTrigger give negative times.
                        .WriteElementString("Time", ((ii - sharedVariables.summary.Item("PreTrigger")) / sharedVariables.summary.Item("Samplerate")).ToString(My.Settings.TimePrecision))
                        ' Classic mode writes the ten configured slots in order. Each call catches
                        ' its own exceptions, so the loop goes on to the next channel and sample
                        ' after a failure.
                        If Not ReviewAnalyze.useAdvanced Then
                            'write classic data to file
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel1, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel2, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel3, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel4, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel5, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel6, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel7, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel8, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel9, ii, wave, sharedVariables.vs)
                            writeXMLWaveformDataOrder(xmlWR, My.Settings.Channel10, ii, wave, sharedVariables.vs)
                        Else
                            'write advanced data to file
                            If sharedVariables.summary.Item("Channels") > 1 Then
                                ' Advanced element numbers map to wave rows as follows: Channel1
                                ' uses row 2, Channel2 row 1, Channel3 row 3 and Channel4 row 0.
                                ' Channel5 to Channel8 use rows 6, 5, 7 and 4. Each element is
                                ' formatted with its own precision string from sharedVariables.
                                If sharedVariables.channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                                    xmlWR.WriteElementString("Channel1", wave(2, ii).ToString(sharedVariables.channel1Precision))
                                End If
                                If sharedVariables.channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                                    xmlWR.WriteElementString("Channel2", wave(1, ii).ToString(sharedVariables.channel2Precision))
                                End If
                                If sharedVariables.channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                                    xmlWR.WriteElementString("Channel3", wave(3, ii).ToString(sharedVariables.channel3Precision))
                                End If
                                ' Channel4 and Channel8 read rows 0 and 4, the acoustic rows in
                                ' the classic mapping. They are omitted when AirOff is true,
                                ' matching the advanced header.
                                If sharedVariables.channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                                    xmlWR.WriteElementString("Channel4", wave(0, ii).ToString(sharedVariables.channel4Precision))
                                End If
                                ' The second group of four is written only for records reporting
                                ' more than four channels, as in setupWriteHeader.
                                If sharedVariables.summary.Item("Channels") > 4 Then
                                    If sharedVariables.channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                                        xmlWR.WriteElementString("Channel5", wave(6, ii).ToString(sharedVariables.channel5Precision))
                                    End If
                                    If sharedVariables.channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                                        xmlWR.WriteElementString("Channel6", wave(5, ii).ToString(sharedVariables.channel6Precision))
                                    End If
                                    If sharedVariables.channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                                        xmlWR.WriteElementString("Channel7", wave(7, ii).ToString(sharedVariables.channel7Precision))
                                    End If
                                    If sharedVariables.channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                                        xmlWR.WriteElementString("Channel8", wave(4, ii).ToString(sharedVariables.channel8Precision))
                                    End If
                                End If
                            Else
                                ' A single-channel record always writes Channel4 from row 0, with
                                ' no Show or name test.
                                xmlWR.WriteElementString("Channel4", wave(0, ii).ToString(sharedVariables.channel4Precision))
                            End If
                        End If
                        ' Closes this sample's Data element before the next index starts a new
                        ' one.
                        .WriteEndElement() 'data
                    Next
                Else
                    ' WriteElementString opens and closes this element itself, so the
                    ' WriteEndElement that follows closes the element the caller left open.
                    .WriteElementString("Data", "Waveform data Not available.")
                    .WriteEndElement() 'data
                End If
                ' Closes every element still open before the writer is closed.
                .WriteEndDocument()
                .Close()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeWaveformXMLData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes the writer again on every exit path, including after an exception has been
            ' reported.
            If xmlWR IsNot Nothing Then xmlWR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Classic-mode XML counterpart of writeWaveformDataOrder. It writes one named element
    ''' (Acoustic1, Radial1 and so on) for the channel at sample i, using the same row mapping and
    ''' Save and summary-key conditions. It takes vs as a parameter rather than reading the shared
    ''' field directly.
    ''' </summary>
    Private Shared Sub writeXMLWaveformDataOrder(ByVal xmlWR As XmlWriter, ByVal channel As String, ByVal i As Integer, ByVal wave(,) As Single, ByVal vs(,) As Single)
        Try
            ' In advanced mode nothing is written, because writeWaveformXMLData builds those
            ' elements itself.
            If Not ReviewAnalyze.useAdvanced Then
                If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then
                    Dim acoustic As Single
                    If (My.Settings.AcousticUnits = "dB") Then
                        If Not Convert.ToBoolean(sharedVariables.summary.Item("AWeighted")) Then
                            ' The acoustic value is chosen by the same three-way rule as the text
                            ' writer: getdBValue for unweighted dB, one decimal for A-weighted dB,
                            ' and AcousticPrecision otherwise. The XML path uses AcousticPrecision
                            ' here where the text path uses "G3".
                            acoustic = getdBValue(sharedVariables.summary, wave(0, i))
                        Else
                            acoustic = wave(0, i).ToString("F1")
                        End If
                    Else
                        acoustic = wave(0, i).ToString(My.Settings.AcousticPrecision)
                    End If
                    ' The element is written once, after whichever branch set acoustic.
                    xmlWR.WriteElementString("Acoustic1", acoustic)
                ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                    xmlWR.WriteElementString("Radial1", wave(1, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                    xmlWR.WriteElementString("Vertical1", wave(2, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                    xmlWR.WriteElementString("Transverse1", wave(3, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And sharedVariables.summary.ContainsKey("MaxVS") Then
                    ' VS1 depends on MaxVS being in the summary, and VS2 on MaxVS2.
                    xmlWR.WriteElementString("VS1", vs(0, i).ToString(My.Settings.SeismicPrecision))

                ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) And sharedVariables.summary.ContainsKey("MaxA2") Then
                    Dim acoustic As Single
                    If (My.Settings.AcousticUnits = "dB") Then
                        ' In dB mode the second acoustic channel always goes through getdBValue,
                        ' as in the text writer.
                        acoustic = getdBValue(sharedVariables.summary, wave(4, i))
                    Else
                        acoustic = wave(4, i).ToString(My.Settings.AcousticPrecision)
                    End If
                    ' Acoustic2 is written even when the first acoustic channel is not saved,
                    ' because each channel slot is tested on its own.
                    xmlWR.WriteElementString("Acoustic2", acoustic)
                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
                    xmlWR.WriteElementString("Radial2", wave(5, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
                    xmlWR.WriteElementString("Vertical2", wave(6, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
                    xmlWR.WriteElementString("Transverse2", wave(7, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And sharedVariables.summary.ContainsKey("MaxVS2") Then
                    xmlWR.WriteElementString("VS2", vs(1, i).ToString(My.Settings.SeismicPrecision))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeXMLWaveformDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
