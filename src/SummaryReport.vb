''' <summary>
''' Lists the selected records, one row each, with the columns chosen in SummarySetup. A column's
''' name is the summary key it shows; the few that need work of their own are named for it.
''' Advanced records have no setup: they get the columns that the review grid shows.
''' </summary>
Public Class SummaryReport
    Private WithEvents docToPrint As New Printing.PrintDocument
    Dim rowIndex As Integer
    Dim colIndex As Integer
    Dim pageNumber As Integer
    Dim fit As Boolean

    Private Sub SummaryReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Summary margin settings are applied by doPrintGrid, so the page margins are zero.
        docToPrint.OriginAtMargins = False
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.SummaryLandscape
        End With
        ToolStripProgressBar1.Visible = False

        If ReviewAnalyze.useAdvanced Then
            setupAdvancedGrid()
        Else
            setupGrid()
        End If
    End Sub

    Private Sub setupAdvancedGrid()
        For Each column As DataGridViewColumn In ReviewAnalyze.dgvRecords.Columns
            If column.Visible And column.Name <> "Selected" Then
                addColumn(True, column.Name, column.HeaderText)
            End If
        Next
        For Each record As DataGridViewRow In ReviewAnalyze.dgvRows
            Dim row As DataGridViewRow = dgvRecords.Rows(dgvRecords.Rows.Add())
            For Each column As DataGridViewColumn In dgvRecords.Columns
                If column.Name = "Image" Then
                    row.Cells("Image").Value = thumbnail(record)
                Else
                    row.Cells(column.Name).Value = record.Cells(column.Name).FormattedValue
                End If
            Next
        Next
    End Sub

    Private Sub setupGrid()
        Dim acoustic As String = My.Settings.AcousticUnits
        Dim seismic As String = My.Settings.SeismicUnits
        addColumn(My.Settings.SummaryName, "Record", "File Name")
        addColumn(My.Settings.SummaryNumber, "EventNumber", "Record Number")
        addColumn(My.Settings.SummaryDate, "RecordDate", "Date and Time")
        addColumn(My.Settings.SummarySN, "SN", "Serial Number")
        addColumn(My.Settings.SummaryType, "Type", "Record Type")
        addColumn(My.Settings.SummaryCalDate, "CalibrationDateSeis", "Calibration Date")
        addColumn(My.Settings.SummarySeismicRange, "SeismicGain", "Seismic Range")
        addColumn(My.Settings.SummaryAcousticRange, "AcousticGain", "Acoustic Range")
        addColumn(My.Settings.SummaryHeadings, "RecordHeadings", "User Headings")
        addColumn(My.Settings.SummaryComments, "RecordComments", "Stored Comments")
        addColumn(My.Settings.SummaryGPS, "GPS", "GPS Coordinates")
        addColumn(My.Settings.SummaryBattery, "Voltage", "Battery Voltage")
        addColumn(My.Settings.SummaryWeighting, "AWeighted", "Acoustic Weighting")
        addColumn(My.Settings.SummarySeismic, "PPV", "#1 Peak Seismic (" & seismic & ")")
        addColumn(My.Settings.SummarySeismicHz, "PeakHz", "#1 Seismic Hz")
        addColumn(My.Settings.SummaryRadial, "MaxR", "#1 Peak Radial (" & seismic & ")")
        addColumn(My.Settings.SummaryRadialHz, "RHz", "#1 Radial Hz")
        addColumn(My.Settings.SummaryVertical, "MaxV", "#1 Peak Vertical (" & seismic & ")")
        addColumn(My.Settings.SummaryVerticalHz, "VHz", "#1 Vertical Hz")
        addColumn(My.Settings.SummaryTransverse, "MaxT", "#1 Peak Transverse (" & seismic & ")")
        addColumn(My.Settings.SummaryTransverseHz, "THz", "#1 Transverse Hz")
        addColumn(My.Settings.SummaryVS, "MaxVS", "#1 Vector Sum (" & seismic & ")")
        addColumn(My.Settings.SummaryAcoustic, "MaxA", "#1 Peak Acoustic (" & acoustic & ")")
        addColumn(My.Settings.SummaryAcousticHz, "AHz", "#1 Acoustic Hz")
        addColumn(My.Settings.SummarySeismic2, "PPV2", "#2 Peak Seismic (" & seismic & ")")
        addColumn(My.Settings.SummarySeismicHz2, "PeakHz2", "#2 Seismic Hz")
        addColumn(My.Settings.SummaryRadial2, "MaxR2", "#2 Peak Radial (" & seismic & ")")
        addColumn(My.Settings.SummaryRadialHz2, "RHz2", "#2 Radial Hz")
        addColumn(My.Settings.SummaryVertical2, "MaxV2", "#2 Peak Vertical (" & seismic & ")")
        addColumn(My.Settings.SummaryVerticalHz2, "VHz2", "#2 Vertical Hz")
        addColumn(My.Settings.SummaryTransverse2, "MaxT2", "#2 Peak Transverse (" & seismic & ")")
        addColumn(My.Settings.SummaryTransverseHz2, "THz2", "#2 Transverse Hz")
        addColumn(My.Settings.SummaryVS2, "MaxVS2", "#2 Vector Sum (" & seismic & ")")
        addColumn(My.Settings.SummaryAcoustic2, "MaxA2", "#2 Peak Acoustic (" & acoustic & ")")
        addColumn(My.Settings.SummaryAcousticHz2, "AHz2", "#2 Acoustic Hz")
        ' Waveform records only.
        addColumn(My.Settings.SummarySampleRate, "Samplerate", "Sample Rate")
        addColumn(My.Settings.SummaryDuration, "Duration", "Duration (Seconds)")
        addColumn(My.Settings.SummarySeismicTrigger, "SeisTrig", "Seismic Trigger (" & seismic & ")")
        addColumn(My.Settings.SummaryAcousticTrigger, "AirTrig", "Acoustic Trigger (" & acoustic & ")")
        addColumn(My.Settings.SummaryDisplacement, "Displacement", "Peak Displacement")
        addColumn(My.Settings.SummaryRDisplacement, "RDisplacement", "Radial Displacement")
        addColumn(My.Settings.SummaryRDisplacementHz, "RDisplacementHz", "Radial Displacement Hz")
        addColumn(My.Settings.SummaryVDisplacement, "VDisplacement", "Vertical Displacement")
        addColumn(My.Settings.SummaryVDisplacementHz, "VDisplacementHz", "Vertical Displacement Hz")
        addColumn(My.Settings.SummaryTDisplacement, "TDisplacement", "Transverse Displacement")
        addColumn(My.Settings.SummaryTDisplacementHz, "TDisplacementHz", "Transverse Displacement Hz")
        addColumn(My.Settings.SummaryAcceleration, "Acceleration", "Peak Acceleration")
        addColumn(My.Settings.SummaryRAcceleration, "RAcceleration", "Radial Acceleration")
        addColumn(My.Settings.SummaryRAccelerationHz, "RAccelerationHz", "Radial Acceleration Hz")
        addColumn(My.Settings.SummaryVAcceleration, "VAcceleration", "Vertical Acceleration")
        addColumn(My.Settings.SummaryVAccelerationHz, "VAccelerationHz", "Vertical Acceleration Hz")
        addColumn(My.Settings.SummaryTAcceleration, "TAcceleration", "Transverse Acceleration")
        addColumn(My.Settings.SummaryTAccelerationHz, "TAccelerationHz", "Transverse Acceleration Hz")
        ' Histogram and bargraph records only.
        addColumn(My.Settings.SummaryInterval, "Interval", "Sample Interval (Seconds)")
        addColumn(My.Settings.SummaryEndDate, "JobEndDateTime", "Ending Date and Time")
        addColumn(My.Settings.SummaryEndBattery, "VoltageEnd", "Ending Battery Voltage")
        addColumn(My.Settings.SummaryImage, "Image", "Record Image")

        For Each record As DataGridViewRow In ReviewAnalyze.dgvRows
            Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(record.Cells("Path").Value)
            If getSummary(record.Cells("Path").Value, bytes) Then
                Dim analysisPeaks As Dictionary(Of String, Single) = getAnalysisPeaks(record.Cells("Path").Value, bytes)
                Dim row As DataGridViewRow = dgvRecords.Rows(dgvRecords.Rows.Add())
                For Each column As DataGridViewColumn In dgvRecords.Columns
                    row.Cells(column.Name).Value = cellValue(column.Name, record, analysisPeaks)
                Next
            End If
        Next
    End Sub

    Private Sub addColumn(use As Boolean, name As String, header As String)
        If Not use Then Exit Sub
        Dim col As DataGridViewColumn
        If name = "Image" Then
            col = New DataGridViewImageColumn
            col.Width = 55
            dgvRecords.RowTemplate.Height = 40
        Else
            col = New DataGridViewTextBoxColumn
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        col.Name = name
        col.HeaderText = header
        col.SortMode = DataGridViewColumnSortMode.NotSortable
        dgvRecords.Columns.Add(col)
    End Sub

    ''' <summary>
    ''' Reads the value of one column from summary, which holds the record of this row. A key the
    ''' record does not have, such as a second unit's peak, gives an empty cell.
    ''' </summary>
    Private Function cellValue(name As String, record As DataGridViewRow, analysisPeaks As Dictionary(Of String, Single)) As Object
        Dim dB As Boolean = My.Settings.AcousticUnits = "dB"
        Select Case name
            Case "Record"
                Return record.Cells("Record").Value
            Case "Image"
                Return thumbnail(record)
            Case "RecordDate"
                If My.Settings.TimeFormat = "AM/PM" Then Return CDate(summary("RecordDate")).ToString("G")
                Return CDate(summary("RecordDate")).ToString(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm:ss")
            Case "GPS"
                If summary.ContainsKey("GPSLatitude") Then Return convertGPS(summary("GPSLatitude")) & " " & convertGPS(summary("GPSLongitude"))
                Return ""
            Case "AWeighted"
                If Convert.ToBoolean(summary("AWeighted")) Then Return "A-Weighted"
                Return "Linear"
            Case "Duration"
                If summary("Type") = "Waveform" Then Return CStr(CInt(summary("Duration")) / CInt(summary("Samplerate")))
                Return ""
            Case "MaxA", "MaxA2", "AirTrig", "AcousticGain"
                ' Acoustic values in dB come from their own keys.
                If Convert.ToBoolean(summary("AirOff")) Then Return ""
                If dB Then name = Replace(Replace(Replace(name, "MaxA", "MaxdB"), "AirTrig", "dBTrig"), "AcousticGain", "dBGain")
            Case "Samplerate", "SeisTrig"
                If summary("Type") <> "Waveform" Then Return ""
        End Select
        If analysisPeaks.ContainsKey(name) Then Return analysisPeaks(name).ToString(My.Settings.SeismicPrecision)
        If summary.ContainsKey(name) Then Return summary(name)
        Return ""
    End Function

    ''' <summary>
    ''' The review grid's thumbnail, or a blank image when the thumbnails are hidden.
    ''' </summary>
    Private Function thumbnail(record As DataGridViewRow) As Image
        If record.Cells("Image").Value IsNot Nothing Then Return record.Cells("Image").Value
        Return New Bitmap(55, 40)
    End Function

    ''' <summary>
    ''' Peak displacement and acceleration of a waveform record and their frequencies, computed
    ''' over the whole record only when one of their columns is shown.
    ''' </summary>
    Private Function getAnalysisPeaks(path As String, bytes() As Byte) As Dictionary(Of String, Single)
        Dim peaks As New Dictionary(Of String, Single)
        If summary("Type") <> "Waveform" Then Return peaks
        Dim needDisplacement As Boolean = dgvRecords.Columns.Cast(Of DataGridViewColumn).Any(Function(c) c.Name.Contains("Displacement"))
        Dim needAcceleration As Boolean = dgvRecords.Columns.Cast(Of DataGridViewColumn).Any(Function(c) c.Name.Contains("Acceleration"))
        If Not needDisplacement And Not needAcceleration Then Return peaks

        getWaveformData(LCase(path), bytes)
        If wave Is Nothing Then Return peaks
        windowLeft = 1
        windowRight = CInt(summary("Samples"))
        Dim keepProcessType As Integer = processType
        For Each analysisName As String In {"Displacement", "Acceleration"}
            If (analysisName = "Displacement" And needDisplacement) Or (analysisName = "Acceleration" And needAcceleration) Then
                initializeAnalysis()
                If analysisName = "Displacement" Then
                    processType = ProcessTypes.Displacement
                    CommonAnalyses.Displacement(Nothing)
                Else
                    processType = ProcessTypes.Acceleration
                    CommonAnalyses.Acceleration(Nothing)
                End If
                ' Channels 1 to 3 are radial, vertical and transverse.
                peaks("R" & analysisName) = analysisAmp(1)
                peaks("R" & analysisName & "Hz") = analysisHz(1)
                peaks("V" & analysisName) = analysisAmp(2)
                peaks("V" & analysisName & "Hz") = analysisHz(2)
                peaks("T" & analysisName) = analysisAmp(3)
                peaks("T" & analysisName & "Hz") = analysisHz(3)
                peaks(analysisName) = Math.Max(analysisAmp(1), Math.Max(analysisAmp(2), analysisAmp(3)))
            End If
        Next
        processType = keepProcessType
        Return peaks
    End Function

    Private Sub tsbPreview_Click(sender As System.Object, e As System.EventArgs) Handles tsbPreview.Click
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using dialogPreview As New PrintPreviewDialog
            dialogPreview.Document = docToPrint
            dialogPreview.WindowState = FormWindowState.Maximized
            dialogPreview.ShowDialog()
        End Using
        docToPrint.PrintController = controller
    End Sub

    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrint.Click
        Using dialogPrint As New PrintDialog
            dialogPrint.Document = docToPrint
            If dialogPrint.ShowDialog = DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
    End Sub

    Private Sub docToPrint_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles docToPrint.BeginPrint
        ' The preview window's print button runs the pages again, so each run starts at the first.
        pageNumber = 0
        rowIndex = 0
        colIndex = 0
    End Sub

    Private Sub docToPrint_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        doPrintGrid(e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.SummaryMarginLeft, My.Settings.SummaryMarginTop,
                    My.Settings.SummaryMarginRight, My.Settings.SummaryMarginBottom, dgvRecords, fit, "Summary Report",
                    Nothing, colIndex, rowIndex, pageNumber, docToPrint)
    End Sub

    Private Sub tsbPDF_Click(sender As System.Object, e As System.EventArgs) Handles tsbPDF.Click
        Using dialogSave As New SaveFileDialog
            With dialogSave
                .Title = "Save Summary Report as PDF."
                .Filter = "PDF Files|*.pdf"
                .FileName = "Summary Report"
                .DefaultExt = "pdf"
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
            End With

            Dim img As Bitmap = Nothing
            Dim pageHeight As Integer, pageWidth As Integer
            setImageData(pageWidth, pageHeight, img, docToPrint)
            Using gr As Graphics = Graphics.FromImage(img)
                Dim doc As New PdfSharp.Pdf.PdfDocument
                Dim continueY As Boolean = False
                pageNumber = 0
                rowIndex = 0
                colIndex = 0

                ToolStripProgressBar1.Visible = True
                tslStatus.Text = "Creating PDF... please wait"
                ' One page of the grid is drawn into the bitmap on each pass, until doPrintGrid
                ' reports that nothing is left.
                Do
                    gr.Clear(Color.White)
                    Dim page As New PdfSharp.Pdf.PdfPage
                    doc.Pages.Add(page)
                    continueY = doPrintGrid(Nothing, gr, pageWidth, pageHeight, My.Settings.SummaryMarginLeft, My.Settings.SummaryMarginTop,
                                            My.Settings.SummaryMarginRight, My.Settings.SummaryMarginBottom, dgvRecords, fit, "Summary Report",
                                            Nothing, colIndex, rowIndex, pageNumber, Nothing)

                    Dim xgr As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Dim ms As New IO.MemoryStream
                    img.Save(ms, Imaging.ImageFormat.Bmp)
                    ms.Position = 0
                    Dim xImage As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(ms)
                    xgr.DrawImage(xImage, 0, 0, page.Width, page.Height)
                    xgr.Dispose()
                    xImage.Dispose()
                    ms.Dispose()
                    My.Application.DoEvents()
                Loop While continueY
                doc.Save(dialogSave.FileName)
                doc.Close()
            End Using
            img.Dispose()
            ToolStripProgressBar1.Visible = False
            tslStatus.Text = ""
        End Using
    End Sub

    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        PageSetup.leftMargin = My.Settings.SummaryMarginLeft
        PageSetup.rightMargin = My.Settings.SummaryMarginRight
        PageSetup.topMargin = My.Settings.SummaryMarginTop
        PageSetup.bottomMargin = My.Settings.SummaryMarginBottom
        PageSetup.landscape = My.Settings.SummaryLandscape
        PageSetup.fit = True
        PageSetup.setupForm()
        PageSetup.cbFit.Checked = fit
        If PageSetup.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.SummaryMarginBottom = PageSetup.bottomMargin
            My.Settings.SummaryMarginLeft = PageSetup.leftMargin
            My.Settings.SummaryMarginRight = PageSetup.rightMargin
            My.Settings.SummaryMarginTop = PageSetup.topMargin
            My.Settings.SummaryLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        fit = PageSetup.fit
        PageSetup.Dispose()
    End Sub

End Class
