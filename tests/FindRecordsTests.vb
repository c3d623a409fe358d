Imports Records

Public Class FindRecordsTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "find-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        AppMy.Settings.Reset()
        AppMy.Settings.SeismicUnits = "in/s"
        AppMy.Settings.AcousticUnits = "dB"
        ReviewAnalyze.useAdvanced = False
        Directory.CreateDirectory(folder)
        ' Air peaks: 1 mb is 134 dB, 0.5 mb 128 dB, 0.05 mb 108 dB.
        write("north1.evt", New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 1111, .RecordDate = New Date(2023, 3, 1, 8, 0, 0),
                                                 .Heading = "North Pit", .Comments = "Blast 12", .RadialPeak = 0.8, .AirPeak = 1})
        write("south2.dtb", New RecordSpec With {.Kind = RecordKind.Dtb, .SerialNumber = 2222, .RecordDate = New Date(2023, 3, 10, 14, 30, 0),
                                                 .Heading = "South Pit", .RadialPeak = 0.2, .AirPeak = 0.05})
        write("north3.hst", New RecordSpec With {.Kind = RecordKind.Hst, .SerialNumber = 1111, .RecordDate = New Date(2023, 4, 1, 20, 0, 0), .RadialPeak = 0.4})
        write("check4.cal", New RecordSpec With {.Kind = RecordKind.Cal, .SerialNumber = 1111, .RecordDate = New Date(2023, 3, 2, 9, 0, 0)})
        write("south5.bar", New RecordSpec With {.Kind = RecordKind.Bar, .SerialNumber = 2222, .RecordDate = New Date(2023, 4, 5, 10, 0, 0)})
    End Sub

    Private Sub write(name As String, spec As RecordSpec)
        IO.File.WriteAllBytes(Path.Combine(folder, name), RecordMaker.Make(spec))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Each search criterion of the form picks its records, and the matches go to
    ''' ReviewAnalyze.fileList; self-tests (calibration records) are left out unless asked for.
    ''' </summary>
    <Theory>
    <InlineData("none", "north1.evt north3.hst south2.dtb south5.bar")>
    <InlineData("self-tests", "check4.cal north1.evt north3.hst south2.dtb south5.bar")>
    <InlineData("sn", "south2.dtb south5.bar")>
    <InlineData("name", "south2.dtb south5.bar")>
    <InlineData("heading", "south2.dtb")>
    <InlineData("comments", "north1.evt")>
    <InlineData("date", "south2.dtb")>
    <InlineData("time", "south2.dtb")>
    <InlineData("seismic", "north1.evt")>
    <InlineData("acoustic", "north1.evt")>
    Public Sub RecordsAreFoundByEachCriterion(criterion As String, expected As String)
        Using closer As New ModalCloser, form As New FindRecords
            form.Show()
            form.tbFolder.Text = folder
            form.cbIncludeSubdirectories.Checked = False
            form.ntbMaxRecords.Text = "1000"
            form.cbWaveform.Checked = True
            form.cbBargraph.Checked = True
            form.cbHistogram.Checked = True
            form.cbOmitSelfTest.Checked = criterion <> "self-tests"
            Select Case criterion
                Case "sn" : form.tbSN.Text = "3333, 2222"
                Case "name" : form.tbFileName.Text = "South"
                Case "heading" : form.tbHeading.Text = "South"
                Case "comments" : form.tbComments.Text = "Blast 12"
                Case "date"
                    form.rbDateFrom.Checked = True
                    form.dtpDateFrom.Value = New Date(2023, 3, 9)
                    form.dtpDateTo.Value = New Date(2023, 3, 31)
                Case "time"
                    form.rbTimeFrom.Checked = True
                    form.dtpTimeFrom.Value = Today.AddHours(14)
                    form.dtpTimeTo.Value = Today.AddHours(15)
                Case "seismic"
                    form.rbSeismicFrom.Checked = True
                    form.ntbSeismicFrom.Text = "0.7"
                    form.ntbSeismicTo.Text = "1"
                Case "acoustic"
                    form.rbAcousticFrom.Checked = True
                    form.ntbAcousticFrom.Text = "130"
                    form.ntbAcousticTo.Text = "140"
            End Select

            form.btnStart.PerformClick()

            Assert.Equal("", closer.AllText)
            Assert.Equal(expected, String.Join(" ", ReviewAnalyze.fileList.Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f)))
        End Using
    End Sub

    ''' <summary>
    ''' A search folder that is not there ends the search with a message, searched with or without
    ''' its subfolders, and the form can be used and closed again.
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AFolderThatIsNotThereEndsTheSearch(subdirectories As Boolean)
        Using closer As New ModalCloser, form As New FindRecords
            form.Show()
            form.tbFolder.Text = Path.Combine(folder, "gone")
            form.cbIncludeSubdirectories.Checked = subdirectories
            form.ntbMaxRecords.Text = "1000"
            form.cbWaveform.Checked = True
            form.btnStart.PerformClick()
            Assert.NotEqual("", closer.AllText)
            Assert.True(form.btnStart.Enabled)
            form.Close()
            Assert.False(form.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Find Seismograph Records from the main window's menu: the records found open in Review and
    ''' Analyze.
    ''' </summary>
    <Fact>
    Public Sub FoundRecordsOpenInReviewAndAnalyze()
        ResetSettings()
        Using closer As New ModalCloser, main As New MainForm, driver As New ReviewDialogs(Function(f)
                                                                                              If TypeOf f IsNot FindRecords Then Return False
                                                                                              Dim find As FindRecords = f
                                                                                              find.tbFolder.Text = folder
                                                                                              find.cbIncludeSubdirectories.Checked = False
                                                                                              find.cbWaveform.Checked = True
                                                                                              find.cbBargraph.Checked = True
                                                                                              find.cbHistogram.Checked = True
                                                                                              find.tbSN.Text = "2222"
                                                                                              find.btnStart.PerformClick()
                                                                                              Return True
                                                                                          End Function)
            CallOwn(main, "tsmiSearch_Click", Nothing, EventArgs.Empty)
            Dim review As ReviewAnalyze = AppMy.MyProject.Forms.ReviewAnalyze
            WaitFor(Function() review.lblStatus.Text.EndsWith("Records Loaded"))
            Assert.Equal({"south2.dtb", "south5.bar"}, review.dgvRecords.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Record").Value)).OrderBy(Function(r) r))
            Assert.Equal("", closer.AllText)
        End Using
        CloseAll()
    End Sub
End Class
