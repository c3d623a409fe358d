Imports System.IO.Ports

''' <summary>
''' Picks the com port of a local firmware update and opens it as LocalContact does, so that
''' ApplyFirmware or ApplyProFirmware talks to the seismograph over MainForm.stream.
''' </summary>
Public Class SelectPort
    Dim WithEvents portTimer As New System.Windows.Forms.Timer

    Private Sub SelectPort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Polls every 100 ms so that adapters plugged in or removed show up in the list.
        portTimer.Interval = 100
        portTimer.Enabled = True
    End Sub

    Private Sub portTimer_Tick(sender As Object, e As EventArgs) Handles portTimer.Tick
        Dim portNames() As String = SerialPort.GetPortNames
        If portNames.Length = 0 Then
            portTimer.Stop()
            MessageBox.Show("The operating system has indicated that no com ports are available. " &
                            "If a USB to serial adapter is being used, this usually means that the adapter is not recognized by the computer.",
                            "No Com Ports", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
            Exit Sub
        End If
        For Each a As String In portNames
            If Not lbComPort.Items.Contains(a) Then lbComPort.Items.Add(a)
        Next
        For q As Integer = lbComPort.Items.Count - 1 To 0 Step -1
            If Not portNames.Contains(CStr(lbComPort.Items(q))) Then lbComPort.Items.RemoveAt(q)
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If lbComPort.SelectedIndex < 0 Then
            MessageBox.Show("A com port must be selected.", "Com Port", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        comPort = lbComPort.SelectedItem
        Dim sp As New SerialPort
        sp.BaudRate = My.Settings.BaudRate
        sp.PortName = comPort
        sp.Parity = Parity.None
        sp.DataBits = 8
        sp.StopBits = StopBits.One
        Try
            sp.Open()
            MainForm.stream = sp.BaseStream
            MainForm.stream.ReadTimeout = My.Settings.Latency * 1000
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Open Com Port", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub SelectPort_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        portTimer.Stop()
    End Sub
End Class
