' Exports the analyzed waveform in the review window in one of two ways: it appends a delimited
' table to a text file, or it finishes an XML document the caller has already opened. Both
' exporters read shared state: processType, ReviewAnalyze.useAdvanced, the summary dictionary, the
' analysis and vsAnalysis arrays, the windowLeft to windowRight sample range, and the per-channel
' names and precisions. Channels come from the ten ordered Channel slots in My.Settings, or, in
' advanced mode, from up to eight fixed channels. In the text export, the header helper and the
' data helper test the same conditions for each slot, so each data row has as many columns as the
' header. Errors are shown in a message box and are not rethrown.
Imports System.IO, System.Xml, System.Math

Partial Public Class WriteTextXML
    Public Shared Sub writeAnalysisWaveformTxtData(ByVal txtpath As String, ByVal delimiter As String) 'writes all analyzed values to the text file for the Waveform
        Try
            ' File.AppendText creates the file if it is missing and otherwise appends, so this
            ' block follows whatever is already in txtpath; the blank line written next keeps it
            ' apart from that earlier content.
            Using wr As StreamWriter = File.AppendText(txtpath)
                With wr
                    .WriteLine()
                    ' The title line depends on processType; a processType that matches none of
                    ' the branches writes no title, and advanced mode only titles Displacement and
                    ' Acceleration.
                    If Not ReviewAnalyze.useAdvanced Then
                        If processType = ProcessTypes.Displacement Then
                            If My.Settings.SeismicUnits = "in/s" Then
                                .WriteLine("Displacement Data (in)")
                            Else
                                .WriteLine("Displacement Data (mm)")
                            End If
                        ElseIf processType = ProcessTypes.Acceleration Then
                            ' Units start as g's and change only when UseG is off; any
                            ' SeismicUnits value other than "in/s" is treated as metric, so "mm/s"
                            ' with UseG False gives "Acceleration Data (mm/sec/sec)".
                            Dim units As String = "g's"
                            If My.Settings.SeismicUnits = "in/s" Then
                                If Not My.Settings.UseG Then
                                    units = "in/sec/sec"
                                End If
                            Else
                                If Not My.Settings.UseG Then
                                    units = "mm/sec/sec"
                                End If
                            End If
                            .WriteLine("Acceleration Data (" & units & ")")
                        ElseIf processType = ProcessTypes.ResponseWaveform Then
                            .WriteLine("Response Waveform Data (" & My.Settings.SeismicUnits & ")")
                        ElseIf processType = ProcessTypes.Ponderation Then
                            .WriteLine("Ponderation Data (" & My.Settings.SeismicUnits & ")")
                        End If
                    Else
                        If processType = ProcessTypes.Displacement Then
                            .WriteLine("Integration Data")
                        ElseIf processType = ProcessTypes.Acceleration Then
                            .WriteLine("Differentiation Data")
                        End If
                    End If
                    ' The header is built as one delimited string; with a comma delimiter and only
                    ' Radial #1 and Vertical #1 enabled it becomes "Time,Radial #1,Vertical #1".
                    Dim columns As String = "Time"
                    If Not ReviewAnalyze.useAdvanced Then
                        ' Slots are visited in settings order, so the user's Channel1..Channel10
                        ' ordering sets the column order; the helper appends through its ByRef
                        ' argument and adds nothing for a slot that is disabled or unrecognized.
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel1, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel2, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel3, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel4, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel5, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel6, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel7, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel8, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel9, delimiter, columns)
                        writeAnalysisWaveformTxtHeaderOrder(My.Settings.Channel10, delimiter, columns)
                    Else
                        ' In advanced mode with more than one channel, each column needs a
                        ' non-empty name and its Show setting, and channels 4 and 8 also need
                        ' AirOff to be false. Because VB And does not short-circuit,
                        ' summary("AirOff") is read whenever those lines run, so the key must
                        ' exist.
                        If CDbl(summary("Channels")) > 1 Then
                            If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then columns &= delimiter & channel1Name
                            If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then columns &= delimiter & channel2Name
                            If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then columns &= delimiter & channel3Name
                            If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then columns &= delimiter & channel4Name
                            ' Channels 5 to 8 are considered only when the record reports more
                            ' than four channels.
                            If CDbl(summary("Channels")) > 4 Then
                                If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then columns &= delimiter & channel5Name
                                If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then columns &= delimiter & channel6Name
                                If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then columns &= delimiter & channel7Name
                                If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then columns &= delimiter & channel8Name
                            End If
                        Else
                            ' A single-channel record gets just the channel 4 name column, with no
                            ' Show or empty-name check.
                            columns &= delimiter & channel4Name
                        End If
                    End If
                    .WriteLine(columns)
                    ' One row is written per sample index, with windowLeft and windowRight both
                    ' included; if windowRight is below windowLeft, only the header is written.
                    For i As Integer = windowLeft To windowRight
                        ' Time is the index divided by the sample rate with no pre-trigger offset,
                        ' so Samplerate 1024 and i 2048 give 2, formatted by TimePrecision.
                        .Write((i / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                        If Not ReviewAnalyze.useAdvanced Then
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel1, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel2, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel3, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel4, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel5, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel6, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel7, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel8, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel9, delimiter, i)
                            writeAnalysisWaveformTxtDataOrder(wr, My.Settings.Channel10, delimiter, i)
                        Else
                            If CDbl(summary("Channels")) > 1 Then
                                ' The channel-to-row mapping is not sequential: channel 1 reads
                                ' analysis row 2, channel 2 row 1, channel 3 row 3, channel 4 row
                                ' 0, channel 5 row 6, channel 6 row 5, channel 7 row 7 and channel
                                ' 8 row 4. These conditions must match the header conditions above
                                ' exactly, or values end up under the wrong column names.
                                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then wr.Write(delimiter & analysis(2, i).ToString(channel1Precision))
                                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then wr.Write(delimiter & analysis(1, i).ToString(channel2Precision))
                                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then wr.Write(delimiter & analysis(3, i).ToString(channel3Precision))
                                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then wr.Write(delimiter & analysis(0, i).ToString(channel4Precision))
                                If CDbl(summary("Channels")) > 4 Then
                                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then wr.Write(delimiter & analysis(6, i).ToString(channel5Precision))
                                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then wr.Write(delimiter & analysis(5, i).ToString(channel6Precision))
                                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then wr.Write(delimiter & analysis(7, i).ToString(channel7Precision))
                                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then wr.Write(delimiter & analysis(4, i).ToString(channel8Precision))
                                End If
                            Else
                                wr.Write(delimiter & analysis(0, i).ToString(channel4Precision))
                            End If
                        End If
                        ' Ends the row after the time and every selected value, so each sample is
                        ' exactly one line.
                        .WriteLine()
                    Next
                    .Flush()
                End With
            End Using
        Catch ex As Exception
            ' Lines appended before the failure stay in the file.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisWaveformTxtData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each branch pairs a slot name with its SaveAs setting; the VS and second-group columns also
    ''' need the matching Max key in summary, so they appear only when that result was produced.
    ''' Only the first matching branch runs, and a slot name listed twice in settings gives two
    ''' columns. The useAdvanced check makes the helper do nothing in advanced mode.
    ''' </summary>
    Private Shared Sub writeAnalysisWaveformTxtHeaderOrder(ByVal channel As String, ByVal delimiter As String, ByRef header As String)
        If Not ReviewAnalyze.useAdvanced Then
            If channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                header &= (delimiter & "Radial #1")
            ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                header &= (delimiter & "Vertical #1")
            ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                header &= (delimiter & "Transverse #1")
            ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And summary.ContainsKey("MaxVS") Then
                header &= (delimiter & "VS #1")
            ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And summary.ContainsKey("MaxR2") Then
                header &= (delimiter & "Radial #2")
            ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And summary.ContainsKey("MaxV2") Then
                header &= (delimiter & "Vertical #2")
            ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And summary.ContainsKey("MaxT2") Then
                header &= (delimiter & "Transverse #2")
            ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And summary.ContainsKey("MaxVS2") Then
                header &= (delimiter & "VS #2")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Must mirror the header helper branch for branch so that cells line up with headers. Radial,
    ''' Vertical and Transverse #1 read analysis rows 1, 2 and 3; the #2 set reads rows 5, 6 and 7;
    ''' the VS columns read vsAnalysis rows 0 and 1. All values use SeismicPrecision.
    ''' </summary>
    Private Shared Sub writeAnalysisWaveformTxtDataOrder(ByVal wr As StreamWriter, ByVal channel As String, ByVal delimiter As String, ByVal i As Integer)
        ' This runs once per slot for every row, so a failure here shows a message box for that
        ' cell and the row loop continues; a lasting failure can raise one box per row, and each
        ' such row is left one value short.
        Try
            If Not ReviewAnalyze.useAdvanced Then
                If channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                    wr.Write(delimiter & analysis(1, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                    wr.Write(delimiter & analysis(2, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                    wr.Write(delimiter & analysis(3, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And summary.ContainsKey("MaxVS") Then
                    wr.Write(delimiter & vsAnalysis(0, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And summary.ContainsKey("MaxR2") Then
                    wr.Write(delimiter & analysis(5, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And summary.ContainsKey("MaxV2") Then
                    wr.Write(delimiter & analysis(6, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And summary.ContainsKey("MaxT2") Then
                    wr.Write(delimiter & analysis(7, i).ToString(My.Settings.SeismicPrecision))
                ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And summary.ContainsKey("MaxVS2") Then
                    wr.Write(delimiter & vsAnalysis(1, i).ToString(My.Settings.SeismicPrecision))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisWaveformTxtDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Expects a writer already positioned inside the caller's document. It opens one wrapper
    ''' element and fills it, then closes that element, ends the document and closes the writer, so
    ''' the caller must not write to xmlWR afterwards.
    ''' </summary>
    Public Shared Sub writeAnalysisWaveformXMLData(ByRef xmlWR As XmlWriter, ByVal xmlPath As String) 'Writes the analyzed values for the Waveform to the XML file
        Try
            If Not ReviewAnalyze.useAdvanced Then
                If processType = ProcessTypes.Displacement Then
                    xmlWR.WriteStartElement("Displacement") 'disp data is rotated peak vector sum
                ElseIf processType = ProcessTypes.Acceleration Then
                    xmlWR.WriteStartElement("Acceleration") 'accel data is rotated triaxial
                ElseIf processType = ProcessTypes.ResponseWaveform Then
                    xmlWR.WriteStartElement("ResponseWaveform")
                ElseIf processType = ProcessTypes.Ponderation Then
                    xmlWR.WriteStartElement("Ponderation")
                End If
                ' Each configured slot is passed to writeAnalysisWaveformXMLDataOrder in settings
                ' order, so XML elements follow the same slot ordering as the text columns.
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel1)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel2)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel3)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel4)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel5)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel6)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel7)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel8)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel9)
                writeAnalysisWaveformXMLDataOrder(xmlWR, My.Settings.Channel10)
            Else
                ' A single-channel record opens no wrapper element here, so its Channel4 elements
                ' go straight into the caller's current element.
                If CDbl(summary("Channels")) > 1 Then
                    If processType = ProcessTypes.Displacement Then
                        xmlWR.WriteStartElement("Integration")
                    ElseIf processType = ProcessTypes.Acceleration Then
                        xmlWR.WriteStartElement("Differentiation")
                    End If

                    ' The layout is channel-major: every sample of channel 1 becomes its own
                    ' Channel1 element holding Time and Value, then all samples of channel 2
                    ' follow, and so on; the text export is row-major instead.
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                        For i As Integer = windowLeft To windowRight
                            xmlWR.WriteStartElement("Channel1")
                            ' Unlike the text export, time here subtracts PreTrigger, so it is
                            ' relative to the trigger: Samplerate 1024, PreTrigger 256 and i 2048
                            ' give 1.75, where the text file shows 2 for the same index.
                            xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                            xmlWR.WriteElementString("Value", analysis(2, i).ToString(channel1Precision))
                            xmlWR.WriteEndElement()
                        Next
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                        For i As Integer = windowLeft To windowRight
                            xmlWR.WriteStartElement("Channel2")
                            xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                            xmlWR.WriteElementString("Value", analysis(1, i).ToString(channel2Precision))
                            xmlWR.WriteEndElement()
                        Next
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                        For i As Integer = windowLeft To windowRight
                            xmlWR.WriteStartElement("Channel3")
                            xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                            xmlWR.WriteElementString("Value", analysis(3, i).ToString(channel3Precision))
                            xmlWR.WriteEndElement()
                        Next
                    End If
                    ' As in the text export, AirOff removes channels 4 and 8, and the row mapping
                    ' is the same: channel 4 reads row 0 and channel 8 reads row 4.
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                        For i As Integer = windowLeft To windowRight
                            xmlWR.WriteStartElement("Channel4")
                            xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                            xmlWR.WriteElementString("Value", analysis(0, i).ToString(channel4Precision))
                            xmlWR.WriteEndElement()
                        Next
                    End If
                    ' Channels 5 to 8 are written only for records reporting more than four
                    ' channels, reading analysis rows 6, 5, 7 and 4.
                    If CDbl(summary("Channels")) > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                            For i As Integer = windowLeft To windowRight
                                xmlWR.WriteStartElement("Channel5")
                                xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                                xmlWR.WriteElementString("Value", analysis(6, i).ToString(channel5Precision))
                                xmlWR.WriteEndElement()
                            Next
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                            For i As Integer = windowLeft To windowRight
                                xmlWR.WriteStartElement("Channel6")
                                xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                                xmlWR.WriteElementString("Value", analysis(5, i).ToString(channel6Precision))
                                xmlWR.WriteEndElement()
                            Next
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                            For i As Integer = windowLeft To windowRight
                                xmlWR.WriteStartElement("Channel7")
                                xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                                xmlWR.WriteElementString("Value", analysis(7, i).ToString(channel7Precision))
                                xmlWR.WriteEndElement()
                            Next
                        End If
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                            For i As Integer = windowLeft To windowRight
                                xmlWR.WriteStartElement("Channel8")
                                xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                                xmlWR.WriteElementString("Value", analysis(4, i).ToString(channel8Precision))
                                xmlWR.WriteEndElement()
                            Next
                        End If
                    End If
                Else
                    ' A single-channel record writes only channel 4 from analysis row 0, with no
                    ' name, Show or AirOff check, which matches the text export.
                    For i As Integer = windowLeft To windowRight
                        xmlWR.WriteStartElement("Channel4")
                        xmlWR.WriteElementString("Time", ((i - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", analysis(0, i).ToString(channel4Precision))
                        xmlWR.WriteEndElement()
                    Next
                End If
            End If
            ' Closes the wrapper element opened above; WriteEndDocument then closes any elements
            ' still open before Close releases the writer.
            xmlWR.WriteEndElement()
            xmlWR.WriteEndDocument()
            xmlWR.Close()
        Catch ex As Exception
            ' If any step throws, the remaining end tags and Close are skipped, and the only
            ' result is the message box.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisWaveformXMLData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
