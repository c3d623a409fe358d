Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

Public Class ChartsTests
    Private Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ' The form's own printChart, as its PDF button uses it: no page, so the chart goes into a white bitmap.
    Private Shared Function PrintToBitmap(form As Form) As Bitmap
        Dim bmp As New Bitmap(850, 1100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Invoke(form, "printChart", Nothing, g, 850, 1100, 50, 50, 50, 50, Nothing)
        End Using
        Return bmp
    End Function

    Private Shared Sub SetRegression()
        With AppMy.Settings
            .RegressionAxisLog = True
            .RegressionXAxisAutoScale = True
            .RegressionYAxisAutoScale = True
            .ImageResolution = 1
            .UseLogo = False
        End With
        Ds.Clear() : PPV.Clear() : GroupName.Clear()
        ' Scaled distances 12 to 480 and PPVs 0.5 to 8: the log axes run 10..1000 and 0.1..10.
        Dim rows = {(12.0F, 8.0F, "North"), (40.0F, 2.0F, "South"), (150.0F, 0.9F, "North"), (480.0F, 0.5F, Nothing)}
        For Each r In rows
            Ds.Add(r.Item1)
            PPV.Add(r.Item2)
            GroupName.Add(If(r.Item3 Is Nothing, CObj(DBNull.Value), r.Item3))
        Next
        groups = New List(Of String) From {"North", "South"}
        groupBy = "Group Name"
        channel = "PPV"
        slope = -1.5F : intercept = 500 : cc = -0.9F
        ci = 90 : lowerCI = 300 : upperCI = 800
    End Sub

    <Fact>
    Public Sub RegressionGraphDrawsTheGroupsAndTheFitFromTheRegression()
        SetRegression()
        Using form As New RegressionGraph
            form.Show()
            Dim chart = form.Chart1
            Dim north = chart.Series("North - PPV").Points
            Assert.Equal({12.0, 150.0}, north.Select(Function(p) p.XValue))
            Assert.Equal({8.0, 0.9}, north.Select(Function(p) Math.Round(p.YValues(0), 3)))
            Assert.Equal(40.0, chart.Series("South - PPV").Points.Single.XValue)
            ' The fit and its bounds run across the whole log axis, from 10 to 1000.
            With chart.ChartAreas(0)
                Assert.True(.AxisX.IsLogarithmic)
                Assert.Equal({10.0, 1000.0, 0.1, 10.0}, {.AxisX.Minimum, .AxisX.Maximum, .AxisY.Minimum, .AxisY.Maximum})
            End With
            Dim mean = chart.Series("Mean").Points
            Assert.Equal(10.0, mean.First.XValue)
            Assert.Equal(1000.0, mean.Last.XValue)
            Assert.Equal(500 * 100 ^ -1.5, mean(90).YValues(0), 4)
            Assert.Equal(300 * 100 ^ -1.5, chart.Series("LowerCI").Points(90).YValues(0), 4)
            Assert.Equal(800 * 100 ^ -1.5, chart.Series("UpperCI").Points(90).YValues(0), 4)
            Assert.Contains("Slope: -1.500", CType(chart.Annotations(0), TextAnnotation).Text)

            ' Printed, the fitted line is there in its dark green, and goes when its points go.
            Dim withMean = PrintToBitmap(form)
            chart.Series("Mean").Points.Clear()
            Dim withoutMean = PrintToBitmap(form)
            Dim changed As Integer = 0
            For x = 0 To withMean.Width - 1 Step 2
                For y = 0 To withMean.Height - 1 Step 2
                    Dim c = withMean.GetPixel(x, y)
                    If c <> withoutMean.GetPixel(x, y) AndAlso c.G > c.R + 30 AndAlso c.G > c.B + 30 Then changed += 1
                Next
            Next
            Assert.True(changed > 100, "green pixels of the fit: " & changed)
        End Using
    End Sub

    <Fact>
    Public Sub ModifyGraphSwitchesToLinearAxesWithTheRangeGiven()
        SetRegression()
        Using form As New RegressionGraph, answer As New Timer With {.Interval = 100}
            form.Show()
            AddHandler answer.Tick, Sub()
                                        Dim dialog = AppMy.MyProject.Forms.RegressionGraphParameters
                                        If Not dialog.Visible Then Exit Sub
                                        answer.Stop()
                                        dialog.cbAxisLog.Checked = False
                                        dialog.cbXaxisAutoScale.Checked = False
                                        dialog.ntbXaxisMinimum.Text = "0"
                                        dialog.ntbXaxisMaximum.Text = "600"
                                        dialog.OK_Button.PerformClick()
                                    End Sub
            answer.Start()
            Invoke(form, "tsbModify_Click", Nothing, EventArgs.Empty)
            With form.Chart1.ChartAreas(0)
                Assert.False(.AxisX.IsLogarithmic)
                Assert.Equal({0.0, 600.0}, {.AxisX.Minimum, .AxisX.Maximum})
                ' The Y axis still scales itself: the next power of ten above 8.
                Assert.Equal({0.0, 10.0}, {.AxisY.Minimum, .AxisY.Maximum})
            End With
            Assert.Equal(600.0, form.Chart1.Series("Mean").Points.Last.XValue)
        End Using
    End Sub

    ''' <summary>Page size of a PDF file, width and height in points (pdfinfo).</summary>
    Private Shared Function PdfPageSize(pdf As String) As Double()
        Using pdfinfo As Process = Process.Start(New ProcessStartInfo("pdfinfo", """" & pdf & """") With {.RedirectStandardOutput = True, .UseShellExecute = False})
            Dim size = Text.RegularExpressions.Regex.Match(pdfinfo.StandardOutput.ReadToEnd, "Page size:\s+([\d.]+) x ([\d.]+)")
            Return {Val(size.Groups(1).Value), Val(size.Groups(2).Value)}
        End Using
    End Function

    ''' <summary>
    ''' The regression graph's page setup (landscape, a wider left margin) holds for its preview, its
    ''' print, which still prints after a preview, a preview after the print, and its PDF.
    ''' </summary>
    <Fact>
    Public Sub RegressionGraphPrintsAfterPreviewAndSavesAsPdfAsThePageIsSetUp()
        SetRegression()
        AppMy.Settings.RegressionGraphLandscape = False
        AppMy.Settings.DistributionLandscape = False
        Dim pdf As String = Path.Combine(NewTestFolder(), "Regression.pdf")
        Dim page As Bitmap = Nothing
        Using form As New RegressionGraph, closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                                                     If TypeOf f Is PageSetup Then
                                                                                                         CType(f, PageSetup).rbLandscape.Checked = True
                                                                                                         CType(f, PageSetup).ntbLeftMargin.Text = "4"
                                                                                                         CType(f, PageSetup).OK_Button.PerformClick()
                                                                                                         Return True
                                                                                                     ElseIf TypeOf f Is PrintPreviewDialog Then
                                                                                                         Dim pages = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                                                                         Dim control = CType(f, PrintPreviewDialog).PrintPreviewControl
                                                                                                         WaitFor(Function() pages.GetValue(control) IsNot Nothing)
                                                                                                         page = New Bitmap(CType(pages.GetValue(control), Printing.PreviewPageInfo())(0).Image)
                                                                                                         f.Close()
                                                                                                         Return True
                                                                                                     End If
                                                                                                     Return ReviewDialogs.Accept(f, pdf)
                                                                                                 End Function)
            form.Show()
            form.tsbPageSetup.PerformClick()
            form.tsbPreview.PerformClick()
            Dim start As Date = Now
            form.tsbPrint.PerformClick()
            Assert.Equal(1, PrintedPages(start))
            ' A preview after the print draws the page, and prints nothing.
            page = Nothing
            form.tsbPreview.PerformClick()
            Threading.Thread.Sleep(3000)
            Assert.Single(PrintedSince(start))
            form.tsbPDF.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        ' The chart begins at the left margin set, 4 cm or 4 inches in from the edge.
        Dim firstInk As Integer = Enumerable.Range(0, page.Width).First(Function(x) Enumerable.Range(0, page.Height).Any(Function(y) page.GetPixel(x, y).R < 128))
        Assert.True(firstInk > page.Width / 10, "first ink at " & firstInk & " of " & page.Width & " x " & page.Height)
        Dim size() As Double = PdfPageSize(pdf)
        Assert.True(size(0) > size(1), "PDF page " & size(0) & " x " & size(1))
        Directory.Delete(Path.GetDirectoryName(pdf), True)
    End Sub

    ' A waveform whose radial channel has one half-cycle a cycle counted, peaking at 0.5, 1.5, 2.5, 2.6, 3.5 and 9;
    ' the half-cycles between peak at 0.2.
    Private Shared Sub SetRecord()
        With AppMy.Settings
            .AnalysisDistributions = 4
            .SeismicPrecision = "F3"
            .TimeFormat = "AM/PM"
            .WFShowRadial = True : .WFShowVertical = False : .WFShowTransverse = False
            .WFShowRadial2 = False : .WFShowVertical2 = False : .WFShowTransverse2 = False
            .Channel1 = "Radial #1" : .Channel2 = "Vertical #1" : .Channel3 = "Transverse #1"
            .ImageResolution = 1
            .UseLogo = False
        End With
        sharedVariables.summary = New Dictionary(Of String, String) From {{"Type", "Waveform"}, {"Channels", "4"}, {"RecordHeadings", "Quarry"},
            {"EventNumber", "7"}, {"RecordDate", "2024-03-05 10:11:12"}}
        Dim samples As New List(Of Single) From {0.1F}
        Dim sign As Single = -1
        For Each peak In {0.5F, 0.2F, 1.5F, 0.2F, 2.5F, 0.2F, 2.6F, 0.2F, 3.5F, 0.2F, 9.0F, 0.2F}
            samples.AddRange({sign * 0.1F, sign * peak, sign * 0.1F})
            sign = -sign
        Next
        samples.Add(sign * 0.1F)
        Dim w(3, samples.Count - 1) As Single
        For i = 0 To samples.Count - 1
            w(1, i) = samples(i)
        Next
        sharedVariables.wave = w
        sharedVariables.windowLeft = 0
        sharedVariables.windowRight = samples.Count - 1
        AppMy.MyProject.Forms.Analyze.tstbRecord.Text = "UM1234_0007.evt"
    End Sub

    <Fact>
    Public Sub DistributionCountsTheRecordsPeaksPerVelocityRange()
        SetRecord()
        Using form As New AmplitudeDistribution With {.ppv = 4}
            form.Show()
            ' Minimum 4/5 = 0.8 and four ranges up to 4: 0.5 and 9 fall outside.
            Dim radial = form.Chart1.Series("Radial")
            Assert.Equal("R", radial.LegendText)
            Assert.Equal({1.0, 0.0, 2.0, 1.0}, radial.Points.Select(Function(p) p.YValues(0)))
            Assert.Equal({"1.600", "2.400", "3.200", "4.000"}, radial.Points.Select(Function(p) p.AxisLabel))

            ' A new minimum, number of ranges and scale, applied.
            form.ntbMinValue.Text = "0.5"
            form.ntbSegments.Text = "2"
            form.ntbScale.Text = "4"
            form.btnApply.PerformClick()
            radial = form.Chart1.Series("Radial")
            Assert.Equal({2.0, 3.0}, radial.Points.Select(Function(p) p.YValues(0)))
            Assert.Equal(2, AppMy.Settings.AnalysisDistributions)
            Assert.Contains("Particle Velocity Distributions", form.Chart1.Titles(0).Text)
        End Using
        ' Disposed here, on this thread: Mono's finalizer fails on a form's ToolStripTextBox.
        AppMy.MyProject.Forms.Analyze = Nothing
    End Sub

    <Fact>
    Public Sub DistributionRefusesAnInvalidMinimumSegmentsOrScale()
        SetRecord()
        Using closer As New ModalCloser, form As New AmplitudeDistribution With {.ppv = 4}
            form.Show()
            For Each entry In {({"-1", "3", "4"}, "The minimum value must not be less than zero."),
                               ({"1", "0", "4"}, "The number of segments must be greater than zero."),
                               ({"1", "3", "0"}, "The scale value must be greater than zero.")}
                form.ntbMinValue.Text = entry.Item1(0)
                form.ntbSegments.Text = entry.Item1(1)
                form.ntbScale.Text = entry.Item1(2)
                form.btnApply.PerformClick()
                Application.DoEvents()
                Assert.Contains(entry.Item2, closer.AllText)
            Next
            ' Nothing was redrawn: still the four ranges of the start.
            Assert.Equal(4, form.Chart1.Series("Radial").Points.Count)
            Assert.Equal(4, AppMy.Settings.AnalysisDistributions)
        End Using
        AppMy.MyProject.Forms.Analyze = Nothing
    End Sub

    ''' <summary>
    ''' A histogram's distribution counts the peaks of its intervals, not the samples of a waveform
    ''' shown before it.
    ''' </summary>
    <Fact>
    Public Sub DistributionOfAHistogramCountsItsIntervals()
        SetRecord()
        AppMy.Settings.HIShowRadial = True : AppMy.Settings.HIShowVertical = False : AppMy.Settings.HIShowTransverse = False
        sharedVariables.summary("Type") = "Histogram"
        Dim intervals(7, 4) As Single
        For Each peak In {(0, 0.5F), (1, 1.5F), (2, 2.5F), (3, 3.5F), (4, 3.9F)}
            intervals(1, peak.Item1) = peak.Item2
        Next
        sharedVariables.histogram = intervals
        sharedVariables.windowLeft = 0
        sharedVariables.windowRight = 4
        Using form As New AmplitudeDistribution With {.ppv = 4}
            form.Show()
            ' Minimum 0.8 and four ranges up to 4: 0.5 falls outside.
            Assert.Equal({1.0, 0.0, 1.0, 2.0}, form.Chart1.Series("Radial").Points.Select(Function(p) p.YValues(0)))
        End Using
        AppMy.MyProject.Forms.Analyze = Nothing
    End Sub

    ''' <summary>The distribution chart prints, still prints after a preview, and saves as PDF.</summary>
    <Fact>
    Public Sub DistributionPrintsAfterPreviewAndSavesAsPdf()
        SetRecord()
        AppMy.Settings.DistributionLandscape = False
        Dim folder As String = NewTestFolder()
        Dim previews As Integer = 0
        Using form As New AmplitudeDistribution With {.ppv = 4}, closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                                                                          If TypeOf f IsNot PrintPreviewDialog Then Return ReviewDialogs.Accept(f, folder)
                                                                                                                          previews = ReviewDialogs.ClosePreview(f)
                                                                                                                          Return True
                                                                                                                      End Function)
            form.Show()
            form.tsbPreview.PerformClick()
            Dim start As Date = Now
            form.tsbPrint.PerformClick()
            Assert.Equal(1, PrintedPages(start))
            form.tsbPDF.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        AppMy.MyProject.Forms.Analyze = Nothing
        Assert.Equal(1, previews)
        Assert.Equal(1, PdfPages(Path.Combine(folder, "UM1234_0007 Distribution.pdf")))
        Directory.Delete(folder, True)
    End Sub
End Class
