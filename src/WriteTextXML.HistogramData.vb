' Exports histogram rows, one per interval index in the shared window, either as delimited text
' appended to a file or as Data elements on an open XmlWriter. Each public writer walks the
' indices between sharedVariables.windowLeft and windowRight and stamps each row with RecordDate
' plus index times Interval seconds. It then emits per-channel amplitude and frequency values from
' the shared histogram, hstHz and vs arrays. In standard mode the ten channel-slot settings decide
' column order, and a private helper per format maps each slot label to an array row; in advanced
' mode fixed channel fields pick rows directly. Every method catches its own exceptions and shows
' them in a message box rather than raising them.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Partial Public Class WriteTextXML

	''' <summary>
	''' Appends a text table to txtPath: a blank line, a header row, then one line per index holding
	''' the timestamp followed by delimiter-prefixed value columns. It does not open an XML writer
	''' and can be called on its own.
	''' </summary>
	Public Shared Sub writeHistogramData(ByVal txtPath As String, ByVal delimiter As String, ByVal status As String)

		Try
			' AppendText adds to the end of an existing file, or creates it if missing, and the
			' Using block disposes the writer even when an exception jumps to the Catch.
			Using SW As StreamWriter = File.AppendText(txtPath)
				With SW

					' Any status containing the substring "Okay" counts as success; anything else
					' writes a single placeholder line instead of the table.
					If status.Contains("Okay") Then
						.WriteLine()
						Dim header As String = "Date And Time"
						' The header starts as the timestamp column title and is handed to
						' setupWriteHeader with the same delimiter, so the columns it describes
						' are meant to line up with those written below.
						setupWriteHeader(delimiter, header)
						.WriteLine(header)
						' The text rows start one past windowLeft and include windowRight; for
						' example, windowLeft 9 and windowRight 12 give rows for indices 10, 11
						' and 12.
						For i As Integer = sharedVariables.windowLeft + 1 To sharedVariables.windowRight
							' The timestamp is RecordDate shifted by index times Interval seconds;
							' with Interval 2 and i 5 the row is stamped 10 seconds after
							' RecordDate.
							.Write(DateAdd("s", i * CInt(sharedVariables.summary("Interval")), CDate(sharedVariables.summary("RecordDate"))))

							' In standard mode the ten slot settings are passed in order, so the
							' saved column order follows how the user arranged the slots, and a
							' slot whose label matches nothing adds no columns.
							If Not ReviewAnalyze.useAdvanced Then
								writeHistogramDataOrder(My.Settings.Channel1, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel2, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel3, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel4, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel5, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel6, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel7, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel8, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel9, SW, delimiter, i)
								writeHistogramDataOrder(My.Settings.Channel10, SW, delimiter, i)
							ElseIf CDbl(sharedVariables.summary("Channels")) > 1 Then
								' Advanced mode with more than one channel uses a fixed row map:
								' channel1 reads row 2, channel2 row 1, channel3 row 3 and
								' channel4 row 0, each as amplitude in that channel's precision
								' followed by frequency to one decimal.
								If sharedVariables.channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
									SW.Write(delimiter & sharedVariables.histogram(2, i).ToString(sharedVariables.channel1Precision))
									SW.Write(delimiter & sharedVariables.hstHz(2, i).ToString("F1"))

								End If
								If sharedVariables.channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
									SW.Write(delimiter & sharedVariables.histogram(1, i).ToString(sharedVariables.channel2Precision))
									SW.Write(delimiter & sharedVariables.hstHz(1, i).ToString("F1"))

								End If
								If sharedVariables.channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
									SW.Write(delimiter & sharedVariables.histogram(3, i).ToString(sharedVariables.channel3Precision))
									SW.Write(delimiter & sharedVariables.hstHz(3, i).ToString("F1"))
								End If
								' Channel4 is dropped when the summary marks AirOff; because And
								' does not short-circuit, the AirOff lookup runs even when the
								' name is empty or the channel is hidden.
								If sharedVariables.channel4Name.Length > 0 And My.Settings.ShowChannel4 And
									Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
									SW.Write(delimiter & sharedVariables.histogram(0, i).ToString(sharedVariables.channel4Precision))
									SW.Write(delimiter & sharedVariables.hstHz(0, i).ToString("F1"))
								End If
								'if channels greater than 4
								If CDbl(sharedVariables.summary("Channels")) > 4 Then
									' Channels 5 to 8 are only considered when the summary reports
									' more than four channels, mapping to rows 6, 5, 7 and 4 in
									' that order; channel8 also honours AirOff.
									If sharedVariables.channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
										SW.Write(delimiter & sharedVariables.histogram(6, i).ToString(sharedVariables.channel5Precision))
										SW.Write(delimiter & sharedVariables.hstHz(6, i).ToString("F1"))

									End If
									If sharedVariables.channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
										SW.Write(delimiter & sharedVariables.histogram(5, i).ToString(sharedVariables.channel6Precision))
										SW.Write(delimiter & sharedVariables.hstHz(5, i).ToString("F1"))

									End If
									If sharedVariables.channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
										SW.Write(delimiter & sharedVariables.histogram(7, i).ToString(sharedVariables.channel7Precision))
										SW.Write(delimiter & sharedVariables.hstHz(7, i).ToString("F1"))

									End If
									If sharedVariables.channel8Name.Length > 0 And My.Settings.ShowChannel8 And
										Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
										SW.Write(delimiter & sharedVariables.histogram(4, i).ToString(sharedVariables.channel8Precision))
										SW.Write(delimiter & sharedVariables.hstHz(4, i).ToString("F1"))

									End If
								End If
							Else
								' With one channel or fewer in advanced mode, row 0 is written
								' unconditionally, formatted with channel4's precision.
								SW.Write(delimiter & sharedVariables.histogram(0, i).ToString(sharedVariables.channel4Precision))
								SW.Write(delimiter & sharedVariables.hstHz(0, i).ToString("F1"))
							End If
							' Ends the row after all value columns, so each index produces exactly
							' one text line.
							.WriteLine()

						Next


					Else
						' Reached when status lacks "Okay"; the header and rows are skipped
						' entirely.
						.WriteLine("Histogram data Not available")
					End If
					' Flushing here pushes buffered text to the file before the Using block
					' disposes the writer.
					.Flush()
				End With
			End Using

		Catch ex As Exception
			' Errors are reported to the user and swallowed, so the caller cannot tell a failed
			' export from a successful one.
			MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeHistogramData",
							MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub
	''' <summary>
	''' Writes the columns for one slot label at index i, or nothing if the label is unknown or its
	''' SaveAs setting is off. Because it has its own Try, a failure in one slot shows a message and
	''' the caller carries on with the next slot and row.
	''' </summary>
	Private Shared Sub writeHistogramDataOrder(ByVal channel As String, ByVal wr As StreamWriter, ByVal delimiter As String, ByVal i As Integer)
		Try
			If Not ReviewAnalyze.useAdvanced Then
				' This first test always runs, so the AirOff entry is read on every call whatever
				' the label; AirOff suppresses the first acoustic channel completely.
				If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
					' In dB units a non-A-weighted value from row 0 is converted by getdBValue
					' using the summary; an A-weighted value is already written as is to one
					' decimal. Other units use the acoustic precision setting.
					If My.Settings.AcousticUnits = "dB" Then
						If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
							wr.Write(delimiter & CommonFunctions.getdBValue(sharedVariables.summary, sharedVariables.histogram(0, i)))
						Else
							wr.Write(delimiter & sharedVariables.histogram(0, i).ToString("F1"))
						End If
					Else
						wr.Write(delimiter & sharedVariables.histogram(0, i).ToString(My.Settings.AcousticPrecision))
					End If
					' The frequency column is only added when the data is not A-weighted, so an
					' A-weighted export has one column fewer for this channel.
					If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
						wr.Write(delimiter & sharedVariables.hstHz(0, i).ToString("F1"))
					End If
				ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
					' The first seismic unit uses rows 1, 2 and 3 for radial, vertical and
					' transverse, all in the shared seismic precision with frequency to one
					' decimal.
					wr.Write(delimiter & sharedVariables.histogram(1, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(1, i).ToString("F1"))
				ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
					wr.Write(delimiter & sharedVariables.histogram(2, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(2, i).ToString("F1"))
				ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
					wr.Write(delimiter & sharedVariables.histogram(3, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(3, i).ToString("F1"))
				ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 Then
						' The vector-sum slot writes a single amplitude column from vs row 0 and
						' no frequency.
						wr.Write(delimiter & sharedVariables.vs(0, i).ToString(My.Settings.SeismicPrecision))
				ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary("AirOff")) _
					And sharedVariables.summary.ContainsKey("MaxA2") Then
					' The second acoustic channel reads row 4 and is only written when the summary
					' holds MaxA2; in dB units it always goes through getdBValue and always adds a
					' frequency column, regardless of A-weighting.
					If My.Settings.AcousticUnits = "dB" Then
						wr.Write(delimiter & CommonFunctions.getdBValue(sharedVariables.summary, sharedVariables.histogram(4, i)))
					Else
						wr.Write(delimiter & sharedVariables.histogram(4, i).ToString(My.Settings.AcousticPrecision))
					End If
					wr.Write(delimiter & sharedVariables.hstHz(4, i).ToString("F1"))
				ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
					' Second-unit seismic channels read rows 5, 6 and 7 and each requires its Max
					' key in the summary, so single-unit records skip them silently.
					wr.Write(delimiter & sharedVariables.histogram(5, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(5, i).ToString("F1"))
				ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
					wr.Write(delimiter & sharedVariables.histogram(6, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(6, i).ToString("F1"))
				ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
					wr.Write(delimiter & sharedVariables.histogram(7, i).ToString(My.Settings.SeismicPrecision))
					wr.Write(delimiter & sharedVariables.hstHz(7, i).ToString("F1"))
				ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And sharedVariables.summary.ContainsKey("MaxVS2") Then
						' The second vector sum reads vs row 1 and requires MaxVS2 in the summary.
						wr.Write(delimiter & sharedVariables.vs(1, i).ToString(My.Settings.SeismicPrecision))
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeHistogramDataOrder",
							MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try


	End Sub
	''' <summary>
	''' Writes one Data element per index into an XmlWriter the caller has already opened, then ends
	''' the document and closes the writer, so nothing can be written to it afterwards.
	''' </summary>
	Public Shared Sub writeHistogramXMLData(ByRef xmlWR As System.Xml.XmlWriter, ByVal xmlPath As String, ByVal status As String)

		Try
			With xmlWR

				' As in the text export, success is detected by the substring "Okay" in status.
				If status.Contains("Okay") Then


					' The XML rows include both ends of the window; for example, windowLeft 9 and
					' windowRight 12 give four Data elements, for indices 9 through 12.
					For i As Integer = sharedVariables.windowLeft To sharedVariables.windowRight
						.WriteStartElement("Data")

						' The Date child is the same RecordDate plus index times Interval seconds,
						' converted to text with CStr, so its format follows the current culture.
						.WriteElementString("Date", CStr(DateAdd("s", i * CInt(sharedVariables.summary("Interval")), CDate(sharedVariables.summary("RecordDate")))))
						' Standard mode delegates each slot to the XML helper, which wraps each
						' channel in its own named element.
						If Not ReviewAnalyze.useAdvanced Then
							writeHistogramXMLDataOrder(My.Settings.Channel1, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel2, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel3, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel4, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel5, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel6, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel7, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel8, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel9, xmlWR, i)
							writeHistogramXMLDataOrder(My.Settings.Channel10, xmlWR, i)
						ElseIf CDbl(sharedVariables.summary("Channels")) > 1 Then
							' Advanced mode uses the same fixed row map as the text export,
							' wrapping each value pair as Amp and Hz inside a Channel1 to Channel8
							' element. When Channels is 1 or less, each Data element holds only
							' its Date.
							If sharedVariables.channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
								.WriteStartElement("Channel1")

								.WriteElementString("Amp", sharedVariables.histogram(2, i).ToString(sharedVariables.channel1Precision))
								.WriteElementString("Hz", sharedVariables.hstHz(2, i).ToString("F1"))
								.WriteEndElement()
							End If
							If sharedVariables.channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
								.WriteStartElement("Channel2")
								.WriteElementString("Amp", sharedVariables.histogram(1, i).ToString(sharedVariables.channel2Precision))
								.WriteElementString("Hz", sharedVariables.hstHz(1, i).ToString("F1"))
								.WriteEndElement()
							End If
							If sharedVariables.channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
								.WriteStartElement("Channel3")
								.WriteElementString("Amp", sharedVariables.histogram(3, i).ToString(sharedVariables.channel3Precision))
								.WriteElementString("Hz", sharedVariables.hstHz(3, i).ToString("F1"))
								.WriteEndElement()
							End If
							' Channel4 and Channel8 are omitted when AirOff is set, matching the
							' text export.
							If sharedVariables.channel4Name.Length > 0 And My.Settings.ShowChannel4 And
										Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
								.WriteStartElement("Channel4")
								.WriteElementString("Amp", sharedVariables.histogram(0, i).ToString(sharedVariables.channel4Precision))
								.WriteElementString("Hz", sharedVariables.hstHz(0, i).ToString("F1"))
								.WriteEndElement()
							End If
							' Channels 5 to 8 are only considered above four channels, reading
							' rows 6, 5, 7 and 4.
							If CDbl(sharedVariables.summary("Channels")) > 4 Then
								If sharedVariables.channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
									.WriteStartElement("Channel5")
									.WriteElementString("Amp", sharedVariables.histogram(6, i).ToString(sharedVariables.channel5Precision))
									.WriteElementString("Hz", sharedVariables.hstHz(6, i).ToString("F1"))
									.WriteEndElement()
								End If
								If sharedVariables.channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
									.WriteStartElement("Channel6")
									.WriteElementString("Amp", sharedVariables.histogram(5, i).ToString(sharedVariables.channel6Precision))
									.WriteElementString("Hz", sharedVariables.hstHz(5, i).ToString("F1"))
									.WriteEndElement()
								End If
								If sharedVariables.channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
									.WriteStartElement("Channel7")
									.WriteElementString("Amp", sharedVariables.histogram(7, i).ToString(sharedVariables.channel7Precision))
									.WriteElementString("Hz", sharedVariables.hstHz(7, i).ToString("F1"))
									.WriteEndElement()

								End If
								If sharedVariables.channel8Name.Length > 0 And My.Settings.ShowChannel8 And
										Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
									.WriteStartElement("Channel8")
									.WriteElementString("Amp", sharedVariables.histogram(4, i).ToString(sharedVariables.channel8Precision))
									.WriteElementString("Hz", sharedVariables.hstHz(4, i).ToString("F1"))
									.WriteEndElement()
								End If
							End If
						End If
						' Closes the Data element opened at the top of this iteration, keeping
						' each index's children grouped.
						.WriteEndElement()
					Next
				Else
					' The failure placeholder is a complete element on its own, so the following
					' WriteEndElement closes an element the caller opened before handing over the
					' writer.
					.WriteElementString("Data", "Waveform data Not available.")
					.WriteEndElement()
				End If
				' WriteEndDocument closes any elements still open, including any root element the
				' caller started, before Close releases the output.
				.WriteEndDocument()
				.Close()
			End With


		Catch ex As Exception
			MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeHistogramXMLData",
							MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Writes one named element for a slot label at index i, or nothing if the label is unknown or
	''' its SaveAs setting is off. It relies on the caller to have opened the enclosing Data
	''' element.
	''' </summary>
	Private Shared Sub writeHistogramXMLDataOrder(ByVal channel As String, ByRef xmlWR As System.Xml.XmlWriter, ByVal i As Integer)
		Try
			If Not ReviewAnalyze.useAdvanced Then
				' The AirOff entry is read on every call, since this first And expression is
				' always fully evaluated.
				If channel = "Acoustic #1" And My.Settings.SaveAsAcoustic1 And Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
					xmlWR.WriteStartElement("Acoustic1")
					' Amp goes through getdBValue only when units are dB and the data is not
					' A-weighted; every other case, including A-weighted dB, uses the acoustic
					' precision setting.
					If My.Settings.AcousticUnits = "dB" And Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
						If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
							xmlWR.WriteElementString("Amp", CStr(CommonFunctions.getdBValue(sharedVariables.summary, sharedVariables.histogram(0, i))))
						Else
							xmlWR.WriteElementString("Amp", sharedVariables.histogram(0, i).ToString("F1"))
						End If
					Else
						xmlWR.WriteElementString("Amp", sharedVariables.histogram(0, i).ToString(My.Settings.AcousticPrecision))
					End If
					' As in the text export, Hz is omitted for A-weighted data, so the Acoustic1
					' element then holds only Amp.
					If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
						xmlWR.WriteElementString("Hz", sharedVariables.hstHz(0, i).ToString("F1"))
					End If
					xmlWR.WriteEndElement()
				ElseIf channel = "Radial #1" And My.Settings.SaveAsRadial1 Then
					xmlWR.WriteStartElement("Radial1")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(1, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(1, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "Vertical #1" And My.Settings.SaveAsVertical1 Then
					xmlWR.WriteStartElement("Vertical1")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(2, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(2, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "Transverse #1" And My.Settings.SaveAsTransverse1 Then
					xmlWR.WriteStartElement("Transverse1")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(3, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(3, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "1-3 VS" And My.Settings.SaveAsVS1 And sharedVariables.summary.ContainsKey("MaxVS") Then
					' Unlike the text helper, the first vector sum here also requires MaxVS in the
					' summary, and it writes only Amp from vs row 0.
					xmlWR.WriteStartElement("VS1")
					xmlWR.WriteElementString("Amp", sharedVariables.vs(0, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteEndElement()
				ElseIf channel = "Acoustic #2" And My.Settings.SaveASAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary("AirOff")) _
					And sharedVariables.summary.ContainsKey("MaxA2") Then
					' Acoustic2 needs MaxA2 in the summary and the AirOff flag clear, converts to
					' dB whenever dB units are chosen, and always includes Hz from row 4.
					xmlWR.WriteStartElement("Acoustic2")
					If My.Settings.AcousticUnits = "dB" Then
						xmlWR.WriteElementString("Amp", CStr(CommonFunctions.getdBValue(sharedVariables.summary, sharedVariables.histogram(4, i))))
					Else
						xmlWR.WriteElementString("Amp", sharedVariables.histogram(4, i).ToString(My.Settings.AcousticPrecision))
					End If
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(4, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "Radial #2" And My.Settings.SaveAsRadial2 And sharedVariables.summary.ContainsKey("MaxR2") Then
					xmlWR.WriteStartElement("Radial2")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(5, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(5, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "Vertical #2" And My.Settings.SaveAsVertical2 And sharedVariables.summary.ContainsKey("MaxV2") Then
					xmlWR.WriteStartElement("Vertical2")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(6, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(6, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "Transverse #2" And My.Settings.SaveAsTransverse2 And sharedVariables.summary.ContainsKey("MaxT2") Then
					xmlWR.WriteStartElement("Transverse2")
					xmlWR.WriteElementString("Amp", sharedVariables.histogram(7, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteElementString("Hz", sharedVariables.hstHz(7, i).ToString("F1"))
					xmlWR.WriteEndElement()
				ElseIf channel = "5-7 VS" And My.Settings.SaveAsVS2 And sharedVariables.summary.ContainsKey("MaxVS2") Then
					' VS2 requires MaxVS2 and carries only an Amp value from vs row 1.
					xmlWR.WriteStartElement("VS2")
					xmlWR.WriteElementString("Amp", sharedVariables.vs(1, i).ToString(My.Settings.SeismicPrecision))
					xmlWR.WriteEndElement()
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Program Error - writeTextXML.writeHistogramXMLDataOrder",
							MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

End Class 'WriteTextXML
