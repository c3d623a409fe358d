' Writes one analysis channel's waveform samples into an XML document already being built by the
' caller, as a flat run of sibling elements at the writer's current position. The channel label
' chooses the element name and the source row: rows 1, 2, 3, 5, 6 and 7 of the shared analysis
' array, or rows 0 and 1 of vsAnalysis. Each sample element holds a Time child and a Value child.
' The sample range is windowLeft to windowRight, and the sample rate comes from the shared summary
' dictionary.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SQLite
Imports System.Xml
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class WriteTextXML


#Region "Analysis Waveform Channels"

    ''' <summary>
    ''' The label must match one of the eight literal strings exactly. An unmatched label, or a
    ''' matched one whose save setting is off, writes nothing and returns quietly.
    ''' </summary>
    Private Shared Sub writeAnalysisWaveformXMLDataOrder(ByRef xmlWR As XmlWriter, channel As String)

        Try

            ' Output happens only in the non-advanced mode. When ReviewAnalyze.useAdvanced is
            ' True, nothing is written for any channel.
            If ReviewAnalyze.useAdvanced = False Then

                If channel = "Radial #1" And My.Settings.SaveAsRadial1 = True Then

                    ' The range is inclusive at both ends, so each index from windowLeft to
                    ' windowRight gives one element. If windowLeft is greater than windowRight,
                    ' the loop body never runs.
                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Radial1")

                        ' Time in seconds is the sample index divided by the sample rate. For
                        ' example, index 512 at a Samplerate of 1024 gives 0.5, which is then
                        ' formatted with the TimePrecision setting.
                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        ' Radial #1 reads row 1 of analysis, with the sample index as the second
                        ' subscript.
                        xmlWR.WriteElementString("Value", analysis(1, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 = True Then

                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Vertical1")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        ' Vertical #1 reads row 2 of analysis.
                        xmlWR.WriteElementString("Value", analysis(2, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 = True Then

                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Transverse1")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        ' Transverse #1 reads row 3 of analysis.
                        xmlWR.WriteElementString("Value", analysis(3, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 = True And summary.ContainsKey("MaxVS") Then

                    ' This branch is reached only when summary holds a MaxVS key. Its values come
                    ' from row 0 of vsAnalysis instead of analysis.
                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("VS1")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", vsAnalysis(0, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 = True And summary.ContainsKey("MaxR2") Then

                    ' The second set of channels also needs its own summary key (MaxR2, MaxV2 or
                    ' MaxT2) before writing. They read rows 5, 6 and 7 of analysis.
                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Radial2")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", analysis(5, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 = True And summary.ContainsKey("MaxV2") Then

                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Vertical2")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", analysis(6, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 = True And summary.ContainsKey("MaxT2") Then

                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("Transverse2")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", analysis(7, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 = True And summary.ContainsKey("MaxVS2") Then

                    ' VS2 needs MaxVS2 in summary and reads row 1 of vsAnalysis.
                    For ii As Integer = windowLeft To windowRight

                        xmlWR.WriteStartElement("VS2")

                        xmlWR.WriteElementString("Time", (ii / CDbl(summary.Item("Samplerate"))).ToString(My.Settings.TimePrecision))
                        xmlWR.WriteElementString("Value", vsAnalysis(1, ii).ToString(My.Settings.SeismicPrecision))
                        xmlWR.WriteEndElement()

                    Next

                End If

            End If

        Catch ex As Exception

            ' Any exception is shown in a message box and not rethrown. The caller then carries on
            ' with whatever elements were written before the failure.
            MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeAnalysisWaveformXMLDataOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#End Region

End Class
