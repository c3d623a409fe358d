''' <summary>
''' Graphs one peak of every selected record as a bar, in the order of the review grid. The peak
''' shown is the review grid column named by the GraphPeaksData setting.
''' </summary>
Public Class GraphPeaks
    Private WithEvents docToPrint As New Printing.PrintDocument
    Private ReadOnly peakColumns() As String = {"PPV", "Radial", "Vertical", "Transverse", "Acoustic", "PPV2", "Radial2", "Vertical2", "Transverse2", "Acoustic2"}

    Private Sub GraphPeaks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The margins from settings are applied by hand in doPrint, so the page margins are zero.
        docToPrint.OriginAtMargins = False
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.GraphPeaksLandscape
        End With
        ' Only the peak columns that the review grid shows are offered.
        For Each column As String In peakColumns
            If ReviewAnalyze.dgvRecords.Columns(column).Visible Then tsbData.DropDownItems.Add(column)
        Next
        If Not ReviewAnalyze.dgvRecords.Columns(My.Settings.GraphPeaksData).Visible Then My.Settings.GraphPeaksData = "PPV"
        setupGraphics()
    End Sub

    Private Sub setupGraphics()
        Dim img As New Bitmap(pbPeaks.Width, pbPeaks.Height)
        Using g As Graphics = Graphics.FromImage(img)
            g.Clear(Color.White)
            doPrint(g, pbPeaks.Width, pbPeaks.Height - 20, 0, 0, 0, 0, False, Nothing)
            pbPeaks.Image = img
        End Using
    End Sub

    Private Sub doPrint(g As Graphics, pageWidth As Integer, pageHeight As Integer, leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer, drawFooter As Boolean, printDoc As Printing.PrintDocument)
        If drawFooter Then
            CommonGraphics.drawFooter(g, (leftMargin + pageWidth) / 2, pageHeight)
        End If
        Dim resolution As Single = 1
        If printDoc Is Nothing Then
            ' An image: the margins are scaled by the image resolution.
            resolution = My.Settings.ImageResolution
            leftMargin *= resolution
            topMargin *= resolution
            rightMargin *= resolution
            bottomMargin *= resolution
        Else
            ' A page: the origin sits at the printer's hard margin.
            leftMargin -= printDoc.DefaultPageSettings.HardMarginX
            topMargin -= printDoc.DefaultPageSettings.HardMarginY
            rightMargin += printDoc.DefaultPageSettings.HardMarginX
            bottomMargin += printDoc.DefaultPageSettings.HardMarginY
        End If
        pageWidth -= rightMargin
        pageHeight -= bottomMargin

        If My.Settings.UseLogo And Not My.Settings.LogoPath Is Nothing And drawFooter Then
            drawLogo(g, pageWidth, pageHeight, resolution, printDoc)
        End If

        Dim column As DataGridViewColumn = ReviewAnalyze.dgvRecords.Columns(My.Settings.GraphPeaksData)
        Dim titleFont As New Font("MS Sans Serif", 11, FontStyle.Bold)
        Dim labelFont As New Font("MS Sans Serif", 8)
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Dim y As Single = topMargin
            g.DrawString("Peaks of the Selected Records", titleFont, Brushes.Black, (leftMargin + pageWidth) / 2, y, sf)
            y += g.MeasureString("I", titleFont).Height
            g.DrawString(Replace(column.HeaderText, vbCr, " "), titleFont, Brushes.Black, (leftMargin + pageWidth) / 2, y, sf)
            y += 2 * g.MeasureString("I", titleFont).Height

            ' An empty cell, as in a record without that channel, counts as 0.
            Dim values As New List(Of Single)
            Dim maxValue As Single = 0
            For Each row As DataGridViewRow In ReviewAnalyze.dgvRows
                Dim value As Single = 0
                Single.TryParse(CStr(row.Cells(column.Index).Value), value)
                values.Add(value)
                maxValue = Math.Max(maxValue, value)
            Next
            If maxValue = 0 Then maxValue = 1

            Dim precision As String = My.Settings.SeismicPrecision
            If column.Name.StartsWith("Acoustic") Then precision = My.Settings.AcousticPrecision
            Dim lineHeight As Single = g.MeasureString("I", labelFont).Height
            Dim graphLeft As Single = leftMargin + g.MeasureString(maxValue.ToString(precision) & "  ", labelFont).Width
            Dim graphBottom As Single = pageHeight - 2 * lineHeight
            Dim graphHeight As Single = graphBottom - y
            Dim graphWidth As Single = pageWidth - graphLeft

            ' Five grid lines above the axis, each labelled with its value.
            sf.Alignment = StringAlignment.Far
            sf.LineAlignment = StringAlignment.Center
            For i As Integer = 0 To 5
                Dim gridY As Single = graphBottom - i * graphHeight / 5
                g.DrawLine(Pens.LightGray, graphLeft, gridY, pageWidth, gridY)
                g.DrawString((maxValue * i / 5).ToString(precision), labelFont, Brushes.Black, graphLeft, gridY, sf)
            Next
            g.DrawLine(Pens.Black, graphLeft, y, graphLeft, graphBottom)
            g.DrawLine(Pens.Black, graphLeft, graphBottom, pageWidth, graphBottom)

            ' Each bar is labelled with its record number, skipping labels where they would overlap.
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Near
            If values.Count > 0 Then
                Dim barSpace As Single = graphWidth / values.Count
                Dim labelStep As Integer = Math.Max(1, CInt(Math.Ceiling(g.MeasureString("00000", labelFont).Width / barSpace)))
                Using barBrush As New SolidBrush(peakColor(column.Name))
                    For i As Integer = 0 To values.Count - 1
                        Dim barHeight As Single = values(i) / maxValue * graphHeight
                        g.FillRectangle(barBrush, graphLeft + (i + 0.15F) * barSpace, graphBottom - barHeight, 0.7F * barSpace, barHeight)
                        If i Mod labelStep = 0 Then
                            g.DrawString(CStr(ReviewAnalyze.dgvRows(i).Cells("Number").Value), labelFont, Brushes.Black, graphLeft + (i + 0.5F) * barSpace, graphBottom, sf)
                        End If
                    Next
                End Using
            End If
            g.DrawString("Record Number", labelFont, Brushes.Black, graphLeft + graphWidth / 2, graphBottom + lineHeight, sf)
        End Using
    End Sub

    Private Function peakColor(column As String) As Color
        Select Case column
            Case "Radial"
                Return My.Settings.WFColorRadial
            Case "Vertical"
                Return My.Settings.WFColorVertical
            Case "Transverse"
                Return My.Settings.WFColorTransverse
            Case "Acoustic"
                Return My.Settings.WFColorAcoustic
            Case "Radial2"
                Return My.Settings.WFColorRadial2
            Case "Vertical2"
                Return My.Settings.WFColorVertical2
            Case "Transverse2"
                Return My.Settings.WFColorTransverse2
            Case "Acoustic2"
                Return My.Settings.WFColorAcoustic2
            Case Else
                Return My.Settings.BGColorSeismic
        End Select
    End Function

    Private Sub tsbData_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsbData.DropDownItemClicked
        ' doPrint reads the column from settings, so it is saved before the redraw.
        My.Settings.GraphPeaksData = e.ClickedItem.Text
        My.Settings.Save()
        setupGraphics()
    End Sub

    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        PageSetup.leftMargin = My.Settings.GraphPeaksMarginLeft
        PageSetup.rightMargin = My.Settings.GraphPeaksMarginRight
        PageSetup.topMargin = My.Settings.GraphPeaksMarginTop
        PageSetup.bottomMargin = My.Settings.GraphPeaksMarginBottom
        PageSetup.landscape = My.Settings.GraphPeaksLandscape
        PageSetup.fit = False
        PageSetup.setupForm()
        If PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.GraphPeaksMarginBottom = PageSetup.bottomMargin
            My.Settings.GraphPeaksMarginLeft = PageSetup.leftMargin
            My.Settings.GraphPeaksMarginRight = PageSetup.rightMargin
            My.Settings.GraphPeaksMarginTop = PageSetup.topMargin
            My.Settings.GraphPeaksLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()
    End Sub

    Private Sub docToPrint_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        doPrint(e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.GraphPeaksMarginLeft, My.Settings.GraphPeaksMarginTop, My.Settings.GraphPeaksMarginRight, My.Settings.GraphPeaksMarginBottom, True, docToPrint)
    End Sub

    Private Sub tsbPreview_Click(sender As Object, e As EventArgs) Handles tsbPreview.Click
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using dialog As New PrintPreviewDialog
            dialog.Document = docToPrint
            dialog.WindowState = FormWindowState.Maximized
            dialog.ShowDialog()
        End Using
        docToPrint.PrintController = controller
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Using dialog As New PrintDialog
            dialog.Document = docToPrint
            If dialog.ShowDialog() = DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
    End Sub

    Private Sub tsbPDF_Click(sender As Object, e As EventArgs) Handles tsbPDF.Click
        Using dlg As New SaveFileDialog
            With dlg
                .Title = "Save Graph Peaks as PDF."
                .Filter = "PDF Files|*.pdf"
                .FileName = "Graph Peaks"
                .DefaultExt = "pdf"
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim imageWidth As Integer
                Dim imageHeight As Integer
                Dim bmp As Bitmap = Nothing
                setImageData(imageWidth, imageHeight, bmp, docToPrint)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Dim doc As New PdfSharp.Pdf.PdfDocument
                    g.Clear(Color.White)
                    Dim page As New PdfSharp.Pdf.PdfPage
                    doc.Pages.Add(page)
                    If My.Settings.GraphPeaksLandscape Then
                        page.Orientation = PdfSharp.PageOrientation.Landscape
                    Else
                        page.Orientation = PdfSharp.PageOrientation.Portrait
                    End If
                    doPrint(g, imageWidth, imageHeight, My.Settings.GraphPeaksMarginLeft, My.Settings.GraphPeaksMarginTop, My.Settings.GraphPeaksMarginRight, My.Settings.GraphPeaksMarginBottom, True, Nothing)
                    Dim xGraphics As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Dim mstream As New System.IO.MemoryStream
                    bmp.Save(mstream, Imaging.ImageFormat.Bmp)
                    mstream.Position = 0
                    Dim pdfImage As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(mstream)
                    xGraphics.DrawImage(pdfImage, 0, 0, page.Width, page.Height)
                    doc.Save(.FileName)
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
