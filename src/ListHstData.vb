''' <summary>
''' Lists the entries of a loaded histogram record in a grid and prints, previews or exports that
''' grid. setupGrid builds the columns from the record's summary and the user's channel settings,
''' then calls loadGrid. loadGrid fills one row for each entry in the window, or for each interval
''' group, where the group's peak entry stands for it. The column names made here must match the
''' cell names loadGrid writes. Printing, preview and PDF export all pass the grid to doPrintGrid
''' together with the shared page, row and column counters, which are zeroed before each job.
''' </summary>
Public Class ListHstData
    ''' <summary>
    ''' Declared WithEvents so its BeginPrint and PrintPage events reach the handlers at the end of
    ''' this form. The preview, print and page setup buttons all work on this one document.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' rowIndex, colIndex and pageNumber are the paging counters passed to doPrintGrid for every
    ''' page. Printing and PDF export share them, and each job resets them before its first page.
    ''' </summary>
    Dim rowIndex As Integer
    Dim colIndex As Integer
    Dim pageNumber As Integer
    ''' <summary>
    ''' Fit-to-page choice from the page setup dialog. It is kept only on this form and is not
    ''' written to My.Settings.
    ''' </summary>
    Dim fit As Boolean
    ''' <summary>
    ''' Group size in minutes; 0 means one row per entry. loadGrid multiplies it by 60 and divides
    ''' by summary("Interval"), so that summary value is taken as seconds.
    ''' </summary>
    Dim interval As Integer = 0

    Private Sub ListHstData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With zero default margins and OriginAtMargins off, e.MarginBounds in PrintPage covers
        ' the whole page. The ListHst margin settings passed to doPrintGrid then decide the real
        ' layout.
        docToPrint.OriginAtMargins = False
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.ListHstLandscape
        End With

        ' The marquee bar shows no percentage. It is only made visible while a PDF is being built.
        ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
        ToolStripProgressBar1.Visible = False
    End Sub

    Public Sub setupGrid()
        With dgvRecords
            ' Both rows and columns are cleared, so calling this again rebuilds the layout for the
            ' current summary and settings from scratch.
            .Rows.Clear()
            .Columns.Clear()

            ' DisplayedCells sizes columns only to the rows currently on screen, not to every row.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

            'add date time column
            Dim col As New DataGridViewTextBoxColumn
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col.Name = "Date"
            col.HeaderText = "Date"
            dgvRecords.Columns.Add(col)

            ' Three layouts are possible. A histogram without advanced mode takes its column order
            ' from the ten Channel settings. A histogram in advanced mode uses up to eight fixed
            ' channels. Any other record type gets only the Acoustic, PPV and VS columns. loadGrid
            ' tests the same conditions, so a change to one test must be made in both places.
            If summary("Type") = "Histogram" And ReviewAnalyze.useAdvanced = False Then
                ' Each call checks one channel name against the known names and adds that
                ' channel's columns only if it matches and is switched on. The column order
                ' therefore follows the order of Channel1 to Channel10.
                setupGridOrder(My.Settings.Channel1)
                setupGridOrder(My.Settings.Channel2)
                setupGridOrder(My.Settings.Channel3)
                setupGridOrder(My.Settings.Channel4)
                setupGridOrder(My.Settings.Channel5)
                setupGridOrder(My.Settings.Channel6)
                setupGridOrder(My.Settings.Channel7)
                setupGridOrder(My.Settings.Channel8)
                setupGridOrder(My.Settings.Channel9)
                setupGridOrder(My.Settings.Channel10)
            ElseIf summary("Type") = "Histogram" And ReviewAnalyze.useAdvanced = True Then
                ' A channel is listed only when it has a name and its Show setting is on. Channels
                ' 4 and 8 are also dropped when summary("AirOff") is true.
                If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then _
                        addColumn("Channel1", channel1Label & vbCrLf & channel1Units, "Channel1Hz", channel1Label & vbCrLf & "Hz")
                If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then _
                        addColumn("Channel2", channel2Label & vbCrLf & channel2Units, "Channel2Hz", channel2Label & vbCrLf & "Hz")
                If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then _
                        addColumn("Channel3", channel3Label & vbCrLf & channel3Units, "Channel3Hz", channel3Label & vbCrLf & "Hz")
                If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And CBool(summary("AirOff")) = False Then _
                        addColumn("Channel4", channel4Label & vbCrLf & channel4Units, "Channel4Hz", channel4Label & vbCrLf & "Hz")

                ' Channels 5 to 8 are only considered when the summary reports more than four
                ' channels.
                If summary("Channels") > 4 Then
                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then _
                                        addColumn("Channel5", channel5Label & vbCrLf & channel5Units, "Channel5Hz", channel5Label & vbCrLf & "Hz")
                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then _
                                        addColumn("Channel6", channel6Label & vbCrLf & channel6Units, "Channel6Hz", channel6Label & vbCrLf & "Hz")
                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then _
                                        addColumn("Channel7", channel7Label & vbCrLf & channel7Units, "Channel7Hz", channel7Label & vbCrLf & "Hz")
                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And CBool(summary("AirOff")) = False Then _
                        addColumn("Channel8", channel8Label & vbCrLf & channel8Units, "Channel8Hz", channel8Label & vbCrLf & "Hz")
                End If
            Else
                ' Non-histogram records get single value columns with no frequency column beside
                ' them.
                If My.Settings.BGShowAcoustic = True Then
                    col = New DataGridViewTextBoxColumn
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    col.Name = "Acoustic"
                    dgvRecords.Columns.Add(col)
                    col.HeaderText = "Acoustic"
                End If

                If My.Settings.BGShowSeismic = True Then
                    col = New DataGridViewTextBoxColumn
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    col.Name = "PPV"
                    col.HeaderText = "PPV"
                    dgvRecords.Columns.Add(col)
                End If

                If My.Settings.BGShowVS = True Then
                    col = New DataGridViewTextBoxColumn
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    col.Name = "VS"
                    col.HeaderText = "Vector Sum"
                    dgvRecords.Columns.Add(col)
                End If
            End If
        End With
        loadGrid()
    End Sub

    ''' <summary>
    ''' A channel name matches at most one branch. A name that matches none, or whose setting is
    ''' off, adds nothing. The second-set channels also require their Max key in summary, so a
    ''' record without that data gets no empty column for it.
    ''' </summary>
    Private Sub setupGridOrder(channelName As String)
        ' This column object is only used by the two vector sum branches, which have no frequency
        ' column. The other branches build their columns in addColumn.
        Dim col As New DataGridViewTextBoxColumn
        col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic = True And CBool(summary("AirOff")) = False Then
            addColumn("Acoustic1", "A" & vbCrLf & "Value", "AcousticHz1", "A" & vbCrLf & "Frequency")
        ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial = True Then
            addColumn("Radial1", "R" & vbCrLf & "Value", "RadialHz1", "R" & vbCrLf & "Frequency")
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical = True Then
            addColumn("Vertical1", "V" & vbCrLf & "Value", "VerticalHz1", "V" & vbCrLf & "Frequency")
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse = True Then
            addColumn("Transverse1", "T" & vbCrLf & "Value", "TransverseHz1", "T" & vbCrLf & "Frequency")
        ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 = True And CBool(summary("AirOff")) = False And _
                summary.ContainsKey("MaxA2") = True Then
            addColumn("Acoustic2", "A #2" & vbCrLf & "Value", "AcousticHz2", "A #2" & vbCrLf & "Frequency")
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 = True And summary.ContainsKey("MaxR2") = True Then
            addColumn("Radial2", "R #2" & vbCrLf & "Value", "RadialHz2", "R #2" & vbCrLf & "Frequency")
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 = True And summary.ContainsKey("MaxV2") = True Then
            addColumn("Vertical2", "V #2" & vbCrLf & "Value", "VerticalHz2", "V #2" & vbCrLf & "Frequency")
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 = True And summary.ContainsKey("MaxT2") = True Then
            addColumn("Transverse2", "T #2" & vbCrLf & "Value", "TransverseHz2", "T #2" & vbCrLf & "Frequency")
        ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS = True Then
            col.Name = "VS1"
            col.HeaderText = "VS #1" & vbCrLf & "Value"
            dgvRecords.Columns.Add(col)
        ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 = True And summary.ContainsKey("MaxVS2") = True Then
            col.Name = "VS2"
            col.HeaderText = "VS #2" & vbCrLf & "Value"
            dgvRecords.Columns.Add(col)
        End If
    End Sub

    ''' <summary>
    ''' Adds a value column followed by its frequency column, so the two always sit side by side.
    ''' For example, addColumn("Radial1", …, "RadialHz1", …) creates the columns that loadGridOrder
    ''' fills from histogram(1, i) and hstHz(1, i).
    ''' </summary>
    Private Sub addColumn(colName As String, colHeader As String, colHzName As String, colHzHeader As String)
        Dim col As New DataGridViewTextBoxColumn
        col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        col.Name = colName
        col.HeaderText = colHeader
        dgvRecords.Columns.Add(col)

        col = New DataGridViewTextBoxColumn
        col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        col.Name = colHzName
        col.HeaderText = colHzHeader
        dgvRecords.Columns.Add(col)
    End Sub

    ''' <summary>
    ''' Writes one grid row for each step through the window. Row cells are found by column name, so
    ''' every cell written here must have been created by setupGrid under the same conditions.
    ''' </summary>
    Private Sub loadGrid()
        Dim maxIndex As Integer
        Dim i As Integer = 1
        ' The step counts entries per group. Example: interval 5 and summary("Interval") 10 give
        ' 300 / 10 = 30 entries. If summary("Interval") were 600, 300 / 600 = 0.5 rounds to 0
        ' under CInt's banker's rounding, and the clamp raises it to 1.
        If interval > 0 Then
            i = CInt((interval * 60) / summary("Interval"))
            If i < 1 Then i = 1
        End If

        ' The step sets where each group starts. The rest of the group is only scanned to find its
        ' peak.
        For index As Integer = windowLeft - 1 To windowRight Step i
            maxIndex = index
            Dim maxValue As Single
            ' The peak is chosen by the largest of histogram rows 1, 2 and 3 only, so row 0 never
            ' decides which entry is shown. A later entry replaces the earlier one only if it is
            ' strictly larger, so on a tie the earlier entry is kept.
            If i > 1 Then
                maxValue = Math.Max(histogram(1, index), histogram(2, index))
                maxValue = Math.Max(maxValue, histogram(3, index))
                ' The loop scans the rest of the group, and the Samples test checks the group's
                ' last index before any of it is read.
                For scanIndex As Integer = index + 1 To index + (i - 1)
                    If index + (i - 1) < summary("Samples") Then
                        Dim tempMax As Single = Math.Max(histogram(1, scanIndex), histogram(2, scanIndex))
                        tempMax = Math.Max(tempMax, histogram(3, scanIndex))
                        If tempMax > maxValue Then
                            maxValue = tempMax
                            maxIndex = scanIndex
                        End If
                    End If
                Next
            End If

            ' The row filled in is the one Rows.Add creates, fetched back through the index that
            ' Add returns.
            Dim row As New DataGridViewRow
            row = dgvRecords.Rows(dgvRecords.Rows.Add())
            ' The switch is read only while rows are being built, so toggling it takes effect at
            ' the next Apply or rebuild.
            If tsbShowInterval.Checked = False Then
                ' Without interval times, the date shown is the peak entry's own time, not the
                ' time the group starts.
                row.Cells.Item("Date").Value = hstDateTime(maxIndex)
            Else
                ' In interval mode the time is hstDateTime(0) advanced by index entries of
                ' summary("Interval") seconds and formatted with "G", rather than the peak entry's own time.
                row.Cells.Item("Date").Value = DateAdd(DateInterval.Second, index * CDbl(summary("Interval")), hstDateTime(0)).ToString("G")
            End If

            If summary("Type") = "Histogram" Then
                If ReviewAnalyze.useAdvanced = False Then
                    loadGridOrder(My.Settings.Channel1, row, maxIndex)
                    loadGridOrder(My.Settings.Channel2, row, maxIndex)
                    loadGridOrder(My.Settings.Channel3, row, maxIndex)
                    loadGridOrder(My.Settings.Channel4, row, maxIndex)
                    loadGridOrder(My.Settings.Channel5, row, maxIndex)
                    loadGridOrder(My.Settings.Channel6, row, maxIndex)
                    loadGridOrder(My.Settings.Channel7, row, maxIndex)
                    loadGridOrder(My.Settings.Channel8, row, maxIndex)
                    loadGridOrder(My.Settings.Channel9, row, maxIndex)
                    loadGridOrder(My.Settings.Channel10, row, maxIndex)
                Else
                    ' In advanced mode the grid channels map to histogram and hstHz rows in a
                    ' fixed way. Channel1 reads row 2, Channel2 row 1, Channel3 row 3 and Channel4
                    ' row 0. Channel5 reads row 6, Channel6 row 5, Channel7 row 7 and Channel8 row
                    ' 4.
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then
                        row.Cells("Channel1").Value = histogram(2, maxIndex).ToString(channel1Precision)
                        ' Frequencies always show one decimal place, while values use each
                        ' channel's own precision format.
                        row.Cells("Channel1Hz").Value = hstHz(2, maxIndex).ToString("F1")
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then
                        row.Cells("Channel2").Value = histogram(1, maxIndex).ToString(channel2Precision)
                        row.Cells("Channel2Hz").Value = hstHz(1, maxIndex).ToString("F1")
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then
                        row.Cells("Channel3").Value = histogram(3, maxIndex).ToString(channel3Precision)
                        row.Cells("Channel3Hz").Value = hstHz(3, maxIndex).ToString("F1")
                    End If
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And CBool(summary("AirOff")) = False Then
                        row.Cells("Channel4").Value = histogram(0, maxIndex).ToString(channel4Precision)
                        row.Cells("Channel4Hz").Value = hstHz(0, maxIndex).ToString("F1")
                    End If

                    If summary("Channels") > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then
                            row.Cells("Channel5").Value = histogram(6, maxIndex).ToString(channel5Precision)
                            row.Cells("Channel5Hz").Value = hstHz(6, maxIndex).ToString("F1")
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then
                            row.Cells("Channel6").Value = histogram(5, maxIndex).ToString(channel6Precision)
                            row.Cells("Channel6Hz").Value = hstHz(5, maxIndex).ToString("F1")
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then
                            row.Cells("Channel7").Value = histogram(7, maxIndex).ToString(channel7Precision)
                            row.Cells("Channel7Hz").Value = hstHz(7, maxIndex).ToString("F1")
                        End If
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And CBool(summary("AirOff")) = False Then
                            row.Cells("Channel8").Value = histogram(4, maxIndex).ToString(channel8Precision)
                            row.Cells("Channel8Hz").Value = hstHz(4, maxIndex).ToString("F1")
                        End If
                    End If
                End If
            Else
                ' Non-histogram records read row 0 for Acoustic, row 1 for PPV and row 2 for VS.
                ' PPV and VS share the seismic precision.
                If My.Settings.BGShowAcoustic = True Then
                    If My.Settings.AcousticUnits = "dB" Then
                        ' A zero value is written as "0" because Log10(0) is negative infinity.
                        If histogram(0, maxIndex) = 0 Then
                            row.Cells.Item("Acoustic").Value = "0"
                        Else
                            ' Example: a value of 0.0002 divided by 0.0000002 gives 1000, Log10
                            ' gives 3, and 20 × 3 = 60, shown as "60.0".
                            Dim x As Single = 20.0F * Math.Log10(histogram(0, maxIndex) / 0.0000002)
                            row.Cells.Item("Acoustic").Value = x.ToString("F1")
                        End If
                    Else
                        row.Cells.Item("Acoustic").Value = histogram(0, maxIndex).ToString(My.Settings.AcousticPrecision)
                    End If
                End If
                If My.Settings.BGShowSeismic = True Then _
                    row.Cells.Item("PPV").Value = histogram(1, maxIndex).ToString(My.Settings.SeismicPrecision)
                If My.Settings.BGShowVS = True Then _
                     row.Cells.Item("VS").Value = histogram(2, maxIndex).ToString(My.Settings.SeismicPrecision)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the cells for one channel of the ordered layout from entry i. It has the same branch
    ''' tests as setupGridOrder, which guarantees that the named cells exist.
    ''' </summary>
    Private Sub loadGridOrder(channelName As String, row As DataGridViewRow, i As Integer)
        If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic = True And CBool(summary("AirOff")) = False Then
            If My.Settings.AcousticUnits = "dB" Then
                If histogram(0, i) = 0 Then
                    row.Cells.Item("Acoustic1").Value = "0"
                Else
                    ' In dB mode, an A-weighted record keeps its stored value and shows it in
                    ' acoustic precision. Only records that are not A-weighted are converted with
                    ' the 20·Log10 formula.
                    If CBool(summary("AWeighted")) = False Then
                        Dim x As Single = 20.0F * Math.Log10(histogram(0, i) / 0.0000002)
                        row.Cells.Item("Acoustic1").Value = x.ToString("F1")
                    Else
                        row.Cells.Item("Acoustic1").Value = histogram(0, i).ToString(My.Settings.AcousticPrecision)
                    End If
                End If
            Else
                row.Cells.Item("Acoustic1").Value = histogram(0, i).ToString(My.Settings.AcousticPrecision)
            End If
            row.Cells.Item("AcousticHz1").Value = hstHz(0, i).ToString("F1")
        ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial = True Then
            row.Cells.Item("Radial1").Value = histogram(1, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("RadialHz1").Value = hstHz(1, i).ToString("F1")
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical = True Then
            row.Cells.Item("Vertical1").Value = histogram(2, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("VerticalHz1").Value = hstHz(2, i).ToString("F1")
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse = True Then
            row.Cells.Item("Transverse1").Value = histogram(3, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("TransverseHz1").Value = hstHz(3, i).ToString("F1")
        ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 = True And CBool(summary("AirOff")) = False And _
                summary.ContainsKey("MaxA2") = True Then
            ' The second acoustic channel follows the same dB rules, applied to histogram row 4.
            If My.Settings.AcousticUnits = "dB" Then
                If histogram(4, i) = 0 Then
                    row.Cells.Item("Acoustic2").Value = "0"
                Else
                    If CBool(summary("AWeighted")) = False Then
                        Dim x As Single = 20.0F * Math.Log10(histogram(4, i) / 0.0000002)
                        row.Cells.Item("Acoustic2").Value = x.ToString("F1")
                    Else
                        row.Cells.Item("Acoustic2").Value = histogram(4, i).ToString(My.Settings.AcousticPrecision)
                    End If
                End If
            Else
                row.Cells.Item("Acoustic2").Value = histogram(4, i).ToString(My.Settings.AcousticPrecision)
            End If
            row.Cells.Item("AcousticHz2").Value = hstHz(4, i).ToString("F1")
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 = True And summary.ContainsKey("MaxR2") = True Then
            row.Cells.Item("Radial2").Value = histogram(5, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("RadialHz2").Value = hstHz(5, i).ToString("F1")
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 = True And summary.ContainsKey("MaxV2") = True Then
            row.Cells.Item("Vertical2").Value = histogram(6, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("VerticalHz2").Value = hstHz(6, i).ToString("F1")
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 = True And summary.ContainsKey("MaxT2") = True Then
            row.Cells.Item("Transverse2").Value = histogram(7, i).ToString(My.Settings.SeismicPrecision)
            row.Cells.Item("TransverseHz2").Value = hstHz(7, i).ToString("F1")
        ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS = True Then
            ' Vector sums come from vs rather than histogram: row 0 holds the first set and row 1
            ' the second. They have no frequency column.
            row.Cells.Item("VS1").Value = vs(0, i).ToString(My.Settings.SeismicPrecision)
        ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 = True And summary.ContainsKey("MaxVS2") = True Then
            row.Cells.Item("VS2").Value = vs(1, i).ToString(My.Settings.SeismicPrecision)
        End If
    End Sub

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

    ''' <summary>
    ''' Print raises BeginPrint, which resets the counters, and then PrintPage for each page.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrint.Click
        Using dialogPrint As New PrintDialog
            dialogPrint.Document = docToPrint
            If dialogPrint.ShowDialog = DialogResult.OK Then
                docToPrint.Print()
            End If
        End Using
    End Sub

    Private Sub tsbPDF_Click(sender As System.Object, e As System.EventArgs) Handles tsbPDF.Click
        ' The default PDF name is the record's file name without its extension, followed by "
        ' Histogram List".
        Dim fn As String = Analyze.tstbRecord.Text
        fn = IO.Path.GetFileNameWithoutExtension(fn)
        Using dialogSave As New SaveFileDialog
            With dialogSave
                .Title = "Save Histogram Data List as PDF."
                .Filter = "PDF Files|*.pdf"
                .FileName = fn & " Histogram List"
                .DefaultExt = "pdf"
                ' Cancelling leaves before any drawing. The Using block still disposes the dialog.
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
            End With

            ' img, pageWidth and pageHeight start empty and are filled in by setImageData, which
            ' is also given docToPrint. Each PDF page is first drawn onto this one bitmap.
            Dim img As Bitmap = Nothing
            Dim pageHeight As Integer, pageWidth As Integer
            setImageData(pageWidth, pageHeight, img, docToPrint)
            Using gr As Graphics = Graphics.FromImage(img)
                Dim doc As New PdfSharp.Pdf.PdfDocument
                Dim continueY As Boolean = False
                ' The counters are zeroed here for the same reason BeginPrint zeroes them for
                ' print jobs, since export does not go through the print document.
                pageNumber = 0
                rowIndex = 0
                colIndex = 0

                ToolStripProgressBar1.Visible = True
                tslStatus.Text = "Creating PDF... please wait"
                Do
                    ' The bitmap is reused for every page, so it is cleared to white before the
                    ' next page is drawn.
                    gr.Clear(Color.White)
                    Dim page As New PdfSharp.Pdf.PdfPage
                    doc.Pages.Add(page)
                    Dim title = "Histogram Data List"
                    If interval > 0 Then
                        title &= " - Interval: " & interval & " Minutes"
                    End If
                    ' No PrintPageEventArgs and no document are passed, so drawing goes to gr on
                    ' the bitmap. The returned flag alone decides whether the loop makes another
                    ' page.
                    continueY = doPrintGrid(Nothing, gr, pageWidth, pageHeight, My.Settings.ListHstMarginLeft, My.Settings.ListHstMarginTop,
                                            My.Settings.ListHstMarginRight, My.Settings.ListHstMarginBottom, dgvRecords, fit, title,
                                            summary("RecordHeadings"), colIndex, rowIndex, pageNumber, Nothing)

                    Dim xgr As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Dim ms As New IO.MemoryStream
                    ' The bitmap is written to memory as BMP and the stream is rewound to 0, so
                    ' XImage reads it from the start.
                    img.Save(ms, Imaging.ImageFormat.Bmp)
                    ms.Position = 0
                    Dim xImage As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(ms)
                    ' The image is stretched over the whole PDF page. Margins come only from the
                    ' values passed to doPrintGrid.
                    xgr.DrawImage(xImage, 0, 0, page.Width, page.Height)
                    xgr.Dispose()
                    xImage.Dispose()
                    ms.Dispose()
                    ' DoEvents lets the form repaint, including the marquee bar, between pages of
                    ' a long export.
                    My.Application.DoEvents()
                Loop While continueY
                ' The file is written once, after the last page has been added.
                doc.Save(dialogSave.FileName)
                doc.Close()
            End Using
            img.Dispose()
            ToolStripProgressBar1.Visible = False
            tslStatus.Text = ""
        End Using
    End Sub

    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        ' The page setup form is loaded with the stored margins and orientation before setupForm
        ' runs. cbFit is then set from this form's fit after setupForm.
        PageSetup.leftMargin = My.Settings.ListHstMarginLeft
        PageSetup.rightMargin = My.Settings.ListHstMarginRight
        PageSetup.topMargin = My.Settings.ListHstMarginTop
        PageSetup.bottomMargin = My.Settings.ListHstMarginBottom
        PageSetup.landscape = My.Settings.ListHstLandscape
        PageSetup.fit = True
        PageSetup.setupForm()
        PageSetup.cbFit.Checked = fit
        ' Margins and orientation are saved to settings only on OK.
        If PageSetup.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.ListHstMarginBottom = PageSetup.bottomMargin
            My.Settings.ListHstMarginLeft = PageSetup.leftMargin
            My.Settings.ListHstMarginRight = PageSetup.rightMargin
            My.Settings.ListHstMarginTop = PageSetup.topMargin
            My.Settings.ListHstLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        ' Orientation and fit are read back from the dialog even after Cancel. They then hold the
        ' values loaded into it before it was shown.
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        fit = PageSetup.fit
        ' Disposing the form means the next page setup starts from a new instance loaded again
        ' from settings.
        PageSetup.Dispose()
    End Sub

    Private Sub tsbApply_Click(sender As Object, e As EventArgs) Handles tsbApply.Click
        ' interval is reset first, so rejected input leaves it at 0. The grid is not reloaded in
        ' that case.
        interval = 0
        If tstbInterval.TextLength = 0 Then
            MessageBox.Show("The interval must be from 0 to 99", "Interval", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not IsNumeric(tstbInterval.Text) Then
            MessageBox.Show("The interval must be a number from 0 to 99", "Interval", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' CInt rounds numeric text, so "2.5" becomes 2 under banker's rounding. Only the rows
            ' are rebuilt; the existing columns are kept.
            interval = CInt(tstbInterval.Text)
            dgvRecords.Rows.Clear()
            loadGrid()
        End If
    End Sub

    Private Sub tsbShowInterval_Click(sender As Object, e As EventArgs) Handles tsbShowInterval.Click
        ' The button's checked state is toggled by hand here. The dark red text shows when
        ' interval times are on.
        tsbShowInterval.Checked = Not tsbShowInterval.Checked
        If tsbShowInterval.Checked = True Then
            tsbShowInterval.ForeColor = Color.DarkRed
        Else
            tsbShowInterval.ForeColor = Color.Black
        End If
    End Sub

    Private Sub tsbSaveAs_Click(sender As Object, e As EventArgs) Handles tsbSaveAs.Click
        ' Only the text formats are offered. XML is disabled while the dialog is open and
        ' re-enabled before the form is disposed.
        SaveAs.rbText.Checked = True
        SaveAs.rbXML.Enabled = False
        If My.Settings.SummarySaveAsDelimiter = "Comma" Then
            SaveAs.rbComma.Checked = True
        Else
            SaveAs.rbTab.Checked = True
        End If
        If SaveAs.ShowDialog = DialogResult.OK Then
            Dim title As String = ""
            Dim delimiter As String = ""
            ' The chosen delimiter is remembered in settings for the next Save As.
            If SaveAs.rbComma.Checked = True Then
                My.Settings.SummarySaveAsType = "Text"
                My.Settings.SummarySaveAsDelimiter = "Comma"
                title = "Save histogram data list as comma delimited text file"
                delimiter = ","
            ElseIf SaveAs.rbTab.Checked = True Then
                My.Settings.SummarySaveAsType = "Text"
                My.Settings.SummarySaveAsDelimiter = "Tab"
                title = "Save histogram data list as tab delimited text file"
                delimiter = vbTab
            End If
            ' The grid is written together with the record headings and a fixed file type line.
            ' The default name is the record name without its extension.
            saveAsText(title, delimiter, summary("RecordHeadings"), "SDA V13 Histogram Data Text File", dgvRecords,
                       IO.Path.GetFileNameWithoutExtension(Analyze.tstbRecord.Text))
            My.Settings.Save()
        End If
        SaveAs.rbXML.Enabled = True
        SaveAs.Dispose()
    End Sub

    Private Sub docToPrint_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles docToPrint.BeginPrint
        ' The page, row and column counters are handed to doPrintGrid for every page. They are
        ' zeroed here so each job (the preview window's print button included) starts at the first
        ' page, row and column.
        pageNumber = 0
        rowIndex = 0
        colIndex = 0
    End Sub

    Private Sub docToPrint_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' The title matches the PDF's, so a printed page and an exported page carry the same
        ' heading.
        Dim title = "Histogram Data List"
        If interval > 0 Then
            title &= " - Interval: " & interval & " Minutes"
        End If
        ' The size passed is the margin bounds, which equal the full page because of the zero
        ' margins set in Load. The event args and the document are passed on to doPrintGrid for
        ' each page.
        doPrintGrid(e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.ListHstMarginLeft, My.Settings.ListHstMarginTop,
                    My.Settings.ListHstMarginRight, My.Settings.ListHstMarginBottom, dgvRecords, fit, title,
                    summary("RecordHeadings"), colIndex, rowIndex, pageNumber, docToPrint)
    End Sub

End Class
