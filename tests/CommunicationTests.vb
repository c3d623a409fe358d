Imports Seismograph_Data_Analysis_V13.sharedVariables
Imports System.Data.SQLite
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Records

''' <summary>
''' Contact, review and download against the seismograph stand-in (stubs/Seismograph), through the
''' program's own forms chained as MainForm chains them (LocalContact or RemoteContact, MSMode for a
''' Mini-Seis, CommunicationSuccessful, SimpleCommunication), and the reply checks and file naming
''' of the Communication module.
''' </summary>
Public Class CommunicationTests

#Region "Contact"
    <Theory>
    <InlineData("Mini-Seis III", "1.19.7")>
    <InlineData("Mini-Seis III Pro", "2.1.3")>
    <InlineData("Mini-Seis", "10.2")>
    Public Sub LocalContactReachesTheUnitOnTheSerialLine(model As String, firmwareVersion As String)
        Using unit As New StandIn(model, "1234", firmwareVersion), closer As New ModalCloser
            Prepare()
            Using contact As New LocalContact
                contact.Show()
                PumpUntil(Function() contact.lbComPort.Items.Contains(unit.ComPort))
                contact.lbComPort.SelectedItem = unit.ComPort
                contact.ntbSN.Text = "1234"
                contact.btnOK.PerformClick()
                PumpUntil(Function() contact.DialogResult = DialogResult.OK)
            End Using
            AssertContact(model, firmwareVersion)
            Assert.True(localUpgrade)
            Assert.Equal("", closer.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub RemoteContactFromTheMenuReachesTheUnitOverTcp()
        ' MainForm's menu chains RemoteContact, MSMode (a Mini-Seis) and CommunicationSuccessful.
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser, driver As New FormDriver, main As New MainForm
            Prepare(unit.Port)
            Dim labels As String = ""
            driver.Add(Function() driver.Shown(Of RemoteContact) IsNot Nothing,
                       Sub()
                           labels = driver.Shown(Of RemoteContact).lbRemote.GetItemText(driver.Shown(Of RemoteContact).lbRemote.SelectedItem)
                           driver.Shown(Of RemoteContact).btnOK.PerformClick()
                       End Sub)
            driver.Add(Function() driver.Shown(Of MSMode) IsNot Nothing,
                       Sub()
                           driver.Shown(Of MSMode).rbBargraph.Checked = True
                           driver.Shown(Of MSMode).OK_Button.PerformClick()
                       End Sub)
            driver.Add(Function() driver.Shown(Of CommunicationSuccessful) IsNot Nothing,
                       Sub()
                           Dim success As CommunicationSuccessful = driver.Shown(Of CommunicationSuccessful)
                           labels &= "," & success.lblType.Text & "," & success.lblSN.Text & "," & success.lblMode.Text
                           success.Close()
                       End Sub)
            main.tsmiRemoteContact.PerformClick()
            Assert.True(driver.Done)
            Assert.Equal("Site,Mini-Seis,1234,Bargraph", labels)
            Assert.IsType(Of NetworkStream)(MainForm.stream)
            Assert.Equal("10.2", firmware)
            Assert.False(localUpgrade)
            Assert.Equal("", closer.AllText)
        End Using
    End Sub

    ''' <summary>What MainForm opens after contact: MSMode for a Mini-Seis, then CommunicationSuccessful.</summary>
    Private Sub AssertContact(model As String, firmwareVersion As String)
        Assert.Equal(model, instrumentType)
        Assert.Equal(1234, instrumentSN)
        Assert.Equal(firmwareVersion, firmware)
        If model = "Mini-Seis" Then ChooseMode("Waveform")
        Using success As New CommunicationSuccessful
            success.Show()
            Assert.Equal(model, success.lblType.Text)
            Assert.Equal("1234", success.lblSN.Text)
            If model = "Mini-Seis" Then
                Assert.Equal("Waveform", success.lblMode.Text)
                Assert.Equal("Indeterminent", success.lblFiles.Text)
            Else
                Assert.Equal("Waveform Disarmed", success.lblMode.Text)
                Assert.Equal(firmwareVersion, success.lblFirmware.Text.Trim)
                Assert.Equal("6.50V", success.lblVoltage.Text.Trim)
                Assert.Equal("4", success.lblFiles.Text)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub ContactErrorsAreReported()
        ' A wake-up for 1234 reaches unit 66770 (same low 16 bits), which answers with its own number.
        Using unit As New StandIn("Mini-Seis III", "66770", "1.19.7"), closer As New ModalCloser
            Prepare(unit.Port)
            Using contact As New LocalContact
                contact.Show()
                contact.btnOK.PerformClick()
                Assert.Contains("A com port must be selected.", closer.AllText)

                PumpUntil(Function() contact.lbComPort.Items.Contains(unit.ComPort))
                contact.lbComPort.SelectedItem = unit.ComPort
                contact.ntbSN.Text = "1234"
                contact.btnOK.PerformClick()
                PumpUntil(Function() contact.lblStatus.Text = "The seismograph did not respond.")
                Assert.NotEqual(DialogResult.OK, contact.DialogResult)

                ' No unit answers to 4321, so only Cancel ends the search.
                contact.ntbSN.Text = "4321"
                contact.btnOK.PerformClick()
                PumpUntil(Function() contact.lblStatus.Text.StartsWith("Looking"))
                contact.btnCancel.PerformClick()
                PumpUntil(Function() contact.btnOK.Enabled)
                Assert.Equal("The process was canceled.", contact.lblStatus.Text)
            End Using
            Assert.Contains("WrongSN", ProgressOf(Sub(bw) findInstrument(bw, 1234)))

            ' A remote site where nothing listens.
            Prepare(FreePort)
            Using contact As New RemoteContact
                contact.Show()
                contact.btnOK.PerformClick()
                Assert.Contains("Remote Connection", closer.AllText)
                Assert.True(contact.btnOK.Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindNewSNAddressesAnotherUnitOnTheLine()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.19.7", "Mini-Seis III Pro", "2345", "2.1.3"), closer As New ModalCloser
            Prepare(unit.Port)
            Contact(unit, 1234)
            Using success As New CommunicationSuccessful
                success.Show()
                success.rbNewSN.Checked = True
                success.ntbSN.Text = "2345"
                success.btnOK.PerformClick()
                PumpUntil(Function() success.btnOK.Enabled)
            End Using
            Assert.Equal("Mini-Seis III Pro", instrumentType)
            Assert.Equal(2345, instrumentSN)
            Assert.Equal("2.1.3", firmware)
            ' Commands now go to the unit found.
            Assert.Equal("2.1.3", sendCommand("V#" & vbCr).Trim)
        End Using
    End Sub
#End Region

#Region "Review and download"
    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis III Pro")>
    <InlineData("Mini-Seis")>
    Public Sub ReviewByDateDownloadsTheSelectedRecords(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser(DialogResult.No)
            Prepare(unit.Port)
            Contact(unit, 1234)
            If model = "Mini-Seis" Then ChooseMode("Waveform")
            Dim folder As String = NewTestFolder() & "/"
            Dim expected As List(Of RecordSpec) = Records(model).Where(Function(r) r.RecordDate >= Today.AddDays(-15)).ToList
            If model = "Mini-Seis" Then expected = expected.Where(Function(r) r.Kind = RecordKind.Dtb).ToList
            ' A different file already has the first record's name: the user keeps it.
            Dim kept As String = Path.Combine(folder, "Site" & expected(0).EventNumber & RecordMaker.Extension(expected(0).Kind))
            File.WriteAllText(kept, "older")
            Dim shown As Integer = -1
            Using driver As New FormDriver, success As New CommunicationSuccessful
                success.Show()
                success.rbReviewByDate.Checked = True
                success.dtpStart.Value = Today.AddDays(-15)
                success.dtpEnd.Value = Today
                success.tbDownloadFolder.Text = folder
                success.tbFilename.Text = "Site"
                driver.Add(Function() driver.Shown(Of SimpleCommunication) IsNot Nothing,
                           Sub()
                               Dim review As SimpleCommunication = driver.Shown(Of SimpleCommunication)
                               shown = review.dgvEvents.Rows.Count
                               review.tsbSelectAll.PerformClick()
                               review.tsbHeadings.PerformClick()
                               review.tsbDownload.PerformClick()
                           End Sub)
                driver.Add(Function() driver.Shown(Of AddHeadings) IsNot Nothing,
                           Sub()
                               driver.Shown(Of AddHeadings).tbHeadings.Text = "North wall"
                               driver.Shown(Of AddHeadings).btnOK.PerformClick()
                           End Sub)
                driver.Add(Function() driver.Shown(Of SimpleCommunication) IsNot Nothing AndAlso driver.Shown(Of SimpleCommunication).tsslRecord.Text = "Download Finished",
                           Sub() driver.Shown(Of SimpleCommunication).Close())
                success.btnOK.PerformClick()
                PumpUntil(Function() driver.Done And success.btnOK.Enabled)
            End Using
            Assert.Equal(expected.Count, shown)
            Assert.Contains("File Already Exists", closer.AllText)
            Assert.Equal("older", File.ReadAllText(kept))
            For Each r As RecordSpec In expected.Skip(1)
                Dim ext As String = RecordMaker.Extension(r.Kind)
                Dim written As String = Path.Combine(folder, "Site" & r.EventNumber & ext)
                Assert.Equal(FileText(r, "North wall"), ReadLatin(written))
            Next
            Assert.Equal(expected.Count, Directory.GetFiles(folder).Length)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis")>
    Public Sub ReviewByEventShowsTheRangeAndDownloadsTheSelection(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser
            Prepare(unit.Port)
            Contact(unit, 1234)
            ' A Mini-Seis in Bargraph mode shows its bargraph records only, with their own columns.
            If model = "Mini-Seis" Then ChooseMode("Bargraph")
            Dim expected As List(Of RecordSpec) = Records(model).Where(Function(r) r.EventNumber >= 2 And r.EventNumber <= 3).ToList
            If model = "Mini-Seis" Then expected = Records(model).Where(Function(r) r.Kind = RecordKind.Bar).ToList
            Dim folder As String = NewTestFolder() & "/"
            Dim events As New List(Of Integer)
            Dim columns As String = ""
            Using driver As New FormDriver, success As New CommunicationSuccessful
                success.Show()
                success.rbReviewByEvent.Checked = True
                success.ntbStartEvent.Text = "2"
                success.ntbEndEvent.Text = "3"
                success.tbDownloadFolder.Text = folder
                driver.Add(Function() driver.Shown(Of SimpleCommunication) IsNot Nothing,
                           Sub()
                               Dim review As SimpleCommunication = driver.Shown(Of SimpleCommunication)
                               events = review.dgvEvents.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Event").Value)).ToList
                               columns = String.Join(",", review.dgvEvents.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                               review.dgvEvents.Rows(0).Cells("Selected").Value = 1
                               review.tsbDownload.PerformClick()
                           End Sub)
                driver.Add(Function() driver.Shown(Of SimpleCommunication) IsNot Nothing AndAlso driver.Shown(Of SimpleCommunication).tsslRecord.Text = "Download Finished",
                           Sub() driver.Shown(Of SimpleCommunication).Close())
                success.btnOK.PerformClick()
                PumpUntil(Function() driver.Done And success.btnOK.Enabled)
            End Using
            Assert.Equal(expected.Select(Function(r) r.EventNumber), events)
            If model = "Mini-Seis" Then
                Assert.Equal("Selected,Event,Date,Type,PPV,VS,Acoustic", columns)
                ' The Mini-Seis review names the file SN, yyyyMMdd, HHmm, event.
                Dim r As RecordSpec = expected(0)
                Assert.Equal(FileText(r), ReadLatin(folder & "1234" & r.RecordDate.ToString("yyyyMMddHHmm") & r.EventNumber & ".bar"))
            Else
                Assert.Equal("Selected,Event,Date,Type,Radial,Vertical,Transverse,Acoustic", columns)
                Assert.Equal(FileText(expected(0)), ReadLatin(folder & RecordMaker.FileName(expected(0))))
            End If
            Assert.Single(Directory.GetFiles(folder))
            Assert.Equal("", closer.AllText)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis III Pro")>
    <InlineData("Mini-Seis")>
    Public Sub DownloadByDateRangeWritesTheRecordsWithTheHeading(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser
            Prepare(unit.Port)
            Contact(unit, 1234)
            If model = "Mini-Seis" Then ChooseMode("Waveform")
            Dim folder As String = NewTestFolder() & "/"
            Using success As New CommunicationSuccessful
                success.Show()
                success.rbDownloadByDate.Checked = True
                success.dtpStart.Value = Today.AddDays(-15)
                success.dtpEnd.Value = Today
                success.tbDownloadFolder.Text = folder
                success.tbHeading.Text = "Quarry"
                success.btnOK.PerformClick()
                PumpUntil(Function() success.lblStatus.Text = "Download Completed")
            End Using
            Dim expected As List(Of RecordSpec) = Records(model).Where(Function(r) r.RecordDate >= Today.AddDays(-15)).ToList
            For Each r As RecordSpec In expected
                Dim written As String = folder & RecordMaker.FileName(r)
                Assert.Equal(FileText(r, "Quarry"), ReadLatin(written))
                ' The program reads what it wrote.
                Assert.True(CommonFunctions.getSummary(written, File.ReadAllBytes(written)))
                Assert.Equal(r.EventNumber, CInt(summary("EventNumber")))
            Next
            Assert.Equal(expected.Count, Directory.GetFiles(folder).Length)
            Assert.Equal("", closer.AllText)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis")>
    Public Sub DownloadByEventRangeUsesTheCustomNameAndStopsAtAMissingEvent(model As String)
        ' The range runs past the last event; the user declines to try that one again.
        Dim answer As DialogResult = If(model = "Mini-Seis", DialogResult.Cancel, DialogResult.No)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser(answer)
            Prepare(unit.Port)
            Contact(unit, 1234)
            If model = "Mini-Seis" Then ChooseMode("Waveform")
            Dim folder As String = NewTestFolder() & "/"
            Using success As New CommunicationSuccessful
                success.Show()
                success.rbDownloadByEvent.Checked = True
                success.ntbStartEvent.Text = "2"
                success.ntbEndEvent.Text = "9"
                success.tbDownloadFolder.Text = folder
                success.tbFilename.Text = "Blast"
                success.btnOK.PerformClick()
                PumpUntil(Function() success.lblStatus.Text = "Download Completed")
            End Using
            Dim expected As List(Of RecordSpec) = Records(model).Where(Function(r) r.EventNumber >= 2).ToList
            For Each r As RecordSpec In expected
                Assert.Equal(FileText(r), ReadLatin(folder & "Blast" & r.EventNumber & RecordMaker.Extension(r.Kind)))
            Next
            Assert.Equal(expected.Count, Directory.GetFiles(folder).Length)
            Assert.Contains("event " & (expected.Count + 2), closer.AllText.ToLower)
        End Using
    End Sub
#End Region

#Region "Reply checks and file naming"
    <Fact>
    Public Sub TestBytesAcceptsOnlyTheWholeAnnouncedRecord()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.19.7")
            Prepare(unit.Port)
            MainForm.stream = New TcpClient("127.0.0.1", unit.Port).GetStream
            Dim r As RecordSpec = unit.Unit.Records(0)
            Dim data() As Byte = downloadEvent(r.EventNumber, Nothing)
            Assert.Equal(unit.Unit.RecordBytes(r), data)
            Dim name As String = ""
            Assert.False(testBytes(data.Take(data.Length - 1).ToArray, name))
            Assert.Equal("", name)
            Assert.True(testBytes(data, name))
            Assert.Equal(RecordMaker.FileName(r), name)
            Assert.Equal("/data/" & name, getFilename("/data/", "", name))
            Assert.Equal("/data/North" & r.EventNumber & ".evt", getFilename("/data/", "North", name))

            ' An event the unit does not hold gives an empty array, which fails the check.
            Dim missing() As Byte = downloadEvent(99, Nothing)
            Assert.Empty(missing)
            Assert.False(testBytes(missing, name))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDataAddsTheHeadingAndAsksBeforeReplacingAnotherFile()
        Dim folder As String = NewTestFolder() & "/"
        Dim evt As String = folder & "1234202403051430000001.evt"
        ' A new file is written, the heading in front of a Mini-Seis III record.
        Dim data() As Byte = {1, 2, 3}
        Assert.Equal("Write", saveData(data, "Pit", evt))
        Assert.Equal("<UH" & vbCr & "Pit" & "UH>" & vbCr & ChrW(1) & ChrW(2) & ChrW(3), Text.Encoding.GetEncoding(28591).GetString(data))
        File.WriteAllBytes(evt, data)

        ' The same bytes again replace the file without a question.
        Using closer As New ModalCloser
            Dim again() As Byte = {1, 2, 3}
            Assert.Equal("Write", saveData(again, "Pit", evt))
            Assert.True(replaceFiles)
            Assert.Equal("", closer.AllText)
        End Using

        ' Other bytes: Yes replaces, No keeps the file, Cancel stops the download.
        For Each answer As KeyValuePair(Of DialogResult, String) In New Dictionary(Of DialogResult, String) From {
                {DialogResult.Yes, "Write"}, {DialogResult.No, "NoReplace"}, {DialogResult.Cancel, "Cancel"}}
            Using asked As New ModalCloser(answer.Key)
                Dim other() As Byte = {9}
                Assert.Equal(answer.Value, saveData(other, "", evt))
                Assert.False(replaceFiles)
                Assert.Contains("File Already Exists", asked.AllText)
            End Using
        Next

        ' Mini-Seis records take the heading at the end.
        Dim dtb() As Byte = {7}
        Assert.Equal("Write", saveData(dtb, "Pit", folder & "12342024030514301.dtb"))
        Assert.Equal(ChrW(7) & "<UH" & vbCr & "Pit" & "UH>" & vbCr, Text.Encoding.GetEncoding(28591).GetString(dtb))
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>Settings the jobs read, a preferences database with one remote site and one heading.</summary>
    Private Shared Sub Prepare(Optional port As Integer = 0)
        AppMy.Settings.Latency = 1
        AppMy.Settings.Retries = 2
        AppMy.Settings.BaudRate = 19200
        AppMy.Settings.CommandTerminal = False
        AppMy.Settings.LastUsedRemote = "Site"
        Dim db As String = Path.Combine(Path.GetTempPath, "comm-tests-preferences.db3")
        If File.Exists(db) Then File.Delete(db)
        SQLiteConnection.CreateFile(db)
        Using con As New SQLiteConnection("Data Source=" & db & ";Version=3;")
            con.Open()
            Using cmd As New SQLiteCommand("CREATE TABLE Headings(Code TEXT PRIMARY KEY,Heading TEXT); CREATE TABLE Remote(Code TEXT PRIMARY KEY,TCP TEXT,Port INTEGER); INSERT INTO Headings VALUES ('H1','Quarry'); INSERT INTO Remote VALUES ('Site','127.0.0.1',@port)", con)
                cmd.Parameters.AddWithValue("@port", port)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        AppMy.Settings.PreferencesDatabase = db
        Communication.cancel = False
        useSN = False
    End Sub

    ''' <summary>Local contact as a user makes it, ending with the unit found.</summary>
    Private Shared Sub Contact(unit As StandIn, sn As Integer)
        Using contact As New LocalContact
            contact.Show()
            PumpUntil(Function() contact.lbComPort.Items.Contains(unit.ComPort))
            contact.lbComPort.SelectedItem = unit.ComPort
            contact.ntbSN.Text = CStr(sn)
            contact.btnOK.PerformClick()
            PumpUntil(Function() contact.DialogResult = DialogResult.OK)
        End Using
    End Sub

    Private Shared Sub ChooseMode(mode As String)
        Using choice As New MSMode
            choice.Show()
            choice.rbWaveform.Checked = mode = "Waveform"
            choice.rbBargraph.Checked = mode = "Bargraph"
            choice.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, choice.DialogResult)
        End Using
        Assert.Equal(mode, operatingMode)
    End Sub

    ''' <summary>The stand-in's records for a model, as a new unit holds them.</summary>
    Private Shared Function Records(model As String) As List(Of RecordSpec)
        Return New Seismograph.Unit(model, 1234, "1.0.0").Records
    End Function

    ''' <summary>
    ''' A record file as the program must write it: the record maker's file for the stand-in's record,
    ''' with the heading where the program puts it (and the Mini-Seis calibration date).
    ''' </summary>
    Private Shared Function FileText(r As RecordSpec, Optional heading As String = "") As String
        r.Heading = heading
        Return Text.Encoding.GetEncoding(28591).GetString(RecordMaker.Make(r))
    End Function

    Private Shared Function ReadLatin(path As String) As String
        Return File.ReadAllText(path, Text.Encoding.GetEncoding(28591))
    End Function

    ''' <summary>The progress states a module call reports to its worker.</summary>
    Private Shared Function ProgressOf(work As Action(Of ComponentModel.BackgroundWorker)) As String
        Dim states As New List(Of String)
        Dim bw As New ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
        AddHandler bw.DoWork, Sub() work(bw)
        AddHandler bw.ProgressChanged, Sub(s, e) states.Add(CStr(e.UserState))
        Dim done As Boolean = False
        AddHandler bw.RunWorkerCompleted, Sub() done = True
        bw.RunWorkerAsync()
        PumpUntil(Function() done)
        Application.DoEvents()
        Return String.Join(",", states)
    End Function

#End Region
End Class

''' <summary>
''' The seismograph stand-in (stubs/Seismograph) run for one test: a pty linked as /dev/ttyUSB9n for
''' local contact and a 127.0.0.1 TCP port for remote contact. Unit gives the records it holds.
''' </summary>
Public NotInheritable Class StandIn
    Implements IDisposable
    Public ReadOnly Port As Integer
    Public ReadOnly ComPort As String
    Public ReadOnly Unit As Seismograph.Unit
    Private ReadOnly process As Process

    Public Sub New(ParamArray units() As String)
        Port = FreePort()
        ComPort = Enumerable.Range(90, 10).Select(Function(n) "/dev/ttyUSB" & n).First(Function(p) Not File.Exists(p))
        Unit = New Seismograph.Unit(units(0), CInt(units(1)), units(2))
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Seismograph.exe")
        process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --tcp " & Port & " --pty " & ComPort & " " & String.Join(" ", units.Select(Function(u) """" & u & """"))) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim ready = process.StandardOutput.ReadLineAsync
        Assert.True(ready.Wait(20000) AndAlso ready.Result = "READY", "the stand-in did not start")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A terminal that a failed test left open would go on polling the next test's line.
        For Each terminal As MSTerminal In Application.OpenForms.OfType(Of MSTerminal).ToList
            terminal.Close()
        Next
        If MainForm.stream IsNot Nothing Then MainForm.stream.Close()
        process.StandardInput.WriteLine("quit")
        If Not process.WaitForExit(5000) Then process.Kill()
        If File.Exists(ComPort) Then File.Delete(ComPort)
    End Sub
End Class

''' <summary>
''' Acts on the forms a job opens (modal ones too), from a timer, once each step's condition holds.
''' </summary>
Public NotInheritable Class FormDriver
    Implements IDisposable
    Private ReadOnly steps As New List(Of KeyValuePair(Of Func(Of Boolean), Action))
    Private ReadOnly taken As New HashSet(Of Integer)
    Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New()
        timer.Start()
    End Sub

    Public Sub Add(condition As Func(Of Boolean), action As Action)
        steps.Add(New KeyValuePair(Of Func(Of Boolean), Action)(condition, action))
    End Sub

    Public ReadOnly Property Done As Boolean
        Get
            Return taken.Count = steps.Count
        End Get
    End Property

    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
    End Function

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For n As Integer = 0 To steps.Count - 1
            If Not taken.Contains(n) AndAlso steps(n).Key.Invoke() Then
                taken.Add(n)
                ' Run after this tick, so that a dialog the step opens does not stop the timer.
                Dim act As Action = steps(n).Value
                SynchronizationContext.Current.Post(Sub() act(), Nothing)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
