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
            Close(terminal)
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

    Private Shared Sub Close(terminal As Form)
        AppMy.MyProject.Forms.MSIIITerminal = Nothing
    End Sub

    Private Shared Sub LoadSetup(terminal As MSIIITerminal)
        terminal.btnLoadSetup.PerformClick()
        PumpUntil(Function() terminal.btnLoadSetup.Enabled)
    End Sub

    Private Shared Function Row(terminal As MSIIITerminal, name As String) As DataGridViewRow
        Return terminal.dgvReview.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = name)
    End Function
#End Region
End Class

''' <summary>Helpers of the terminal and firmware tests.</summary>
Friend Module TerminalTestSupport
    ''' <summary>The settings the jobs read; no lab or licence code is held.</summary>
    Sub Prepare()
        AppMy.Settings.Latency = 1
        AppMy.Settings.Retries = 2
        AppMy.Settings.BaudRate = 19200
        AppMy.Settings.LabPassword = ""
        AppMy.Settings.LicensePassword = ""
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

    Sub PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        CommunicationTests.PumpUntil(condition, seconds)
    End Sub

    ''' <summary>Runs a form's own private method or handler, as its event would.</summary>
    Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Answers Mono's save file dialog with a path.</summary>
    Sub AnswerFile(dialog As Form, fileName As String)
        Dim owner = dialog.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
        CType(field("fileNameComboBox"), ComboBox).Text = fileName
        CType(field("openSaveButton"), Button).PerformClick()
    End Sub

    ''' <summary>The visible modal form whose type name is given (Mono's dialogs are internal forms).</summary>
    Function Dialog(typeName As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = typeName)
    End Function

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath, "term-tests-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder & "/"
    End Function
End Module
