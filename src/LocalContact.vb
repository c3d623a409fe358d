' A dialog that lets the user choose a serial port, baud rate, latency, retry count and an
' optional serial number, then searches for a seismograph on that port. A 100 ms timer keeps the
' port list in step with the ports the system reports. OK validates and saves the settings, opens
' the port, hands its stream to MainForm.stream and starts a background worker. The worker calls
' findInstrument up to Retries times and reports progress back to the form's labels. The success,
' cancel and sn fields are shared between the UI thread and the worker.
Imports System.IO.Ports
Imports System.Math
Imports System.ComponentModel

Public Class LocalContact
    Dim sp As SerialPort
    ''' <summary>
    ''' Polls the port names every 100 ms, but only while the form is visible.
    ''' </summary>
    Dim WithEvents portTimer As New System.Windows.Forms.Timer
    Dim WithEvents bwRead As BackgroundWorker
    Dim noResponse As Boolean
    Dim sn As Integer
    Dim success As Boolean
    Dim cancel As Boolean
    '
    Private Sub LocalContact_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Inputs and OK start enabled and Cancel starts disabled.
        Call disableEnableControls(True)
        ntbBaudRate.Text = My.Settings.BaudRate
        ntbLatency.Text = My.Settings.Latency
        ntbRetries.Text = My.Settings.Retries
        pbStatus.Value = 0
        pbStatus.Style = ProgressBarStyle.Continuous
        ' Each search attempt advances the bar one step, so Retries 3 shows steps 1, 2 and 3.
        pbStatus.Maximum = My.Settings.Retries
        portTimer.Interval = 100
        portTimer.Enabled = True
    End Sub
    '
    Private Sub LocalContact_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        portTimer.Enabled = Visible
    End Sub
    '
    Private Sub LocalContact_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        portTimer.Dispose()
    End Sub
    '
    Private Sub disableEnableControls(value As Boolean)
        lbComPort.Enabled = value
        ntbSN.Enabled = value
        ntbBaudRate.Enabled = value
        ntbLatency.Enabled = value
        ntbRetries.Enabled = value
        btnCancel.Enabled = Not value
        btnOK.Enabled = value
    End Sub
    '
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not testEntries() Then
            Exit Sub
        End If
        lblStatus.Text = "Status"
        cancel = False
        sn = Nothing
        ' When the text does not parse, TryParse leaves sn at 0 and useSN becomes False.
        useSN = Integer.TryParse(ntbSN.Text, sn)
        ' Any port opened by an earlier click is closed before it is replaced.
        If sp IsNot Nothing Then
            sp.Close()
        End If
        sp = New SerialPort
        sp.BaudRate = My.Settings.BaudRate
        sp.PortName = comPort
        sp.Parity = Parity.None
        sp.DataBits = 8
        sp.StopBits = StopBits.One
        Try
            sp.Open()
            MainForm.stream = sp.BaseStream
            ' Latency is entered in seconds, so a value of 2 gives a 2000 ms read timeout.
            MainForm.stream.ReadTimeout = My.Settings.Latency * 1000
            noResponse = False
            ' A new worker is made for each run, and WithEvents attaches the handlers to each new
            ' instance.
            bwRead = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            Call disableEnableControls(False)
            bwRead.RunWorkerAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Open Com Port", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' If the port fails to open, the worker never starts and the form returns to its idle
            ' state.
            Call disableEnableControls(True)
        End Try
    End Sub
    '
    Private Function testEntries() As Boolean
        Dim latency As Integer = 0
        Dim retries As Integer = 0
        If Not Integer.TryParse(ntbLatency.Text, latency) Then
            MessageBox.Show("The latency must be suppied.", "Latency", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            My.Settings.Latency = Abs(latency)
        End If
        '
        If lbComPort.SelectedIndex < 0 Then
            MessageBox.Show("A com port must be selected.", "Com Port", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            comPort = lbComPort.SelectedItem
        End If
        '
        If Not Integer.TryParse(ntbRetries.Text, retries) Then
            MessageBox.Show("The number of retries must be suppied.", "Retries", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            My.Settings.Retries = Abs(retries)
        End If

        ' Text that cannot be parsed as a baud rate falls back to 19200.
        If Not Integer.TryParse(ntbBaudRate.Text, My.Settings.BaudRate) Then
            My.Settings.BaudRate = 19200
        End If

        localUpgrade = True
        My.Settings.Save()
        Return True
    End Function
    '
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        success = False
        ' The worker sees this flag at the top of its next attempt and leaves the loop.
        cancel = True
        If bwRead IsNot Nothing Then
            bwRead.CancelAsync()
        End If
    End Sub
    '
    Private Sub portTimer_Tick(sender As Object, e As EventArgs) Handles portTimer.Tick
        Try
            Dim portNames() As String = SerialPort.GetPortNames

            If portNames.Length > 0 Then
                For Each a As String In portNames
                    If Not lbComPort.Items.Contains(a) Then
                        lbComPort.Items.Add(a)
                    End If
                Next

                ' The loop walks backward so that RemoveAt does not shift items it has not visited
                ' yet.
                For q As Integer = lbComPort.Items.Count - 1 To 0 Step -1
                    If Not portNames.Contains(CStr(lbComPort.Items(q))) Then
                        lbComPort.Items.RemoveAt(q)
                    End If
                Next
            Else
                ' With no ports at all, polling stops and the dialog closes after the message.
                disableEnableControls(False)
                portTimer.Stop()
                MessageBox.Show("The operating system has indicated that no com ports are available. " &
                                "If a USB to serial adapter is being used, this usually means that the adapter is not recognized by the computer. " &
                                "A common cause may be that the driver for the adapter is not compatible with the operating system " &
                                "or was not installed.", "No Com Ports", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    '
    Private Sub lbComPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbComPort.SelectedIndexChanged
        comPort = lbComPort.SelectedItem
    End Sub
    '
    Private Sub bwRead_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRead.DoWork
        success = False
        ' Attempts are counted from 1. With Retries 2, two Nothing results move q to 3 and end the
        ' loop. Because the test is at the bottom, the loop still makes one attempt when Retries
        ' is 0.
        Dim q As Integer = 1
        Do
            If cancel Then
                Exit Do
            End If
            bwRead.ReportProgress(q, "Looking")
            instrumentSN = sn
            Dim foundSN As String = findInstrument(bwRead, sn)
            If foundSN = Nothing Then
                'keep looking
                q += 1
            ElseIf foundSN = "Closed" Then
                ' A closed stream leaves DoWork at once and skips the NoResponse report.
                Exit Sub
            ElseIf foundSN = "Cancel" Then
                ' A "Cancel" result does not advance q, and the next pass exits at the cancel
                ' check.
                cancel = True
            Else
                success = True
                Exit Do
            End If
        Loop Until q > My.Settings.Retries

        ' This test reads Communication.cancel rather than this form's cancel field.
        If Not success And Not Communication.cancel Then
            bwRead.ReportProgress(0, "NoResponse")
        End If
    End Sub

    Private Sub bwRead_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRead.ProgressChanged
        If e.UserState = "Looking" Then
            lblStatus.Text = "Looking for seismograph... please wait"
            ' The bar's maximum is set at load, so Retries raised later to 5 against a maximum of
            ' 3 is held at 3.
            pbStatus.Value = Min(e.ProgressPercentage, pbStatus.Maximum)
        ElseIf e.UserState = "NoResponse" Then
            lblStatus.Text = "The seismograph did not respond."
        ElseIf e.UserState = "Closed" Then
            lblStatus.Text = "The communication stream is closed."
        ElseIf e.UserState = "Cancel" Then
            lblStatus.Text = "The process was canceled."
        ElseIf e.UserState = "WrongSN" Then
            lblStatus.Text = "A valid serial number was not returned."
        End If
    End Sub
    '
    Private Sub bwRead_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRead.RunWorkerCompleted
        ' When the stream can no longer be read, the dialog closes.
        If Not MainForm.stream.CanRead Then
            Close()
        End If
        pbStatus.Value = 0
        Call disableEnableControls(True)
        noResponse = False
        If success Then
            ' Setting DialogResult to OK ends the modal dialog, and this happens only after a
            ' successful search.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    '
End Class
