' Shows how often a record's peak velocities fall in each of a set of equal velocity ranges, as a
' 3D bar chart, and sends that chart to a printer, a print preview or a PDF file. drawChart reads
' the display flags, builds the title and adds one series per shown channel through doOrder and
' addSeries. Each series takes its counts from getDistributions, which gathers amplitudes from the
' waveform or histogram data inside the current window and sorts them into ranges between the
' minimum value and the scale. addSeries labels the bars with the same range edges. Printing,
' preview and PDF export all place the chart through printChart, inside the stored distribution
' margins.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.IO.Path
Imports System.Drawing.Graphics

Public Class AmplitudeDistribution
    ''' <summary>
    ''' Show flags for the first three channel rows; getValues reloads them from the waveform or
    ''' histogram settings on every redraw, and doOrder reads them.
    ''' </summary>
    Private showR As Boolean
    Private showV As Boolean
    Private showT As Boolean
    ''' <summary>
    ''' The same flags for the second set of channel rows, which doOrder also gates on the record
    ''' having more than four channels.
    ''' </summary>
    Private showR2 As Boolean
    Private showV2 As Boolean
    Private showT2 As Boolean
    ''' <summary>
    ''' Top of the velocity scale. getValues copies it into the scale box on every redraw, so a
    ''' typed scale survives only after btnApply has parsed it into this field.
    ''' </summary>
    Public ppv As Single

    ''' <summary>
    ''' Shared by printing and preview, and handed to setImageData for PDF export; its PrintPage
    ''' event is handled by docToPrint_PrintPage.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument()

    Private Sub AmplitudeDistribution_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Zero margins make MarginBounds cover the whole page, so printChart works from full page
        ' sizes and applies the stored distribution margins itself.
        docToPrint.OriginAtMargins = False

        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.DistributionLandscape
        End With
        ntbSegments.Text = My.Settings.AnalysisDistributions
        drawChart()
    End Sub

    ''' <summary>
    ''' Validates all three inputs before anything is stored, so a rejected entry leaves the saved
    ''' range count and the chart unchanged.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Dim minValue As Single
        If Not Single.TryParse(ntbMinValue.Text, minValue) OrElse minValue < 0 Then
            MessageBox.Show("The minimum value must not be less than zero.", "Minimum Value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Non-integer text and values below one get the same message.
        If Integer.TryParse(ntbSegments.Text, Nothing) = False Then
            MessageBox.Show("The number of segments must be greater than zero.", "Number of Segments", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Integer.Parse(ntbSegments.Text) < 1 Then
            MessageBox.Show("The number of segments must be greater than zero.", "Number of Segments", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The scale is parsed straight into ppv, which is what getValues shows on the next redraw.
        If Single.TryParse(ntbScale.Text, ppv) = False Then
            MessageBox.Show("The scale value must be greater than zero.", "Scale Value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Single.Parse(ntbScale.Text) <= 0 Then
            MessageBox.Show("The scale value must be greater than zero.", "Scale Value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only the range count is persisted; the minimum and scale stay in the text boxes.
        My.Settings.AnalysisDistributions = CInt(ntbSegments.Text)
        My.Settings.Save()
        drawChart()
    End Sub

    Private Sub getValues()
        ' Waveform records use the WF display flags and every other type uses the HI ones.
        If summary("Type") = "Waveform" Then
            showR = My.Settings.WFShowRadial
            showV = My.Settings.WFShowVertical
            showT = My.Settings.WFShowTransverse
            showR2 = My.Settings.WFShowRadial2
            showV2 = My.Settings.WFShowVertical2
            showT2 = My.Settings.WFShowTransverse2
        Else
            showR = My.Settings.HIShowRadial
            showV = My.Settings.HIShowVertical
            showT = My.Settings.HIShowTransverse
            showR2 = My.Settings.HIShowRadial2
            showV2 = My.Settings.HIShowVertical2
            showT2 = My.Settings.HIShowTransverse2
        End If
        ntbScale.Text = ppv
        ' A minimum is derived only when the box is empty. With scale 10 and 4 ranges it becomes
        ' 10 / 5 = 2, formatted with the seismic precision.
        If ntbMinValue.TextLength = 0 Then
            Dim startValue As Single = ntbScale.Text / (My.Settings.AnalysisDistributions + 1)
            ntbMinValue.Text = startValue.ToString(My.Settings.SeismicPrecision)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch, so every setting or input change is shown by calling this
    ''' again; any exception is reported in a message box rather than passed up.
    ''' </summary>
    Public Sub drawChart()
        Try
            getValues()

            With Chart1
                .Titles.Clear()     'Reset Chart titles
                .ChartAreas.Clear()     'Reset Chart areas
                .ChartAreas.Add("Chart")
                .Series.Clear()     'Reset series
                .ChartAreas("Chart").AxisY.MajorGrid.Enabled = False
                .ChartAreas("Chart").AxisX.MajorGrid.Enabled = False
                .ChartAreas("Chart").AxisX.MajorTickMark.Interval = 1
                .ChartAreas("Chart").AxisX.MajorGrid.Interval = My.Settings.AnalysisDistributions
                .ChartAreas("Chart").AxisX.Title = "Velocity Range"
                .ChartAreas("Chart").AxisY.Title = "Occurrences"
                .ChartAreas("Chart").Area3DStyle.Enable3D = True

                Dim Title As Title = .Titles.Add("ChartTitle")
                Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Bold)
                If summary("RecordHeadings") IsNot Nothing Then
                    Title.Text = summary("RecordHeadings")
                Else
                    Title.Text = ""
                End If
                ' The AM/PM setting uses the culture's general date and time, and any other
                ' setting uses the short date with a 24-hour clock.
                If My.Settings.TimeFormat = "AM/PM" Then
                    Title.Text += vbCrLf & Analyze.tstbRecord.Text & Space(5) & "Event: " & summary("EventNumber") & Space(5) & "Date: " & CDate(summary("RecordDate")).ToString("G")
                Else
                    Title.Text += vbCrLf & Analyze.tstbRecord.Text & Space(5) & "Event: " & summary("EventNumber") & Space(5) & "Date: " & CDate(summary("RecordDate")).ToString("d") & " " & CDate(summary("RecordDate")).ToString("HH:mm:ss")
                End If
                Title.Text += vbCrLf & "Particle Velocity Distributions"
                ' With more than one channel, series are added in the order of the ten channel
                ' settings, so that order is also the series order on the chart; a single-channel
                ' record draws wave row 0.
                If summary("Channels") > 1 Then
                    doOrder(My.Settings.Channel1)
                    doOrder(My.Settings.Channel2)
                    doOrder(My.Settings.Channel3)
                    doOrder(My.Settings.Channel4)
                    doOrder(My.Settings.Channel5)
                    doOrder(My.Settings.Channel6)
                    doOrder(My.Settings.Channel7)
                    doOrder(My.Settings.Channel8)
                    doOrder(My.Settings.Channel9)
                    doOrder(My.Settings.Channel10)
                Else
                    addSeries("SingleChannel", "Data", 0)
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - AmplitudeDistribution.drawChart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a channel label to its wave row (R 1, V 2, T 3, R #2 5, V #2 6, T #2 7) when that
    ''' channel's flag is set. A label that matches none of these adds nothing.
    ''' </summary>
    Private Sub doOrder(ByVal channel As String)
        If channel = "Radial #1" And showR = True Then
            addSeries("Radial", "R", 1)
        ElseIf channel = "Vertical #1" And showV = True Then
            addSeries("Vertical ", "V", 2)
        ElseIf channel = "Transverse #1" And showT = True Then
            addSeries("Transverse", "T", 3)
        ElseIf channel = "Radial #2" And showR2 = True And summary("Channels") > 4 Then
            addSeries("Radial2", "R #2", 5)
        ElseIf channel = "Vertical #2" And showV2 = True And summary("Channels") > 4 Then
            addSeries("Vertical2", "V #2", 6)
        ElseIf channel = "Transverse #2" And showT2 = True And summary("Channels") > 4 Then
            addSeries("Transverse2", "T #2", 7)
        End If
    End Sub
    ''' <summary>
    ''' The bar type with a fixed pixel width draws each range as a thin bar. The points are keyed
    ''' by text labels, so the x axis lists the ranges in order instead of scaling them.
    ''' </summary>
    Private Sub addSeries(ByVal seriesName As String, ByVal legend As String, ByVal channel As Integer)

        Chart1.Series.Add(seriesName)
        Chart1.Series(seriesName).LegendText = legend
        Chart1.Series(seriesName).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar

        Dim occurrences() As Integer = getDistributions(channel)

        'Turn bars into lines.
        Dim seriesWidth As Byte = 10

        Chart1.Series(seriesName).Points.Clear()
        Chart1.Series(seriesName).SetCustomProperty("PixelPointWidth", seriesWidth)

        ' If getDistributions failed it returns Nothing, and the series is left with no points.
        If occurrences IsNot Nothing Then
            For i = 1 To My.Settings.AnalysisDistributions
                ' Each label is the upper edge of its range. With minimum 2, scale 10 and 4 ranges
                ' the labels are 4, 6, 8 and 10.
                Dim x As Single = ntbMinValue.Text + (i * (ntbScale.Text - ntbMinValue.Text) / My.Settings.AnalysisDistributions)
                Chart1.Series(seriesName).Points.AddXY(x.ToString(My.Settings.SeismicPrecision), occurrences(i - 1))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns one count per range for the given wave or histogram row. Only values at or above the
    ''' minimum box value are counted, and only samples between windowLeft and windowRight are read.
    ''' </summary>
    Private Function getDistributions(ByVal channel As Integer) As Integer()
        Try
            Dim ampData As New List(Of Single)


            If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Then
                'if waveform or simulation, only use one peak per cycle
                Dim halfcycle As Integer = 0
                Dim k As Integer
                For k = windowLeft To windowRight - 1
                    ' Math.Sign returns 0 for zero, so stepping onto or off a zero sample also
                    ' counts as a crossing.
                    If (wave(channel, k) = 0 And wave(channel, k + 1) <> 0) Or System.Math.Sign(wave(channel, k)) <> System.Math.Sign(wave(channel, k + 1)) Then
                        halfcycle = k   'just to signal new halfcycle starting
                        Dim ampmax As Single = 0
                        Dim kt As Integer
                        ' Scans from just after the crossing to the next sign change while keeping
                        ' the largest absolute sample. The first sample past that change is
                        ' included, and reading kt + 1 means wave must hold the windowRight
                        ' sample.
                        For kt = k + 1 To windowRight - 1
                            ampmax = System.Math.Max(System.Math.Abs(wave(channel, kt)), ampmax)
                            If System.Math.Sign(wave(channel, kt)) <> System.Math.Sign(wave(channel, kt + 1)) Then
                                ampmax = System.Math.Max(System.Math.Abs(wave(channel, kt + 1)), ampmax)
                                If ampmax >= ntbMinValue.Text Then
                                    ampData.Add(ampmax)
                                End If
                                ' Moving k here resumes the outer scan at kt + 2 once Next
                                ' advances it. If no further sign change comes before the window
                                ' ends, that last stretch adds no peak.
                                k = kt + 1
                                Exit For
                            End If
                        Next kt
                    End If
                Next k
            Else
                ' Histogram data is used sample by sample, so every value in the window that
                ' reaches the minimum is counted.
                For i = windowLeft To windowRight
                    If histogram(channel, i) >= ntbMinValue.Text Then
                        ampData.Add(histogram(channel, i))
                    End If
                Next
            End If

            ' One counter per range, starting at zero.
            Dim occurrences(My.Settings.AnalysisDistributions - 1) As Integer

            For Each sngLcl As Single In ampData
                For i = 1 To My.Settings.AnalysisDistributions
                    ' Each value goes into the first range whose upper edge min+i*(scale-min)/N it
                    ' does not exceed. With minimum 0, scale 10 and 5 ranges the edges are 2, 4, 6,
                    ' 8 and 10, so 3.5 counts in the second range. Values above the scale fall in no range.
                    If sngLcl <= ntbMinValue.Text + (i * (ntbScale.Text - ntbMinValue.Text) / My.Settings.AnalysisDistributions) Then
                        occurrences(i - 1) += 1
                        Exit For        'for ea Value, count only once
                    End If
                Next i
            Next

            getDistributions = occurrences

        Catch ex As Exception
            ' After the message, the function ends without a result, so addSeries receives
            ' Nothing.
            MessageBox.Show(ex.Message, "AmplitudeDistribution.getDistributions", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

    End Function
    Private Sub docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' OriginAtMargins is off, so the graphics origin sits at the printable area and the hard
        ' margins are corrected in printChart.
        printChart(e, e.Graphics,
            e.MarginBounds.Width,
            e.MarginBounds.Height,
            My.Settings.DistributionMarginLeft,
            My.Settings.DistributionMarginTop,
            My.Settings.DistributionMarginRight,
            My.Settings.DistributionMarginBottom,
            docToPrint)

    End Sub

    Private Sub printChart(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics,
                           width As Integer, height As Integer,
                           leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer,
                           ByVal docToPrint As System.Drawing.Printing.PrintDocument)
        Dim scale As Single = 1S

        ' The footer is placed from the sizes as passed, before the margins are adjusted below.
        drawFooter(g, (leftMargin + width) / 2, height)

        ' With no print document the target is the export bitmap, so the margins are scaled by the
        ' image resolution. On paper they are shifted by the printer's hard margins instead.
        If docToPrint Is Nothing Then
            scale = My.Settings.ImageResolution
            leftMargin = leftMargin * scale
            topMargin = topMargin * scale
            rightMargin = rightMargin * scale
            bottomMargin = bottomMargin * scale
        Else
            leftMargin = leftMargin - docToPrint.DefaultPageSettings.HardMarginX
            topMargin = topMargin - docToPrint.DefaultPageSettings.HardMarginY
            rightMargin = rightMargin + docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin = bottomMargin + docToPrint.DefaultPageSettings.HardMarginY
        End If

        ' width and height become the right and bottom edges of the chart. For example, with width
        ' 850, a right margin of 50 and a hard margin of 20, the edge is 850 - 70 = 780.
        width = width - rightMargin
        height = height - bottomMargin

        ' The logo is drawn before the chart inside the same edges.
        If My.Settings.UseLogo = True And My.Settings.LogoPath IsNot Nothing Then drawLogo(g, width, height, scale, docToPrint)
        Dim chartPos As New Rectangle(leftMargin, topMargin, width - leftMargin, height - topMargin)
        Chart1.Printing.PrintPaint(g, chartPos)

    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        ' Printing happens only when the dialog is confirmed; the dialog may change the shared
        ' document's printer settings.
        Using psd As New PrintDialog
            psd.Document = docToPrint
            If psd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
    End Sub

    Private Sub tsbPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPreview.Click

        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using ppvw As New PrintPreviewDialog
            ppvw.Document = docToPrint
            ppvw.WindowState = FormWindowState.Maximized
            ppvw.ShowDialog()
        End Using
        ' Restores the controller saved above once the preview closes.
        docToPrint.PrintController = controller
    End Sub
    Private Sub tsbPDF_Click(sender As Object, e As EventArgs) Handles tsbPDF.Click
        ' The default file name is the record name without its extension, followed by "
        ' Distribution".
        Dim strLclFileName As String = Analyze.tstbRecord.Text
        strLclFileName = GetFileNameWithoutExtension(strLclFileName)            'Get Filename without extension

        Dim Width, Height As Integer
        Try
            Using ofdPdfFile As New SaveFileDialog
                With ofdPdfFile
                    .Title = "Save Distribution Graph as PDF."
                    .Filter = "PDF Files|*.pdf"
                    .FileName = strLclFileName & " Distribution"
                    .DefaultExt = "pdf"
                    If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                End With
                ' bmp starts as Nothing and is drawn on right after setImageData, so the export
                ' depends on that call supplying the bitmap and its size.
                Dim bmp As Bitmap = Nothing
                setImageData(Width, Height, bmp, docToPrint)

                Using bmp
                Using GFX As Graphics = Graphics.FromImage(bmp)
                    Dim PDFDoc As New PdfSharp.Pdf.PdfDocument
                    ' The bitmap is cleared to white first so unpainted areas do not show through
                    ' in the PDF.
                    GFX.Clear(Color.White)

                    ' Create an empty page
                    Dim PDFPage As New PdfSharp.Pdf.PdfPage
                    PDFDoc.Pages.Add(PDFPage)

                    If My.Settings.DistributionLandscape = True Then
                        PDFPage.Orientation = PdfSharp.PageOrientation.Landscape
                    Else
                        PDFPage.Orientation = PdfSharp.PageOrientation.Portrait
                    End If
                    ' Passing Nothing as the document makes printChart scale the margins by the
                    ' image resolution instead of applying printer hard margins.
                    printChart(Nothing, GFX,
                           Width,
                           Height,
                           My.Settings.DistributionMarginLeft,
                           My.Settings.DistributionMarginTop,
                           My.Settings.DistributionMarginRight,
                           My.Settings.DistributionMarginBottom,
                           Nothing)
                    Dim XGFX As XGraphics = XGraphics.FromPdfPage(PDFPage)

                    Using MS As New MemoryStream
                    bmp.Save(MS, Imaging.ImageFormat.Bmp)
                    ' The stream is rewound so XImage reads the bitmap from its first byte.
                    MS.Position = 0
                    Dim xImage As XImage = XImage.FromStream(MS)
                    ' The image is stretched to the full page, so the page orientation set above
                    ' decides the aspect ratio.
                    XGFX.DrawImage(xImage, 0, 0, PDFPage.Width, PDFPage.Height)

                    ' Save the document...
                    PDFDoc.Save(ofdPdfFile.FileName)
                    PDFDoc.Close()
                    End Using
                End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - AmplitudeDistribution.tsbPDF.click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the current distribution margins and orientation into the page setup form, and writes
    ''' them back to the settings only when it closes with OK.
    ''' </summary>
    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        PageSetup.leftMargin = My.Settings.DistributionMarginLeft
        PageSetup.rightMargin = My.Settings.DistributionMarginRight
        PageSetup.topMargin = My.Settings.DistributionMarginTop
        PageSetup.bottomMargin = My.Settings.DistributionMarginBottom
        PageSetup.landscape = My.Settings.DistributionLandscape
        PageSetup.fit = False

        PageSetup.setupForm()
        If PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.DistributionMarginBottom = PageSetup.bottomMargin
            My.Settings.DistributionMarginLeft = PageSetup.leftMargin
            My.Settings.DistributionMarginRight = PageSetup.rightMargin
            My.Settings.DistributionMarginTop = PageSetup.topMargin
            My.Settings.DistributionLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        ' Applied after the dialog whatever its result, so the print document follows the form's
        ' landscape value.
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        ' Disposing the default form instance makes the next use of PageSetup start with a new
        ' one.
        PageSetup.Dispose()
    End Sub

End Class
