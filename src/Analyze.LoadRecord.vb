' Loads one record of the review list into the analysis form and prepares the form to show it. On
' load, Analyze_Load resets the process type, print margins, polarity and menus, binds the
' navigator to ReviewAnalyze.dgvRows and calls getRecord for the first row. getRecord reads the
' record file, picks a summary parser from the record name's extension and sets the sample window.
' It then loads waveform or histogram data, runs the analysis and positions the locator, or draws
' a "No Data Available" image. The steps share form-level state (summary, wave, histogram,
' windowLeft, windowRight, recordCounter), so each step depends on the ones before it having
' filled that state.
Imports System.ComponentModel

Partial Public Class Analyze
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Declared WithEvents, so any Handles bw.* handlers in the class attach to whichever worker
   ''' instance is assigned here.
   ''' </summary>
   Private WithEvents bw As BackgroundWorker

   Private Sub Analyze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Cursor = Cursors.Default

      ' A fresh worker is created on every load, with progress reporting and cancellation turned
      ' on before any work starts.
      bw = New BackgroundWorker
      bw.WorkerReportsProgress = True
      bw.WorkerSupportsCancellation = True

      filterType = "None"

      ' The process type is forced to Standard on load, in both processType and hiProcessType, to
      ' match the checked Standard menu item.
      clearAnalysisChecks()

      sharedVariables.processType = ProcessTypes.Standard
      sharedVariables.hiProcessType = ProcessTypes.Standard
      tsmiStandard.CheckState = CheckState.Checked

      'Set margins of docToPrint to 0
      'Get default page setting to set necessary margins (left, right, top, bottom)
      setupPrintDoc()

      setupPolarity()

      ' recordCounter is the zero-based row in ReviewAnalyze.dgvRows, so 0 selects the first row
      ' shown in the navigator.
      recordCounter = 0
      isCorrected = False

      'Dynamically populate curves menu
      If dsCurves IsNot Nothing Then setupCurves()

      ' Runs after setupCurves, so in advanced mode the curves items that setupCurves may have
      ' enabled end up disabled.
      setupAdvancedMenus(ReviewAnalyze.useAdvanced)

      Call setupBindingNavigator()

      'Get initial record to display
      Call getRecord()
   End Sub

   Private Sub setupPrintDoc()
      ' With OriginAtMargins False and all four margins at zero, drawing coordinates start at the
      ' page's printable origin.
      docToPrint.OriginAtMargins = False
      With docToPrint.DefaultPageSettings
         .Margins.Left = 0
         .Margins.Right = 0
         .Margins.Top = 0
         .Margins.Bottom = 0
      End With
      docToPrint.DefaultPageSettings.Landscape = My.Settings.Landscape
   End Sub
   Private Sub setupPolarity()
      'Setup up default polarity
      aPolarity = 1
      rPolarity = 1
      vPolarity = 1
      tPolarity = 1
      'Setup menu text for polarity
      tsmiPolarityAcoustic.Text = "Acoustic (Standard)"
      tsmiPolarityRadial.Text = "Radial (Standard)"
      tsmiPolarityVertical.Text = "Vertical (Standard)"
      tsmiPolarityTransverse.Text = "Transverse (Standard)"
   End Sub
   ''' <summary>
   ''' value is ReviewAnalyze.useAdvanced. True disables the standard-only tools and relabels
   ''' Displacement and Acceleration as the generic Integration and Differentiation.
   ''' </summary>
   Private Sub setupAdvancedMenus(ByVal value As Boolean)
      tsmiChannelColors.Enabled = Not value
      tsmiPolarity.Enabled = Not value
      tsmiOffsetCorrect.Enabled = Not value
      tsmiCurves.Enabled = Not value
      tsmiListCurves.Enabled = Not value
      If value Then
         tsmiDisplacement.Text = "Integration"
         tsmiAcceleration.Text = "Differentiation"
      Else
         tsmiDisplacement.Text = "Displacement"
         tsmiAcceleration.Text = "Acceleration"
      End If

      tsmiCompare.Enabled = Not value
      tsmiCompareFFT.Enabled = Not value
      tsmiResponseSpectra.Enabled = Not value
      tsmiResponseWaveform.Enabled = Not value
      tsmiPonderation.Enabled = Not value
      tsmiRMS.Enabled = Not value
      tsmiDistribution.Enabled = Not value

   End Sub
   Private Sub setupCurves()
      'Dynamically populate menu with curves, if any curves defined
      If tsmiCurves.DropDownItems.Count = 0 Then
         If dsCurves.Tables("Titles") IsNot Nothing Then
            tsmiCurves.Enabled = True
            cmsiCurves.Enabled = True
            For Each dr As DataRow In dsCurves.Tables("Titles").Rows
               Dim tsmi As New ToolStripMenuItem With {.Text = dr("Criteria")}
               AddHandler tsmi.Click, AddressOf tsmiClickHandler
               tsmiCurves.DropDownItems.Add(tsmi)
               ' A check state is set only when a curve was saved in the settings. Otherwise every
               ' new item keeps its default unchecked state.
               If My.Settings.WFCurvesSelectedItem.Length > 0 Then
                  If dr("Criteria") = My.Settings.WFCurvesSelectedItem Then
                     tsmi.CheckState = CheckState.Checked
                  Else
                     tsmi.CheckState = CheckState.Unchecked
                  End If
               End If
            Next
            ' The context menu copy is filled separately, and only if it is still empty, with a
            ' click handler of its own.
            If cmsiCurves.DropDownItems.Count = 0 Then
               For Each dr As DataRow In dsCurves.Tables("Titles").Rows
                  Dim tsmi As New ToolStripMenuItem With {.Text = dr("Criteria")}
                  AddHandler tsmi.Click, AddressOf cmsiClickHandler
                  cmsiCurves.DropDownItems.Add(tsmi)
                  If My.Settings.WFCurvesSelectedItem.Length > 0 Then
                     If dr("Criteria") = My.Settings.WFCurvesSelectedItem Then
                        tsmi.CheckState = CheckState.Checked
                     Else
                        tsmi.CheckState = CheckState.Unchecked
                     End If
                  End If
               Next
            End If
         Else
            ' A missing "Titles" table disables both curve menus, so no curve can be picked for
            ' this session.
            MessageBox.Show("Unable to populate curves list.", "Curves List", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tsmiCurves.Enabled = False
            cmsiCurves.Enabled = False
         End If
      End If
   End Sub
   Private Sub setupBindingNavigator()
      ' The navigator refreshes its own position, count and buttons from its binding source.
      bnRecords.BindingSource = New BindingSource(ReviewAnalyze.dgvRows, Nothing)
      bnCountItem.Text = ReviewAnalyze.dgvRows.Count
      bnPositionItem.Text = 1
      bnMoveFirstItem.Enabled = True
      bnMoveLastItem.Enabled = True
      bnMoveNextItem.Enabled = True
      bnMovePreviousItem.Enabled = True
      bnPositionItem.Enabled = True
   End Sub

   Private Sub getRecord()
      'The getRecord routine is called every time a different record is selected from
      'the DataGridView via the BindingNavigator buttons

      'This routine gets the next record, gets its summary, the detail if available,
      'and then displays the results of the analysis

      'If any of the functions return false, data cannot be displayed

      Dim noData As Boolean

      Call initializeNewRecord()

      noData = True
      ' The position box is one-based while recordCounter is zero-based, so row 0 shows as 1.
      bnPositionItem.Text = recordCounter + 1
      tstbRecord.Text = ReviewAnalyze.dgvRows(recordCounter).Cells("Record").Value
      ' The whole record file is read into memory from the row's Path cell and shared by all
      ' parsers below.
      Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value)

      'Get summary for every record type
      If getSummary(bytes, noData) Then
         ' The view window is reset to the full record, from sample 1 to the last sample.
         ' Calibration records count their length in CalSamples rather than Samples.
         windowLeft = 1
         If summary("Type") = "Cal" Then
            windowRight = summary("CalSamples") 'Moves right window to end of event incase previous event was longer
         Else
            windowRight = summary("Samples") 'Moves right window to end of event incase previous event was longer
         End If

         'Get additional advanced data if required
         If ReviewAnalyze.useAdvanced Then
            Call getAdvancedData(summary)
         Else
            ' The locator names a standard record's channels as locatorOrder does.
            channel1Label = "V" : channel2Label = "R" : channel3Label = "T" : channel4Label = "A"
            channel5Label = "V #2" : channel6Label = "R #2" : channel7Label = "T #2" : channel8Label = "A #2"
         End If

         ' True means data is available, so the full analysis path runs. False draws the
         ' placeholder image instead.
         If noData Then
            'If full waveform (detail only) not available, still process event file with just summary data

            'Analyze only event file types
            Call getRecordData(bytes)

            'For MS-IIIs that save combinations of sensor/triax channels
            If summary("Type") = "Waveform" And summary("Channels") > 1 And Not ReviewAnalyze.useAdvanced Then Call getVSData(0, windowRight)
            ' The view must be initialized from the new window before setParameters formats that
            ' window and before runAnalysis uses it.
            Call initializeView()
            Call setParameters()

            'Get the data and do basic analysis
            Call runAnalysis()
            Call initializeLocator()
            ' In standard mode, enableDisableMenus runs below and sets these two items again from
            ' the extension and channel count, so this setting persists only in advanced mode.
            If summary("Channels") > 4 Then
               tsmiCompare.Enabled = False
               tsmiCompareFFT.Enabled = False
            End If
         Else
            ' The bitmap matches the picture box size, so the centred text lands at its middle.
            Dim objBitmap As New Bitmap(pbAnalysis.Width, pbAnalysis.Height)
            Using g = Graphics.FromImage(objBitmap)
               Using drawFormat As New StringFormat
                  drawFormat.Alignment = StringAlignment.Center
                  drawFormat.LineAlignment = StringAlignment.Center
                  Using noDataFont As New Font("MS Sans Serif", 48, FontStyle.Bold)
                     g.DrawString("No Data Available", noDataFont, Brushes.Black, pbAnalysis.Width / 2, pbAnalysis.Height / 2, drawFormat)
                  End Using
               End Using
               ' The old image is disposed only after the new one replaces it, so the picture box
               ' never points at a disposed image.
               Dim oldImage As Image = pbAnalysis.BackgroundImage
               pbAnalysis.BackgroundImage = objBitmap
               If oldImage IsNot Nothing Then oldImage.Dispose()
            End Using
         End If

         ' Menu and control states are recomputed only in standard mode. Advanced mode keeps the
         ' states set by setupAdvancedMenus.
         If Not ReviewAnalyze.useAdvanced Then  'This overrides the enable/disable for Advanced Waveform Review's samplerate change
            Call enableDisableMenus()
            ' Calibration records always lock the editing controls. Other records enable them only
            ' when data was found.
            If summary("Type") = "Cal" Then
               Call enableDisableControls(False)
            Else
               Call enableDisableControls(noData)
            End If
         End If
      Else
         MessageBox.Show("Failed to return summary data.", "Summary Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      End If
   End Sub
   Private Sub initializeNewRecord()
      ' Per-record state is cleared before each record so that offset correction, scale and the
      ' locator's heading offset do not carry over.
      analysisScale = 0
      My.Settings.CompareOffset = 0
      isCorrected = False
      tsmiOffsetCorrect.Checked = False
      locatorTop = 0
   End Sub
   Private Sub initializeView()
      ' startView and endView hold the zoom history. Entry 0 is the full window and viewCount
      ' indexes the current entry.
      startView = New List(Of Integer)
      endView = New List(Of Integer)
      viewCount = 0
      startView.Add(windowLeft)
      endView.Add(windowRight)
   End Sub
   Private Sub initializeLocator()
      nudLocator.Enabled = True
      ' The locator runs from 1 to the sample count, while showLocatorValue receives the
      ' zero-based index 0 for position 1.
      nudLocator.Maximum = summary("Samples")
      nudLocator.Minimum = 1
      nudLocator.Value = 1
      showLocatorValue(0)
      showLocatorData()
   End Sub
   Private Function getSummary(ByVal bytes() As Byte, ByRef hasData As Boolean) As Boolean
      'Get summary for every record type and if necessary, get data
      'If no data available, function returns false

      Try

         ' The parser is picked by the first extension found in the lowercased record name.
         ' ".proevt", ".procal" and ".prohst" contain no ".evt", ".cal" or ".hst", so they fall to
         ' the ".pro" branch. A name matching no branch returns True with summary unchanged.
         If LCase(tstbRecord.Text).Contains(".evt") Or LCase(tstbRecord.Text).Contains(".cal") Then
            summary = getEvtSummary(bytes, tstbRecord.Text)
            If summary Is Nothing Then Return False
         ElseIf LCase(tstbRecord.Text).Contains(".hst") Then
            ' This parser is called without assigning summary, so the null test below checks
            ' whatever summary holds after the call.
            getHstSummary(bytes)
            If summary Is Nothing Then Return False
         ElseIf LCase(tstbRecord.Text).Contains(".dtb") Then
            summary = getDtbSummary(bytes)
            If summary Is Nothing Then Return False
            ' Only .dtb and .bar records are scanned for the "OVERWRITTEN" marker, so hasData
            ' changes only for these two types.
            showNoData(bytes, hasData)
         ElseIf LCase(tstbRecord.Text).Contains(".bar") Then
            Decompresssum_Bar(bytes)
            If summary Is Nothing Then Return False
            showNoData(bytes, hasData)
         ElseIf LCase(tstbRecord.Text).Contains(".absf") Then
            ' .absf summaries are read from the file path rather than the byte buffer, and wave is
            ' passed along.
            summary = getABSFSummary(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, wave)
            If summary Is Nothing Then Return False
         ElseIf LCase(tstbRecord.Text).Contains(".pro") Then
            summary = getProSummary(bytes)
            If summary Is Nothing Then Return False
            ParseMSIIISummary.doProParse(summary)
         End If
      Catch ex As Exception
         ' Any parser exception is shown and reported as a failed summary, which stops getRecord
         ' before any data is drawn.
         MessageBox.Show(ex.Message, "Analyze.getSummary", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End Try

      Return True
   End Function
   Private Sub showNoData(ByVal bytes() As Byte, ByRef hasData As Boolean)
      ' Code page 28591 (ISO-8859-1) maps every byte to exactly one character, so the marker text
      ' can be searched in binary data.
      Dim sample As String = System.Text.Encoding.GetEncoding(28591).GetString(bytes)
      If sample.Contains("OVERWRITTEN") Then
         ' Clearing the background removes the previous record's plot before getRecord draws the
         ' placeholder.
         pbAnalysis.BackgroundImage = Nothing
         hasData = False
      End If
   End Sub
   Private Sub enableDisableMenus()
      tsmiOptions.Enabled = True
      tsmiChannels.Enabled = True
      tsmiAnalyses.Enabled = True
      cmsAnalyze.Enabled = True
      btnApply.Enabled = True
      btnChangeParameters.Enabled = True

      ' Waveform-type records (.evt, .dtb, .proevt, .absf) get the signal tools. Every other type
      ' is treated as histogram-like below.
      If LCase(tstbRecord.Text).Contains(".evt") Or LCase(tstbRecord.Text).Contains(".dtb") Or LCase(tstbRecord.Text).Contains(".proevt") Or LCase(tstbRecord.Text).Contains(".absf") Then
         tsmiPolarity.Enabled = True
         ' Data listing is offered for waveforms only while the response-spectra process is
         ' active.
         If processType = ProcessTypes.ResponseSpectra Then
            tsmiListData.Enabled = True
         Else
            tsmiListData.Enabled = False
         End If
         tsmiAnalyses.Enabled = True
         tsmiFFT.Enabled = True
         tsmiFilter.Enabled = True
         Dim enable As Boolean = True
         ' A single-channel record gets none of the analyses below, such as compare, response
         ' spectra or curves.
         If summary("Channels") = 1 Then enable = False

         tsmiDistribution.Enabled = enable
         tsmiCurves.Enabled = enable
         tsmiAcceleration.Enabled = enable
         tsmiCompare.Enabled = enable
         tsmiCompareFFT.Enabled = enable
         tsmiDisplacement.Enabled = enable
         tsmiPonderation.Enabled = enable
         tsmiResponseSpectra.Enabled = enable
         tsmiResponseWaveform.Enabled = enable
      Else
         tsmiPolarity.Enabled = False
         tsmiListData.Enabled = True
         tsmiDistribution.Enabled = True
         tsmiAnalyses.Enabled = True

         'Any .hst record has no FFT
         tsmiFFT.Enabled = False
         ' Bar records have no curve overlay, while other histogram records do.
         If LCase(tstbRecord.Text).Contains(".bar") Then
            tsmiCurves.Enabled = False
         Else
            tsmiCurves.Enabled = True
         End If
         tsmiAcceleration.Enabled = False
         tsmiCompare.Enabled = False
         tsmiCompareFFT.Enabled = False
         tsmiDisplacement.Enabled = False
         tsmiFilter.Enabled = False
         tsmiPonderation.Enabled = False
         tsmiResponseSpectra.Enabled = False
         tsmiResponseWaveform.Enabled = False
         cmsAnalyze.Enabled = False
      End If
   End Sub
   Private Sub enableDisableControls(ByVal value As Boolean)
      tsmiChannelColors.Enabled = value
      tsmiPolarity.Enabled = value
      tsmiOffsetCorrect.Enabled = value
      tsmiRefreshView.Enabled = value
      tsmiResetView.Enabled = value
      tsmiAnalyses.Enabled = value
      tsmiSaveAs.Enabled = value
      tbWindowStart.Enabled = value
      tbWindowEnd.Enabled = value
      ntbAcousticScale.Enabled = value
      ' The seismic scale needs more than one channel. A one-channel record keeps it disabled even
      ' when value is True.
      If summary("Channels") > 1 Then
         ntbSeismicScale.Enabled = value
      Else
         ntbSeismicScale.Enabled = False
      End If
      btnApply.Enabled = value
      btnChangeParameters.Enabled = value
      btnSaveNotes.Enabled = value
      tbNotes.Enabled = value
      pbAnalysis.Enabled = value
   End Sub
   Private Sub setParameters()

      'Record parameters; related to windows, scales and other arrays based on zoom,
      'so they must initialized here rather than in each routine

      If Not ReviewAnalyze.useAdvanced Then ' This overrides setting the scales for Advanced Waveform Review
         ' In standard mode both scale boxes are recomputed for every record, since zoom-dependent
         ' arrays rely on them.
         Call showAcousticScale()
         Call showSeismicScale()
      Else
         ntbSeismicScale.Enabled = False
         ntbAcousticScale.Enabled = False
      End If

      If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
         'Must use triggerPointer not triggerPoint for parsing waveform!!
         tbWindowStart.Text = CSng((windowLeft - summary("PreTrigger")) / summary("Samplerate")).ToString(My.Settings.TimePrecision)
         tbWindowEnd.Text = CSng((windowRight - summary("PreTrigger")) / summary("Samplerate")).ToString(My.Settings.TimePrecision)
      Else
         ' Histogram-style records show the window as interval date-times from hstDateTime instead
         ' of seconds.
         tbWindowStart.Text = hstDateTime(windowLeft)
         tbWindowEnd.Text = hstDateTime(windowRight)
      End If

   End Sub
   Private Sub showAcousticScale()
      ' When the air channel is off, the acoustic scale is disabled and linearAcousticScale is 0.
      If Not Convert.ToBoolean(summary("AirOff")) Then
         If My.Settings.AutoAcousticScale Then
            If Not Convert.ToBoolean(summary("AWeighted")) Then
               Dim value As Single = acousticScale()

               ' With dB units, a positive linear peak is shown converted to dB. A zero peak falls
               ' back to MinAcousticScale for both the text and the linear value.
               If My.Settings.AcousticUnits = "dB" And value > 0 Then
                  ntbAcousticScale.Text = getdBValue(summary, value)
               ElseIf My.Settings.AcousticUnits = "dB" And value = 0 Then
                  ntbAcousticScale.Text = My.Settings.MinAcousticScale
                  value = My.Settings.MinAcousticScale
               Else
                  ntbAcousticScale.Text = value
               End If
               linearAcousticScale = value
            Else
               ' For A-weighted records the scale is the summary's dBGain, used directly as both
               ' text and linear value.
               ntbAcousticScale.Text = summary("dBGain")   'Assumes 1 volt equals 1Pa
               linearAcousticScale = summary("dBGain")
            End If

            ntbAcousticScale.Enabled = True
            ' A scale below the configured minimum is raised to it. This compares the text as
            ' shown, which can be in dB.
            If CSng(ntbAcousticScale.Text) < My.Settings.MinAcousticScale Then
               ntbAcousticScale.Text = My.Settings.MinAcousticScale
               linearAcousticScale = My.Settings.MinAcousticScale
            End If
         Else
            ntbAcousticScale.Enabled = False
            ' In manual mode the box is locked to the saved scale, and linearAcousticScale is left
            ' as it was.
            ntbAcousticScale.Text = My.Settings.ManualAcousticScale
         End If
      Else
         ntbAcousticScale.Enabled = False
         linearAcousticScale = 0
      End If

   End Sub
   Private Sub showSeismicScale()
      If My.Settings.AutoSeismicScale Then
         ' The automatic seismic scale is twice the peak. For more than four channels the larger
         ' of PPV and PPV2 is used, so PPV 0.4 and PPV2 0.7 give 1.4, unless MinSeismicScale is
         ' larger.
         Dim value As Single = summary("PPV")
         If summary("Channels") > 4 Then
            If CSng(summary("PPV2")) > value Then value = summary("PPV2")
         End If
         value *= 2
         If value < My.Settings.MinSeismicScale Then
            ntbSeismicScale.Text = My.Settings.MinSeismicScale
         Else
            ntbSeismicScale.Text = value
         End If
         ntbSeismicScale.Enabled = True
      Else
         ntbSeismicScale.Enabled = False
         ntbSeismicScale.Text = My.Settings.ManualSeismicScale
      End If
   End Sub
   Private Sub getRecordData(ByVal bytes() As Byte)
      tbNotes.Text = getNotes(bytes)
      ' Notes are read first for every type. Then the same extension tests pick the data loader
      ' and its peak-pointer routine.
      If LCase(tstbRecord.Text).Contains(".evt") Or LCase(tstbRecord.Text).Contains(".proevt") Then
         getWaveformData(LCase(tstbRecord.Text), bytes)

         If wave IsNot Nothing Then
            getPeakPointers(wave, summary)
         End If

      ElseIf LCase(tstbRecord.Text).Contains(".procal") Or LCase(tstbRecord.Text).Contains(".cal") Then
         waveCal = MSIIICal(bytes)
      ElseIf LCase(tstbRecord.Text).Contains(".hst") Or LCase(tstbRecord.Text).Contains(".prohst") Then
         getHistogramData(tstbRecord.Text, bytes)
         If histogram IsNot Nothing Then getPeakHstPointers()
         ' Histogram files also load their start and end calibration data after the histogram
         ' itself.
         MSIIIStartCal(bytes)
         endCal = MSIIICal(bytes)
      ElseIf LCase(tstbRecord.Text).Contains(".dtb") Then
         getWaveformData(LCase(tstbRecord.Text), bytes)

         If wave IsNot Nothing Then
            getPeakPointers(wave, summary)
         End If
      ElseIf LCase(tstbRecord.Text).Contains(".bar") Then
         getHistogramData(LCase(tstbRecord.Text), bytes)

         If histogram IsNot Nothing Then getBarPointers()
      ElseIf LCase(tstbRecord.Text).Contains(".absf") Then
         ' For .absf, wave was already filled when the summary was read, so only the peak pointers
         ' are computed here.
         getPeakPointers(wave, summary)
      End If
   End Sub
   Private Sub drawHeading(ByVal g As Graphics)
      ' locatorTop is set from the heading's measured height so that later drawing can start below
      ' the heading. Without a heading it is 0.
      If summary("RecordHeadings").Length > 0 Then
         heading = summary("RecordHeadings")
         Using drawFormat As New StringFormat
            drawFormat.Alignment = StringAlignment.Center
            Using headingFont As New Font("MS Sans Serif", 10, FontStyle.Bold)
               g.DrawString(summary("RecordHeadings"), headingFont, Brushes.Black, pbAnalysis.Width / 2, 0, drawFormat)
            End Using
         End Using
         Using headingFont As New Font("MS Sans Serif", 10, FontStyle.Bold)
            locatorTop = g.MeasureString(summary("RecordHeadings"), headingFont).Height
         End Using
      Else
         heading = ""
         locatorTop = 0
      End If
   End Sub
   ''' <summary>
   ''' The first checked item in this order wins. hiProcessType follows only the Standard and Curve
   ''' choices and keeps its value for the others.
   ''' </summary>
   Private Sub getProcessType()
      If tsmiStandard.Checked Then
         processType = ProcessTypes.Standard
         hiProcessType = ProcessTypes.Standard
      ElseIf tsmiFFT.Checked Then
         processType = ProcessTypes.FFT
      ElseIf tsmiCurves.Checked Then
         processType = ProcessTypes.Curve
         hiProcessType = ProcessTypes.Curve
      ElseIf tsmiDisplacement.Checked Then
         processType = ProcessTypes.Displacement
      ElseIf tsmiAcceleration.Checked Then
         processType = ProcessTypes.Acceleration
      ElseIf tsmiCompare.Checked Then
         processType = ProcessTypes.Compare
      ElseIf tsmiCompareFFT.Checked Then
         processType = ProcessTypes.CompareFFT
      ElseIf tsmiResponseSpectra.Checked Then
         processType = ProcessTypes.ResponseSpectra
      ElseIf tsmiResponseWaveform.Checked Then
         processType = ProcessTypes.ResponseWaveform
      ElseIf tsmiPonderation.Checked Then
         processType = ProcessTypes.Ponderation
      ElseIf tsmiFilter.Checked Then
         processType = ProcessTypes.Filter
      End If
   End Sub
End Class
