Imports Records

Public Class RenameFilesTests
    ''' <summary>
    ''' Mini-Seis III thumb-drive records, in the folder and a subfolder, are renamed from their own
    ''' summaries to SN + yyyyMMddHHmmss + event (4 digits) + extension, where they are.
    ''' </summary>
    <Fact>
    Public Sub ThumbDriveRecordsAreRenamedFromTheirSummaries()
        AppMy.Settings.Reset()
        ReviewAnalyze.useAdvanced = False
        Dim folder As String = Path.Combine(Path.GetTempPath(), "rename-" & Guid.NewGuid.ToString("N"))
        Dim waveform As New RecordSpec With {.Kind = RecordKind.Evt, .SerialNumber = 3456, .EventNumber = 12, .RecordDate = New Date(2022, 6, 30, 23, 59, 58)}
        Dim histogram As New RecordSpec With {.Kind = RecordKind.Hst, .SerialNumber = 3456, .EventNumber = 7, .RecordDate = New Date(2022, 7, 1, 0, 0, 5)}
        Directory.CreateDirectory(Path.Combine(folder, "day2"))
        IO.File.WriteAllBytes(Path.Combine(folder, "event.evt"), RecordMaker.Make(waveform))
        IO.File.WriteAllBytes(Path.Combine(folder, "day2", "hist.hst"), RecordMaker.Make(histogram))
        Try
            Using closer As New ModalCloser, form As New RenameFiles
                form.Show()
                form.tbFolder.Text = folder
                form.cbSubfolders.Checked = True
                form.OK_Button.PerformClick()
                Assert.Equal("", closer.AllText)
            End Using

            Assert.Equal({"345620220630235958" & "0012.evt"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal({"345620220701000005" & "0007.hst"}, Directory.GetFiles(Path.Combine(folder, "day2")).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal(RecordMaker.FileName(waveform), Path.GetFileName(Directory.GetFiles(folder)(0)))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
