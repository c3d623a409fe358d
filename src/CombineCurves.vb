''' <summary>
''' Gathers curve data from every record that is selected and marked Okay in ReviewAnalyze's grid,
''' merges it into eight per-channel tables in analysisDT, and draws velocity-vs-frequency curves
''' against a criterion the user picks. A single routine, doPrint, draws for three targets: the
''' on-screen picture box, printed pages and a bitmap saved as PDF. The printDoc and drawFooter
''' arguments tell it which target it is drawing for. The tables, the heading field and My.Settings
''' values (criterion, margins, orientation, channel order) are shared across calls. Load must
''' collect the data before the first draw, and the criterion menu and the headings dialog each
''' redraw the screen image.
''' </summary>
Public Class CombineCurves
    Private WithEvents DocToPrint As New Printing.PrintDocument
    Private heading As String

    Private Sub CombineCurves_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the origin at the page corner and all default margins at zero, doPrint places
        ' everything by its own margin arithmetic, using the saved CombineCurves margins.
        DocToPrint.OriginAtMargins = False
        With DocToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.CombineCurvesLandscape
        End With
        ' The order matters: the menu and the merged tables must exist before setupGraphics draws
        ' the first image.
        getCurves()
        doWork()
        setupGraphics()
    End Sub
    Private Sub getCurves()
        tsbCurves.DropDownItems.Clear()
        For Each row As DataRow In dsCurves.Tables("Titles").Rows
            tsbCurves.DropDownItems.Add(row("Criteria"))
        Next
    End Sub
    Private Sub doWork()
        ' This must run before the loop because the tables in analysisDT collect the curves of
        ' every record. It makes a table per channel of the current record; a selected record
        ' may have a second unit, so there is a table for each of the eight rows.
        initializeAnalysis()
        ' This pads the list to indexes 0 through 7 so that indexes 5 to 7 exist for a second
        ' unit; if Count is already 8 or more, the loop runs zero times. Indexes 0 and 4 are never
        ' merged into below.
        For i As Integer = analysisDT.Count To 7
            analysisDT.Add(New DataTable)
        Next
        For Each row As DataGridViewRow In ReviewAnalyze.dgvRecords.Rows
            If row.Cells("Selected").Value = 1 AndAlso row.Cells("Status").Value.ToString().Contains("Okay") Then
                Dim b() As Byte = My.Computer.FileSystem.ReadAllBytes(row.Cells("Path").Value)
                If getSummary(LCase(row.Cells("Path").Value), b) Then
                    ' The path is lowercased, so the extension test ignores case; the text is
                    ' matched anywhere in the path, and waveform types are tested before histogram
                    ' types.
                    If LCase(row.Cells("Path").Value).Contains(".evt") Or LCase(row.Cells("Path").Value).Contains(".proevt") Or LCase(row.Cells("Path").Value).Contains(".dtb") Then
                        getWaveformData(LCase(row.Cells("Path").Value), b)
                        For i As Integer = 1 To 3
                            analysisDT(i).Merge(curvesAnalysis(i))
                        Next
                        ' Channels 5 to 7 hold the second unit, and they are merged only when the
                        ' record's summary reports more than four channels; otherwise those tables
                        ' keep only what earlier records added.
                        If summary("Channels") > 4 Then
                            For i As Integer = 5 To 7
                                analysisDT(i).Merge(curvesAnalysis(i))
                            Next
                        End If
                    ElseIf LCase(row.Cells("Path").Value).Contains(".hst") Or LCase(row.Cells("Path").Value).Contains(".prohst") Then
                        ' Histogram files go through their own parser and curve tables, but the
                        ' results land in the same analysisDT slots, so waveform and histogram
                        ' records are combined on one chart.
                        getHistogramData(LCase(row.Cells("Path").Value), b)
                        For i As Integer = 1 To 3
                            analysisDT(i).Merge(curvesHstAnalysis(i))
                        Next
                        If summary("Channels") > 4 Then
                            For i As Integer = 5 To 7
                                analysisDT(i).Merge(curvesHstAnalysis(i))
                            Next
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub setupGraphics()
        ' A fresh bitmap is drawn at the picture box size each time. The old image is disposed
        ' only after it is swapped out, so the control never holds a disposed image. On screen, 20
        ' pixels are held back at the bottom, and there is no footer, logo or margin.
        Dim img As New Bitmap(pbCurves.Width, pbCurves.Height)
        Using g As Graphics = Graphics.FromImage(img)
            g.Clear(Color.White)
            doPrint(Nothing, g, pbCurves.Width, pbCurves.Height - 20, 0, 0, 0, 0, False, Nothing)
            Dim oldImage As Image = pbCurves.Image
            pbCurves.Image = img
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End Using
    End Sub
    Private Sub doPrint(e As Printing.PrintPageEventArgs, g As Graphics, pageWidth As Integer, pageHeight As Integer, leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer, drawFooter As Boolean, printDoc As Printing.PrintDocument)
        If drawFooter Then
            ' The footer is centred on the page width before any margin adjustment below changes
            ' these values.
            CommonGraphics.drawFooter(g, (leftMargin + pageWidth) / 2, pageHeight)
        End If
        Dim resolution As Single = 1
        'adjust the margins based on a possible hard margin
        If printDoc Is Nothing Then
            ' Bitmap targets (screen and PDF) scale the margins by the image resolution. For
            ' instance, with a resolution of 2, a left margin of 50 becomes 100 pixels.
            resolution = My.Settings.ImageResolution
            leftMargin *= resolution
            topMargin *= resolution
            rightMargin *= resolution
            bottomMargin *= resolution
        Else
            ' On a printer, the graphics origin sits at the hard margin, so it is taken off the
            ' left and top and added to the right and bottom. For example, with HardMarginX 12 and
            ' side margins of 50, left becomes 38 and right becomes 62.
            leftMargin -= printDoc.DefaultPageSettings.HardMarginX
            topMargin -= printDoc.DefaultPageSettings.HardMarginY
            rightMargin += printDoc.DefaultPageSettings.HardMarginX
            bottomMargin += printDoc.DefaultPageSettings.HardMarginY
        End If
        ' From here on, pageWidth and pageHeight are the right and bottom edges of the drawing
        ' area, and titles are centred at the midpoint of leftMargin and pageWidth.
        pageWidth -= rightMargin
        pageHeight -= bottomMargin

        'add the logo if selected
        If My.Settings.UseLogo And Not My.Settings.LogoPath Is Nothing And drawFooter Then
            drawLogo(g, pageWidth, pageHeight, resolution, printDoc)
        End If

        Using sf As New StringFormat, titleFont As New Font("MS Sans Serif", 11, FontStyle.Bold), blackBrush As New SolidBrush(Color.Black)
            sf.Alignment = StringAlignment.Center
            Dim topOfSection As Single = topMargin
            g.DrawString("Combined Curves", titleFont, blackBrush, (leftMargin + pageWidth) / 2, topOfSection, sf)
            topOfSection += g.MeasureString("I", titleFont).Height
            If Not heading Is Nothing Then
                g.DrawString(heading, titleFont, blackBrush, (leftMargin + pageWidth) / 2, topOfSection, sf)
                topOfSection += g.MeasureString(heading, titleFont).Height
            End If
            ' Apostrophes are doubled so the criterion fits inside a DataTable.Select string
            ' literal; for example, A'B is matched as 'A''B'.
            Dim rows As DataRow() = dsCurves.Tables("Titles").Select("Criteria='" & Replace(My.Settings.WFCurvesSelectedItem, "'", "''") & "'")
            If rows.Length > 0 Then
                g.DrawString("Velocity vs. Frequency (" & rows(0)("Title") & ")", titleFont, blackBrush, (leftMargin + pageWidth) / 2, topOfSection, sf)
            Else
                g.DrawString("Velocity vs. Frequency", titleFont, blackBrush, (leftMargin + pageWidth) / 2, topOfSection, sf)
            End If
            topOfSection += g.MeasureString("I", titleFont).Height
            If rows.Length = 0 Then
                ' The curves are drawn against a criterion: none is drawn until one is chosen
                ' under Selected Curve.
            ElseIf My.Settings.CurvesOnOneChart Then
                drawCurvesTogether(e, g, topOfSection, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
            Else
                Dim channelsToShow As Integer = 3
                ' When the summary has a second radial channel, six sections are reserved instead
                ' of three, and that count goes to each drawCurves call.
                If summary.ContainsKey("MaxR2") Then
                    channelsToShow += 3
                End If
                Dim section As Integer = 0
                ' section is passed ByRef, so each call that actually draws moves the next channel
                ' down one slot. The Channel1 to Channel10 settings therefore set the
                ' top-to-bottom order, and unmatched entries leave no gap.
                drawCurvesOrder(My.Settings.Channel1, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel2, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel3, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel4, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel5, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel6, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel7, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel8, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel9, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
                drawCurvesOrder(My.Settings.Channel10, section, e, g, topOfSection, rightMargin, bottomMargin, leftMargin, topMargin, resolution, channelsToShow, pageHeight, pageWidth)
            End If
        End Using
    End Sub
    Private Sub drawCurvesOrder(ByVal channel As String, ByRef section As Integer, e As Printing.PrintPageEventArgs, g As Graphics, yPoint As Single, rightMargin As Integer, bottomMargin As Integer,
                            leftMargin As Integer, topMargin As Integer, resolution As Single, channelsToShow As Integer, pageHeight As Integer, pageWidth As Integer)
        ' Each label maps to a fixed analysisDT index, 1 to 3 for the first unit and 5 to 7 for
        ' the second. A label that is unknown, or names a second-unit channel the summary lacks,
        ' draws nothing and leaves section unchanged.
        If channel = "Radial #1" Then
            section += 1
            drawCurves(e, g, yPoint, 1, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        ElseIf channel = "Vertical #1" Then
            section += 1
            drawCurves(e, g, yPoint, 2, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        ElseIf channel = "Transverse #1" Then
            section += 1
            drawCurves(e, g, yPoint, 3, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        ElseIf channel = "Radial #2" And summary.ContainsKey("MaxR2") Then
            section += 1
            drawCurves(e, g, yPoint, 5, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        ElseIf channel = "Vertical #2" And summary.ContainsKey("MaxV2") Then
            section += 1
            drawCurves(e, g, yPoint, 6, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        ElseIf channel = "Transverse #2" And summary.ContainsKey("MaxT2") Then
            section += 1
            drawCurves(e, g, yPoint, 7, section, channelsToShow, pageWidth + rightMargin, pageHeight + bottomMargin, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.CurvesStart, My.Settings.CurvesEnd, rightMargin, bottomMargin, resolution)
        End If
    End Sub
    Private Sub tsbCurves_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsbCurves.DropDownItemClicked
        ' The choice is saved before redrawing because doPrint reads the criterion from
        ' My.Settings rather than from the menu.
        My.Settings.WFCurvesSelectedItem = e.ClickedItem.Text
        My.Settings.Save()
        setupGraphics()
    End Sub

    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        ' The dialog is seeded from the saved values, and they are written back only on OK. The
        ' print handler reads the margins from settings, so nothing else needs updating.
        PageSetup.leftMargin = My.Settings.CombineCurvesMarginLeft
        PageSetup.rightMargin = My.Settings.CombineCurvesMarginRight
        PageSetup.topMargin = My.Settings.CombineCurvesMarginTop
        PageSetup.bottomMargin = My.Settings.CombineCurvesMarginBottom
        PageSetup.landscape = My.Settings.CombineCurvesLandscape
        PageSetup.fit = False
        PageSetup.setupForm()
        If PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.CombineCurvesMarginBottom = PageSetup.bottomMargin
            My.Settings.CombineCurvesMarginLeft = PageSetup.leftMargin
            My.Settings.CombineCurvesMarginRight = PageSetup.rightMargin
            My.Settings.CombineCurvesMarginTop = PageSetup.topMargin
            My.Settings.CombineCurvesLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        ' The orientation is copied to the print document here, since Load sets it only once.
        DocToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()
    End Sub

    Private Sub tsbHeadings_Click(sender As Object, e As EventArgs) Handles tsbHeadings.Click
        AddHeadings.Text = "Supply Headings for Combine Curves"
        If AddHeadings.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' heading stays Nothing until a dialog is accepted, and while it is Nothing doPrint
            ' draws no second title line.
            heading = AddHeadings.tbHeadings.Text
            setupGraphics()
        End If
        AddHeadings.Dispose()
    End Sub
    Private Sub DocToPrint_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles DocToPrint.PrintPage
        ' The margin bounds are passed as the page size along with the saved margins. drawFooter
        ' is True, so the footer and logo appear on paper. DocToPrint is passed so doPrint applies
        ' the printer's hard margins, and because HasMorePages is never set, one page is printed.
        doPrint(e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.CombineCurvesMarginLeft, My.Settings.CombineCurvesMarginTop, My.Settings.CombineCurvesMarginRight, My.Settings.CombineCurvesMarginBottom, True, DocToPrint)
    End Sub

    Private Sub tsbPreview_Click(sender As Object, e As EventArgs) Handles tsbPreview.Click
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = DocToPrint.PrintController
        ' The saved controller is put back after the dialog closes, so a later Print runs through
        ' the document's own controller.
        DocToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using dialog As New PrintPreviewDialog
            dialog.Document = DocToPrint
            dialog.WindowState = FormWindowState.Maximized
            dialog.ShowDialog()
        End Using
        DocToPrint.PrintController = controller
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Using dialog As New PrintDialog
            dialog.Document = DocToPrint
            If dialog.ShowDialog() = DialogResult.OK Then
                ' Print raises PrintPage, which draws through DocToPrint_PrintPage.
                DocToPrint.Print()
            End If
        End Using
    End Sub
    Private Sub tsbPDF_Click(sender As Object, e As EventArgs) Handles tsbPDF.Click
        Using dlg As New SaveFileDialog
            With dlg
                .Title = "Save Combined Curves as PDF."
                .Filter = "PDF Files|*.pdf"
                .FileName = "Combined Curves"
                .DefaultExt = "pdf"
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim imageWidth As Integer
                Dim imageHeight As Integer
                Dim bmp As Bitmap = Nothing
                ' bmp starts as Nothing and is used right after this call, so setImageData must
                ' fill in the bitmap and its width and height, taking DocToPrint's settings into
                ' account.
                setImageData(imageWidth, imageHeight, bmp, DocToPrint)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Dim doc As New PdfSharp.Pdf.PdfDocument
                    g.Clear(Color.White)
                    ''          ** code to change the orientation of the page
                    Dim page As New PdfSharp.Pdf.PdfPage
                    doc.Pages.Add(page)
                    ' The orientation is set before XGraphics is created, so page.Width and
                    ' page.Height, used for stretching the image, match the saved orientation.
                    If My.Settings.CombineCurvesLandscape Then
                        page.Orientation = PdfSharp.PageOrientation.Landscape
                    Else
                        page.Orientation = PdfSharp.PageOrientation.Portrait
                    End If

                    'draw the graphic on the pdf page
                    doPrint(Nothing, g, imageWidth, imageHeight, My.Settings.CombineCurvesMarginLeft, My.Settings.CombineCurvesMarginTop, My.Settings.CombineCurvesMarginRight, My.Settings.CombineCurvesMarginBottom, True, Nothing)
                    Dim xGraphics As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Dim mstream As New System.IO.MemoryStream
                    bmp.Save(mstream, Imaging.ImageFormat.Bmp)
                    ' Saving leaves the stream at its end, so it is rewound before PdfSharp reads
                    ' the image back.
                    mstream.Position = 0
                    Dim pdfImage As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(mstream)
                    ' The whole bitmap is stretched over the full page, so its margins become the
                    ' PDF page margins.
                    xGraphics.DrawImage(pdfImage, 0, 0, page.Width, page.Height)

                    'save the pdf
                    doc.Save(.FileName)

                    'clean up
                    doc.Close()
                End Using
                bmp.Dispose()
            End With
        End Using
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
