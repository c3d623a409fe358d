Imports System.Reflection
Imports System.Threading
Imports Records

''' <summary>
''' Review and Analyze under test: a folder of records from the record maker, the window opened as
''' MainForm opens it (its default instance), and the dialogs that the jobs open answered from a
''' timer (file and folder dialogs and the program's own dialogs).
''' </summary>
Friend Module ReviewSupport

    ''' <summary>Pumps the message loop until the condition holds; fails after the time given.</summary>
    Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Assert.True(condition(), "timed out " & String.Join(vbLf, threadErrors))
    End Sub

    ''' <summary>
    ''' Exceptions that a form's event handler let through. Without a handler for them Mono ends
    ''' the application, closing every form of the tests that follow.
    ''' </summary>
    Private ReadOnly threadErrors As New List(Of Exception)
    Private errorsHandled As Boolean

    ''' <summary>The settings every Review and Analyze test starts from.</summary>
    Sub ResetSettings()
        ' The background workers report through the context of the thread that starts them, which
        ' must be the forms' own, as under Application.Run, not the test runner's.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        If Not errorsHandled Then AddHandler Application.ThreadException, Sub(sender, e) threadErrors.Add(e.Exception)
        errorsHandled = True
        threadErrors.Clear()
        ' Every setting back to its default: under Mono a saved user.config can hold settings that
        ' no one set as empty values, which Reset does not undo.
        For Each setting As Configuration.SettingsProperty In AppMy.Settings.Properties
            AppMy.Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        AppMy.Settings.SeismicUnits = "in/s"
        AppMy.Settings.AcousticUnits = "Linear"
        AppMy.Settings.ShowThumbnails = True
        AppMy.Settings.UseLogo = False
        ' The curves criteria that MainForm loads at start-up, as it makes them without a Curves.xml.
        sharedVariables.dsCurves = CreateDatasets.curvesDataset()
        ReviewAnalyze.useAdvanced = False
        sharedVariables.filterType = "None"
        sharedVariables.processType = 0
        sharedVariables.hiProcessType = 0
    End Sub

    ''' <summary>Opens Review and Analyze as MainForm.tsmiReviewAnalyze does and loads the folder's records.</summary>
    Function OpenReview(folder As String, Optional advanced As Boolean = False) As ReviewAnalyze
        Dim review As ReviewAnalyze = AppMy.MyProject.Forms.ReviewAnalyze
        AppMy.Settings.DataFolder = folder
        review.Show()
        review.tbDataPath.Text = folder
        review.rbAdvancedRecords.Checked = advanced
        review.rbStandardRecords.Checked = Not advanced
        review.btnLoadRecords.PerformClick()
        WaitFor(Function() review.lblStatus.Text.EndsWith("Records Loaded"))
        Return review
    End Function

    Sub SelectAll(review As ReviewAnalyze)
        review.tsbSelectAll.PerformClick()
        WaitFor(Function() review.lblStatus.Text = "Status: Selection Finished")
    End Sub

    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
        AppMy.MyProject.Forms.Analyze = Nothing
        AppMy.MyProject.Forms.ReviewAnalyze = Nothing
        Assert.Empty(threadErrors)
    End Sub

    ''' <summary>Pixels of an image that are not (near) white.</summary>
    Function Ink(image As Image) As Integer
        Dim bitmap As New Bitmap(image)
        Dim count As Integer = 0
        For x As Integer = 0 To bitmap.Width - 1
            For y As Integer = 0 To bitmap.Height - 1
                Dim c As Color = bitmap.GetPixel(x, y)
                If c.A > 0 And (c.R < 200 Or c.G < 200 Or c.B < 200) Then count += 1
            Next
        Next
        Return count
    End Function

    ''' <summary>The PDF files the CUPS PDF printer has written since the time given.</summary>
    Function PrintedSince(start As Date) As List(Of String)
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        If Not Directory.Exists(folder) Then Return New List(Of String)
        Return Directory.GetFiles(folder, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= start).ToList
    End Function

    ''' <summary>
    ''' Waits for the one PDF that the CUPS PDF printer writes for a job printed since the time
    ''' given, and returns its number of pages.
    ''' </summary>
    Function PrintedPages(start As Date) As Integer
        Dim pages As Integer = 0
        WaitFor(Function()
                    Dim printed As List(Of String) = PrintedSince(start)
                    If printed.Count = 1 Then pages = PdfPages(printed(0))
                    Return pages > 0
                End Function, 20)
        Return pages
    End Function

    ''' <summary>The pages of a PDF file (pdfinfo), or 0 while it cannot be read.</summary>
    Function PdfPages(pdf As String) As Integer
        Using pdfinfo As Process = Process.Start(New ProcessStartInfo("pdfinfo", """" & pdf & """") With {.RedirectStandardOutput = True, .RedirectStandardError = True, .UseShellExecute = False})
            Return Val(Text.RegularExpressions.Regex.Match(pdfinfo.StandardOutput.ReadToEnd, "Pages:\s+(\d+)").Groups(1).Value)
        End Using
    End Function

    ''' <summary>Runs answer on each visible form that opens, from a timer, until disposed.</summary>
    Friend NotInheritable Class ReviewDialogs
        Implements IDisposable
        Private ReadOnly answer As Func(Of Form, Boolean)
        Private ReadOnly answered As New HashSet(Of Form)
        Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 100}

        ''' <summary>answer returns True once it has dealt with the form.</summary>
        Public Sub New(answer As Func(Of Form, Boolean))
            Me.answer = answer
            timer.Start()
        End Sub

        ''' <summary>
        ''' The answer runs outside the tick (Mono does not tick a timer again inside its own tick,
        ''' and an answer may open a dialog that needs answering too). A form counts as answered
        ''' while its answer runs.
        ''' </summary>
        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If f.Visible AndAlso answered.Add(f) Then f.BeginInvoke(New MethodInvoker(Sub() answerForm(f)))
            Next
        End Sub

        ''' <summary>A failing answer closes its form, so that the test goes on to report it.</summary>
        Private Sub answerForm(f As Form)
            Try
                If Not answer(f) Then answered.Remove(f)
            Catch ex As Exception
                threadErrors.Add(ex)
                f.Close()
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Stop()
            timer.Dispose()
        End Sub

        ''' <summary>
        ''' Answers a folder dialog with a folder, a file dialog with a file, or a print dialog, and
        ''' accepts it. Mono shows these in a form of its own whose owner is the dialog.
        ''' </summary>
        Public Shared Function Accept(f As Form, pathName As String) As Boolean
            Dim owner As FieldInfo = f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
            If owner Is Nothing Then Return False
            Dim dialog As Object = owner.GetValue(f)
            If TypeOf dialog Is FolderBrowserDialog Then
                CType(dialog, FolderBrowserDialog).SelectedPath = pathName
                f.DialogResult = DialogResult.OK
            ElseIf TypeOf dialog Is FileDialog Then
                ' Given a folder, the file keeps the name that the dialog proposes.
                Dim fileName As ComboBox = f.Controls.OfType(Of ComboBox).ElementAt(1)
                If Directory.Exists(pathName) Then pathName = Path.Combine(pathName, fileName.Text)
                fileName.Text = pathName
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
            ElseIf TypeOf dialog Is PrintDialog Then
                f.AcceptButton.PerformClick()
            Else
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Closes a print preview once it has made its pages, and returns how many it made (Mono's
        ''' preview control keeps them in page_infos).
        ''' </summary>
        Public Shared Function ClosePreview(f As Form) As Integer
            Dim control As PrintPreviewControl = CType(f, PrintPreviewDialog).PrintPreviewControl
            Dim pages As FieldInfo = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance)
            WaitFor(Function() pages.GetValue(control) IsNot Nothing)
            Dim count As Integer = CType(pages.GetValue(control), Array).Length
            f.Close()
            Return count
        End Function
    End Class

    ''' <summary>
    ''' A preferences database made as MainForm makes it, with one Advanced row: channels 1 to 4 of
    ''' the serial number, named, with a range of 10 in/s (air 1 mb).
    ''' </summary>
    Sub CreatePreferencesDatabase(folder As String, serialNumber As Integer)
        Dim database As String = Path.Combine(folder, "Preferences.db3")
        GetType(MainForm).GetMethod("createPreferencesDatabase", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New MainForm, {database})
        Using connection As New Data.SQLite.SQLiteConnection("Data Source=" & database & ";Version=3;")
            connection.Open()
            Using command As New Data.SQLite.SQLiteCommand("INSERT INTO Advanced (SN, Inactive, Channel1Name, Channel1Label, Channel1Units, Channel1Range, Channel2Name, Channel2Label, Channel2Units, Channel2Range, " &
                                                           "Channel3Name, Channel3Label, Channel3Units, Channel3Range, Channel4Name, Channel4Label, Channel4Units, Channel4Range) " &
                                                           "VALUES (@SN, 0, 'Vertical', 'V', 'in/s', 10, 'Radial', 'R', 'in/s', 10, 'Transverse', 'T', 'in/s', 10, 'Air', 'A', 'mb', 1)", connection)
                command.Parameters.AddWithValue("@SN", serialNumber)
                command.ExecuteNonQuery()
            End Using
        End Using
        AppMy.Settings.PreferencesDatabase = database
    End Sub

End Module

Public Class ReviewAnalyzeTests
    Implements IDisposable

    Private ReadOnly folder As String = NewTestFolder()

    Public Sub New()
        ResetSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(folder, True)
    End Sub

    Private Function write(kind As RecordKind, Optional eventNumber As Integer = 1) As String
        Return RecordMaker.WriteFile(New RecordSpec With {.Kind = kind, .EventNumber = eventNumber}, folder)
    End Function

    ''' <summary>
    ''' Every kind of record loads into the grid with its thumbnail, and entering a row draws its
    ''' preview.
    ''' </summary>
    <Fact>
    Public Sub LoadsEveryKindOfRecordWithThumbnailsAndPreview()
        For Each kind As RecordKind In [Enum].GetValues(GetType(RecordKind))
            write(kind, 1 + kind)
        Next
        Using closer As New ModalCloser
            Dim review As ReviewAnalyze = OpenReview(folder)
            Assert.Equal("", closer.AllText)
            Assert.Equal(10, review.dgvRecords.Rows.Count)
            For Each row As DataGridViewRow In review.dgvRecords.Rows
                If row.Cells("Type").Value <> "Heartbeat" Then Assert.True(Ink(row.Cells("Image").Value) > 50, row.Cells("Record").Value & " has no thumbnail")
            Next
            review.dgvRecords.CurrentCell = review.dgvRecords.Rows(3).Cells(1)
            Assert.True(Ink(review.pbReview.BackgroundImage) > 500)
        End Using
    End Sub

    ''' <summary>
    ''' A folder of more than 100 records asks which to load; only records in both the event range
    ''' and the acoustic range are loaded.
    ''' </summary>
    <Fact>
    Public Sub LargeFolderLoadsOnlyTheRecordsInsideTheFilters()
        For i As Integer = 1 To 101
            RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Hst, .EventNumber = i, .Intervals = 4, .AirPeak = If(i Mod 2 = 0, 0.5, 0.1)}, folder)
        Next
        Using driver As New ReviewDialogs(Function(f)
                                             If TypeOf f IsNot ShowRecords Then Return False
                                             Dim filters As ShowRecords = f
                                             filters.rbLoadSelected.Checked = True
                                             filters.cbEventRange.Checked = True
                                             filters.ntbEventFrom.Text = "10"
                                             filters.ntbEventTo.Text = "20"
                                             filters.cbAcousticRange.Checked = True
                                             filters.ntbAcousticFrom.Text = "0.4"
                                             filters.ntbAcousticTo.Text = "0.6"
                                             filters.OK_Button.PerformClick()
                                             Return True
                                         End Function)
            Dim review As ReviewAnalyze = OpenReview(folder)
            Dim events = review.dgvRecords.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Number").Value)).OrderBy(Function(n) n)
            Assert.Equal({10, 12, 14, 16, 18, 20}, events)
            Assert.Equal("Filtered: Yes", review.tsslFiltered.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Advanced records load only for serial numbers in the preferences database's Advanced table,
    ''' with the channel columns named there.
    ''' </summary>
    <Fact>
    Public Sub AdvancedRecordsLoadForTheSerialNumbersOfTheAdvancedTable()
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 1234}, folder)
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 4321}, folder)
        Using closer As New ModalCloser
            CreatePreferencesDatabase(folder, 1234)
            Dim review As ReviewAnalyze = OpenReview(folder, True)
            Assert.Contains("serial number is not in the Advanced Database", closer.AllText)
            Assert.Equal(1, review.dgvRecords.Rows.Count)
            Dim vertical() As String = CStr(review.dgvRecords.Rows(0).Cells("Channel1").Value).Split(" "c)
            Assert.True(CSng(vertical(0)) > 0)
            Assert.Equal("in/s", vertical(1))
            Assert.False(review.tsbGraphPeaks.Enabled)
            ' Record Properties lists the channels by their labels and units.
            Dim shown As String = propertiesOfFirstRecord(review)
            Assert.Contains("V: " & vertical(0) & " in/s @ 16.0 Hz", shown)
            Assert.Matches("A: [0-9.]+ mb @ 4.0 Hz", shown)
        End Using
    End Sub

    ''' <summary>Record Properties shows the properties of the current record.</summary>
    <Fact>
    Public Sub RecordPropertiesShowTheCurrentRecord()
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 2468}, folder)
        Dim shown As String = propertiesOfFirstRecord(OpenReview(folder))
        Assert.Contains("2468", shown)
        Assert.Contains("PPV: 0.5", shown)
    End Sub

    ''' <summary>The text that Record Properties shows for the grid's first record.</summary>
    Private Shared Function propertiesOfFirstRecord(review As ReviewAnalyze) As String
        review.dgvRecords.CurrentCell = review.dgvRecords.Rows(0).Cells(1)
        Dim shown As String = Nothing
        Using driver As New ReviewDialogs(Function(f)
                                             If TypeOf f IsNot RecordProperties Then Return False
                                             shown = CType(f, RecordProperties).tbProperties.Text
                                             f.Close()
                                             Return True
                                         End Function)
            review.tsbRecordProperties.PerformClick()
        End Using
        Return shown
    End Function

    ''' <summary>
    ''' A heartbeat cannot be selected, and has no preview when its row is current.
    ''' </summary>
    <Fact>
    Public Sub HeartbeatsCannotBeSelectedAndHaveNoPreview()
        write(RecordKind.Evt, 1)
        write(RecordKind.Hbt, 2)
        Dim review As ReviewAnalyze = OpenReview(folder)
        Dim heartbeat As Integer = review.dgvRecords.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Type").Value = "Heartbeat").Index
        review.dgvRecords.CurrentCell = review.dgvRecords.Rows(heartbeat).Cells(1)
        Dim click As MethodInfo = GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using closer As New ModalCloser
            click.Invoke(review.dgvRecords, {New DataGridViewCellEventArgs(0, heartbeat)})
            click.Invoke(review.dgvRecords, {New DataGridViewCellEventArgs(1, heartbeat)})
            Assert.Equal("Heartbeat: Cannot select a heartbeat.", closer.AllText)
        End Using
        Assert.Equal(0, review.dgvRecords.Rows(heartbeat).Cells("Selected").Value)
        GetType(Control).GetMethod("OnResize", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(review.pbReview, {EventArgs.Empty})
        Assert.Null(review.pbReview.BackgroundImage)
    End Sub

    ''' <summary>
    ''' The selected records are copied, then moved (keeping the one already at the destination when
    ''' asked), then deleted.
    ''' </summary>
    <Fact>
    Public Sub SelectedRecordsAreCopiedMovedAndDeleted()
        Dim first As String = write(RecordKind.Evt, 1)
        Dim second As String = write(RecordKind.Hst, 2)
        Dim copies As String = NewTestFolder()
        Dim moved As String = NewTestFolder()
        File.WriteAllText(Path.Combine(moved, Path.GetFileName(first)), "kept")
        Try
            Dim review As ReviewAnalyze = OpenReview(folder)
            SelectAll(review)
            Using driver As New ReviewDialogs(Function(f) ReviewDialogs.Accept(f, copies))
                review.tsbCopyRecords.PerformClick()
                WaitFor(Function() review.lblStatus.Text = "Status: Process Finished")
            End Using
            Assert.Equal(2, Directory.GetFiles(copies).Length)
            Assert.Equal(2, review.dgvRecords.Rows.Count)

            ' The record already at the destination is kept: No to the question.
            Using closer As New ModalCloser(DialogResult.No), driver As New ReviewDialogs(Function(f) ReviewDialogs.Accept(f, moved))
                review.lblStatus.Text = ""
                review.tsbMoveRecords.PerformClick()
                WaitFor(Function() review.lblStatus.Text = "Status: Process Finished")
                Assert.Contains("already exists in the destination folder", closer.AllText)
            End Using
            Assert.Equal("kept", File.ReadAllText(Path.Combine(moved, Path.GetFileName(first))))
            Assert.True(File.Exists(Path.Combine(moved, Path.GetFileName(second))))
            Assert.False(File.Exists(second))
            Assert.Equal(1, review.dgvRecords.Rows.Count)

            Using closer As New ModalCloser(DialogResult.Yes)
                review.lblStatus.Text = ""
                review.tsbDeleteRecords.PerformClick()
                WaitFor(Function() review.lblStatus.Text = "Status: Process Finished")
            End Using
            Assert.False(File.Exists(first))
            Assert.Equal(0, review.dgvRecords.Rows.Count)
        Finally
            Directory.Delete(copies, True)
            Directory.Delete(moved, True)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Shift+F12 moves every listed record into a folder for its year and month, keeping the
    ''' one already there when asked.
    ''' </summary>
    <Fact>
    Public Sub CtrlShiftF12MovesTheRecordsIntoMonthFolders()
        Dim record As String = write(RecordKind.Evt)
        Dim kept As String = write(RecordKind.Evt, 2)
        Dim month As String = Path.Combine(folder, "2024", "2024-03-31")
        Directory.CreateDirectory(month)
        File.WriteAllText(Path.Combine(month, Path.GetFileName(kept)), "old")
        Dim review As ReviewAnalyze = OpenReview(folder)
        ' Yes to moving the records, No to replacing the one already there.
        Using closer As New ModalCloser(DialogResult.No, DialogResult.Yes)
            review.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(review, {New KeyEventArgs(Keys.F12 Or Keys.Control Or Keys.Shift)})
            Assert.Contains("Auto move records", closer.AllText)
            Assert.Contains("Replace Record: The record " & Path.GetFileName(kept) & " already exists", closer.AllText)
        End Using
        Assert.True(File.Exists(Path.Combine(month, Path.GetFileName(record))))
        Assert.Equal("old", File.ReadAllText(Path.Combine(month, Path.GetFileName(kept))))
        Assert.True(File.Exists(kept))
        Assert.Equal(1, review.dgvRecords.Rows.Count)
    End Sub

    ''' <summary>
    ''' Print Records prints the selected records to the printer (the CUPS PDF queue), previews
    ''' them, and saves them as BMP, GIF, JPEG, PNG and PDF files.
    ''' </summary>
    <Fact>
    Public Sub PrintRecordsPrintsPreviewsAndSavesEachImageFormat()
        Dim waveform As String = write(RecordKind.Evt, 1)
        Dim histogram As String = write(RecordKind.Hst, 2)
        AppMy.Settings.WFIncludeStandard = True
        AppMy.Settings.WFIncludeFFT = True
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        Dim images As String = NewTestFolder()
        Dim printRecords As PrintRecords = AppMy.MyProject.Forms.PrintRecords
        printRecords.Show()
        Dim previewPages As Integer = 0
        Dim start As Date = Now
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot PrintPreviewDialog Then Return ReviewDialogs.Accept(f, images)
                                                                      previewPages = ReviewDialogs.ClosePreview(f)
                                                                      Return True
                                                                  End Function)
            printRecords.tsbPrint.PerformClick()
            printRecords.tsbPreview.PerformClick()
            For Each button As ToolStripItem In {printRecords.tsbBMP, printRecords.tsbGIF, printRecords.tsbJPEG, printRecords.tsbPNG, printRecords.tsbPDF}
                button.PerformClick()
            Next
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal(3, previewPages)
        ' The waveform's standard and FFT pages, then the histogram's.
        Assert.Equal(3, PrintedPages(start))
        For Each extension As String In {"bmp", "gif", "jpeg", "png", "pdf"}
            Assert.True(File.Exists(Path.Combine(images, Path.ChangeExtension(Path.GetFileName(waveform), extension))), extension)
            Assert.True(File.Exists(Path.Combine(images, Path.GetFileNameWithoutExtension(waveform) & "FFT." & extension)), "FFT " & extension)
        Next
        ' Each page is a PDF file of its own.
        Assert.Equal(1, PdfPages(Path.Combine(images, Path.GetFileNameWithoutExtension(waveform) & "FFT.pdf")))
        Assert.True(File.Exists(Path.Combine(images, Path.ChangeExtension(Path.GetFileName(histogram), "pdf"))))
        Assert.True(File.Exists(Path.Combine(images, Path.ChangeExtension(Path.GetFileName(histogram), "png"))))
        Directory.Delete(images, True)
    End Sub

    ''' <summary>
    ''' In advanced review the histogram curves option cannot be changed, so a saved option with no
    ''' saved curve does not stop Print Records.
    ''' </summary>
    <Fact>
    Public Sub PrintRecordsInAdvancedReviewNeedsNoHistogramCurve()
        AppMy.Settings.HIIncludeCurves = True
        AppMy.Settings.HICurvesSelectedItem = ""
        ReviewAnalyze.useAdvanced = True
        Try
            Using closer As New ModalCloser, form As New PrintRecords
                form.Show()
                form.TabControl1.SelectedIndex = 1
                Assert.False(form.cbHIIncludeCurves.Enabled)
                Assert.True(CBool(CallOwn(form, "testParameters")))
                Assert.Equal("", closer.AllText)
            End Using
        Finally
            ReviewAnalyze.useAdvanced = False
        End Try
    End Sub

    ''' <summary>Answers the SaveAs dialog with the file type and delimiter given.</summary>
    Private Shared Function answerSaveAs(f As Form, text As Boolean, comma As Boolean) As Boolean
        If TypeOf f IsNot SaveAs Then Return False
        Dim dialog As SaveAs = f
        dialog.rbText.Checked = text
        dialog.rbXML.Checked = Not text
        dialog.rbComma.Checked = comma
        dialog.rbTab.Checked = Not comma
        dialog.OK_Button.PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Save As writes each selected record as tab or comma delimited text, or as XML: waveform,
    ''' histogram and bargraph records.
    ''' </summary>
    <Fact>
    Public Sub SelectedRecordsAreSavedAsTextOrXml()
        For Each kind As RecordKind In {RecordKind.Evt, RecordKind.Hst, RecordKind.Bar}
            write(kind, 1 + kind)
        Next
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        For Each format As String In {"Tab", "Comma", "XML"}
            Dim saved As String = NewTestFolder()
            Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f) answerSaveAs(f, format <> "XML", format = "Comma") OrElse ReviewDialogs.Accept(f, saved))
                review.tsbSaveAsText.PerformClick()
                Assert.Equal("", closer.AllText)
            End Using
            Dim files() As String = Directory.GetFiles(saved)
            Assert.Equal(3, files.Length)
            For Each savedFile As String In files
                If format = "XML" Then
                    Assert.Equal(".xml", Path.GetExtension(savedFile))
                    Xml.Linq.XDocument.Load(savedFile)
                Else
                    Assert.Equal(".txt", Path.GetExtension(savedFile))
                    Assert.Contains("SN" & If(format = "Tab", vbTab, ",") & "1234", File.ReadAllText(savedFile))
                End If
            Next
            Assert.Equal(format, If(AppMy.Settings.SaveAsType = "XML", "XML", AppMy.Settings.SaveAsDelimiter))
            Directory.Delete(saved, True)
        Next
    End Sub

    ''' <summary>
    ''' A waveform saved as text or XML after a histogram's preview holds all its samples, not as
    ''' many as the histogram had intervals.
    ''' </summary>
    <Fact>
    Public Sub SavedWaveformHoldsAllItsSamplesAfterAHistogramPreview()
        Dim waveform As String = write(RecordKind.Evt, 1)
        write(RecordKind.Hst, 2)
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        review.dgvRecords.CurrentCell = review.dgvRecords.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Type").Value = "Histogram").Cells(1)
        For Each text As Boolean In {True, False}
            Dim saved As String = NewTestFolder()
            Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f) answerSaveAs(f, text, False) OrElse ReviewDialogs.Accept(f, saved))
                review.tsbSaveAsText.PerformClick()
                Assert.Equal("", closer.AllText)
            End Using
            Dim rows As Integer
            If text Then
                Dim lines() As String = File.ReadAllLines(Path.Combine(saved, Path.GetFileNameWithoutExtension(waveform) & ".txt"))
                rows = lines.Length - 1 - Array.FindIndex(lines, Function(l) l.StartsWith("Time" & vbTab))
            Else
                rows = Xml.Linq.XDocument.Load(Path.Combine(saved, Path.GetFileNameWithoutExtension(waveform) & ".xml")).Descendants("Data").Count
            End If
            ' 1024 samples before the trigger and 2048 after it.
            Assert.Equal(3072, rows)
            Directory.Delete(saved, True)
        Next
    End Sub

    ''' <summary>
    ''' Each row's text takes the Review Records colour of Preferences for its status: normal events,
    ''' self-tests, and overwritten or bad records.
    ''' </summary>
    <Fact>
    Public Sub RowsTakeTheReviewRecordsColourOfTheirStatus()
        AppMy.Settings.RRColorNormal = Color.Blue
        AppMy.Settings.RRColorTests = Color.Green
        AppMy.Settings.RRColorBad = Color.Red
        write(RecordKind.Evt, 1)
        write(RecordKind.Cal, 2)
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Dtb, .EventNumber = 3, .Status = "OVERWRITTEN"}, folder)
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Bar, .EventNumber = 4, .Status = "BAD EVENT"}, folder)
        Dim review As ReviewAnalyze = OpenReview(folder)
        Dim colour = Function(extension As String) review.dgvRecords.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Record").Value).EndsWith(extension)).InheritedStyle.ForeColor
        Assert.Equal(Color.Blue, colour(".evt"))
        Assert.Equal(Color.Green, colour(".cal"))
        Assert.Equal(Color.Red, colour(".dtb"))
        Assert.Equal(Color.Red, colour(".bar"))
    End Sub

    ''' <summary>
    ''' Saving over files that exist asks what to do: leave them all, or replace them all.
    ''' </summary>
    <Fact>
    Public Sub SavingOverExistingFilesAsksToLeaveOrReplaceThem()
        write(RecordKind.Evt, 1)
        write(RecordKind.Evt, 2)
        Dim saved As String = NewTestFolder()
        For Each record As String In Directory.GetFiles(folder)
            File.WriteAllText(Path.Combine(saved, Path.GetFileNameWithoutExtension(record) & ".txt"), "old")
        Next
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        For Each replace As Boolean In {False, True}
            Dim asked As Integer = 0
            Using driver As New ReviewDialogs(Function(f)
                                                 If TypeOf f Is DuplicateFile Then
                                                     asked += 1
                                                     Dim duplicate As DuplicateFile = f
                                                     duplicate.cbDoForAll.Checked = True
                                                     If replace Then duplicate.btnReplace.PerformClick() Else duplicate.btnLeave.PerformClick()
                                                     Return True
                                                 End If
                                                 Return answerSaveAs(f, True, True) OrElse ReviewDialogs.Accept(f, saved)
                                             End Function)
                review.tsbSaveAsText.PerformClick()
            End Using
            Assert.Equal(1, asked)
            Assert.All(Directory.GetFiles(saved), Sub(savedFile) Assert.Equal(replace, File.ReadAllText(savedFile) <> "old"))
        Next
        Directory.Delete(saved, True)
    End Sub

    ''' <summary>Save Headings writes the heading into each selected record file.</summary>
    <Fact>
    Public Sub SaveHeadingsWritesTheHeadingIntoTheSelectedRecords()
        Dim records() As String = {write(RecordKind.Evt, 1), write(RecordKind.Dtb, 2)}
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot AddHeadings Then Return False
                                                                      CType(f, AddHeadings).tbHeadings.Text = "North Pit Blast 7"
                                                                      CType(f, AddHeadings).btnOK.PerformClick()
                                                                      Return True
                                                                  End Function)
            CreatePreferencesDatabase(folder, 1234)
            review.tsbAddHeadings.PerformClick()
        End Using
        For Each record As String In records
            Assert.True(CommonFunctions.getSummary(record, File.ReadAllBytes(record)))
            Assert.Equal("North Pit Blast 7", sharedVariables.summary("RecordHeadings"))
        Next
    End Sub

    ''' <summary>
    ''' Graph Peaks draws a bar for the chosen peak of every selected record and saves the graph as
    ''' PDF.
    ''' </summary>
    <Fact>
    Public Sub GraphPeaksGraphsTheChosenPeakAndSavesItAsPdf()
        For i As Integer = 1 To 3
            RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt, .EventNumber = i, .RadialPeak = 0.2 * i}, folder)
        Next
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        Dim pdf As String = Path.Combine(folder, "Graph Peaks.pdf")
        Dim inks As New List(Of Integer)
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot GraphPeaks Then Return ReviewDialogs.Accept(f, pdf)
                                                                      Dim graph As GraphPeaks = f
                                                                      inks.Add(Ink(graph.pbPeaks.Image))
                                                                      graph.tsbData.DropDownItems.Cast(Of ToolStripItem).First(Function(item) item.Text = "Transverse").PerformClick()
                                                                      inks.Add(Ink(graph.pbPeaks.Image))
                                                                      graph.tsbPDF.PerformClick()
                                                                      graph.btnClose.PerformClick()
                                                                      Return True
                                                                  End Function)
            review.tsbGraphPeaks.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal("Transverse", AppMy.Settings.GraphPeaksData)
        ' The PPV bars rise to the largest; the equal transverse peaks give three full bars.
        Assert.True(inks(0) > 0 And inks(1) > inks(0))
        Assert.True(New FileInfo(pdf).Length > 1000)
    End Sub

    ''' <summary>
    ''' Combine Curves draws the curves of the selected waveform and histogram records together and
    ''' saves them as PDF.
    ''' </summary>
    <Fact>
    Public Sub CombineCurvesDrawsTheSelectedRecordsCurvesAndSavesThemAsPdf()
        ' No curve has been chosen yet; a heartbeat is listed; the current record has one unit and
        ' another has two.
        AppMy.Settings.WFCurvesSelectedItem = ""
        write(RecordKind.Evt, 1)
        write(RecordKind.Hst, 2)
        write(RecordKind.Hbt, 3)
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.ProEvt, .EventNumber = 4, .SecondUnit = True}, folder)
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        review.dgvRecords.CurrentCell = review.dgvRecords.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Record").Value).EndsWith(".evt")).Cells(1)
        Dim pdf As String = Path.Combine(folder, "Combined Curves.pdf")
        Dim curves As Integer = 0
        Dim title As Integer = 0
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f IsNot CombineCurves Then Return ReviewDialogs.Accept(f, pdf)
                                                                      Dim combine As CombineCurves = f
                                                                      title = Ink(combine.pbCurves.Image)
                                                                      combine.tsbCurves.DropDownItems(0).PerformClick()
                                                                      curves = Ink(combine.pbCurves.Image)
                                                                      combine.tsbPDF.PerformClick()
                                                                      combine.btnClose.PerformClick()
                                                                      Return True
                                                                  End Function)
            review.tsbCombineCurves.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal("USBM RI 8507", AppMy.Settings.WFCurvesSelectedItem)
        Assert.True(title > 0 And curves > 2000 + title)
        ' The second unit's curves are combined with the others.
        Assert.True(sharedVariables.analysisDT(5).Rows.Count > 0)
        Assert.True(New FileInfo(pdf).Length > 1000)
    End Sub

    ''' <summary>
    ''' Summarize lists the selected records with the columns chosen in Summary Setup, keeps the fit
    ''' chosen in Page Setup when the page is set up again, and saves the report as PDF.
    ''' </summary>
    <Fact>
    Public Sub SummaryReportListsTheChosenColumnsOfTheSelectedRecords()
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt, .EventNumber = 1, .SerialNumber = 1357}, folder)
        RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Hst, .EventNumber = 2, .SerialNumber = 1357}, folder)
        Dim review As ReviewAnalyze = OpenReview(folder)
        SelectAll(review)
        Dim pdf As String = Path.Combine(folder, "Summary Report.pdf")
        Dim report As New List(Of String)
        Dim pageSetups As Integer = 0
        Dim fit As Boolean = False
        Using closer As New ModalCloser, driver As New ReviewDialogs(Function(f)
                                                                      If TypeOf f Is PageSetup Then
                                                                          ' Fit is checked at the first Page Setup; the second is only confirmed.
                                                                          pageSetups += 1
                                                                          If pageSetups = 1 Then CType(f, PageSetup).cbFit.Checked = True
                                                                          CType(f, PageSetup).OK_Button.PerformClick()
                                                                          Return True
                                                                      ElseIf TypeOf f Is SummarySetup Then
                                                                          Dim setup As SummarySetup = f
                                                                          For Each box As CheckBox In {setup.cbFileName, setup.cbSN, setup.cbRadial, setup.cbRDisplacement, setup.cbInterval, setup.cbImage}
                                                                              box.Checked = True
                                                                          Next
                                                                          setup.cbComments.Checked = False
                                                                          setup.OK_Button.PerformClick()
                                                                          Return True
                                                                      ElseIf TypeOf f Is SummaryReport Then
                                                                          Dim summaryReport As SummaryReport = f
                                                                          For Each row As DataGridViewRow In summaryReport.dgvRecords.Rows
                                                                              report.Add(row.Cells("Record").Value & " " & row.Cells("SN").Value & " " & row.Cells("MaxR").Value & " " & row.Cells("RDisplacement").Value & " " & row.Cells("Interval").Value)
                                                                          Next
                                                                          Assert.False(summaryReport.dgvRecords.Columns.Contains("RecordComments"))
                                                                          summaryReport.tsbPageSetup.PerformClick()
                                                                          summaryReport.tsbPageSetup.PerformClick()
                                                                          fit = summaryReport.GetType.GetField("fit", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(summaryReport)
                                                                          summaryReport.tsbPDF.PerformClick()
                                                                          summaryReport.Close()
                                                                          Return True
                                                                      End If
                                                                      Return ReviewDialogs.Accept(f, pdf)
                                                                  End Function)
            review.tsbSummaryReport.PerformClick()
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal(2, report.Count)
        Assert.Matches("\.evt 1357 0\.5 0\.0\d+ N/A$", report(0))
        Assert.Matches("\.hst 1357 0\.5  60$", report(1))
        Assert.Equal(2, pageSetups)
        Assert.True(fit, "fit is off after Page Setup was opened again")
        Assert.True(New FileInfo(pdf).Length > 1000)
    End Sub
End Class
