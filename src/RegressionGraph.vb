' Shows the pairs (Ds(i), PPV(i)) as a scatter on a Chart, with a fitted power-law curve
' intercept·x^slope, optional dashed bound curves and a text box of fit values, and lets the user
' print it or save it as a PDF. getAxes works out axis limits from the data and stores them in
' My.Settings when auto-scaling is on. drawGraph then rebuilds the whole chart from those
' settings, so every redraw path calls getAxes before drawGraph. Printing and PDF export both go
' through printChart, which paints the chart into a margin-bounded rectangle on a Graphics. The
' print path passes the PrintDocument and its event args, while the PDF path passes Nothing for
' both and draws into a bitmap.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Public Class RegressionGraph
    ''' <summary>
    ''' WithEvents binds docToPrint_PrintPage to this document. The same document is reused by
    ''' preview, print and page setup, so an orientation set on it carries over to all three.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' Stays Nothing until the headings dialog returns OK; while Nothing, the chart title is only
    ''' "Regression Graph".
    ''' </summary>
    Dim heading As String
    Private Sub RegressionGraph_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' With zero margins, MarginBounds spans the whole page, so printChart receives the full
        ' page size and subtracts the margins stored in My.Settings itself.
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.RegressionGraphLandscape
        End With
        ' Must run before drawGraph, which reads the axis limits that getAxes writes into
        ' My.Settings.
        getAxes()
        drawGraph() 'draw the graph
    End Sub
    ''' <summary>
    ''' Changes limits only for an axis whose auto-scale setting is on; otherwise the stored limits
    ''' are used unchanged. Log mode stores decade exponents, while linear mode stores 0 and the
    ''' next power of ten above the largest value. The values are held in memory, and any later
    ''' My.Settings.Save, such as the one in page setup, writes them out too.
    ''' </summary>
    Private Sub getAxes()
        If My.Settings.RegressionXAxisAutoScale Then
            Dim xmin As Single = 9999999
            Dim xmax As Single = 0
            For i As Integer = 0 To Ds.Count - 1
                xmin = Min(xmin, Ds(i))
                xmax = Max(xmax, Ds(i))
            Next
            If My.Settings.RegressionAxisLog Then
                ' Example: xmin 35 first passes at i = 2, so the minimum exponent is 1 and the
                ' axis starts at 10. xmax 420 passes at j = 3, so the axis ends at 1000. A value
                ' of exactly 100 gives a minimum exponent of 2. If no exponent up to 10 passes,
                ' the setting keeps its old value.
                For i As Integer = 0 To 10
                    If 10 ^ i > xmin Then
                        My.Settings.RegressionXAxisLogMinimum = i - 1
                        Exit For
                    End If
                Next
                For j As Integer = 0 To 10
                    If 10 ^ j > xmax Then
                        My.Settings.RegressionXAxisLogMaximum = j
                        Exit For
                    End If
                Next
            Else
                ' Example: xmax 420 gives Log10 ≈ 2.62, Int 2, and a maximum of 10^3 = 1000. An
                ' xmax of exactly 1000 gives 10^4.
                My.Settings.RegressionXAxisMinimum = 0
                My.Settings.RegressionXAxisMaximum = 10 ^ (Int(Log10(xmax)) + 1)
            End If
        End If
        If My.Settings.RegressionYAxisAutoScale Then
            Dim ymin As Single = 99999
            Dim ymax As Single = 0
            ' PPV is read at the same indices as Ds, so it must hold at least Ds.Count entries.
            For i As Integer = 0 To Ds.Count - 1
                ymin = Min(ymin, PPV(i))
                ymax = Max(ymax, PPV(i))
            Next
            If My.Settings.RegressionAxisLog Then
                ' Starting at -10 lets values below 1 get negative exponents. Example: ymin 0.3
                ' first passes at i = 0, giving a minimum exponent of -1 (0.1); ymax 25 gives 2
                ' (100).
                For i As Integer = -10 To 10
                    If 10 ^ i > ymin Then
                        My.Settings.RegressionYAxisLogMinimum = i - 1
                        Exit For
                    End If
                Next
                For j As Integer = -10 To 10
                    If 10 ^ j > ymax Then
                        My.Settings.RegressionYAxisLogMaximum = j
                        Exit For
                    End If
                Next
            Else
                My.Settings.RegressionYAxisMinimum = 0
                My.Settings.RegressionYAxisMaximum = 10 ^ (Int(Log10(ymax)) + 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts by clearing series, legends, annotations and titles, because each redraw adds them
    ''' again under the same names and later code looks them up by name or by index 0.
    ''' </summary>
    Private Sub drawGraph()
        Chart1.Series.Clear() 'Clear the chart of old lines
        Chart1.Legends.Clear()
        Chart1.Annotations.Clear()
        Chart1.Titles.Clear()
        Chart1.Titles.Add("NewTitle")
        Chart1.Titles(0).Font = New Font("MS Sans Serif", 12, FontStyle.Bold)
        Chart1.Titles(0).Text = ""
        If Not IsNothing(heading) Then
            Chart1.Titles(0).Text = heading & vbNewLine
        End If
        Chart1.Titles(0).Text += "Regression Graph"
        ' "None" puts every point into one series named after channel. "Group Name" and "Blast ID"
        ' make one series per entry of groups, named "grp - channel", holding the rows whose
        ' GroupName or BlastID equals that entry. Any other groupBy value adds no data series.
        If groupBy = "None" Then
            Chart1.Series.Add(channel)
            With Chart1.Series(channel)
                .ChartType = DataVisualization.Charting.SeriesChartType.Point
                .Font = New Font("MS Sans Serif", 10)
            End With
            For i As Integer = 0 To Ds.Count - 1
                Chart1.Series(channel).Points.AddXY(Ds(i), PPV(i))
            Next
        ElseIf groupBy = "Group Name" Then
            For Each grp In groups
                Chart1.Series.Add(grp & " - " & channel)
                With Chart1.Series(grp & " - " & channel)
                    .Item("PixelPointWidth") = 2
                    .ChartType = DataVisualization.Charting.SeriesChartType.Point
                    .Font = New Font("MS Sans Serif", 10)
                End With
                For i As Integer = 0 To Ds.Count - 1
                    ' Rows whose group value is DBNull are left out of every series.
                    If Not IsDBNull(GroupName(i)) Then
                        If GroupName(i) = grp Then Chart1.Series(grp & " - " & channel).Points.AddXY(Ds(i), PPV(i))
                    End If
                Next
            Next
        ElseIf groupBy = "Blast ID" Then
            For Each grp In groups
                Chart1.Series.Add(grp & " - " & channel)
                With Chart1.Series(grp & " - " & channel)
                    .ChartType = DataVisualization.Charting.SeriesChartType.Point
                    .Font = New Font("MS Sans Serif", 10)
                End With
                For i As Integer = 0 To Ds.Count - 1
                    If Not IsDBNull(BlastID(i)) Then
                        If BlastID(i) = grp Then Chart1.Series(grp & " - " & channel).Points.AddXY(Ds(i), PPV(i))
                    End If
                Next
            Next
        End If
        ' In log mode the stored limits are exponents, hence 10^ them. On a log axis, a minor
        ' interval of 1 means one tick per power of the base. An Interval of 0 leaves label
        ' spacing to the chart.
        With Chart1.ChartAreas(0)
            .AxisX.IsLogarithmic = My.Settings.RegressionAxisLog
            .AxisX.Interval = 0
            If My.Settings.RegressionAxisLog Then
                .AxisX.LogarithmBase = 10
                .AxisX.Minimum = 10 ^ My.Settings.RegressionXAxisLogMinimum
                .AxisX.Maximum = 10 ^ My.Settings.RegressionXAxisLogMaximum
                .AxisX.MinorTickMark.Interval = 1
            Else
                .AxisX.Minimum = My.Settings.RegressionXAxisMinimum
                .AxisX.Maximum = My.Settings.RegressionXAxisMaximum
                .AxisX.MinorTickMark.Interval = 0
            End If
            With .AxisX
                .MajorTickMark.Enabled = My.Settings.RegressionXAxisShowMajorTick
                .MinorTickMark.Enabled = My.Settings.RegressionXAxisShowMinorTick
                .MajorGrid.Enabled = My.Settings.RegressionXAxisShowMajorGrid
                .MinorGrid.Enabled = My.Settings.RegressionXAxisShowMinorGrid
                .Title = "Scaled Distance, Distance/SQRT(Charge)"
                .TitleAlignment = StringAlignment.Center
            End With
            .AxisY.IsLogarithmic = My.Settings.RegressionAxisLog
            .AxisY.Interval = 0
            If My.Settings.RegressionAxisLog Then
                .AxisY.LogarithmBase = 10
                .AxisY.Minimum = 10 ^ My.Settings.RegressionYAxisLogMinimum
                .AxisY.Maximum = 10 ^ My.Settings.RegressionYAxisLogMaximum
                .AxisY.MinorTickMark.Interval = 1
            Else
                .AxisY.Minimum = My.Settings.RegressionYAxisMinimum
                .AxisY.Maximum = My.Settings.RegressionYAxisMaximum
                .AxisY.MinorTickMark.Interval = 0
            End If
            With .AxisY
                .MajorTickMark.Enabled = My.Settings.RegressionYAxisShowMajorTick
                .MinorTickMark.Enabled = My.Settings.RegressionYAxisShowMinorTick
                .MajorGrid.Enabled = My.Settings.RegressionYAxisShowMajorGrid
                .MinorGrid.Enabled = My.Settings.RegressionYAxisShowMinorGrid
                .Title = channel
                .TitleAlignment = StringAlignment.Center
                .TextOrientation = TextOrientation.Rotated270
            End With
        End With
        ' The curve is evaluated at each integer x from the X-axis minimum to its maximum, as
        ' intercept·x^slope. Example: intercept 1000, slope -1.5, x 100 gives 1000·0.001 = 1. x =
        ' 0 is skipped, which covers the linear minimum of 0 and a log minimum of 10^-1 rounded to
        ' 0.
        Chart1.Series.Add("Mean")
        Chart1.Legends.Add("Mean")
        Chart1.Legends("Mean").Font = New Font("MS Sans Serif", 10)
        If My.Settings.RegressionAxisLog Then
            For i As Integer = 10 ^ My.Settings.RegressionXAxisLogMinimum To 10 ^ My.Settings.RegressionXAxisLogMaximum
                If i > 0 Then Chart1.Series("Mean").Points.AddXY(i, intercept * i ^ slope)
            Next
        Else
            For i As Integer = My.Settings.RegressionXAxisMinimum To My.Settings.RegressionXAxisMaximum
                If i > 0 Then Chart1.Series("Mean").Points.AddXY(i, intercept * i ^ slope)
            Next
        End If
        Chart1.Series("Mean").Color = Color.DarkGreen
        Chart1.Series("Mean").ChartType = SeriesChartType.Spline
        ' The bound curves reuse the mean's slope with lowerCI or upperCI in place of intercept,
        ' so on log axes they run parallel to the mean line.
        If ci > 0 Then
            Chart1.Series.Add("LowerCI")
            Chart1.Legends.Add("LowerCI")
            Chart1.Legends("LowerCI").Font = New Font("MS Sans Serif", 10)
            If My.Settings.RegressionAxisLog Then
                For i As Integer = 10 ^ My.Settings.RegressionXAxisLogMinimum To 10 ^ My.Settings.RegressionXAxisLogMaximum
                    If i > 0 Then Chart1.Series("LowerCI").Points.AddXY(i, lowerCI * i ^ slope)
                Next
            Else
                For i As Integer = My.Settings.RegressionXAxisMinimum To My.Settings.RegressionXAxisMaximum
                    If i > 0 Then Chart1.Series("LowerCI").Points.AddXY(i, lowerCI * i ^ slope)
                Next
            End If
            Chart1.Series("LowerCI").Color = Color.DarkRed
            Chart1.Series("LowerCI").ChartType = SeriesChartType.Spline
            Chart1.Series("LowerCI").BorderDashStyle = ChartDashStyle.Dash
            Chart1.Series.Add("UpperCI")
            Chart1.Legends.Add("UpperCI")
            Chart1.Legends("UpperCI").Font = New Font("MS Sans Serif", 10)
            If My.Settings.RegressionAxisLog Then
                For i As Integer = 10 ^ My.Settings.RegressionXAxisLogMinimum To 10 ^ My.Settings.RegressionXAxisLogMaximum
                    If i > 0 Then Chart1.Series("UpperCI").Points.AddXY(i, upperCI * i ^ slope)
                Next
            Else
                For i As Integer = My.Settings.RegressionXAxisMinimum To My.Settings.RegressionXAxisMaximum
                    If i > 0 Then Chart1.Series("UpperCI").Points.AddXY(i, upperCI * i ^ slope)
                Next
            End If
            Chart1.Series("UpperCI").Color = Color.DarkRed
            Chart1.Series("UpperCI").ChartType = SeriesChartType.Line
            Chart1.Series("UpperCI").BorderDashStyle = ChartDashStyle.Dash
        End If
        ' The format codes give G4 = four significant digits, F3 = three decimals and P = percent.
        ' The two bound lines appear in the text even when ci is not positive.
        Using ann As New TextAnnotation
            With ann
                .Alignment = ContentAlignment.MiddleRight
                .Text = "Equation: PPV = I(SD)^Slope" & vbCrLf
                .Text += "Mean Intercept: " & intercept.ToString("G4") & vbCrLf
                .Text += "Slope: " & slope.ToString("F3") & vbCrLf
                .Text += "Correlation: " & cc.ToString("P") & vbCrLf
                .Text += "Lower " & ci & "% CI Intercept: " & lowerCI.ToString("G4") & vbCrLf
                .Text += "Upper " & ci & "% CI Intercept: " & upperCI.ToString("G4")

            End With
            Chart1.Annotations.Add(ann)
        End Using
        ' Annotations(0) is this box, since the collection was cleared at the start. Anchoring it
        ' to the axes puts X and Y in data units. Examples: a linear X axis 0–1000 gives X = 600;
        ' a log X axis 10–1000 gives 10^(3·(3+1)/5) = 10^2.4 ≈ 251. Y is always 75% of the Y
        ' maximum.
        With Chart1.Annotations(0)
            .Font = New Font("MS Sans Serif", 10)
            .AxisX = Chart1.ChartAreas(0).AxisX
            .AxisY = Chart1.ChartAreas(0).AxisY
            .Y = 0.75 * Chart1.ChartAreas(0).AxisY.Maximum
            If My.Settings.RegressionAxisLog Then
                .X = 10 ^ ((3 * (Log10(Chart1.ChartAreas(0).AxisX.Maximum) + Log10(Chart1.ChartAreas(0).AxisX.Minimum))) / 5)
            Else
                .X = (3 * (Chart1.ChartAreas(0).AxisX.Maximum + Chart1.ChartAreas(0).AxisX.Minimum)) / 5
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the stored margins and orientation into the PageSetup form and writes them back only
    ''' on OK. My.Settings.Save persists every setting, including axis limits set by getAxes.
    ''' Orientation is copied to docToPrint whatever the dialog result. Disposing the default form
    ''' instance means the next use gets a fresh one.
    ''' </summary>
    Private Sub tsbPageSetup_Click(sender As System.Object, e As System.EventArgs) Handles tsbPageSetup.Click
        PageSetup.leftMargin = My.Settings.RegressionMarginLeft
        PageSetup.rightMargin = My.Settings.RegressionMarginRight
        PageSetup.topMargin = My.Settings.RegressionMarginTop
        PageSetup.bottomMargin = My.Settings.RegressionMarginBottom
        PageSetup.landscape = My.Settings.RegressionGraphLandscape
        PageSetup.fit = False
        PageSetup.setupForm()
        If PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.RegressionMarginBottom = PageSetup.bottomMargin
            My.Settings.RegressionMarginLeft = PageSetup.leftMargin
            My.Settings.RegressionMarginRight = PageSetup.rightMargin
            My.Settings.RegressionMarginTop = PageSetup.topMargin
            My.Settings.RegressionGraphLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()
    End Sub

    ''' <summary>
    ''' getAxes and drawGraph re-read all their inputs, so the redraw picks up whatever the
    ''' parameters dialog changed.
    ''' </summary>
    Private Sub tsbModify_Click(sender As System.Object, e As System.EventArgs) Handles tsbModify.Click
        RegressionGraphParameters.ShowDialog()
        RegressionGraphParameters.Dispose()
        getAxes()
        drawGraph()
    End Sub
    Private Sub tsbPreview_Click(sender As System.Object, e As System.EventArgs) Handles tsbPreview.Click
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using pvw As New PrintPreviewDialog
            pvw.Document = docToPrint
            pvw.WindowState = FormWindowState.Maximized
            pvw.ShowDialog()
        End Using
        docToPrint.PrintController = controller
    End Sub

    ''' <summary>
    ''' Giving the dialog the document makes the chosen printer apply to docToPrint's printer
    ''' settings; Print then raises PrintPage.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrint.Click
        Using pDlg As New PrintDialog
            pDlg.Document = docToPrint
            If pDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' HasMorePages is never set, so each print or preview produces a single page.
    ''' </summary>
    Private Sub docToPrint_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        printChart(e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.RegressionMarginLeft, My.Settings.RegressionMarginTop, My.Settings.RegressionMarginRight, My.Settings.RegressionMarginBottom, docToPrint)
    End Sub
    ''' <summary>
    ''' Shared by printing (e and document given) and PDF export (both Nothing). Margins and sizes
    ''' arrive in the units of the caller's Graphics. The margins are turned into a rectangle whose
    ''' right and bottom edges are width − rightMargin and height − bottomMargin.
    ''' </summary>
    Private Sub printChart(e As System.Drawing.Printing.PrintPageEventArgs, g As System.Drawing.Graphics, width As Integer, height As Integer, leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer, docToPrint As System.Drawing.Printing.PrintDocument)
        ' Runs before width and height are reduced, so the footer is placed against the full area.
        drawFooter(g, (leftMargin + width) / 2, height) 'draw the footer before the image size definition
        Dim resolution As Single = 1
        ' With no document, the target is a bitmap, so the margins are scaled by ImageResolution
        ' to match its pixel size.
        If docToPrint Is Nothing Then
            resolution = My.Settings.ImageResolution
            leftMargin *= resolution
            topMargin *= resolution
            rightMargin *= resolution
            bottomMargin *= resolution
        Else
            ' A printer Graphics has its origin at the printable corner, so left and top move back
            ' by the hard margin and right and bottom grow by it. Example: margins 50, hard margin
            ' 25, width 850 give left 25, right 75, width 775 and a rectangle width of 750.
            leftMargin -= docToPrint.DefaultPageSettings.HardMarginX
            topMargin -= docToPrint.DefaultPageSettings.HardMarginY
            rightMargin += docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin += docToPrint.DefaultPageSettings.HardMarginY
        End If
        width = width - rightMargin
        height = height - bottomMargin
        If My.Settings.UseLogo And Not IsNothing(My.Settings.LogoPath) Then drawLogo(g, width, height, resolution, docToPrint)
        Dim printArea As New Rectangle(leftMargin, topMargin, width - leftMargin, height - topMargin)
        ' PageUnit is switched to pixels, so the rectangle is converted from hundredths of an inch
        ' by the integer factor DPI/100 (600 dpi → 6). Series border widths get the same factor so
        ' lines keep their printed thickness, and are divided back afterwards so the on-screen
        ' chart is unchanged.
        If Not IsNothing(e) Then
            e.Graphics.PageUnit = GraphicsUnit.Pixel
            printArea.Width *= CInt(e.Graphics.DpiX / 100)
            printArea.Height *= CInt(e.Graphics.DpiY / 100)
            printArea.X *= CInt(e.Graphics.DpiX / 100)
            printArea.Y *= CInt(e.Graphics.DpiY / 100)
            For Each ser In Chart1.Series
                ser.BorderWidth *= CInt(e.Graphics.DpiX / 100)
            Next
        End If
        Chart1.Printing.PrintPaint(g, printArea)
        If Not IsNothing(e) Then
            For Each ser In Chart1.Series
                ser.BorderWidth /= CInt(e.Graphics.DpiX / 100)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Renders the chart into a bitmap, embeds it as an image on a single PDF page, and saves that
    ''' to the chosen file.
    ''' </summary>
    Private Sub tsbPDF_Click(sender As System.Object, e As System.EventArgs) Handles tsbPDF.Click
        Try
            Using dlg As New SaveFileDialog
                With dlg
                    .Title = "Save Regression Graph as PDF."
                    .Filter = "PDF Files|*.pdf"
                    .FileName = "Regression"
                    .DefaultExt = "pdf"
                    If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    Dim width As Integer
                    Dim height As Integer
                    Dim img As Bitmap = Nothing
                    ' img is used right after this call, so setImageData is relied on to supply
                    ' the bitmap along with width and height.
                    setImageData(width, height, img, docToPrint)
                    Using g As Graphics = Graphics.FromImage(img)
                        Dim pdf As New PdfSharp.Pdf.PdfDocument
                        g.Clear(Color.White)
                        Dim pdfPageTop As New PdfSharp.Pdf.PdfPage
                        pdf.Pages.Add(pdfPageTop)
                        If My.Settings.RegressionGraphLandscape Then
                            pdfPageTop.Orientation = PdfSharp.PageOrientation.Landscape
                        Else
                            pdfPageTop.Orientation = PdfSharp.PageOrientation.Portrait
                        End If
                        ' Passing Nothing for both e and the document selects printChart's bitmap
                        ' branch: margins are scaled by ImageResolution and no DPI scaling is
                        ' applied.
                        printChart(Nothing, g, width, height, My.Settings.RegressionMarginLeft, My.Settings.RegressionMarginTop, My.Settings.RegressionMarginRight, My.Settings.RegressionMarginBottom, Nothing)
                        Dim xgr As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(pdfPageTop)
                        Dim imgStream As New System.IO.MemoryStream
                        img.Save(imgStream, System.Drawing.Imaging.ImageFormat.Bmp)
                        ' The stream must be rewound after saving, or XImage would read from its
                        ' end.
                        imgStream.Position = 0
                        Dim imgX As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(imgStream)
                        ' The image is stretched to fill the whole page, whatever the bitmap's
                        ' proportions.
                        xgr.DrawImage(imgX, 0, 0, pdfPageTop.Width, pdfPageTop.Height)
                        pdf.Save(dlg.FileName)
                        pdf.Close()
                    End Using
                    img.Dispose()
                End With
            End Using
        Catch ex As Exception
            ' Any failure in the dialog, rendering or saving ends up here with only a message box.
            MessageBox.Show(ex.Message, "Program Error - RegressionGraph.tsbPDF.click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The axes and chart are rebuilt only on OK, so that the new heading replaces the title;
    ''' Cancel keeps the current heading.
    ''' </summary>
    Private Sub tsbHeadings_Click(sender As Object, e As EventArgs) Handles tsbHeadings.Click
        AddHeadings.Text = "Supply Headings for Regression Graph"
        If AddHeadings.ShowDialog = DialogResult.OK Then
            heading = AddHeadings.tbHeadings.Text
            getAxes()
            drawGraph()
        End If
        AddHeadings.Dispose()
    End Sub
End Class
