' Gives a terminal-style window onto the shared stream held by MainForm: typed keys build up one
' command line, and Enter sends it as Latin-1 bytes. Commands containing certain codes are sent
' only if testPasswords succeeds. A timer polls the stream twice a second and appends any reply to
' the text box. While capture is on, the same raw bytes are also copied to a file chosen from the
' menu.
Imports System.IO
Public Class CommandPrompt
    WithEvents readTimer As New Timer

    Private captureData As Boolean
    Private fileName As String
    Private command As String

    Private fs As FileStream


    Private Sub CommandPrompt_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The 100 ms timeout keeps each timer-driven Read from holding up the UI thread for long
        ' when nothing is waiting.
        MainForm.stream.ReadTimeout = 100
        readTimer.Interval = 500
        readTimer.Start()

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Enter is appended too, so the line sent ends with a carriage return.
        command &= UCase(e.KeyChar)

        If e.KeyChar = vbCr Then
            ' Matches anywhere in the buffered text, so "SSP" alone passes while "SS" elsewhere is
            ' gated.
            If command.Contains("AC") Or command.Contains("SC") Or command.Contains("US") Or (command.Contains("SS") And Not command.Contains("SSP")) Or command.Contains("AS") Then
                If Not testPasswords() Then
                    TextBox1.AppendText("This command is not supported without a lab code and license code." & vbNewLine)
                    command = ""
                    Exit Sub
                End If
            End If

            If command.Length > 0 Then
                Try
                    MainForm.stream.Flush()
                    '21 July 2016: changing streamwriter to stream so that character values above 127 are sent correctly
                    Dim buf() = System.Text.Encoding.GetEncoding(28591).GetBytes(command)
                    MainForm.stream.Write(buf, 0, buf.Length)
                    ' The buffer is cleared only after a successful write, so after an error later
                    ' keystrokes append to the unsent text.
                    command = ""
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Data Stream Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If
        End If

    End Sub

    Private Sub readStream()
        ' A VB upper bound of 1024 gives a 1025-byte buffer.
        Dim by(1024) As Byte, s As String
        ' A read timeout with no data throws, and the empty Catch makes that tick simply show
        ' nothing.
        Try
            'add number of bytes read to 'count' variable
            Dim count As Integer = MainForm.stream.Read(by, 0, by.Length)
            'type cast to string variable and append to TextBox control
            Dim enc = System.Text.Encoding.GetEncoding(28591)
            ' Code page 28591 maps each byte to one character, so a read never splits a character.
            s = enc.GetString(by, 0, count)

            TextBox1.AppendText(s)
            If captureData Then
                For i As Integer = 0 To count - 1
                    fs.WriteByte(by(i))
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub readTimer_Tick(sender As Object, e As EventArgs) Handles readTimer.Tick
        readStream()
    End Sub

    Private Sub tsmiCapture_Click(sender As Object, e As EventArgs) Handles tsmiCapture.Click
        Using SFD As New SaveFileDialog
            With SFD
                .DefaultExt = "bcf"
                .FileName = sharedVariables.instrumentSN & "Capture"
                .Title = "File Name for Capture File"
                If .ShowDialog = DialogResult.OK Then
                    ' Closes any earlier capture stream before a new one replaces it.
                    If fs IsNot Nothing Then fs.Close()
                    captureData = True
                    fileName = .FileName
                    ' FileMode.Create overwrites an existing file of that name.
                    fs = New FileStream(fileName, FileMode.Create)
                End If
            End With
        End Using
    End Sub

    Private Sub tsmiStopCapture_Click(sender As Object, e As EventArgs) Handles tsmiStopCapture.Click
        ' The flag is cleared before closing so readStream stops writing to the stream.
        captureData = False
        If fs IsNot Nothing Then
            fs.Close()
        End If
    End Sub

    Private Sub tsmiClearWindow_Click(sender As Object, e As EventArgs) Handles tsmiClearWindow.Click
        TextBox1.Clear()
    End Sub

    Private Sub CommandPrompt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        readTimer.Stop()
        captureData = False
        If fs IsNot Nothing Then fs.Close()
    End Sub
End Class
