Imports Seismograph_Data_Analysis_V13.sharedVariables

''' <summary>
''' Local firmware updates from the Communication menu (SelectPort, FindFirmware, SelectFirmware,
''' ApplyFirmware or ApplyProFirmware) and from the command terminal, against the stand-in, and the
''' USB driver installers that the menu starts.
''' </summary>
Public Class FirmwareTests

    <Theory>
    <InlineData("Mini-Seis III", "ARMv1.19.7.asc", "1.19.7")>
    <InlineData("Mini-Seis III Pro", "MSIIIProv2.2.0.msiiipro", "2.2.0")>
    Public Sub LocalUpdateFromTheCommunicationMenu(model As String, file As String, version As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Prepare()
            AppMy.Settings.SelectedMSP = ""
            driver.Add(Function() driver.Shown(Of SelectPort) IsNot Nothing AndAlso driver.Shown(Of SelectPort).lbComPort.Items.Contains(unit.ComPort),
                       Sub()
                           driver.Shown(Of SelectPort).lbComPort.SelectedItem = unit.ComPort
                           driver.Shown(Of SelectPort).OK_Button.PerformClick()
                       End Sub)
            driver.Add(Function() driver.Shown(Of FindFirmware) IsNot Nothing, Sub() UseFirmwareFolder(driver.Shown(Of FindFirmware)))
            driver.Add(Function() driver.Shown(Of SelectFirmware) IsNot Nothing,
                       Sub()
                           driver.Shown(Of SelectFirmware).lbFirmware.SelectedItem = file
                           driver.Shown(Of SelectFirmware).OK_Button.PerformClick()
                       End Sub)
            If model = "Mini-Seis III" Then
                driver.Add(Function() driver.Shown(Of ApplyFirmware) IsNot Nothing, Sub() driver.Shown(Of ApplyFirmware).btnApply.PerformClick())
            Else
                driver.Add(Function() driver.Shown(Of ApplyProFirmware) IsNot Nothing, Sub() driver.Shown(Of ApplyProFirmware).btnApply.PerformClick())
            End If
            Using main As New MainForm
                If model = "Mini-Seis III" Then main.tsmiIIIUpdate.PerformClick() Else main.tsmiProUpdate.PerformClick()
            End Using
            Assert.True(driver.Done)
            Assert.Contains("firmware was updated to version " & version, closer.AllText)
            Assert.Equal(model, instrumentType)
            If model = "Mini-Seis III" Then
                Assert.Equal("MSPv1.21.hex", AppMy.Settings.SelectedMSP)
                Assert.Equal(version, Communication.sendCommand("V#" & vbCr).Trim)
            Else
                ' The Pro restarts on its new firmware: the link is closed.
                Assert.Contains("the communication is closed", closer.AllText)
                Assert.Equal(version, Reconnect(unit))
            End If
        End Using
    End Sub

    <Theory>
    <InlineData("Mini-Seis III", "ARMv1.19.7.asc", "1.19.7")>
    <InlineData("Mini-Seis III Pro", "MSIIIProv2.2.0.msiiipro", "2.2.0")>
    Public Sub UpdateFromTheTerminal(model As String, file As String, version As String)
        Using unit As New StandIn(model, "1234", "1.0.0"), closer As New ModalCloser, driver As New FormDriver
            Contact(unit)
            driver.Add(Function() driver.Shown(Of FindFirmware) IsNot Nothing, Sub() UseFirmwareFolder(driver.Shown(Of FindFirmware)))
            driver.Add(Function() driver.Shown(Of SelectFirmware) IsNot Nothing,
                       Sub()
                           driver.Shown(Of SelectFirmware).lbFirmware.SelectedItem = file
                           driver.Shown(Of SelectFirmware).OK_Button.PerformClick()
                       End Sub)
            driver.Add(Function() driver.Shown(Of ApplyFirmware) IsNot Nothing, Sub() driver.Shown(Of ApplyFirmware).btnApply.PerformClick())
            driver.Add(Function() driver.Shown(Of ApplyProFirmware) IsNot Nothing, Sub() driver.Shown(Of ApplyProFirmware).btnApply.PerformClick())
            Dim terminal As MSIIITerminal = AppMy.MyProject.Forms.MSIIITerminal
            terminal.Show()
            terminal.tsmiApplyFirmware.PerformClick()
            Assert.Contains("firmware was updated to version " & version, closer.AllText)
            If model = "Mini-Seis III" Then
                ' The terminal reads the new version back.
                Assert.Equal("Firmware " & version, terminal.tsslFirmware.Text)
                Assert.Equal(version, firmware)
                Assert.Equal("MSPv1.21.hex", AppMy.Settings.SelectedMSP)
            Else
                ' After a Pro update the terminal treats the link as closed.
                Assert.True(terminal.streamClosed)
                Assert.False(terminal.Visible)
                Assert.Equal(version, Reconnect(unit))
            End If
            AppMy.MyProject.Forms.MSIIITerminal = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub RemoteUpdateOfAMiniSeisIIIIsRefused()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser
            Contact(unit)
            localUpgrade = False
            Dim terminal As MSIIITerminal = AppMy.MyProject.Forms.MSIIITerminal
            terminal.Show()
            terminal.tsmiApplyFirmware.PerformClick()
            Assert.Contains("Mini-Seis III instruments cannot be updated remotely.", closer.AllText)
            Assert.Equal("1.0.0", Communication.sendCommand("V#" & vbCr).Trim)
            AppMy.MyProject.Forms.MSIIITerminal = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub ARefusedOrCanceledUploadLeavesTheFirmware()
        Using unit As New StandIn("Mini-Seis III", "1234", "1.0.0"), closer As New ModalCloser
            Contact(unit)
            ' Pro firmware sent to a Mini-Seis III.
            firmwarePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Firmware") & "/"
            AppMy.Settings.SelectedARM = "MSIIIProv2.2.0.msiiipro"
            Using apply As New ApplyProFirmware
                apply.Show()
                apply.btnApply.PerformClick()
                PumpUntil(Function() apply.btnApply.Enabled)
                Assert.True(apply.Visible)
            End Using
            Assert.Contains("did not accept this firmware", closer.AllText)

            ' An upload canceled at once.
            firmwarePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Firmware") & "/"
            AppMy.Settings.SelectedARM = "ARMv1.19.7.asc"
            AppMy.Settings.SelectedMSP = "MSPv1.21.hex"
            Using apply As New ApplyFirmware
                apply.Show()
                apply.btnApply.PerformClick()
                apply.btnCancel.PerformClick()
                PumpUntil(Function() apply.btnApply.Enabled)
                Assert.True(apply.Visible)
            End Using
            Assert.Contains("The firmware update was canceled.", closer.AllText)
            Assert.Equal("1.0.0", Communication.sendCommand("V#" & vbCr).Trim)
        End Using
    End Sub

    <Fact>
    Public Sub TheUSBDriverInstallersStart()
        Dim here As String = Environment.CurrentDirectory
        Using closer As New ModalCloser, main As New MainForm
            Try
                ' Relative to the working directory: elsewhere they are missing.
                Environment.CurrentDirectory = NewTestFolder() & "/"
                main.tsmiUSB64Bit.PerformClick()
                main.tsmiUSBx86.PerformClick()
                main.tsmiIIIUSBDriver.PerformClick()
                Assert.Equal(3, closer.Messages.Count)
                Assert.Contains("Pro 64 Bit VCP Driver: Error", closer.AllText)
                closer.Messages.Clear()

                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                main.tsmiUSB64Bit.PerformClick()
                main.tsmiUSBx86.PerformClick()
                main.tsmiIIIUSBDriver.PerformClick()
                Assert.Equal("", closer.AllText)
            Finally
                Environment.CurrentDirectory = here
            End Try
        End Using
    End Sub

    ''' <summary>The firmware of the unit, asked over a new link.</summary>
    Private Shared Function Reconnect(unit As StandIn) As String
        Contact(unit)
        Return firmware
    End Function

    ''' <summary>
    ''' FindFirmware's folder choice, as its Browse button leaves it, pointing at the program's own
    ''' Firmware folder (under the test runner, StartupPath is the runner's folder).
    ''' </summary>
    Private Shared Sub UseFirmwareFolder(find As FindFirmware)
        find.rbUseDrive.Checked = True
        find.tbFolder.Text = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Firmware") & "\"
        firmwarePath = find.tbFolder.Text
        find.OK_Button.PerformClick()
    End Sub
End Class
