' Writes analysed spectra from shared tables to XML through a writer the caller supplies, inside
' one section element named after the process type. writeAnalysisXMLData picks one of three
' layouts: a settings-driven channel order, a fixed eight-channel order with its own table
' mapping, or a single table written as Channel4. In the settings-driven layout each configured
' channel label goes through writeAnalysisXMLDataOrder, which maps it to a table index, an element
' name and a frequency window. writeXMLAnalysisValues then writes the rows that fall in that
' window. Errors at each level are shown in a message box and not rethrown, and the writer is
' ended and closed here, so it cannot be written to after this call.
Imports System.Xml


Partial Public Class WriteTextXML

    ''' <summary>
    ''' Writes the section and the channel data, then ends the document and closes xmlWR, so the
    ''' caller must treat the writer as finished once this returns.
    ''' </summary>
    Public Shared Sub writeAnalysisXMLData(ByRef xmlWR As XmlWriter, ByVal xmlpath As String)
        Try

            ' The section name follows processType: FFT gives "FFT", Curve gives "Curves" and
            ' ResponseSpectra gives "ResponseSpectra".
            If sharedVariables.processType = ProcessTypes.FFT Then
                xmlWR.WriteStartElement("FFT")
            ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                xmlWR.WriteStartElement("Curves")
            ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                xmlWR.WriteStartElement("ResponseSpectra")

            End If

            ' Three layouts: useAdvanced False uses the settings order; otherwise a summary
            ' "Channels" count above 1 uses the fixed eight-channel order; anything else writes
            ' the single Channel4 table.
            If ReviewAnalyze.useAdvanced = False Then
                ' FFT reads fftDT and the other process types read analysisDT. The ten Channel
                ' settings hold channel labels, and their order sets the order of the elements in
                ' the output. A label that matches nothing writes nothing, and a label repeated in
                ' two settings is written twice.
                If sharedVariables.processType = ProcessTypes.FFT Then
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel1, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel2, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel3, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel4, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel5, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel6, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel7, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel8, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel9, sharedVariables.fftDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel10, sharedVariables.fftDT)

                Else
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel1, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel2, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel3, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel4, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel5, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel6, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel7, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel8, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel9, sharedVariables.analysisDT)
                    writeAnalysisXMLDataOrder(xmlWR, My.Settings.Channel10, sharedVariables.analysisDT)
                End If

            ElseIf sharedVariables.summary("Channels") > 1 Then
                'Old format
                If sharedVariables.channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                    ' In the fixed layout the table index does not follow the channel number:
                    ' Channel1→2, 2→1, 3→3, 4→0, 5→6, 6→5, 7→7, 8→4. Each channel needs a
                    ' non-empty name and its Show flag, and it uses its own FStart/FEnd window.
                    writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(2), "Channel1", My.Settings.Channel1FStart, My.Settings.Channel1FEnd)
                End If

                If sharedVariables.channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                    writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(1), "Channel2", My.Settings.Channel2FStart, My.Settings.Channel2FEnd)
                End If

                If sharedVariables.channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                    writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(3), "Channel3", My.Settings.Channel3FStart, My.Settings.Channel3FEnd)
                End If

                ' Channel4 and Channel8 read tables 0 and 4, the tables writeAnalysisXMLDataOrder
                ' treats as acoustic, and like those they are dropped when summary "AirOff" is
                ' true.
                If sharedVariables.channel4Name.Length > 0 And My.Settings.ShowChannel4 And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                    writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(0), "Channel4", My.Settings.Channel4FStart, My.Settings.Channel4FEnd)
                End If
                ' Channels 5–8 are written only when summary "Channels" is greater than 4.
                If sharedVariables.summary("Channels") > 4 Then
                    If sharedVariables.channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                        writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(6), "Channel5", My.Settings.Channel5FStart, My.Settings.Channel5FEnd)
                    End If

                    If sharedVariables.channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                        writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(5), "Channel6", My.Settings.Channel6FStart, My.Settings.Channel6FEnd)
                    End If

                    If sharedVariables.channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                        writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(7), "Channel7", My.Settings.Channel7FStart, My.Settings.Channel7FEnd)
                    End If

                    If sharedVariables.channel8Name.Length > 0 And My.Settings.ShowChannel8 And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                        writeXMLAnalysisValues(xmlWR, sharedVariables.analysisDT(4), "Channel8", My.Settings.Channel8FStart, My.Settings.Channel8FEnd)
                    End If
                End If

            Else

                ' In the single-table layout only analysisDT(0) is written, under Channel4 and
                ' with the Channel4 window. The row filter matches writeXMLAnalysisValues but runs
                ' inline, so an error here reaches this method's Catch and skips the closing steps
                ' below.
                For Each rw As DataRow In sharedVariables.analysisDT(0).Rows
                    If rw("Hz") >= My.Settings.Channel4FStart And rw("Hz") <= My.Settings.Channel4FEnd Then
                        xmlWR.WriteStartElement("Channel4")
                        xmlWR.WriteElementString("Hz", rw("Hz"))
                        xmlWR.WriteElementString("Amp", rw("Amp"))

                        xmlWR.WriteEndElement()
                    End If
                Next

            End If

            ' Closes the section element. WriteEndDocument then closes any elements still open,
            ' and Close flushes the output.
            xmlWR.WriteEndElement()
            xmlWR.WriteEndDocument()
            xmlWR.Close()


        Catch ex As Exception
            ' The error is shown and not rethrown; Finally closes the writer, which ends the
            ' section and document still open.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisXMLData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs after success as well as failure, so xmlWR is closed whichever path was taken.
            If xmlWR IsNot Nothing Then xmlWR.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Handles one label per call, and the ElseIf chain stops at the first match. Each label has a
    ''' fixed table index in dt: Acoustic #1→0, Radial #1→1, Vertical #1→2, Transverse #1→3, and the
    ''' "#2" labels→4 to 7 in the same order.
    ''' </summary>
    Private Shared Sub writeAnalysisXMLDataOrder(ByVal xmlWR As XmlWriter, ByVal channel As String, ByVal dt As List(Of System.Data.DataTable))
        Try
            If ReviewAnalyze.useAdvanced = False Then
                ' VB And evaluates both operands, so summary("AirOff") is read on every call
                ' whatever the label. Acoustic tables use the AFFT window for every process type.
                If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                    writeXMLAnalysisValues(xmlWR, dt(0), "Acoustic1", My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)

                ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
                    ' Radial, vertical and transverse windows depend on processType: the SFFT
                    ' settings for FFT, Curves for Curve and PVRS for ResponseSpectra. For any
                    ' other process type the matched label writes nothing.
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(1), "Radial1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(1), "Radial1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(1), "Radial1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If


                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(2), "Vertical1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(2), "Vertical1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(2), "Vertical1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If

                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(3), "Transverse1", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(3), "Transverse1", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(3), "Transverse1", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If

                ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False And sharedVariables.summary.ContainsKey("MaxA2") Then
                    ' The second set of labels also needs a matching summary key (MaxA2, MaxR2,
                    ' MaxV2, MaxT2), so tables 4 to 7 are written only when the summary reports
                    ' that sensor.
                    writeXMLAnalysisValues(xmlWR, dt(4), "Acoustic2", My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)

                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(5), "Radial2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(5), "Radial2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(5), "Radial2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If

                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(6), "Vertical2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(6), "Vertical2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(6), "Vertical2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If

                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
                    If sharedVariables.processType = ProcessTypes.FFT Then
                        writeXMLAnalysisValues(xmlWR, dt(7), "Transverse2", My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.Curve Then
                        writeXMLAnalysisValues(xmlWR, dt(7), "Transverse2", My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd)
                    ElseIf sharedVariables.processType = ProcessTypes.ResponseSpectra Then
                        writeXMLAnalysisValues(xmlWR, dt(7), "Transverse2", My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd)
                    End If
                End If
            End If


        Catch ex As Exception
            ' The error is shown and not rethrown, so writeAnalysisXMLData goes on to the next
            ' channel label.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisXMLDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one element named by channel for each row whose Hz is in the window, each holding Hz
    ''' and Amp children. The output is a flat run of repeated elements, not one element per
    ''' channel.
    ''' </summary>
    Public Shared Sub writeXMLAnalysisValues(ByVal xmlWR As XmlWriter, ByVal dt As System.Data.DataTable, ByVal channel As String, ByVal fstart As Integer, ByVal fend As Integer)
        Try
            For Each rw As DataRow In dt.Rows
                ' Both ends are inclusive. Example: with fstart 20 and fend 200, rows at Hz 10,
                ' 20, 200 and 250 write only the 20 and 200 rows. The cell is compared through
                ' late-bound conversion to a number.
                If rw("Hz") >= fstart And rw("Hz") <= fend Then
                    xmlWR.WriteStartElement(channel)
                    ' WriteElementString takes strings, so the cell objects are converted
                    ' implicitly at run time, which relies on Option Strict being off.
                    xmlWR.WriteElementString("Hz", rw("Hz"))
                    xmlWR.WriteElementString("Amp", rw("Amp"))
                    xmlWR.WriteEndElement()
                End If
            Next
        Catch ex As Exception
            ' A failing row stops the remaining rows of this table, but the rows already written
            ' stay in the output. The error does not reach either caller's Catch.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeXMLAnalysisValues", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


End Class
