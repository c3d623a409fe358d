' Lists measured curve data per channel beside limit values taken from a criteria table, one grid
' per section, and exports those grids to a printer or preview, a delimited text file or a PDF.
' setupGrid is the entry point: for each of the eight channel settings, in order, doGridOrder may
' build a table (addColumns, then loadTable, which calls doHILoad or doWFLoad, each calling
' doCriteria per row) and bind it to the next free section grid, whose DataBindingComplete handler
' formats it. Print, preview and PDF all go through doPrint, which draws one page per call and
' keeps its place in the dgv, rowIndex and pageNumber fields. Those fields must be reset before
' each run, which BeginPrint and tsbPDF_Click do.
Imports System.Drawing.Printing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Public Class ListCurvesData
    Private ReadOnly dt1 As New DataTable
    Private ReadOnly dt2 As New DataTable
    Private ReadOnly dt3 As New DataTable
    Private ReadOnly dt4 As New DataTable
    Private ReadOnly dt5 As New DataTable
    Private ReadOnly dt6 As New DataTable
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below are wired to this
    ''' document.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument
    ''' <summary>
    ''' Paging state shared by successive doPrint calls: rowIndex is the first row of the current
    ''' grid still to draw, and pageNumber is the last page number drawn, counted across all grids.
    ''' </summary>
    Private rowIndex, pageNumber As Integer
    Private ReadOnly limitHz As New List(Of List(Of Single))
    Private ReadOnly limitsAmp As New List(Of List(Of Single))
    ''' <summary>
    ''' Grid being printed; it carries over between pages. Nothing tells doPrint to start at the
    ''' first visible grid.
    ''' </summary>
    Private dgv As DataGridView = Nothing

#Region "Setup"

    Private Sub ListCurvesData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With OriginAtMargins off, page drawing coordinates start at the printable area rather
        ' than at the margins, which is why doPrint subtracts the hard margins from the left and
        ' top margins.
        docToPrint.OriginAtMargins = False
        'Set the default margins to zero.  Margins for the report are set by the report ReportPageSettings
        With docToPrint.DefaultPageSettings
            ' Zero margins make PrintPage's MarginBounds cover the whole page, so doPrint gets the
            ' full page size and applies the saved report margins itself.
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = My.Settings.ListCurvesLandscape
        End With
        ' The bar only marks activity; it is shown while grids are built and while a PDF is
        ' written.
        ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
        ToolStripProgressBar1.Visible = False
    End Sub

#End Region

#Region "Grid"
    ''' <summary>
    ''' Section counts the next free label/grid pair (1 to 6) and is advanced by doGridOrder through
    ''' ByRef. Columns start at equal shares, and the unused ones are collapsed afterwards. The
    ''' showX flags and the channel order from settings decide which sections appear and in which
    ''' order.
    ''' </summary>
    Public Sub setupGrid(showR As Boolean, showV As Boolean, showT As Boolean, showR2 As Boolean, showV2 As Boolean, showT2 As Boolean, selectedCurve As String)
        Dim section As Integer
        'Setup table column styles
        For i As Integer = 0 To 5
            tlp.ColumnStyles(i).SizeType = SizeType.Percent
            tlp.ColumnStyles(i).Width = 16.67
        Next
        section = 1
        dgv1.Visible = False
        dgv2.Visible = False
        dgv3.Visible = False
        dgv4.Visible = False
        dgv5.Visible = False
        dgv6.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = False
        ToolStripProgressBar1.Visible = True
        ' The eight calls follow the user's channel order, so whichever enabled channel comes
        ' first fills section 1, and so on.
        doGridOrder(My.Settings.Channel1, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel2, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel3, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel4, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel5, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel6, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel7, showR, showV, showT, showR2, showV2, showT2, section)
        doGridOrder(My.Settings.Channel8, showR, showV, showT, showR2, showV2, showT2, section)
        'Adjust the table layout columns
        For i As Integer = 6 To section Step -1
            tlp.ColumnStyles(i - 1).SizeType = SizeType.Absolute
            tlp.ColumnStyles(i - 1).Width = 0
        Next
    End Sub

    ''' <summary>
    ''' Matches the channel name against the six known channels. It only fills a section when that
    ''' channel's show flag is set and, for the #2 channels, when summary has the matching Max key.
    ''' The data index passed to loadTable is 1, 2 or 3 for the #1 channels and 5, 6 or 7 for the #2
    ''' channels. Any other name, or a channel turned off, leaves section unchanged.
    ''' </summary>
    Private Sub doGridOrder(channel As String, showR As Boolean, showV As Boolean, showT As Boolean, showR2 As Boolean, showV2 As Boolean, showT2 As Boolean, ByRef section As Integer)
        Dim dt As New DataTable
        If channel = "Radial #1" And showR = True Then
            ' Label and grid visibility come first; columns are then added before rows because
            ' loadTable's rows write into those named columns.
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 1)
                doSectionData(section, dt)
            End With
            section += 1
        ElseIf channel = "Vertical #1" And showV = True Then
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 2)
                doSectionData(section, dt)
            End With
            section += 1
        ElseIf channel = "Transverse #1" And showT = True Then
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 3)
                doSectionData(section, dt)
            End With
            section += 1
        ElseIf channel = "Radial #2" And showR2 = True And summary.ContainsKey("MaxR2") Then
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 5)
                doSectionData(section, dt)
            End With
            section += 1
        ElseIf channel = "Vertical #2" And showV2 = True And summary.ContainsKey("MaxV2") Then
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 6)
                doSectionData(section, dt)
            End With
            section += 1
        ElseIf channel = "Transverse #2" And showT2 = True And summary.ContainsKey("MaxT2") Then
            doSection(section, channel)
            With dt
                addColumns(dt, dsCurves)
                loadTable(dt, 7)
                doSectionData(section, dt)
            End With
            section += 1
        End If
    End Sub

    ''' <summary>
    ''' Maps a section number to its label and grid pair, shows both and titles the label with the
    ''' channel name. Numbers outside 1 to 6 match no pair, so only a new, unplaced Label gets the
    ''' text.
    ''' </summary>
    Private Sub doSection(section As Integer, channel As String)
        Dim lbl As New Label
        If section = 1 Then
            lbl = Label1
            Label1.Visible = True
            dgv1.Visible = True
        ElseIf section = 2 Then
            lbl = Label2
            Label2.Visible = True
            dgv2.Visible = True
        ElseIf section = 3 Then
            lbl = Label3
            Label3.Visible = True
            dgv3.Visible = True
        ElseIf section = 4 Then
            lbl = Label4
            Label4.Visible = True
            dgv4.Visible = True
        ElseIf section = 5 Then
            lbl = Label5
            Label5.Visible = True
            dgv5.Visible = True
        ElseIf section = 6 Then
            lbl = Label6
            Label6.Visible = True
            dgv6.Visible = True
        End If
        lbl.Text = channel
    End Sub

    ''' <summary>
    ''' summary("Type") chooses the source: "Histogram" reads the histogram arrays over the current
    ''' window, and anything else reads the waveform analysis table.
    ''' </summary>
    Private Sub loadTable(ByRef dt As DataTable, channel As Integer)
        If summary("Type") = "Histogram" Then
            doHILoad(dt, channel)
        Else
            doWFLoad(dt, channel)
        End If
    End Sub

    ''' <summary>
    ''' Binding the table here raises the grid's DataBindingComplete, which formats headers and
    ''' highlights limit overruns.
    ''' </summary>
    Private Sub doSectionData(section As Integer, dt As DataTable)
        Dim dgv As New DataGridView
        If section = 1 Then
            dgv = dgv1
        ElseIf section = 2 Then
            dgv = dgv2
        ElseIf section = 3 Then
            dgv = dgv3
        ElseIf section = 4 Then
            dgv = dgv4
        ElseIf section = 5 Then
            dgv = dgv5
        ElseIf section = 6 Then
            dgv = dgv6
        End If
        dgv.DataSource = dt
    End Sub

    ''' <summary>
    ''' Builds the schema: Time (Single for waveforms, Date for histograms), Value, Frequency, then
    ''' a limit column and a percent column for each criteria set 1 to 6 that has at least one Data
    ''' row. Sets with no rows get no columns, which doCriteria and the grid handler rely on by
    ''' testing the same way.
    ''' </summary>
    Private Sub addColumns(ByRef dt As DataTable, dsCurves As DataSet)
        ' The selected criteria name has single quotes doubled so it stays one literal in the
        ' DataTable filter expression. criteriaRow(0) below expects at least one matching Titles
        ' row.
        Dim criteriaRow() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & My.Settings.WFCurvesSelectedItem.Replace("'", "''") & "'")
        With dt
            Dim col As DataColumn = Nothing
            'Add common columns
            If summary("Type") = "Waveform" Then
                col = New DataColumn("Time", GetType(Single))
            ElseIf summary("Type") = "Histogram" Then
                col = New DataColumn("Time", GetType(Date))
            End If
            .Columns.Add(col)
            'Add specific columns
            col = New DataColumn("Value", GetType(Single))
            .Columns.Add(col)
            col = New DataColumn("Frequency", GetType(Single))
            .Columns.Add(col)
            'Count the number of sets.  You will need a column to hold each set's data.
            For i As Integer = 1 To 6
                ' Set numbers can have gaps, for example sets 1 and 3 only. Each set is checked on
                ' its own, so column names keep the set number rather than a running count.
                Dim row() As DataRow = dsCurves.Tables("Data").Select("ID=" & criteriaRow(0)("ID") & " AND Set=" & i)
                If row.Count > 0 Then
                    col = New DataColumn("Set" & i, GetType(Single))
                    .Columns.Add(col)
                    col = New DataColumn("Set" & i & "%", GetType(Single))
                    .Columns.Add(col)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' One row per histogram interval from windowLeft to windowRight inclusive. Value and Frequency
    ''' are formatted to strings first and converted back into the Single columns, so Frequency is
    ''' already rounded to one decimal when doCriteria compares it with the limit curve.
    ''' </summary>
    Private Sub doHILoad(ByRef dt As DataTable, channel As Integer)
        Dim criteriaRow() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & My.Settings.WFCurvesSelectedItem.Replace("'", "''") & "'")
        With dt
            For i As Integer = windowLeft To windowRight
                With dt
                    'Add common data
                    Dim row As DataRow = .NewRow
                    row("Time") = hstDateTime(i)
                    'Add specific data
                    row("Value") = histogram(channel, i).ToString(My.Settings.SeismicPrecision)
                    row("Frequency") = hstHz(channel, i).ToString("F1")
                    'Add criteria
                    doCriteria(dsCurves, criteriaRow, row)
                    .Rows.Add(row)
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Copies every row of the channel's analysis table, mapping Amp to Value and Hz to Frequency,
    ''' and then adds the limit columns for each row.
    ''' </summary>
    Private Sub doWFLoad(ByRef dt As DataTable, channel As Integer)
        Dim criteriaRow() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & My.Settings.WFCurvesSelectedItem.Replace("'", "''") & "'")
        With dt
            For i As Integer = 0 To analysisDT(channel).Rows.Count - 1
                'Add common data
                Dim row As DataRow = .NewRow
                row("Time") = analysisDT(channel).Rows(i)("Time")
                'Add specific data
                row("Value") = analysisDT(channel).Rows(i)("Amp")
                row("Frequency") = analysisDT(channel).Rows(i)("Hz")
                'Add criteria
                doCriteria(dsCurves, criteriaRow, row)
                .Rows.Add(row)
            Next
        End With
    End Sub

    ''' <summary>
    ''' For each criteria set with data, it finds the limit at the row's frequency on that set's
    ''' frequency/value curve and stores the limit plus the row value as a percent of it. amp1 and
    ''' amp2 hold frequency distances, not amplitudes: amp1 is the gap to the nearest point at or
    ''' below the row frequency (index1), and amp2 is the gap to the nearest point at or above it
    ''' (index2).
    ''' </summary>
    Private Sub doCriteria(dsCurves As DataSet, criteriaRow() As DataRow, ByRef row As DataRow)
        Dim unitConversion As Single = 1
        Dim amp1, amp2 As Single
        Dim index1, index2 As Integer
        'Determine if a unit conversion needs to be performed
        If criteriaRow(0)("Units") <> My.Settings.SeismicUnits Then
            If criteriaRow(0)("Units") = "mm/s" Then
                unitConversion = 0.03937008
            Else
                unitConversion = 25.4
            End If
        End If
        For s As Integer = 1 To 6
            Dim critData() As DataRow = dsCurves.Tables("Data").Select("ID=" & criteriaRow(0)("ID") & " AND Set=" & s)
            If critData.Count > 0 Then
                'Set the initial frequency range to very high
                amp1 = 99999 : amp2 = 99999
                index1 = 0 : index2 = 0
                'Find the two closest frequencies to the waveform frequency
                For i As Integer = 0 To critData.Count - 1
                    If critData(i)("Frequency") <= row("Frequency") And row("Frequency") - critData(i)("Frequency") < amp1 Then
                        amp1 = (row("Frequency") - critData(i)("Frequency"))
                        index1 = i
                    End If
                    If critData(i)("Frequency") >= row("Frequency") And critData(i)("Frequency") - row("Frequency") < amp2 Then
                        amp2 = (critData(i)("Frequency") - row("Frequency"))
                        index2 = i
                    End If
                Next
                ' Equal indexes with no distance below mean one criteria point matched the frequency
                ' exactly, the first criteria row included.
                If index1 = index2 And amp1 = 0 Then
                    'The waveform frequency was exactly equal to a table frequency, so assign the same amp value
                    'Add data
                    'Att criteria data
                    row("Set" & s) = (unitConversion * CSng(critData(index1)("Value"))).ToString(My.Settings.SeismicPrecision)
                    ' Percent of limit. Example: Value 0.3 against a limit of 0.75 gives 100 × 0.3
                    ' / 0.75 = 40.0.
                    row("Set" & s & "%") = (100 * CSng(row("Value")) / CSng(row("Set" & s))).ToString("F1")
                ElseIf index2 > 0 Then
                    'Find the slope between the two adjacent standards
                    'y1
                    'Value=Unit Conversion * value
                    'm = (y2-y1/x2-x1)=(value2-value1/frequency2-frequency1
                    Dim m As Single = ((unitConversion * critData(index2)("Value")) - (unitConversion * critData(index1)("Value"))) / (critData(index2)("Frequency") - critData(index1)("Frequency"))
                    ' Linear interpolation between the two bracketing points. Example: points (10
                    ' Hz, 0.5) and (20 Hz, 1.0) with a row at 15 Hz give m = 0.5 / 10 = 0.05 and
                    ' value = 5 × 0.05 + 0.5 = 0.75.
                    Dim value As Single = (row("Frequency") - critData(index1)("Frequency")) * m + (unitConversion * critData(index1)("Value"))
                    'Add criteria data
                    row("Set" & s) = value.ToString(My.Settings.SeismicPrecision)
                    row("Set" & s & "%") = (100 * CSng(row("Value")) / CSng(row("Set" & s))).ToString("F1")
                Else
                    'Waveform frequency is outside the range so don't add any data
                    'Add data
                    'Att criteria data
                    row("Set" & s) = DBNull.Value
                    ' DBNull leaves the limit and percent cells blank. The grid handler skips
                    ' blank cells when highlighting.
                    row("Set" & s & "%") = DBNull.Value
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared by all six grids, it runs after each binding. Header texts gain units and line
    ''' breaks, and only set columns that exist are renamed, matching what addColumns created.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgv6.DataBindingComplete, dgv5.DataBindingComplete, dgv4.DataBindingComplete, dgv3.DataBindingComplete, dgv2.DataBindingComplete, dgv1.DataBindingComplete
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        With dgv
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            'Align the data
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            'Rename column headers
            .Columns("Value").HeaderText = "Value (" & My.Settings.SeismicUnits & ")"
            .Columns("Frequency").HeaderText = "Frequency (Hz)"
            If .Columns.Contains("Set1") Then
                .Columns("Set1").HeaderText = "Set 1" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set1%").HeaderText = "Percent of" & vbNewLine & "Set 1 Limit"
            End If
            If .Columns.Contains("Set2") Then
                .Columns("Set2").HeaderText = "Set 2" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set2%").HeaderText = "Percent of" & vbNewLine & "Set 2 Limit"
            End If
            If .Columns.Contains("Set3") Then
                .Columns("Set3").HeaderText = "Set 3" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set3%").HeaderText = "Percent of" & vbNewLine & "Set 3 Limit"
            End If
            If .Columns.Contains("Set4") Then
                .Columns("Set4").HeaderText = "Set 4" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set4%").HeaderText = "Percent of" & vbNewLine & "Set 4 Limit"
            End If
            If .Columns.Contains("Set5") Then
                .Columns("Set5").HeaderText = "Set 5" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set5%").HeaderText = "Percent of" & vbNewLine & "Set 5 Limit"
            End If
            If .Columns.Contains("Set6") Then
                .Columns("Set6").HeaderText = "Set 6" & vbNewLine & "Limit (" & My.Settings.SeismicUnits & ")"
                .Columns("Set6%").HeaderText = "Percent of" & vbNewLine & "Set 6 Limit"
            End If
            ' Any percent of 100 or more (at or over the limit) is shown in bold maroon. Blank
            ' percents from out-of-range frequencies are skipped before the CSng conversion.
            For Each row As DataGridViewRow In .Rows
                For i As Integer = 1 To 6
                    If .Columns.Contains("Set" & i & "%") Then
                        If Not IsDBNull(row.Cells("Set" & i & "%").Value) Then
                            If CSng(row.Cells("Set" & i & "%").Value) >= 100 Then
                                row.Cells("Set" & i & "%").Style.Font = New Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                                row.Cells("Set" & i & "%").Style.ForeColor = Color.Maroon
                            End If
                        End If
                    End If
                Next
            Next
        End With
    End Sub

#End Region

#Region "Print"
    Private Sub tsbPreview_Click(sender As Object, e As EventArgs) Handles tsbPreview.Click
        ' Mono's preview leaves a print controller of its own on the document, which then fails to print, and
        ' after a print it would preview through the print's controller; the preview gets a standard one and
        ' the document's own is put back after it.
        Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
        Using printPreview As New PrintPreviewDialog
            printPreview.Document = docToPrint
            printPreview.WindowState = FormWindowState.Maximized
            printPreview.ShowDialog()
        End Using
        docToPrint.PrintController = controller
    End Sub

    ''' <summary>
    ''' Printing starts only when the dialog returns OK. BeginPrint then resets the paging state,
    ''' and PrintPage draws each page.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Using pPrint As New PrintDialog
            pPrint.Document = docToPrint
            If pPrint.ShowDialog = DialogResult.OK Then docToPrint.Print()
        End Using
    End Sub

    ''' <summary>
    ''' The shared PageSetup form is loaded from this report's saved margins and orientation, with
    ''' fit turned off. Values are saved only on OK. Orientation is copied from the form to the
    ''' document after the dialog closes either way, and the form is then disposed.
    ''' </summary>
    Private Sub tsbPageSetup_Click(sender As Object, e As EventArgs) Handles tsbPageSetup.Click
        PageSetup.leftMargin = My.Settings.ListCurvesMarginLeft
        PageSetup.rightMargin = My.Settings.ListCurvesMarginRight
        PageSetup.topMargin = My.Settings.ListCurvesMarginTop
        PageSetup.bottomMargin = My.Settings.ListCurvesMarginBottom
        PageSetup.landscape = My.Settings.ListCurvesLandscape
        PageSetup.fit = False
        PageSetup.setupForm()
        If PageSetup.ShowDialog = DialogResult.OK Then
            'Save modified margins
            My.Settings.ListCurvesMarginBottom = PageSetup.bottomMargin
            My.Settings.ListCurvesMarginLeft = PageSetup.leftMargin
            My.Settings.ListCurvesMarginRight = PageSetup.rightMargin
            My.Settings.ListCurvesMarginTop = PageSetup.topMargin
            My.Settings.ListCurvesLandscape = PageSetup.landscape
            My.Settings.Save()
        End If
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape
        PageSetup.Dispose()
    End Sub

    Private Sub docToPrint_BeginPrint(sender As Object, e As PrintEventArgs) Handles docToPrint.BeginPrint
        ' Paging state lives in fields and carries across PrintPage calls, so every preview or print
        ' (the preview window's print button included) starts at the first page. dgv = Nothing makes
        ' doPrint start at the first visible grid.
        pageNumber = 0 : rowIndex = 0 : dgv = Nothing
    End Sub

    ''' <summary>
    ''' Passes the full-page size (margins are zero from Load) and the document itself, which makes
    ''' doPrint use the printer hard-margin path rather than image scaling.
    ''' </summary>
    Private Sub docToPrint_PrintPage(sender As Object, e As PrintPageEventArgs) Handles docToPrint.PrintPage
        doPrint(e, e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, My.Settings.ListCurvesMarginLeft, My.Settings.ListCurvesMarginTop, My.Settings.ListCurvesMarginRight, My.Settings.ListCurvesMarginBottom, docToPrint)
    End Sub

    ''' <summary>
    ''' Reuses the shared SaveAs form for text only, turning off its XML option while this dialog is
    ''' open and turning it back on afterwards. The delimiter choice is stored in the same setting
    ''' the summary export uses.
    ''' </summary>
    Private Sub tsbSaveAs_Click(sender As Object, e As EventArgs) Handles tsbSaveAs.Click
        SaveAs.rbText.Checked = True
        SaveAs.rbXML.Enabled = False
        If My.Settings.SummarySaveAsDelimiter = "Comma" Then
            SaveAs.rbComma.Checked = True
        Else
            SaveAs.rbTab.Checked = True
        End If
        If SaveAs.ShowDialog() = DialogResult.OK Then
            If SaveAs.rbComma.Checked Then
                My.Settings.SummarySaveAsDelimiter = "Comma"
            Else
                My.Settings.SummarySaveAsDelimiter = "Tab"
            End If
            saveAsText()
            My.Settings.Save()
        End If
        SaveAs.rbXML.Enabled = True
        SaveAs.Dispose()
    End Sub

    ''' <summary>
    ''' The default name is the record file name without extension plus " Curves List". A Nothing
    ''' result from saveFile means the user cancelled, and nothing is written. Any exception is
    ''' reported in a message box instead of being rethrown.
    ''' </summary>
    Private Sub saveAsText()
        Try
            Dim defaultFileName As String = Analyze.tstbRecord.Text
            defaultFileName = System.IO.Path.GetFileNameWithoutExtension(defaultFileName)
            Dim heading As String = ""
            Dim delimiter As String = ""
            If My.Settings.SummarySaveAsDelimiter = "Comma" Then
                heading = "Save curves data list as comma delimited text file"
                delimiter = ","
            Else
                heading = "Save curves data list as tab delimited text file"
                delimiter = vbTab
            End If
            Dim fileName As String = CommonFunctions.saveFile(heading, "txt", defaultFileName & " Curves List")
            If fileName Is Nothing Then Return
            tslStatus.Text = "Writing Text File... please wait"
            ' Lets the status text repaint before the write blocks the UI thread.
            My.Application.DoEvents()
            Using wr As New StreamWriter(fileName)
                With wr
                    .WriteLine("SDA V13 Curves Data Text File")
                    If Not IsDBNull(summary("RecordHeadings")) Then .WriteLine(summary("RecordHeadings"))
                    Dim rowHeader As String = "Event: " & summary("EventNumber") & delimiter
                    ' The record date is written with the general pattern for AM/PM, or otherwise
                    ' with the culture's short date plus a 24-hour time.
                    If My.Settings.TimeFormat = "AM/PM" Then
                        .WriteLine(rowHeader & "Date: " & CDate(summary("RecordDate")).ToString("G"))
                    Else
                        .WriteLine(rowHeader & "Date: " & Format(CDate(summary("RecordDate")), System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm:ss"))
                    End If
                    ' Sections are written in grid order 1 to 6, and only visible ones, which are
                    ' the ones setupGrid filled.
                    If dgv1.Visible Then writeData(wr, dgv1, delimiter, Label1.Text)
                    If dgv2.Visible Then writeData(wr, dgv2, delimiter, Label2.Text)
                    If dgv3.Visible Then writeData(wr, dgv3, delimiter, Label3.Text)
                    If dgv4.Visible Then writeData(wr, dgv4, delimiter, Label4.Text)
                    If dgv5.Visible Then writeData(wr, dgv5, delimiter, Label5.Text)
                    If dgv6.Visible Then writeData(wr, dgv6, delimiter, Label6.Text)
                End With
            End Using
            tslStatus.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - ListHstData.SaveAsText", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each section is written as its channel title line followed by the grid contents from
    ''' writeGrid.
    ''' </summary>
    Private Sub writeData(wr As StreamWriter, drv As DataGridView, delimiter As String, channel As String)
        wr.WriteLine(channel)
        writeGrid(wr, drv, delimiter)
    End Sub

    ''' <summary>
    ''' Renders pages into one bitmap with doPrint and places each as a full-page image in a new PDF
    ''' page. Clearing dgv and resetting pageNumber and rowIndex restart paging at the first visible
    ''' grid.
    ''' </summary>
    Private Sub tsbPDF_Click(sender As Object, e As EventArgs) Handles tsbPDF.Click
        dgv = Nothing
        Dim defaultFileName As String = Analyze.tstbRecord.Text
        defaultFileName = System.IO.Path.GetFileNameWithoutExtension(defaultFileName)
        Using saveFile As New SaveFileDialog
            With saveFile
                .Title = "Save Curves Data List as PDF."
                .Filter = "PDF Files|*.pdf"
                .FileName = defaultFileName & " Curves List"
                .DefaultExt = "pdf"
                If .ShowDialog = DialogResult.Cancel Then Return
                Dim width, height As Integer
                Dim img As Bitmap = Nothing
                'Set the width to display a standard letter/landscape aspect ratio
                setImageData(width, height, img, docToPrint)
                Using gph As Graphics = Graphics.FromImage(img)
                    Dim document As New PdfDocument
                    Dim createNewPage As Boolean = False
                    pageNumber = 0 : rowIndex = 0
                    ToolStripProgressBar1.Visible = True
                    tslStatus.Text = "Creating PDF... please wait"
                    Do
                        ' The same bitmap is reused for every page, so it is cleared before each
                        ' page is drawn.
                        gph.Clear(Color.White)
                        Dim myPage As New PdfPage
                        document.Pages.Add(myPage)
                        ' Nothing for the event args skips HasMorePages, and Nothing for the
                        ' document makes doPrint scale margins by the image resolution. The return
                        ' value says whether another page follows.
                        createNewPage = doPrint(Nothing, gph, width, height, My.Settings.ListCurvesMarginLeft, My.Settings.ListCurvesMarginTop, My.Settings.ListCurvesMarginRight, My.Settings.ListCurvesMarginBottom, Nothing)
                        Dim xgr As XGraphics = XGraphics.FromPdfPage(myPage)
                        Dim stream As New MemoryStream
                        ' The bitmap goes through a BMP memory stream so PdfSharp can load it as
                        ' an XImage, which is then stretched over the whole PDF page.
                        img.Save(stream, Imaging.ImageFormat.Bmp)
                        stream.Position = 0
                        Dim ximage As XImage = XImage.FromStream(stream)
                        xgr.DrawImage(ximage, 0, 0, myPage.Width, myPage.Height)
                        xgr.Dispose()
                        ximage.Dispose()
                        stream.Dispose()
                        My.Application.DoEvents()
                    Loop Until createNewPage = False
                    document.Save(.FileName)
                    document.Close()
                End Using
                img.Dispose()
                ToolStripProgressBar1.Visible = False
                tslStatus.Text = ""
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Draws one page and returns True while more pages remain, also setting HasMorePages when
    ''' print event args are given. Each grid starts on a new page, and rows continue from rowIndex.
    ''' The dgv and rowIndex fields are updated here so the next call resumes where this one
    ''' stopped.
    ''' </summary>
    Private Function doPrint(e As PrintPageEventArgs, g As Graphics, width As Integer, height As Integer, leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer, docToPrint As PrintDocument) As Boolean
        'Add footer
        drawFooter(g, (leftMargin + width) / 2, height)
        Dim resolution As Single = 1
        ' Without a document the target is a bitmap, so margins are multiplied by the image
        ' resolution. With a document the left and top margins are reduced by the hard margins,
        ' because drawing coordinates start at the printable area.
        If docToPrint Is Nothing Then
            resolution = My.Settings.ImageResolution
            'Adjust margins based on the image resolution requested
            leftMargin = leftMargin * resolution
            topMargin = topMargin * resolution
            rightMargin = rightMargin * resolution
            bottomMargin = bottomMargin * resolution
        Else
            leftMargin -= docToPrint.DefaultPageSettings.HardMarginX
            topMargin -= docToPrint.DefaultPageSettings.HardMarginY
            rightMargin += docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin += docToPrint.DefaultPageSettings.HardMarginY
        End If
        Cursor = Cursors.WaitCursor                                             'Change the cursor to a wait cursor
        ' Width and height now become the right and bottom edges of the content area. The page
        ' number is drawn at that corner.
        width -= rightMargin
        height -= bottomMargin
        'Add the program logo
        If My.Settings.UseLogo And Not My.Settings.LogoPath Is Nothing Then
            CommonGraphics.drawLogo(g, width, height, resolution, docToPrint)
        End If
        Dim x, y As Single
        Dim gBrush As New SolidBrush(Drawing.Color.Black)
        Using fm As New StringFormat, listFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
            fm.Alignment = StringAlignment.Center
            Dim drawFont As New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
            ' Titles are centred between the left margin and the right content edge.
            x = (leftMargin + width) / 2
            y = topMargin
            ' Only the first page of a run picks the starting grid. Later pages keep the grid set
            ' by the previous call.
            If dgv Is Nothing Then
                If dgv1.Visible Then
                    dgv = dgv1
                ElseIf dgv2.Visible Then
                    dgv = dgv2
                ElseIf dgv3.Visible Then
                    dgv = dgv3
                ElseIf dgv4.Visible Then
                    dgv = dgv4
                ElseIf dgv5.Visible Then
                    dgv = dgv5
                ElseIf dgv6.Visible Then
                    dgv = dgv6
                End If
            End If
            g.DrawString("Curves Data List", drawFont, gBrush, x, y, fm)
            y += g.MeasureString("I", drawFont).Height
            If Not IsDBNull(summary("RecordHeadings")) Then
                g.DrawString(summary("RecordHeadings"), drawFont, gBrush, x, y, fm)
                y += g.MeasureString(summary("RecordHeadings"), drawFont).Height
            End If
            If dgv Is dgv1 Then
                g.DrawString(Label1.Text, drawFont, gBrush, x, y, fm)
            ElseIf dgv Is dgv2 Then
                g.DrawString(Label2.Text, drawFont, gBrush, x, y, fm)
            ElseIf dgv Is dgv3 Then
                g.DrawString(Label3.Text, drawFont, gBrush, x, y, fm)
            ElseIf dgv Is dgv4 Then
                g.DrawString(Label4.Text, drawFont, gBrush, x, y, fm)
            ElseIf dgv Is dgv5 Then
                g.DrawString(Label5.Text, drawFont, gBrush, x, y, fm)
            ElseIf dgv Is dgv6 Then
                g.DrawString(Label6.Text, drawFont, gBrush, x, y, fm)
            End If
            y += g.MeasureString("I", drawFont).Height
            x = leftMargin
            ' Far alignment with x moved to each column's right edge before drawing right-aligns
            ' headers and cells inside their columns, as the grid does.
            fm.Alignment = StringAlignment.Far
            drawFont.Dispose()
            drawFont = listFont
            'Draw column headers
            For Each col As DataGridViewColumn In dgv.Columns
                If col.Visible Then
                    x += col.Width * resolution
                    g.DrawString(col.HeaderText, drawFont, gBrush, x, y, fm)
                End If
            Next
            y += dgv.ColumnHeadersHeight * resolution
            x = leftMargin
            For i As Integer = rowIndex To dgv.Rows.Count - 1
                ' The first row that does not fit ends the page: its index is kept in rowIndex so
                ' the next call starts with it, and the page number goes at the bottom-right.
                If y + dgv.Rows(i).Height <= height Then
                    For j As Integer = 0 To dgv.Columns.Count - 1
                        If dgv.Columns(j).Visible = True Then
                            x += dgv.Columns(j).Width * resolution
                            g.DrawString(dgv.Rows(i).Cells(j).FormattedValue, drawFont, gBrush, x, y, fm)
                        End If
                    Next
                    x = leftMargin
                    y += dgv.Rows(i).Height * resolution
                Else
                    If i <= dgv.Rows.Count - 1 Then
                        rowIndex = i
                        pageNumber += 1
                        x = width
                        y = height
                        g.DrawString("Page: " & pageNumber, drawFont, gBrush, x, y, fm)
                        If Not e Is Nothing Then e.HasMorePages = True
                        Return True
                    End If
                End If
            Next
            'Check to see if there is another series to grid
            'The only way we could have drawn the entire table is if we drew the last row 
            pageNumber += 1
            x = width
            y = height
            g.DrawString("Page: " & pageNumber, drawFont, gBrush, x, y, fm)
            If dgv Is dgv1 Then
                If dgv2.Visible Then
                    dgv = dgv2 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv3.Visible Then
                    dgv = dgv3 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv4.Visible Then
                    dgv = dgv4 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv5.Visible Then
                    dgv = dgv5 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv6.Visible Then
                    dgv = dgv6 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                End If
            ElseIf dgv Is dgv2 Then
                If dgv3.Visible Then
                    dgv = dgv3 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv4.Visible Then
                    dgv = dgv4 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv5.Visible Then
                    dgv = dgv5 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv6.Visible Then
                    dgv = dgv6 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                End If
            ElseIf dgv Is dgv3 Then
                If dgv4.Visible Then
                    dgv = dgv4 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv5.Visible Then
                    dgv = dgv5 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv6.Visible Then
                    dgv = dgv6 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                End If
            ElseIf dgv Is dgv4 Then
                If dgv5.Visible Then
                    dgv = dgv5 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                ElseIf dgv6.Visible Then
                    dgv = dgv6 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                End If
            ElseIf dgv Is dgv5 Then
                If dgv6.Visible Then
                    dgv = dgv6 : rowIndex = 0
                    If Not e Is Nothing Then e.HasMorePages = True
                    Return True
                End If
            End If
        End Using
        ' The wait cursor set above is restored only here, after the last page of the last visible
        ' grid.
        Cursor = Cursors.Default
        Return False
    End Function
#End Region

End Class
