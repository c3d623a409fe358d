Imports System.Data.SQLite
Imports System.Math
Imports System.ComponentModel
Imports System.Net.Sockets

''' <summary>
''' Contacts a seismograph over TCP at one of the remote sites of the preferences database's Remote
''' table (Code, TCP = IP address or DNS name, Port). Works as LocalContact does: the stream is
''' handed to MainForm.stream and findInstrument looks for the unit.
''' </summary>
Public Class RemoteContact
    Dim client As TcpClient
    Dim WithEvents bwRead As BackgroundWorker
    Dim sn As Integer
    Dim success As Boolean
    Dim cancel As Boolean
    Dim dtRemote As New DataTable("Remote")
    '
    Private Sub RemoteContact_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call disableEnableControls(True)
        ntbLatency.Text = My.Settings.Latency
        ntbRetries.Text = My.Settings.Retries
        pbStatus.Value = 0
        pbStatus.Style = ProgressBarStyle.Continuous
        pbStatus.Maximum = My.Settings.Retries
        Try
            Using con As New SQLiteConnection("Data Source=" & My.Settings.PreferencesDatabase & ";Version=3;")
                Using cmd As New SQLiteCommand("SELECT * FROM Remote ORDER BY Code", con)
                    con.Open()
                    Using da As New SQLiteDataAdapter(cmd)
                        da.Fill(dtRemote)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - RemoteContact.Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        lbRemote.DisplayMember = "Code"
        lbRemote.DataSource = dtRemote
        lbRemote.SelectedIndex = -1
        ' The site used last is selected again.
        For q As Integer = 0 To dtRemote.Rows.Count - 1
            If CStr(dtRemote.Rows(q)("Code")) = My.Settings.LastUsedRemote Then lbRemote.SelectedIndex = q
        Next
    End Sub
    '
    Private Sub disableEnableControls(value As Boolean)
        lbRemote.Enabled = value
        ntbSN.Enabled = value
        ntbLatency.Enabled = value
        ntbRetries.Enabled = value
        ' Cancel is enabled only while a search runs.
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
        ' An empty or non-numeric serial number leaves sn at 0 and useSN False.
        useSN = Integer.TryParse(ntbSN.Text, sn)
        Dim site As DataRowView = lbRemote.SelectedItem
        Try
            client = New TcpClient
            client.Connect(CStr(site("TCP")), CInt(site("Port")))
            MainForm.stream = client.GetStream
            ' Latency is in seconds and ReadTimeout in milliseconds.
            MainForm.stream.ReadTimeout = My.Settings.Latency * 1000
            bwRead = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            Call disableEnableControls(False)
            bwRead.RunWorkerAsync()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Remote Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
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
        If lbRemote.SelectedIndex < 0 Then
            MessageBox.Show("A remote site must be selected.", "Remote Site", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            My.Settings.LastUsedRemote = lbRemote.GetItemText(lbRemote.SelectedItem)
        End If
        '
        If Not Integer.TryParse(ntbRetries.Text, retries) Then
            MessageBox.Show("The number of retries must be suppied.", "Retries", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            My.Settings.Retries = Abs(retries)
        End If

        ' Firmware is only updated over a local connection.
        localUpgrade = False
        My.Settings.Save()
        Return True
    End Function
    '
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        success = False
        cancel = True
        If bwRead IsNot Nothing Then
            bwRead.CancelAsync()
        End If
    End Sub
    '
    Private Sub bwRead_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRead.DoWork
        success = False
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
                Exit Sub
            ElseIf foundSN = "Cancel" Then
                cancel = True
            Else
                success = True
                Exit Do
            End If
        Loop Until q > My.Settings.Retries

        If Not success And Not Communication.cancel Then
            bwRead.ReportProgress(0, "NoResponse")
        End If
    End Sub

    Private Sub bwRead_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwRead.ProgressChanged
        If e.UserState = "Looking" Then
            lblStatus.Text = "Looking for seismograph... please wait"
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
        If Not MainForm.stream.CanRead Then
            Close()
        End If
        pbStatus.Value = 0
        Call disableEnableControls(True)
        If success Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            ' The connection that found no seismograph is not kept.
            MainForm.stream.Close()
        End If
    End Sub
    '
End Class
