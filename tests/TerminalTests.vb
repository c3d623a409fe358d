Imports Seismograph_Data_Analysis_V13.sharedVariables
Imports System.Reflection

''' <summary>
''' The command terminals against the seismograph stand-in (stubs/Seismograph): MSIIITerminal for the
''' Mini-Seis III and Pro and MSTerminal for the Mini-Seis, with MainForm.stream as LocalContact
''' leaves it, and the reply checks of MSIIITerminal.readStream.
''' </summary>
Public Class TerminalTests

#Region "Mini-Seis III and Pro"
    <Theory>
    <InlineData("Mini-Seis III", "MSIIITerminal")>
    <InlineData("Mini-Seis", "MSTerminal")>
    Public Sub CommunicationSuccessfulOpensTheTerminalOfTheModel(model As String, terminalName As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Contact(unit)
            operatingMode = "Waveform"
            Dim opened As String = ""
            ' MSTerminal is closed once it polls the line, as its user would close it.
            driver.Add(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible And f.Name.EndsWith("Terminal")) And
                           (model.Contains("III") OrElse MainForm.stream.ReadTimeout = 100),
                       Sub()
                           Dim terminal As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.Visible And f.Name.EndsWith("Terminal"))
                           opened = terminal.Name
                           terminal.Close()
                       End Sub)
            Using success As New CommunicationSuccessful
                success.Show()
                success.rbCommandTerminal.Checked = True
                success.btnOK.PerformClick()
                PumpUntil(Function() driver.Done And success.btnOK.Enabled)
            End Using
            Assert.Equal(terminalName, opened)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis III Pro")>
    Public Sub LoadAndApplySetup(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser
            Dim terminal As MSIIITerminal = Open(unit)
            LoadSetup(terminal)
            Assert.Equal("1024", Row(terminal, "Sample Rate (sps)").Cells(1).Value.ToString)
            Assert.Equal("Waveform", Row(terminal, "Operating Mode").Cells(1).Value.ToString)
            ' The Pro reports whether its air channel is used and has a timer off switch; the III has an interval timer.
            Dim pro As Boolean = model.Contains("Pro")
            Assert.Equal(pro, Row(terminal, "Acoustic Used") IsNot Nothing)
            Assert.Equal(pro, Row(terminal, "Timer Off Enabled") IsNot Nothing)
            Assert.Equal(Not pro, Row(terminal, "Interval Timer On Hour") IsNot Nothing)

            Row(terminal, "Waveform Duration (sec)").Cells(2).Value = "5"
            Row(terminal, "Sample Rate (sps)").Cells(2).Value = "2048"
            Row(terminal, "Timer On Enabled").Cells(2).Value = "On"
            Row(terminal, "Timer On Hour").Cells(2).Value = "7"
            If Not pro Then
                Row(terminal, "Interval Timer On Enabled").Cells(2).Value = "On"
                Row(terminal, "Interval Timer On Hour").Cells(2).Value = "9"
            End If
            terminal.btnApply.PerformClick()
            PumpUntil(Function() terminal.btnLoadSetup.Enabled)
            Assert.Equal("", closer.AllText)
            Assert.Equal("5", Row(terminal, "Waveform Duration (sec)").Cells(1).Value.ToString)
            Assert.Equal("2048", Row(terminal, "Sample Rate (sps)").Cells(1).Value.ToString)
            Assert.Equal("On", Row(terminal, "Timer On Enabled").Cells(1).Value.ToString)
            Assert.Equal("07", Row(terminal, "Timer On Hour").Cells(1).Value.ToString)
            If Not pro Then
                Assert.Equal("On", Row(terminal, "Interval Timer On Enabled").Cells(1).Value.ToString)
                Assert.Equal("09", Row(terminal, "Interval Timer On Hour").Cells(1).Value.ToString)
                Assert.Equal("1", Row(terminal, "Histogram Interval (hrs)").Cells(1).Value.ToString)
            End If
            ' A new hour that is not a number is refused with a message, and the unit keeps its hour.
            Row(terminal, "Timer On Hour").Cells(2).Value = "7a"
            terminal.btnApply.PerformClick()
            PumpUntil(Function() terminal.btnLoadSetup.Enabled)
            Assert.Contains("The new hour value must be numeric.", closer.AllText)
            Assert.Equal("07", Row(terminal, "Timer On Hour").Cells(1).Value.ToString)
            Close(terminal)
        End Using
    End Sub
    <Fact>
    Public Sub EraseMemory()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSIIITerminal = Open(unit)
            Assert.Equal("#4", Communication.sendCommand("FN" & vbCr).Trim)
            terminal.tsmiEraseMemory.PerformClick()
            PumpUntil(Function() terminal.btnLoadSetup.Enabled)
            Assert.Contains("The memory is erased.", closer.AllText)
            Assert.Equal("#0", Communication.sendCommand("FN" & vbCr).Trim)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III", "Save System Log", ".slf")>
    <InlineData("Mini-Seis III Pro", "Save Pro System Log", ".proslf")>
    Public Sub DownloadFilterSavePrintAndPDFTheSystemLog(model As String, saveTitle As String, extension As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim folder As String = NewTestFolder() & "/"
            Dim shown As String = "", filtered As String = ""
            Dim background As Color
            Dim printed As Integer = PrintedFiles()
            Dim log = Function() driver.Shown(Of MSIIIProSystemLog)()
            driver.Add(Function() log() IsNot Nothing,
                       Sub()
                           shown = log().tbLog.Text
                           background = log().tbLog.BackColor
                           ' The last week only.
                           log().dtp1.Value = Today.AddDays(-7)
                           log().dtp2.Value = Today
                           log().btnApply.PerformClick()
                           filtered = log().tbLog.Text
                           Later(log(), Sub() log().tsbSave.PerformClick())
                       End Sub)
            driver.Add(Function() Dialog(saveTitle) IsNot Nothing, Sub() AnswerFileDialog(Dialog(saveTitle), folder & "log" & extension))
            ' Printed after a preview, as Mono's preview leaves its own print controller on the document.
            driver.Add(Function() log() IsNot Nothing AndAlso File.Exists(folder & "log" & extension), Sub() Later(log(), Sub() log().tsbPreview.PerformClick()))
            driver.Add(Function() driver.Shown(Of PrintPreviewDialog) IsNot Nothing, Sub() driver.Shown(Of PrintPreviewDialog).Close())
            driver.Add(Function() log() IsNot Nothing AndAlso driver.Shown(Of PrintPreviewDialog) Is Nothing, Sub() Later(log(), Sub() log().tsbPrint.PerformClick()))
            Dim printedBy As Date = Date.MaxValue
            driver.Add(Function() Dialog("Print") IsNot Nothing,
                       Sub()
                           printedBy = Now.AddSeconds(20)
                           ClickButton(Dialog("Print"), "OK")
                       End Sub)
            driver.Add(Function() PrintedFiles() > printed Or Now > printedBy, Sub() Later(log(), Sub() log().tsbPDF.PerformClick()))
            driver.Add(Function() Dialog("Save " & model & " System Log as PDF.") IsNot Nothing, Sub() AnswerFileDialog(Dialog("Save " & model & " System Log as PDF."), folder & "log.pdf"))
            driver.Add(Function() File.Exists(folder & "log.pdf"), Sub() log().Close())
            terminal.tsmiGetSystemLog.PerformClick()
            PumpUntil(Function() driver.Done And terminal.btnLoadSetup.Enabled, 60)

            Assert.Contains("Power on", shown)
            Assert.Contains("Event 4 recorded", shown)
            ' White on black, as the terminals show their text (Mono's ActiveCaptionText is white).
            Assert.Equal(Color.Black.ToArgb, background.ToArgb)
            Assert.DoesNotContain("Power on", filtered)
            Assert.Contains("Event 4 recorded", filtered)
            Dim saved As String = File.ReadAllText(folder & "log" & extension)
            Assert.StartsWith(model & " SN 1234 System Log", saved)
            Assert.Contains("Event 4 recorded", saved)
            Assert.True(PrintedFiles() > printed, "nothing was printed")
            Assert.Contains("System Log", PdfText(LastPrinted()))
            Assert.Contains("Event 4 recorded", PdfText(LastPrinted()))
            ' The PDF holds the page as an image.
            Assert.True(New FileInfo(folder & "log.pdf").Length > 10000)
            Assert.Equal("", closer.AllText)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub EraseTheSystemLog()
        Using unit As New StandIn("Mini-Seis III Pro", "1234", "1.0.0"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSIIITerminal = Open(unit)
            Assert.Contains("Power on", Communication.sendCommand("TDL" & vbCr))
            terminal.tsmiEraseSystemLog.PerformClick()
            Assert.Contains("The command to clear the system log was sent.", closer.AllText)
            Assert.DoesNotContain("Power on", Communication.sendCommand("TDL" & vbCr))
            Close(terminal)
        End Using
    End Sub

    ''' <summary>A system log download that brings no text ends with its message and gives the terminal back.</summary>
    <Fact>
    Public Sub ASystemLogDownloadWithoutTextGivesTheTerminalBack()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim line As Stream = MainForm.stream
            ' The unit answers that it is idle, then nothing.
            MainForm.stream = New ReplyStream("WF IDLE" & vbCrLf)
            driver.Add(Function() driver.Shown(Of MSIIIProSystemLog)() IsNot Nothing, Sub() driver.Shown(Of MSIIIProSystemLog)().Close())
            terminal.tsmiGetSystemLog.PerformClick()
            PumpUntil(Function() terminal.btnLoadSetup.Enabled And terminal.lblStatus.Text = "Status: Waiting")
            Assert.Contains("The system log download failed.", closer.AllText)
            MainForm.stream = line
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub SyncTimeWithThePC()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Communication.sendCommand("ST 01 01 2020 12 00 00" & vbCr)
            driver.Add(Function() driver.Shown(Of SelectTimeZone) IsNot Nothing,
                       Sub()
                           Dim zones = driver.Shown(Of SelectTimeZone)()
                           zones.lbTimeZones.SelectedItem = "Asia/Tokyo"
                           zones.OK_Button.PerformClick()
                       End Sub)
            terminal.tsmiSyncTime.PerformClick()
            Assert.Contains("The seismograph time was set to", closer.AllText)
            ' The unit keeps the time of the zone chosen (Tokyo: UTC + 9 h).
            Dim clock() As String = Communication.sendCommand("ST" & vbCr).Trim.Split(" "c)
            Dim unitTime As New Date(CInt(clock(2)), CInt(clock(1)), CInt(clock(0)), CInt(clock(3)), CInt(clock(4)), CInt(clock(5)))
            Assert.InRange((unitTime - Date.UtcNow.AddHours(9)).TotalSeconds, -10, 10)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub ReportingAndHeartbeat()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim reporting = Function() driver.Shown(Of MSIIIReporting)()
            driver.Add(Function() reporting() IsNot Nothing,
                       Sub()
                           Assert.True(reporting().rbTurnOff.Checked)
                           reporting().rbIntervalReporting.Checked = True
                           reporting().tbIntervalReport.Text = "4"
                           reporting().cbHeartbeat.Checked = True
                           reporting().tbHeartbeat.Text = "06:30"
                           reporting().btnProgram.PerformClick()
                       End Sub)
            terminal.tsmiReporting.PerformClick()
            Assert.Contains("The reporting parameters were applied.", closer.AllText)

            ' Opened again, the dialog shows what the unit now holds.
            Dim interval As String = "", heartbeat As String = ""
            driver.Add(Function() reporting() IsNot Nothing AndAlso reporting().rbIntervalReporting.Checked,
                       Sub()
                           interval = reporting().tbIntervalReport.Text
                           heartbeat = reporting().tbHeartbeat.Text
                           reporting().btnCancel.PerformClick()
                       End Sub)
            terminal.tsmiReporting.PerformClick()
            Assert.Equal("4", interval)
            Assert.Equal("06:30", heartbeat)
            Assert.DoesNotContain("Could not determine", closer.AllText)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("tsmiForceReport", "Report sent")>
    <InlineData("tsmiResetSeismograph", "Reset")>
    Public Sub ForceReportAndResetCloseTheTerminal(item As String, logEntry As String)
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSIIITerminal = Open(unit)
            CType(GetType(MSIIITerminal).GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(terminal), ToolStripMenuItem).PerformClick()
            Assert.False(terminal.Visible)
            Contact(unit)
            Assert.Contains(logEntry, Communication.sendCommand("TDL" & vbCr))
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub ActivateAndDeactivateTheModes()
        Using unit As New StandIn("Mini-Seis III Pro", "1234", "1.0.0"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSIIITerminal = Open(unit)
            terminal.tsmiActivateWF.PerformClick()
            Assert.Contains("Waveform Mode is active.", closer.AllText)
            ' A busy unit is idled first, after the user agrees.
            terminal.tsmiActivateHI.PerformClick()
            Assert.Contains("Histogram Mode is active.", closer.AllText)
            terminal.tsmiActivateHW.PerformClick()
            Assert.Contains("Histogram/Waveform Mode is active.", closer.AllText)
            Assert.Equal("HW BUSY", Communication.sendCommand("SM" & vbCr).Trim)
            terminal.tsmiDeactivateMode.PerformClick()
            Assert.Contains("The current operating mode is idle.", closer.AllText)
            Assert.Equal("HW IDLE", Communication.sendCommand("SM" & vbCr).Trim)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadResolution()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser
            Dim terminal As MSIIITerminal = Open(unit)
            terminal.tsmi12Bits.PerformClick()
            Assert.Contains("The download resolution is set to 12 bits.", closer.AllText)
            Assert.Equal("12", Communication.sendCommand("RE" & vbCr).Trim)
            terminal.tsmi16Bits.PerformClick()
            Assert.Contains("The download resolution is set to 16 bits.", closer.AllText)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub CompressionOffAndOn()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser
            Dim terminal As MSIIITerminal = Open(unit)
            terminal.tsmiDisableCompression.PerformClick()
            Assert.Contains("Compression is disabled.", closer.AllText)
            terminal.tsmiEnableCompression.PerformClick()
            Assert.Contains("Compression is enabled.", closer.AllText)
            Assert.DoesNotContain("Command failed", closer.AllText)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis III Pro")>
    Public Sub RecordComment(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim comments = Function() driver.Shown(Of MSIIIComments)()
            driver.Add(Function() comments() IsNot Nothing,
                       Sub()
                           comments().tbComment.Text = "North wall"
                           comments().btnStore.PerformClick()
                           comments().btnDisable.PerformClick()
                           comments().btnClose.PerformClick()
                       End Sub)
            terminal.tsmiComments.PerformClick()
            Assert.Contains("The comment was stored and enabled.", closer.AllText)
            Assert.Contains("Comments are disabled.", closer.AllText)
            Dim stored As String = ""
            driver.Add(Function() comments() IsNot Nothing,
                       Sub()
                           stored = comments().tbComment.Text
                           comments().btnClose.PerformClick()
                       End Sub)
            terminal.tsmiComments.PerformClick()
            Assert.Equal("North wall", stored.Trim)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III")>
    <InlineData("Mini-Seis III Pro")>
    Public Sub ReviewAndSetCalibration(model As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim dates As New List(Of String)
            Dim review = Function() driver.Shown(Of ReviewCalDates)()
            Dim readDates = Sub()
                                dates.AddRange({review().lblSeis1CalDate.Text, review().lblAir1CalDate.Text, review().lblSeis2CalDate.Text, review().lblAir2CalDate.Text})
                                review().btnClose.PerformClick()
                            End Sub
            driver.Add(Function() review() IsNot Nothing, readDates)
            terminal.tsmiReviewCalDates.PerformClick()
            Dim notApplicable As String = If(model.Contains("Pro"), Today.AddDays(-100).ToString("d"), "Not Applicable")
            Assert.Equal({Today.AddDays(-100).ToString("d"), Today.AddDays(-90).ToString("d"), notApplicable,
                          If(model.Contains("Pro"), Today.AddDays(-90).ToString("d"), "Not Applicable")}, dates)

            ' With wrong lab and licence codes the terminal refuses to set calibration information.
            terminal.tsmiUploadSNCal.PerformClick()
            Assert.Contains("You do not have the proper codes to access this feature.", closer.AllText)
            Assert.Null(driver.Shown(Of SetCalInformation))

            ' Behind the check: the dialog itself programs the unit.
            Using calInfo As New SetCalInformation
                calInfo.Show()
                calInfo.ntbSN.Text = "4321"
                calInfo.cbUnitSN.Checked = True
                calInfo.cbSeismicSN.Checked = True
                calInfo.cbCalDateSeismic.Checked = True
                calInfo.cbCalDateAcoustic.Checked = True
                calInfo.dtp.Value = New Date(2024, 3, 5)
                calInfo.OK_Button.PerformClick()
            End Using
            Assert.Contains("All programming succeeded.", closer.AllText)
            Assert.Equal(4321, instrumentSN)
            dates.Clear()
            driver.Add(Function() review() IsNot Nothing, readDates)
            terminal.tsmiReviewCalDates.PerformClick()
            Assert.Equal(New Date(2024, 3, 5).ToString("d"), dates(0))
            Assert.Equal(New Date(2024, 3, 5).ToString("d"), dates(1))
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub LabCodesRefuseAWrongCode()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            LabCodes_Licenses.createCodes()
            Dim codes = Function() driver.Shown(Of LabCodes)()
            driver.Add(Function() codes() IsNot Nothing,
                       Sub()
                           codes().tbLabCode.Text = "12345"
                           codes().tbLicenseCode.Text = "99999"
                           codes().OK_Button.PerformClick()
                           codes().Cancel_Button.PerformClick()
                       End Sub)
            terminal.tsmiLabCodes.PerformClick()
            Assert.Contains("Invalid Lab Code", closer.AllText)
            Assert.Equal("12345", AppMy.Settings.LabPassword)
            Assert.Equal("99999", AppMy.Settings.LicensePassword)
            Assert.True(terminal.Visible)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub CommandPromptSendsLinesAndCaptures()
        Using unit As New StandIn("Mini-Seis III Pro", "1234", "2.1.3"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSIIITerminal = Open(unit)
            Dim capture As String = NewTestFolder() & "/" & "1234Capture.bcf"
            Dim screen As String = ""
            Dim prompt = Function() driver.Shown(Of CommandPrompt)()
            driver.Add(Function() prompt() IsNot Nothing, Sub() Later(prompt(), Sub() prompt().tsmiCapture.PerformClick()))
            driver.Add(Function() Dialog("File Name for Capture File") IsNot Nothing, Sub() AnswerFileDialog(Dialog("File Name for Capture File"), capture))
            driver.Add(Function() prompt() IsNot Nothing AndAlso File.Exists(capture), Sub() Type(prompt(), "v#" & vbCr))
            driver.Add(Function() prompt() IsNot Nothing AndAlso prompt().TextBox1.Text.Contains("2.1.3"),
                       Sub()
                           ' A calibration command needs the codes.
                           Type(prompt(), "SC 1" & vbCr)
                           prompt().tsmiStopCapture.PerformClick()
                           screen = prompt().TextBox1.Text
                           prompt().Close()
                       End Sub)
            terminal.tsmiCommandPrompt.PerformClick()
            Assert.True(driver.Done)
            Assert.Contains("This command is not supported without a lab code and license code.", screen)
            Assert.Equal("2.1.3", File.ReadAllText(capture).Trim)
            Close(terminal)
        End Using
    End Sub
#End Region

#Region "Mini-Seis"
    <Fact>
    Public Sub MSTerminalKeystrokesCaptureAndClear()
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSTerminal = OpenMS(unit)
            Dim capture As String = NewTestFolder() & "/" & "1234Capture.bcf"
            driver.Add(Function() Dialog("File Name for Capture File") IsNot Nothing, Sub() AnswerFileDialog(Dialog("File Name for Capture File"), capture))
            terminal.tsmiCaptureKeystrokes.PerformClick()
            ' ^ enters programming mode: the unit prints three numbers.
            Type(terminal, "^")
            PumpUntil(Function() terminal.TextBox1.Text.Contains("256 336 3"))
            PumpUntil(Function() File.Exists(capture) AndAlso File.ReadAllText(capture).Contains("256 336 3"))
            terminal.tsmiStopCapture.PerformClick()
            terminal.tsmiClearWindow.PerformClick()
            Assert.Equal("", terminal.TextBox1.Text)
            Type(terminal, "GO" & vbCr)
            PumpUntil(Function() terminal.TextBox1.Text.Contains("OK"))
            Assert.DoesNotContain("OK", File.ReadAllText(capture))
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub MSTerminalTimeLogAndMemory()
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSTerminal = OpenMS(unit)
            terminal.tsmiGetTimeLog.PerformClick()
            PumpUntil(Function() terminal.TextBox1.Text.Contains("END OF LOG"))
            Assert.Contains("EVENT 3", terminal.TextBox1.Text)
            terminal.tsmiClearTimeLog.PerformClick()
            Assert.Contains("The time log was cleared.", closer.AllText)
            terminal.tsmiClearMemory.PerformClick()
            Assert.Contains("The memory was cleared.", closer.AllText)
            terminal.tsmiClearWindow.PerformClick()
            terminal.tsmiGetTimeLog.PerformClick()
            PumpUntil(Function() terminal.TextBox1.Text.Contains("END OF LOG"))
            Assert.DoesNotContain("EVENT", terminal.TextBox1.Text)
            ' No record is left.
            Type(terminal, "^")
            PumpUntil(Function() terminal.TextBox1.Text.Contains("256 336 0"))
            Type(terminal, "GO" & vbCr)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("tsmiReconnect")>
    <InlineData("tsmiReportingOn")>
    <InlineData("tsmiReportingOff")>
    <InlineData("tsmiIncrementCounter")>
    <InlineData("tsmiResetCounter")>
    Public Sub MSTerminalOneKeyCommands(item As String)
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser
            Dim terminal As MSTerminal = OpenMS(unit)
            AppMy.Settings.Latency = 3
            Dim started As Date = Now
            CType(GetType(MSTerminal).GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(terminal), ToolStripMenuItem).PerformClick()
            ' The unit answers at once (well within the latency), and the action takes its answer off the line.
            Assert.True((Now - started).TotalMilliseconds < 2000)
            Dim until As Date = Now.AddMilliseconds(1200)
            PumpUntil(Function() Now > until)
            Assert.Equal("", terminal.TextBox1.Text)
            Assert.Equal("", closer.AllText)
            Close(terminal)
        End Using
    End Sub

    <Theory>
    <InlineData("tsmiForceReport", "REPORT")>
    <InlineData("tsmiResetSeismograph", "COLD START")>
    Public Sub MSTerminalForceReportAndReset(item As String, logEntry As String)
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser(DialogResult.Yes)
            Dim terminal As MSTerminal = OpenMS(unit)
            CType(GetType(MSTerminal).GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(terminal), ToolStripMenuItem).PerformClick()
            If item = "tsmiForceReport" Then
                ' The form closes for the report to go out.
                Assert.False(terminal.Visible)
                Close(terminal)
                terminal = OpenMS(unit, False)
            Else
                Assert.Contains("The seismograph was reset.", closer.AllText)
            End If
            terminal.tsmiGetTimeLog.PerformClick()
            PumpUntil(Function() terminal.TextBox1.Text.Contains("END OF LOG"))
            Assert.Contains(logEntry, terminal.TextBox1.Text)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub MSTerminalComments()
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser, driver As New FormDriver
            Dim terminal As MSTerminal = OpenMS(unit)
            driver.Add(Function() driver.Shown(Of MSComments) IsNot Nothing,
                       Sub()
                           driver.Shown(Of MSComments).tbComment1.Text = "North wall"
                           driver.Shown(Of MSComments).tbComment6.Text = "Shot 12"
                           driver.Shown(Of MSComments).OK_Button.PerformClick()
                       End Sub)
            terminal.tsmiComments.PerformClick()
            Assert.Contains("Please verify that the comments were stored.", closer.AllText)
            ' Each line was answered and taken off the line.
            Dim until As Date = Now.AddMilliseconds(1200)
            PumpUntil(Function() Now > until)
            Assert.Equal(vbCrLf & "Uploading Comments", terminal.TextBox1.Text)
            Close(terminal)
        End Using
    End Sub

    <Fact>
    Public Sub MSTerminalCalibrationDateNeedsTheCodes()
        Using unit As New StandIn("Mini-Seis", "1234", "10.2"), closer As New ModalCloser
            Dim terminal As MSTerminal = OpenMS(unit)
            terminal.tsmiUpdateCalDate.PerformClick()
            Assert.Contains("You do not have the proper codes to access this feature.", closer.AllText)
            ' Behind the check, the commands that the action sends.
            Assert.Contains("256 336", Communication.doGetCommand(Nothing, "^"))
            Assert.Contains(Today.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), Communication.doGetCommand(Nothing, "XV" & vbCr))
            Communication.doGetCommand(Nothing, "GO" & vbCr)
            Close(terminal)
        End Using
    End Sub
#End Region

#Region "Reply checks"
    ' MSIIITerminal.readStream picks its check by a substring of the command, first match wins.
    <Theory>
    <InlineData("SM HI", "HI BUSY" & vbCrLf, "HI BUSY" & vbCrLf)>
    <InlineData("SSP 1", "1 10.24 0 0" & vbCrLf, "1 10.24 0 0" & vbCrLf)>
    <InlineData("HIT", "0 8 0 17 0" & vbCrLf, "0 8 0 17 0" & vbCrLf)>
    <InlineData("SP", "900" & vbCrLf, "900")>
    <InlineData("RT", "200000" & vbCrLf, "Timeout")>
    <InlineData("TA", "33424" & vbCrLf, "656")>
    <InlineData("TS", "32768" & vbCrLf, "Timeout")>
    <InlineData("EM", "Erase Complete" & vbCrLf, "Erase Complete" & vbCrLf)>
    <InlineData("ER", "3 4" & vbCrLf, "3 4")>
    <InlineData("HB", "1 06 30" & vbCrLf, "1 06 30")>
    <InlineData("TDL", "Time: 2024-03-05 08:00:00 Entry 1: Power on" & vbCrLf, "Time: 2024-03-05 08:00:00 Entry 1: Power on" & vbCrLf)>
    <InlineData("COMP 0", "Compression Disabled" & vbCrLf, "Compression Disabled" & vbCrLf)>
    Public Sub TheReplyCheckOfEachCommand(command As String, reply As String, expected As String)
        AppMy.Settings.Latency = 1
        Using terminal As New MSIIITerminal
            MainForm.stream = New ReplyStream(reply)
            Assert.Equal(expected, CStr(CallOwn(terminal, "sendCommand", command & vbCr)))
        End Using
    End Sub

    ''' <summary>
    ''' A reply that arrives in pieces is read to its line end: the terminal's SSP and log checks
    ''' and the reporting dialog's read wait for the carriage return.
    ''' </summary>
    <Fact>
    Public Sub RepliesThatArriveInPiecesAreReadToTheLineEnd()
        AppMy.Settings.Latency = 1
        Using terminal As New MSIIITerminal
            MainForm.stream = New ReplyStream("0 10.24 0 0" & vbCrLf, 5)
            Assert.Equal("0 10.24 0 0" & vbCrLf, CStr(CallOwn(terminal, "sendCommand", "SSP 0" & vbCr)))
            MainForm.stream = New ReplyStream("END" & vbCrLf, 3)
            Assert.Equal("END" & vbCrLf, CStr(CallOwn(terminal, "sendCommand", "TDL" & vbCr)))
        End Using
        Using reporting As New MSIIIReporting
            MainForm.stream = New ReplyStream("3 4" & vbCrLf, 2)
            Assert.StartsWith("3 4", CStr(CallOwn(reporting, "sendCommand", "ER 3 4" & vbCr)))
        End Using
    End Sub

    ' The III takes its sample rate in units of 1024 samples per second, the Pro in samples per second.
    <Theory>
    <InlineData("Mini-Seis III", "RT 2" & vbCr)>
    <InlineData("Mini-Seis III Pro", "RT 2048" & vbCr)>
    Public Sub TheSampleRateIsSentAsTheModelTakesIt(model As String, sent As String)
        AppMy.Settings.Latency = 1
        instrumentType = model
        Using terminal As New MSIIITerminal
            Dim line As New ReplyStream("2048" & vbCrLf)
            MainForm.stream = line
            terminal.dgvReview.Rows.Add("Sample Rate (sps)", "1024", "2048")
            Assert.True(CBool(CallOwn(terminal, "setSamplerate", terminal.dgvReview.Rows(0))))
            Assert.Equal(sent, line.Sent)
        End Using
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>MSIIITerminal (its default instance, as the program opens it) after local contact.</summary>
    Private Shared Function Open(unit As StandIn) As MSIIITerminal
        Contact(unit)
        Dim terminal As MSIIITerminal = AppMy.MyProject.Forms.MSIIITerminal
        terminal.Show()
        Return terminal
    End Function

    ''' <summary>Closes the terminal as its user does (its polling stops), then drops the default instance.</summary>
    Private Shared Sub Close(terminal As Form)
        terminal.Close()
        AppMy.MyProject.Forms.MSIIITerminal = Nothing
        AppMy.MyProject.Forms.MSTerminal = Nothing
    End Sub

    Private Shared Sub LoadSetup(terminal As MSIIITerminal)
        terminal.btnLoadSetup.PerformClick()
        PumpUntil(Function() terminal.btnLoadSetup.Enabled)
    End Sub

    Private Shared Function Row(terminal As MSIIITerminal, name As String) As DataGridViewRow
        Return terminal.dgvReview.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = name)
    End Function

    ''' <summary>Types into a prompt window, key by key, as its KeyPress handler takes them.</summary>
    Private Shared Sub Type(form As Form, keys As String)
        For Each c As Char In keys
            CallOwn(form, "TextBox1_KeyPress", Nothing, New KeyPressEventArgs(c))
        Next
    End Sub

    ''' <summary>MSTerminal (its default instance) after local contact with a Mini-Seis, polling the line.</summary>
    Private Shared Function OpenMS(unit As StandIn, Optional contactFirst As Boolean = True) As MSTerminal
        If contactFirst Then Contact(unit)
        Dim terminal As MSTerminal = AppMy.MyProject.Forms.MSTerminal
        terminal.Show()
        PumpUntil(Function() MainForm.stream.ReadTimeout = 100)
        Return terminal
    End Function
#End Region
End Class

''' <summary>Helpers of the terminal and firmware tests.</summary>
Friend Module TerminalTestSupport
    ''' <summary>The settings the jobs read; the lab and licence codes held are wrong ones.</summary>
    Sub Prepare()
        AppMy.Settings.Latency = 1
        AppMy.Settings.Retries = 2
        AppMy.Settings.BaudRate = 19200
        AppMy.Settings.LabPassword = "12345"
        AppMy.Settings.LicensePassword = "99999"
        Communication.cancel = False
        useSN = False
    End Sub

    ''' <summary>Local contact with the stand-in's unit, as a user makes it.</summary>
    Sub Contact(unit As StandIn)
        Prepare()
        Using contact As New LocalContact
            contact.Show()
            PumpUntil(Function() contact.lbComPort.Items.Contains(unit.ComPort))
            contact.lbComPort.SelectedItem = unit.ComPort
            contact.btnOK.PerformClick()
            PumpUntil(Function() contact.DialogResult = DialogResult.OK)
        End Using
    End Sub

    ''' <summary>The visible dialog of Mono's own (file or print dialog) with the title given.</summary>
    Function Dialog(title As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "DialogForm" AndAlso f.Text = title)
    End Function

    ''' <summary>
    ''' Runs an action that opens a dialog from the form's message loop, so that the driver's timer,
    ''' which does not tick again while its own action runs, can answer the dialog.
    ''' </summary>
    Sub Later(form As Form, action As Action)
        form.BeginInvoke(action)
    End Sub

    Sub ClickButton(form As Control, text As String)
        For Each c As Control In form.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then
                CType(c, Button).PerformClick()
                Exit Sub
            End If
            ClickButton(c, text)
        Next
    End Sub

    ''' <summary>The PDF files that the CUPS-PDF queue has written (README, "Printing").</summary>
    Function PrintedFiles() As Integer
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").Length, 0)
    End Function

    Function LastPrinted() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return New DirectoryInfo(folder).GetFiles("*.pdf").OrderBy(Function(f) f.LastWriteTimeUtc).Last.FullName
    End Function

    Function PdfText(file As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return text
    End Function

End Module

''' <summary>
''' A line on which the unit gives one answer, for the reply checks: what is written is kept, and a
''' read with nothing left fails as a read timeout does.
''' </summary>
Friend Class ReplyStream
    Inherits Stream
    Private ReadOnly answer() As Byte
    Private ReadOnly piece As Integer
    Private taken As Integer
    Public Sent As String = ""

    ''' <summary>The reply, given out at most piece bytes a read.</summary>
    Public Sub New(reply As String, Optional piece As Integer = Integer.MaxValue)
        answer = Text.Encoding.GetEncoding(28591).GetBytes(reply)
        Me.piece = piece
    End Sub

    Public Overrides Function Read(buffer() As Byte, offset As Integer, count As Integer) As Integer
        If taken >= answer.Length Then Throw New IOException("The operation has timed out.")
        Dim n As Integer = Math.Min(Math.Min(count, piece), answer.Length - taken)
        Array.Copy(answer, taken, buffer, offset, n)
        taken += n
        Return n
    End Function

    Public Overrides Sub Write(buffer() As Byte, offset As Integer, count As Integer)
        Sent &= Text.Encoding.GetEncoding(28591).GetString(buffer, offset, count)
    End Sub

    Public Overrides Property ReadTimeout As Integer
    Public Overrides ReadOnly Property CanTimeout As Boolean = True
    Public Overrides ReadOnly Property CanRead As Boolean = True
    Public Overrides ReadOnly Property CanWrite As Boolean = True
    Public Overrides ReadOnly Property CanSeek As Boolean = False
    Public Overrides ReadOnly Property Length As Long
        Get
            Throw New NotSupportedException
        End Get
    End Property
    Public Overrides Property Position As Long
        Get
            Throw New NotSupportedException
        End Get
        Set(value As Long)
            Throw New NotSupportedException
        End Set
    End Property
    Public Overrides Sub Flush()
    End Sub
    Public Overrides Function Seek(offset As Long, origin As SeekOrigin) As Long
        Throw New NotSupportedException
    End Function
    Public Overrides Sub SetLength(value As Long)
        Throw New NotSupportedException
    End Sub
End Class
