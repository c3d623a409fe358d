Imports System.Reflection
Imports Records

''' <summary>
''' The Analyze window over the records selected in Review and Analyze (see ReviewAnalyzeTests for
''' the support), opened as Analyze Records opens it but not modally, so that the test drives it.
''' </summary>
Public Class AnalyzeTests
    Implements IDisposable

    Private ReadOnly folder As String = NewTestFolder()
    Private analyze As Analyze

    Public Sub New()
        ResetSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Writes the records (one minute apart, so the grid lists them in this order), selects them
    ''' all and opens Analyze on the first.
    ''' </summary>
    Private Function open(ParamArray specs() As RecordSpec) As Analyze
        For i As Integer = 0 To specs.Length - 1
            specs(i).EventNumber = i + 1
            specs(i).RecordDate = specs(i).RecordDate.AddMinutes(i)
            RecordMaker.WriteFile(specs(i), folder)
        Next
        SelectAll(OpenReview(folder, ReviewAnalyze.useAdvanced))
        analyze = AppMy.MyProject.Forms.Analyze
        drawn(Sub() analyze.Show())
        Return analyze
    End Function

    ''' <summary>Runs the action and waits for the analysis that it starts to be drawn.</summary>
    Private Sub drawn(action As Action)
        Dim worker As FieldInfo = GetType(Analyze).GetField("_bw", BindingFlags.NonPublic Or BindingFlags.Instance)
        analyze.pbAnalysis.BackgroundImage = Nothing
        action()
        WaitFor(Function() analyze.pbAnalysis.BackgroundImage IsNot Nothing AndAlso Not CType(worker.GetValue(analyze), ComponentModel.BackgroundWorker).IsBusy)
    End Sub

    ''' <summary>Raises a control's event the way a key press or mouse click does.</summary>
    Private Shared Sub raise(control As Control, method As String, e As EventArgs)
        control.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Shared Function spec(kind As RecordKind) As RecordSpec
        Return New RecordSpec With {.Kind = kind}
    End Function

    ''' <summary>
    ''' A waveform, a histogram and a bargraph are each drawn with their locator values, and the
    ''' navigator moves between them.
    ''' </summary>
    <Fact>
    Public Sub DrawsWaveformHistogramAndBargraphAndMovesBetweenThem()
        open(spec(RecordKind.Evt), spec(RecordKind.Hst), spec(RecordKind.Bar))
        Dim locator() As String = {"Time: ", "R:  0", "Acoustic: "}
        For i As Integer = 0 To 2
            Assert.Equal(ReviewAnalyze.dgvRows(i).Cells("Record").Value, analyze.tstbRecord.Text)
            Assert.Contains(locator(i), analyze.tbLocatorData.Text)
            Assert.True(Ink(analyze.pbAnalysis.BackgroundImage) > 5000)
            If i < 2 Then drawn(Sub() analyze.bnMoveNextItem.PerformClick())
        Next
        Assert.False(analyze.bnMoveNextItem.Enabled)
        drawn(Sub() analyze.bnMovePreviousItem.PerformClick())
        Assert.Equal("2", analyze.bnPositionItem.Text)
        Assert.True(analyze.bnMoveNextItem.Enabled)
        drawn(Sub() analyze.bnMoveFirstItem.PerformClick())
        Assert.Equal(ReviewAnalyze.dgvRows(0).Cells("Record").Value, analyze.tstbRecord.Text)
    End Sub

    ''' <summary>
    ''' The locator follows the arrow keys; a drag zooms the window, which Undo, Redo and Reset
    ''' View step through; a new scale and a new size redraw the graph.
    ''' </summary>
    <Fact>
    Public Sub LocatorZoomScalesAndSizeChangeTheGraph()
        open(spec(RecordKind.Evt))
        analyze.nudLocator.Value = 1500
        raise(analyze.pbAnalysis, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Assert.Equal(1501, analyze.nudLocator.Value)
        Assert.Equal(((1501 - 1024) / 1024.0F).ToString(AppMy.Settings.TimePrecision), analyze.tbLocator.Text)

        Dim y As Integer = analyze.pbAnalysis.Height \ 2
        raise(analyze.pbAnalysis, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, analyze.pbAnalysis.Width \ 3, y, 0))
        drawn(Sub() raise(analyze.pbAnalysis, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, analyze.pbAnalysis.Width \ 2, y, 0)))
        Dim zoomed As Integer = sharedVariables.windowLeft
        Assert.True(zoomed > 800)
        Assert.Equal(((zoomed - 1024) / 1024.0F).ToString(AppMy.Settings.TimePrecision), analyze.tbWindowStart.Text)
        drawn(Sub() analyze.tsmiUndoView.PerformClick())
        Assert.Equal(1, sharedVariables.windowLeft)
        drawn(Sub() analyze.tsmiRedoView.PerformClick())
        Assert.Equal(zoomed, sharedVariables.windowLeft)
        drawn(Sub() analyze.tsmiResetView.PerformClick())
        Assert.Equal(1, sharedVariables.windowLeft)

        Dim before As Integer = Ink(analyze.pbAnalysis.BackgroundImage)
        analyze.ntbSeismicScale.Text = "5"
        drawn(Sub() analyze.btnApply.PerformClick())
        Assert.True(Ink(analyze.pbAnalysis.BackgroundImage) < before)
        drawn(Sub() analyze.Height -= 100)
        Assert.Equal(analyze.pbAnalysis.Height, analyze.pbAnalysis.BackgroundImage.Height)
    End Sub

    ''' <summary>
    ''' A click on the radial peak at 0.125 s, where drawWaveform draws it (from the label margin to
    ''' 50 px short of the right edge), puts the locator and its line on that sample.
    ''' </summary>
    <Fact>
    Public Sub ClickPutsTheLocatorOnTheSampleUnderThePointer()
        open(New RecordSpec With {.Kind = RecordKind.Evt, .RadialHz = 10})
        Dim margin As Integer = AppMy.Settings.labelMargin
        Dim x As Integer = CInt(margin + (1152 - sharedVariables.windowLeft) / (sharedVariables.windowRight - sharedVariables.windowLeft) * (analyze.pbAnalysis.Width - 50 - margin))
        Dim y As Integer = analyze.pbAnalysis.Height \ 2
        raise(analyze.pbAnalysis, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        Assert.InRange(CInt(analyze.nudLocator.Value), 1150, 1154)
        Assert.Equal(0.5F, sharedVariables.wave(1, CInt(analyze.nudLocator.Value)), 2)
        Dim line As Bitmap = analyze.pbAnalysis.Image
        Assert.InRange(Enumerable.Range(0, line.Width).First(Function(c) line.GetPixel(c, y).A > 0), x - 1, x + 1)
    End Sub

    ''' <summary>
    ''' Displacement of a record with a second unit: the locator lists each channel by its name, in
    ''' inches.
    ''' </summary>
    <Fact>
    Public Sub DisplacementLocatorNamesEachChannelInInches()
        open(New RecordSpec With {.Kind = RecordKind.ProEvt, .SecondUnit = True})
        drawn(Sub() analyze.tsmiDisplacement.PerformClick())
        Dim lines() As String = analyze.tbLocatorData.Text.Split({vbCrLf}, StringSplitOptions.None)
        Dim displacement() As String = lines.SkipWhile(Function(l) l <> "Displacement").Skip(1).Take(6).ToArray
        Assert.Equal({"R", "V", "T", "R #2", "V #2", "T #2"}, displacement.Select(Function(l) l.Split(":"c)(0)))
        Assert.All(displacement, Sub(l) Assert.Contains(" in @ ", l))
    End Sub

    ''' <summary>
    ''' Response Spectra on a wide window (where the progress text changes the layout, and with it
    ''' the graph's size) is drawn, and the window is then idle.
    ''' </summary>
    <Fact>
    Public Sub ResponseSpectraIsDrawnAndTheWindowIsThenIdle()
        open(spec(RecordKind.Evt))
        drawn(Sub() analyze.Bounds = New Rectangle(0, 0, 1280, 1000))
        drawn(Sub() analyze.tsmiResponseSpectra.PerformClick())
        Assert.Equal(50, sharedVariables.analysisDT(1).Rows.Count)
        Dim worker As ComponentModel.BackgroundWorker = GetType(Analyze).GetField("_bw", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(analyze)
        Dim drawings As Integer = 0
        AddHandler worker.DoWork, Sub() drawings += 1
        Dim limit As Date = Now.AddSeconds(2)
        While Now < limit
            Application.DoEvents()
        End While
        Assert.Equal(0, drawings)
    End Sub

    ''' <summary>
    ''' Channels to Show hides a channel from the graph and the locator; Polarity turns a channel
    ''' over.
    ''' </summary>
    <Fact>
    Public Sub ChannelsToShowAndPolarityChangeTheChannelsDrawn()
        open(spec(RecordKind.Evt))
        Using driver As New ReviewDialogs(Function(f)
                                             If TypeOf f IsNot ChannelsToShow Then Return False
                                             CType(f, ChannelsToShow).cbWFAcoustic.Checked = False
                                             CType(f, ChannelsToShow).OK_Button.PerformClick()
                                             Return True
                                         End Function)
            drawn(Sub() analyze.tsmiChannelstoShow.PerformClick())
        End Using
        Assert.False(AppMy.Settings.WFShowAcoustic)
        Assert.DoesNotContain("A: ", analyze.tbLocatorData.Text)

        Dim pointer As Integer = CInt(sharedVariables.summary("RPointer"))
        Dim radial As Single = sharedVariables.wave(1, pointer)
        drawn(Sub() analyze.tsmiPolarityRadial.PerformClick())
        Assert.Equal(-radial, sharedVariables.wave(1, pointer))
        Assert.Equal("Radial (Inverted)", analyze.tsmiPolarityRadial.Text)
    End Sub

    ''' <summary>
    ''' A high pass filter without a value is refused; a low pass filter is applied to the record,
    ''' and removed again.
    ''' </summary>
    <Fact>
    Public Sub FilterIsAppliedAndRemoved()
        open(spec(RecordKind.Evt))
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot Filter Then Return False
                                                                      CType(f, Filter).rbHighPass.Checked = True
                                                                      CType(f, Filter).OK_Button.PerformClick()
                                                                      If f.DialogResult = DialogResult.None Then CType(f, Filter).Cancel_Button.PerformClick()
                                                                      Return True
                                                                  End Function)
            analyze.tsmiApplyFilter.PerformClick()
            Assert.Contains("you must supply a filter value", closer.AllText)
        End Using
        Assert.Equal("None", sharedVariables.filterType)
        Dim transverse As Single = CSng(sharedVariables.summary("MaxT"))
        Using driver As New ReviewDialogs(Function(f)
                                             If TypeOf f IsNot Filter Then Return False
                                             CType(f, Filter).rbLowPass.Checked = True
                                             CType(f, Filter).ntbSeismicLowPass.Text = "10"
                                             CType(f, Filter).OK_Button.PerformClick()
                                             Return True
                                         End Function)
            drawn(Sub() analyze.tsmiApplyFilter.PerformClick())
        End Using
        Assert.Equal("Low Pass", sharedVariables.filterType)
        Assert.Equal("Fiter Status: Record is filtered.", analyze.lblFilterStatus.Text)
        ' The 32 Hz transverse burst is mostly taken out by a 10 Hz low pass.
        Dim filtered As Single = Enumerable.Range(0, sharedVariables.wave.GetUpperBound(1) + 1).Max(Function(i) Math.Abs(sharedVariables.wave(3, i)))
        Assert.True(filtered < transverse / 2, filtered & " of " & transverse)
        drawn(Sub() analyze.tsmiRemoveFilter.PerformClick())
        Assert.Equal("None", sharedVariables.filterType)
        Assert.Equal(transverse, Enumerable.Range(0, sharedVariables.wave.GetUpperBound(1) + 1).Max(Function(i) Math.Abs(sharedVariables.wave(3, i))), 2)
    End Sub

    ''' <summary>
    ''' Compare draws a second waveform chosen in the Second Waveform dialog under the record and
    ''' over it; Compare FFT draws the spectra of both.
    ''' </summary>
    <Fact>
    Public Sub CompareAndCompareFFTDrawTheSecondWaveform()
        open(spec(RecordKind.Evt), New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 5678, .RadialPeak = 1.5}, spec(RecordKind.Hbt))
        Dim record As String = analyze.tstbRecord.Text
        For Each item As ToolStripMenuItem In {analyze.tsmiCompare, analyze.tsmiCompareFFT}
            Using driver As New ReviewDialogs(Function(f)
                                                 If TypeOf f IsNot SecondWaveform Then Return False
                                                 Dim second As SecondWaveform = f
                                                 Assert.Equal(1, second.dgvRecords.Rows.Count)
                                                 second.OK_Button.PerformClick()
                                                 Return True
                                             End Function)
                drawn(Sub() item.PerformClick())
            End Using
            Assert.True(item.Checked)
            If item Is analyze.tsmiCompare Then
                ' The second record's peaks in the window are listed under their own title.
                Assert.Matches("Second Waveform" & vbCrLf & "A: ", analyze.tbWindowData.Text)
                Assert.Single(Text.RegularExpressions.Regex.Matches(analyze.tbLocatorData.Text, "Second Waveform"))
            End If
            Assert.Equal("5678", sharedVariables.compareSummary("SN"))
            Assert.Equal(1.5, CDbl(sharedVariables.compareSummary("PPV")), 2)
            Assert.Equal(1.5F, sharedVariables.analysis(1, CInt(sharedVariables.compareSummary("RPointer"))), 2)
            ' The record analysed stays the one shown.
            Assert.Equal("1234", sharedVariables.summary("SN"))
            Assert.Equal(record, analyze.tstbRecord.Text)
        Next
        Assert.Equal(6, sharedVariables.processType)
        Assert.Equal(3.0F, AppMy.Settings.CompareSeismicScale, 2)
    End Sub

    ''' <summary>
    ''' Correct for Horizontal Offset turns the radial and transverse channels through the angle
    ''' given; choosing it again reads the record afresh.
    ''' </summary>
    <Fact>
    Public Sub OffsetCorrectionTurnsTheHorizontalChannels()
        open(spec(RecordKind.Evt))
        Dim sample As Integer = CInt(sharedVariables.summary("RPointer"))
        Dim radial As Single = sharedVariables.wave(1, sample)
        Dim transverse As Single = sharedVariables.wave(3, sample)
        Using driver As New ReviewDialogs(Function(f)
                                             If TypeOf f IsNot Offset Then Return False
                                             CType(f, Offset).ntbAngle.Text = "30"
                                             CType(f, Offset).OK_Button.PerformClick()
                                             Return True
                                         End Function)
            drawn(Sub() analyze.tsmiOffsetCorrect.PerformClick())
        End Using
        Assert.True(analyze.tsmiOffsetCorrect.Checked)
        Assert.Equal(30.0F, Offset.angle)
        Assert.Equal(radial * Math.Cos(Math.PI / 6) + transverse * Math.Sin(Math.PI / 6), sharedVariables.wave(1, sample), 4)
        Assert.Equal(transverse * Math.Cos(Math.PI / 6) - radial * Math.Sin(Math.PI / 6), sharedVariables.wave(3, sample), 4)
        drawn(Sub() analyze.tsmiOffsetCorrect.PerformClick())
        Assert.False(analyze.tsmiOffsetCorrect.Checked)
        Assert.Equal(radial, sharedVariables.wave(1, sample))
    End Sub

    ''' <summary>Amplitude Distribution charts the waveform scaled to the record's PPV.</summary>
    <Fact>
    Public Sub AmplitudeDistributionChartsTheRecord()
        open(spec(RecordKind.Evt))
        Dim points As Integer = 0
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot AmplitudeDistribution Then Return False
                                                                      Dim distribution As AmplitudeDistribution = f
                                                                      Assert.Equal(0.5F, distribution.ppv)
                                                                      points = distribution.Chart1.Series.Sum(Function(s) s.Points.Count)
                                                                      f.Close()
                                                                      Return True
                                                                  End Function)
            analyze.tsmiDistribution.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        Assert.True(points > 0)
    End Sub

    ''' <summary>RMS draws over the record; choosing another analysis takes it off.</summary>
    <Fact>
    Public Sub RmsIsDrawnUntilAnotherAnalysisIsChosen()
        open(spec(RecordKind.Evt))
        Dim standard As Integer = Ink(analyze.pbAnalysis.BackgroundImage)
        drawn(Sub() analyze.tsmiRMS.PerformClick())
        Assert.True(analyze.tsmiRMS.Checked)
        Assert.True(Ink(analyze.pbAnalysis.BackgroundImage) > standard)
        drawn(Sub() analyze.tsmiStandard.PerformClick())
        Assert.False(analyze.tsmiRMS.Checked)
        Assert.Equal(standard, Ink(analyze.pbAnalysis.BackgroundImage))
    End Sub

    ''' <summary>
    ''' The curves data of a waveform and the data of a histogram are listed, and each list is
    ''' printed, saved as PDF and saved as text.
    ''' </summary>
    <Fact>
    Public Sub CurvesAndHistogramDataAreListedPrintedAndSaved()
        open(spec(RecordKind.Evt), spec(RecordKind.Hst))
        Dim start As Date = Now
        Dim dialogs As Integer = 0
        Dim radialList As Boolean = False
        Dim answer As Func(Of Form, Boolean) =
            Function(f)
                If TypeOf f Is SaveAs Then
                    CType(f, SaveAs).rbTab.Checked = True
                    CType(f, SaveAs).OK_Button.PerformClick()
                    Return True
                ElseIf TypeOf f Is ListCurvesData Or TypeOf f Is ListHstData Then
                    ' The radial list stands under its title.
                    If TypeOf f Is ListCurvesData Then
                        Dim list As ListCurvesData = f
                        Dim title As Integer = (list.Label1.Left + list.Label1.Right) \ 2
                        radialList = list.dgv1.Left < title And title < list.dgv1.Right
                    End If
                    For Each item As String In {"tsbPrint", "tsbPDF", "tsbSaveAs"}
                        CType(f.GetType.GetField("_" & item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ToolStripItem).PerformClick()
                    Next
                    f.Close()
                    Return True
                End If
                ' The file dialogs add the extension.
                dialogs += 1
                Return ReviewDialogs.Accept(f, Path.Combine(folder, "list" & dialogs))
            End Function
        Using closer As New ModalCloser, driver As New ReviewDialogs(answer)
            drawn(Sub() analyze.tsmiCurves.DropDownItems(0).PerformClick())
            analyze.tsmiListCurves.PerformClick()
            drawn(Sub() analyze.bnMoveNextItem.PerformClick())
            analyze.tsmiListData.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        WaitFor(Function() PrintedSince(start).Count = 2, 20)
        Dim pdfs() As String = Directory.GetFiles(folder, "list*.pdf")
        Dim texts As String = String.Join(vbLf, Directory.GetFiles(folder, "list*.txt").Select(Function(f) File.ReadAllText(f)))
        Assert.Equal(2, pdfs.Length)
        Assert.All(pdfs, Sub(f) Assert.True(New FileInfo(f).Length > 1000))
        Assert.Contains("SDA V13 Curves Data Text File", texts)
        Assert.Contains("SDA V13 Histogram Data Text File", texts)
        Assert.Contains("8.0" & vbTab, texts)
        Assert.True(radialList)
    End Sub

    ''' <summary>
    ''' Page Setup turns the page; Preview and Print give the record's page, Preview All and Print
    ''' All a page for each record.
    ''' </summary>
    <Fact>
    Public Sub PagesArePreviewedAndPrintedOneOrAll()
        open(spec(RecordKind.Evt), spec(RecordKind.Hst), spec(RecordKind.Dtb))
        Dim previews As New List(Of Integer)
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f Is PrintPreviewDialog Then
                                                                          previews.Add(ReviewDialogs.ClosePreview(f))
                                                                          Return True
                                                                      ElseIf TypeOf f Is PageSetup Then
                                                                          CType(f, PageSetup).rbLandscape.Checked = True
                                                                          CType(f, PageSetup).OK_Button.PerformClick()
                                                                          Return True
                                                                      End If
                                                                      Return ReviewDialogs.Accept(f, "")
                                                                  End Function)
            analyze.tsmiPageSetup.PerformClick()
            analyze.tsmiPreview.PerformClick()
            drawn(Sub() analyze.tsmiPreviewAll.PerformClick())
            For Each item As ToolStripMenuItem In {analyze.tsmiPrint, analyze.tsmiPrintAll}
                Dim start As Date = Now
                If item Is analyze.tsmiPrint Then item.PerformClick() Else drawn(Sub() item.PerformClick())
                Assert.Equal(If(item Is analyze.tsmiPrint, 1, 3), PrintedPages(start))
            Next
            Assert.Equal("", closer.AllText)
        End Using
        Assert.True(AppMy.Settings.Landscape)
        Assert.Equal({1, 3}, previews)
        Assert.Equal(ReviewAnalyze.dgvRows(0).Cells("Record").Value, analyze.tstbRecord.Text)
    End Sub

    ''' <summary>
    ''' Save As Text/XML writes the current record, Save All As writes every record: comma text,
    ''' then XML, each named for its record.
    ''' </summary>
    <Fact>
    Public Sub RecordsAreSavedAsTextOneOrAllAsXml()
        open(spec(RecordKind.Evt), spec(RecordKind.Hst))
        Dim saved As String = NewTestFolder()
        For Each item As ToolStripMenuItem In {analyze.tsmiSaveAsText, analyze.tsmiSaveAllAsText}
            Dim text As Boolean = item Is analyze.tsmiSaveAsText
            Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                          If TypeOf f Is SaveAs Then
                                                                              CType(f, SaveAs).rbText.Checked = text
                                                                              CType(f, SaveAs).rbXML.Checked = Not text
                                                                              CType(f, SaveAs).OK_Button.PerformClick()
                                                                              Return True
                                                                          End If
                                                                          Return ReviewDialogs.Accept(f, saved)
                                                                      End Function)
                If text Then item.PerformClick() Else drawn(Sub() item.PerformClick())
                Assert.Equal("", closer.AllText)
            End Using
        Next
        Dim names = ReviewAnalyze.dgvRows.Select(Function(r) Path.GetFileNameWithoutExtension(CStr(r.Cells("Record").Value)))
        Assert.Equal({names(0) & ".txt", names(0) & ".xml", names(1) & ".xml"}, Directory.GetFiles(saved).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f.Length).ThenBy(Function(f) f))
        Assert.Contains("SN,1234", File.ReadAllText(Path.Combine(saved, names(0) & ".txt")))
        Xml.Linq.XDocument.Load(Path.Combine(saved, names(1) & ".xml"))
        Directory.Delete(saved, True)
    End Sub

    ''' <summary>
    ''' The graph is saved as PDF, JPEG and PNG for the current record, and as PDF for all of them,
    ''' replacing the current one's.
    ''' </summary>
    <Fact>
    Public Sub GraphIsSavedAsPdfJpegAndPngOneOrAll()
        open(spec(RecordKind.Evt), spec(RecordKind.Bar))
        Dim images As String = NewTestFolder()
        Using closer As New ModalCloser(DialogResult.Yes), driver As New ReviewDialogs(Function(f) ReviewDialogs.Accept(f, images))
            For Each item As ToolStripMenuItem In {analyze.tsmiSaveAsPDF, analyze.tsmiSaveAsJPEG, analyze.tsmiSaveAsPNG, analyze.tsmiSaveAllAsPDF}
                item.PerformClick()
            Next
            ' Saving all replaces the first record's PDF when told to.
            Assert.Equal(1, closer.Messages.Count)
            Assert.Contains("already exists. Do you want to replace it?", closer.AllText)
        End Using
        Dim names = ReviewAnalyze.dgvRows.Select(Function(r) Path.GetFileNameWithoutExtension(CStr(r.Cells("Record").Value))).ToList
        For Each image As String In {names(0) & ".pdf", names(0) & ".jpeg", names(0) & ".png", names(1) & ".pdf"}
            Assert.True(New FileInfo(Path.Combine(images, image)).Length > 1000, image)
        Next
        Directory.Delete(images, True)
    End Sub

    ''' <summary>Change Heading and Save Notes write the heading and the notes into the record file.</summary>
    <Fact>
    Public Sub HeadingAndNotesAreSavedIntoTheRecordFile()
        open(spec(RecordKind.Evt))
        Dim record As String = ReviewAnalyze.dgvRows(0).Cells("Path").Value
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot AddHeadings Then Return False
                                                                      CType(f, AddHeadings).tbHeadings.Text = "Bench 3 West"
                                                                      CType(f, AddHeadings).btnOK.PerformClick()
                                                                      Return True
                                                                  End Function)
            CreatePreferencesDatabase(folder, 1234)
            drawn(Sub() analyze.tsmiChangeHeading.PerformClick())
        End Using
        analyze.tbNotes.Text = "Dust on the geophone"
        analyze.btnSaveNotes.PerformClick()
        Assert.True(CommonFunctions.getSummary(record, File.ReadAllBytes(record)))
        Assert.Equal("Bench 3 West", sharedVariables.summary("RecordHeadings"))
        Assert.Equal("Dust on the geophone", CommonFunctions.getNotes(File.ReadAllBytes(record)))
    End Sub

    ''' <summary>
    ''' DRARONIA Export opens the export of the current waveform, and refuses other records; Close
    ''' Form closes the window.
    ''' </summary>
    <Fact>
    Public Sub DraroniaExportOpensForWaveformsAndCloseFormCloses()
        open(spec(RecordKind.Evt), spec(RecordKind.Hst))
        Dim shown As String = Nothing
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot DRARONIADataExport Then Return False
                                                                      shown = CType(f, DRARONIADataExport).lblSN.Text
                                                                      f.Close()
                                                                      Return True
                                                                  End Function)
            analyze.tsmiDRARONIAExport.PerformClick()
            drawn(Sub() analyze.bnMoveNextItem.PerformClick())
            analyze.tsmiDRARONIAExport.PerformClick()
            Assert.Contains("can only be used with a waveform data file", closer.AllText)
        End Using
        Assert.Equal("Seismograph SN: 1234", shown)
        analyze.tsmiCloseForm.PerformClick()
        Assert.False(analyze.Visible)
    End Sub

    ''' <summary>
    ''' Change Parameters shows the stored parameters again after a change that was cancelled.
    ''' </summary>
    <Fact>
    Public Sub ChangeParametersShowsTheStoredValuesAfterACancel()
        open(spec(RecordKind.Evt))
        drawn(Sub() analyze.tsmiFFT.PerformClick())
        Dim shown As New List(Of String)
        For i As Integer = 1 To 2
            Using driver As New ReviewDialogs(Function(f)
                                                 If TypeOf f IsNot AnalysisParameters Then Return False
                                                 shown.Add(CType(f, AnalysisParameters).ntbFFTaScale.Text)
                                                 CType(f, AnalysisParameters).ntbFFTaScale.Text = "5"
                                                 CType(f, AnalysisParameters).Cancel_Button.PerformClick()
                                                 Return True
                                             End Function)
                analyze.btnChangeParameters.PerformClick()
            End Using
        Next
        Assert.Equal({"", ""}, shown)
    End Sub

    ''' <summary>
    ''' Advanced records: Analysis Parameters shows only the page of the current analysis and keeps
    ''' its values; the advanced channels can be hidden and filtered one by one.
    ''' </summary>
    <Fact>
    Public Sub AdvancedRecordsTakeTheirParametersChannelsAndFilters()
        Using closer As New ModalCloser
            CreatePreferencesDatabase(folder, 1234)
        End Using
        ReviewAnalyze.useAdvanced = True
        open(spec(RecordKind.Evt))
        drawn(Sub() analyze.tsmiFFT.PerformClick())
        Dim pages As String = Nothing
        Using closer As New ModalCloser, driver As New ReviewDialogs(
            Function(f)
                If TypeOf f Is AdvancedAnalysisParameters Then
                    Dim parameters As AdvancedAnalysisParameters = f
                    pages = String.Join(",", parameters.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                    parameters.Controls.Find("ntbChannel1FFTScale", True)(0).Text = "7"
                    parameters.OK_Button.PerformClick()
                ElseIf TypeOf f Is AdvancedChannelstoShow Then
                    CType(f, AdvancedChannelstoShow).cbChannel2.Checked = False
                    CType(f, AdvancedChannelstoShow).OK_Button.PerformClick()
                ElseIf TypeOf f Is AdvancedFilter Then
                    Dim filters As AdvancedFilter = f
                    filters.cbUseChannel1.Checked = True
                    filters.lbChannel1.SelectedIndex = 0
                    filters.ntbFromChannel1.Text = "10"
                    filters.btnAccept.PerformClick()
                Else
                    Return False
                End If
                Return True
            End Function)
            drawn(Sub() analyze.btnChangeParameters.PerformClick())
            drawn(Sub() analyze.tsmiChannelstoShow.PerformClick())
            drawn(Sub() analyze.tsmiApplyFilter.PerformClick())
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal("tpFFT", pages)
        Assert.Equal(7.0F, sharedVariables.channel1FFTScale)
        Assert.False(AppMy.Settings.ShowChannel2)
        Assert.DoesNotContain("R: ", analyze.tbLocatorData.Text)
        Assert.True(sharedVariables.channel1UseFilter)
        Assert.Equal("Fiter Status: Record is filtered.", analyze.lblFilterStatus.Text)
    End Sub
End Class
