' Shows an instrument's system log in a text box and lets the user narrow it to a date range, then
' save it as text, print it, preview it or export it as a PDF. The caller sets logText before the
' form loads. Load shows the log whole, and Apply rebuilds the displayed text and the logLines
' array from it. One PrintDocument serves preview, printing and PDF: its PrintPage handler draws a
' header, a footer, an optional logo and as many lines as fit, resuming at entryIndex on each
' following page. The PDF export calls that handler directly with a bitmap's Graphics and a
' Nothing sender, then places each rendered bitmap on its own PDF page.
Imports System.Drawing.Printing
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Imaging

Public Class MSIIIProSystemLog

    ''' <summary>
    ''' Full, unfiltered log set by the caller; Apply always filters from this, so narrowing the
    ''' range and then widening it again brings lines back.
    ''' </summary>
    Public logText As String
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below are wired to it.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument
    ''' <summary>
    ''' Running page count drawn as "Page: n"; reset before each print pass.
    ''' </summary>
    Private pageNumber As Integer

    Private Sub MSIIIProSystemLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no log, the form keeps no print setup and logLines stays unset.
        If logText Is Nothing Then Exit Sub

        Me.Text = instrumentType & " SN " & instrumentSN & " System Log"

        pageNumber = 0
        entryIndex = 0
        'print document setup
        docToPrint.OriginAtMargins = False
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Bottom = 0
            .Margins.Top = 0
            .Landscape = False
        End With
        ' The range defaults to the last six months, but the text box still shows the whole log
        ' until Apply is pressed.
        dtp1.Value = DateAdd(DateInterval.Month, -6, Now)
        dtp2.Value = Now
        tbLog.Text = logText
        ' Lines are split on vbCr alone, so any vbLf of a vbCrLf pair stays at the start of the
        ' next element.
        logLines = logText.Split(vbCr)

    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        'save a text file with the displayed log

        Dim dlg = New SaveFileDialog
        With dlg
            .AddExtension = True
            ' Any instrument type containing "Pro" gets the .proslf extension; all others get
            ' .slf.
            If instrumentType.Contains("Pro") Then
                .Filter = "Pro System Log File (*.proslf)|*.proslf"
                .Title = "Save Pro System Log"
                .DefaultExt = "proslf"
                .FileName = instrumentSN & " Pro System Log"
            Else
                .Filter = "III System Log File (*.slf)|*.slf"
                .Title = "Save System Log"
                .DefaultExt = "slf"
                .FileName = instrumentSN & " III System Log"
            End If

            .OverwritePrompt = True
            If .ShowDialog = DialogResult.OK Then
                Dim text As String = ""
                ' The saved file starts with a title line and a date-range line, then the
                ' displayed (possibly filtered) text.
                text = instrumentType & " SN " & instrumentSN & " System Log" & vbCrLf
                text = text & "Date Range: " & dtp1.Value.ToString("d") & " to " & dtp2.Value.ToString("d")
                text = text & vbCrLf
                text = text & tbLog.Text
                ' Passing False overwrites rather than appends; the dialog has already asked about
                ' overwriting.
                My.Computer.FileSystem.WriteAllText(dlg.FileName, text, False)
            End If
        End With
    End Sub


    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Me.Cursor = Cursors.WaitCursor
        Dim text As String = ""
        'parse log text into lines, using vbCr for the delimiter
        logLines = logText.Split(vbCr)
        For Each line In logLines
            If line.Contains("Time:") Then
                ' InStr is 1-based while Substring is 0-based. For "Time: 01/02/2020 Entry 5",
                ' InStr gives 1, so start is 6, the index of "0". "Entry" is found at 18, so last
                ' is 16, and Substring(6, 10) yields "01/02/2020".
                Dim start As Integer = InStr(line, "Time:") + 5
                Dim last As Integer = InStr(line, "Entry") - 2
                ' A line without "Entry" gives last = -2 and is dropped.
                If start > 0 And last > 0 Then
                    Dim startDate As String = Trim(line.Substring(start, last - start))
                    Try
                        ' Text that Date.Parse rejects throws, and the empty Catch drops that
                        ' line.
                        Dim temp As Date = Date.Parse(startDate)
                        ' Only the date parts are compared, so entries on either boundary day are
                        ' kept whatever their time.
                        If temp.Date >= dtp1.Value.Date And
                                temp.Date <= dtp2.Value.Date Then
                            text = text & line & vbCr
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        tbLog.Text = text
        ' Each kept line was followed by vbCr, so the split leaves an empty last element, which
        ' prints as a blank line.
        logLines = text.Split(vbCr)
    End Sub


    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        'Get default values of margins
        PageSetup.leftMargin = My.Settings.LogMarginLeft
        PageSetup.rightMargin = My.Settings.LogMarginRight
        PageSetup.topMargin = My.Settings.LogMarginTop
        PageSetup.bottomMargin = My.Settings.LogMarginBottom
        PageSetup.landscape = My.Settings.LogLandscape

        'set the form up with the margins
        PageSetup.setupForm()

        If PageSetup.ShowDialog() = DialogResult.OK Then
            My.Settings.LogMarginBottom = PageSetup.bottomMargin
            My.Settings.LogMarginLeft = PageSetup.leftMargin
            My.Settings.LogMarginRight = PageSetup.rightMargin
            My.Settings.LogMarginTop = PageSetup.topMargin
            My.Settings.LogLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        ' Landscape is applied to the document after the dialog, whichever button closed it.
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()

    End Sub

    Private Sub tsbPreview_Click(sender As Object, e As EventArgs) Handles tsbPreview.Click
        Dim dlg As New PrintPreviewDialog
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As PrintController = docToPrint.PrintController
        docToPrint.PrintController = New StandardPrintController()
        Try
            dlg.Document = docToPrint
            dlg.WindowState = FormWindowState.Maximized
            dlg.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Preview Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dlg.Dispose()
        End Try
        docToPrint.PrintController = controller
    End Sub

    ''' <summary>
    ''' Index into logLines of the first line the next page must print.
    ''' </summary>
    Private entryIndex As Integer
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Using Printer As New PrintDialog()
            Printer.Document = docToPrint

            If Printer.ShowDialog() = DialogResult.OK Then
                docToPrint.Print()

            End If
        End Using
    End Sub

    Private logLines() As String
    Private Sub docToPrint_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles docToPrint.BeginPrint
        ' PrintPage continues from entryIndex, so the count restarts before every preview or print,
        ' the preview window's print button included.
        pageNumber = 0
        entryIndex = 0
    End Sub

    Private Sub docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' Margins come from the saved settings, not from DefaultPageSettings, whose margins Load
        ' set to zero.
        Dim leftMargin As Single = My.Settings.LogMarginLeft
        Dim rightMargin As Single = My.Settings.LogMarginRight
        Dim topMargin As Single = My.Settings.LogMarginTop
        Dim bottomMargin As Single = My.Settings.LogMarginBottom
        Dim scale As Single = 1.0

        ' Only the PDF export passes a Nothing sender; preview and printing come through the
        ' PrintDocument.
        If sender Is Nothing Then    ' to InsureTheImageIsPrintedProperly 
            'force Resolution to 100 dpi for preview and pdf
            scale = My.Settings.ImageResolution
            leftMargin *= scale
            topMargin *= scale
            rightMargin *= scale
            bottomMargin *= scale
        Else
            ' With OriginAtMargins False, drawing starts at the printable area's corner, so the
            ' left and top margins shrink by the hard margin. The right and bottom margins are
            ' measured back from the page size, so they grow by it.
            leftMargin -= docToPrint.DefaultPageSettings.HardMarginX
            topMargin -= docToPrint.DefaultPageSettings.HardMarginY
            rightMargin += docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin += docToPrint.DefaultPageSettings.HardMarginY
        End If

        Dim pageWidth = e.MarginBounds.Width
        Dim pageHeight = e.MarginBounds.Height

        'draw the footer
        CommonGraphics.drawFooter(e.Graphics, (leftMargin + pageWidth) / 2, pageHeight)

        'draw the logo if required
        If My.Settings.UseLogo And My.Settings.LogoPath IsNot Nothing Then
            CommonGraphics.drawLogo(e.Graphics, pageWidth, pageHeight, scale, docToPrint)
        End If

        Dim yPos As Single = topMargin

        Dim stringFont As New Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        e.Graphics.DrawString(instrumentType & " S/N " & instrumentSN & " System Log",
                              stringFont, System.Drawing.Brushes.Black, leftMargin, yPos)
        ' Each row advances by the height of one character in the current font.
        yPos += e.Graphics.MeasureString("S", stringFont).Height

        e.Graphics.DrawString("Date Range: " & dtp1.Value.ToString("d") & " to " & dtp2.Value.ToString("d"),
                              stringFont, System.Drawing.Brushes.Black, leftMargin, yPos)
        yPos += 2.0 * e.Graphics.MeasureString("S", stringFont).Height

        stringFont.Dispose()
        stringFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        ' Starts where the previous page stopped. An empty logLines still yields one page, with
        ' the header and "Page: 1".
        For k As Integer = entryIndex To logLines.Length - 1
            e.Graphics.DrawString(logLines(k), stringFont, System.Drawing.Brushes.Black, leftMargin, yPos)
            yPos += e.Graphics.MeasureString("S", stringFont).Height
            If yPos >= pageHeight - bottomMargin Then
                pageNumber += 1
                entryIndex = k + 1
                e.Graphics.DrawString("Page: " & pageNumber,
                                   stringFont, Brushes.Black, pageWidth - rightMargin, pageHeight - bottomMargin)
                'Force print to end this page
                e.HasMorePages = True
                stringFont.Dispose()
                Exit Sub
            End If
        Next
        'last page: number it without forcing another page
        pageNumber += 1
        e.Graphics.DrawString("Page: " & pageNumber,
                               stringFont, Brushes.Black, pageWidth - rightMargin, pageHeight - bottomMargin)
        stringFont.Dispose()
    End Sub

    Private Sub tsbPDF_Click(sender As Object, e As EventArgs) Handles tsbPDF.Click
        Dim saveFileDialog As SaveFileDialog
        Dim imageWidth As Integer
        Dim imageHeight As Integer
        Using dlg As New SaveFileDialog
            saveFileDialog = dlg
            saveFileDialog.Title = "Save " & instrumentType & " System Log as PDF."
            saveFileDialog.Filter = "PDF Files|*.pdf"
            saveFileDialog.FileName = instrumentType & " SN " & instrumentSN & " System Log"
            saveFileDialog.DefaultExt = "pdf"
            If saveFileDialog.ShowDialog() = DialogResult.Cancel Then
                Return
            End If
            Dim scaledImage As Bitmap = Nothing
            ' Supplies the bitmap and its pixel size that each page is rendered into.
            setImageData(imageWidth, imageHeight, scaledImage, docToPrint)

            Using gr As Graphics = Graphics.FromImage(scaledImage)

                Dim document As PdfSharp.Pdf.PdfDocument = New PdfSharp.Pdf.PdfDocument
                Dim done As Boolean = False
                ' Calling the handler directly raises no BeginPrint, so the counters are reset
                ' here.
                pageNumber = 0
                entryIndex = 0
                Do
                    ' The same bitmap is reused for every page, so the previous page's drawing
                    ' must be wiped first.
                    gr.Clear(Color.White) ' good idea to clear bitmap before reusing for next printing
                    Dim page = New PdfPage
                    document.Pages.Add(page)
                    ' The page is drawn into the bitmap by the code that prints it (sender Nothing).
                    Dim pageArgs As New PrintPageEventArgs(gr, New Rectangle(0, 0, imageWidth, imageHeight), New Rectangle(0, 0, imageWidth, imageHeight), docToPrint.DefaultPageSettings)
                    docToPrint_PrintPage(Nothing, pageArgs)
                    ' The handler's HasMorePages decides whether another PDF page follows.
                    done = Not pageArgs.HasMorePages
                    Dim xgr As XGraphics = XGraphics.FromPdfPage(page)
                    Dim stream As New System.IO.MemoryStream()
                    ' The page is encoded as BMP in memory and then stretched over the whole PDF
                    ' page.
                    scaledImage.Save(stream, Imaging.ImageFormat.Bmp)
                    Dim img As XImage = XImage.FromStream(stream)
                    xgr.DrawImage(img, 0, 0, page.Width, page.Height)
                    xgr.Dispose()
                    img.Dispose()
                    stream.Dispose()
                    ' Lets the window repaint between pages of a long export.
                    My.Application.DoEvents()
                Loop Until done
                document.Save(saveFileDialog.FileName)
                document.Close()

            End Using
            scaledImage.Dispose()
        End Using
    End Sub

End Class
