' Reads, stores, enables and disables a comment on a connected unit over the stream held by
' MainForm. Every command goes through sendCommand and readStream, except the store command for
' "Pro" units, which uses Communication.doGetCommand. Units whose type contains "Pro" take
' commands without the extra 1 argument that other units need. Failures come back as the strings
' "Closed" or "Timeout", which each caller checks before reading the reply.
Imports System.Threading

Public Class MSIIIComments

    Private Sub MSIIIComments_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The comment is fetched before focus is set, and getComment may close the form if the
        ' stream has closed.
        getComment()
        tbComment.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub getComment()
        tbComment.Text = ""
        Dim comment As String = ""
        If sharedVariables.instrumentType.Contains("Pro") Then
            comment = sendCommand("CO" & vbCr)
        Else
            comment = sendCommand("CO 1" & vbCr)
        End If

        ' A closed stream ends the form, while a timeout leaves the text box empty and skips the
        ' status query.
        If (comment.Contains("Closed")) Then
            Me.Close()
            Exit Sub
        ElseIf (comment.Contains("Timeout")) Then
            Exit Sub
        End If

        If (comment.Length > 0) Then
            ' For example, "[1] Hello" plus a carriage return becomes "Hello" once the next line
            ' strips the carriage return.
            comment = comment.Replace("[1] ", "")
        End If

        tbComment.Text = comment.Replace(vbCr, "")

        Dim status As String = ""
        If sharedVariables.instrumentType.Contains("Pro") Then
            status = sendCommand("CS 1" & vbCr)
        Else
            status = sendCommand("CS 1 1" & vbCr)
        End If

        If status.Contains(1) Then
            showStatus("enabled")
        Else
            showStatus("disabled")
        End If
    End Sub

    Private Sub btnStore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStore.Click
        Dim result As String = ""
        Dim result2 As String = ""
        ' The unit takes the comment as one line.
        Dim comment As String = tbComment.Text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        If sharedVariables.instrumentType.Contains("Pro") Then
            ' The second command in each branch is the same status request that getComment sends,
            ' and its reply decides which message appears.
            result = Communication.doGetCommand(Nothing, "CO " & comment & vbCr)
            result2 = Communication.doGetCommand(Nothing, "CS 1" & vbCr)
        Else
            result = sendCommand("CO 1 " & comment & vbCr)
            result2 = sendCommand("CS 1 1" & vbCr)
        End If

        ' A sentinel in either reply stops the handler before any message is shown.
        If (result.Contains("Closed") OrElse result2.Contains("Closed")) Then
            Me.Close()
            Exit Sub
        ElseIf (result.Contains("Timeout") OrElse result2.Contains("Timeout")) Then
            Exit Sub
        End If

        ' Any reply without "1", including an empty one, is reported as stored but not enabled.
        If result2.Contains("1") Then
            MessageBox.Show("The comment was stored and enabled.", "Comment", MessageBoxButtons.OK, MessageBoxIcon.Information)
            showStatus("enabled")
        ElseIf (Not result2.Contains("1")) Then
            MessageBox.Show("The comment was stored but not enabled.", "Comment", MessageBoxButtons.OK, MessageBoxIcon.Information)
            showStatus("disabled")
        End If
    End Sub

    Private Sub showStatus(ByVal value As String)
        lblStatus.Text = "Comments are " & value & "."
    End Sub

    Private Sub btnDisable_Click(sender As Object, e As EventArgs) Handles btnDisable.Click
        Dim result As String = ""
        If sharedVariables.instrumentType.Contains("Pro") Then
            result = sendCommand("CS 0" & vbCr)
        Else
            result = sendCommand("CS 1 0" & vbCr)
        End If

        If (result.Contains("Closed")) Then
            Me.Close()
            Exit Sub
        ElseIf (result.Contains("Timeout")) Then
            Exit Sub
        End If

        ' Disabling is confirmed only when the reply contains "0", and otherwise the status label
        ' is left unchanged.
        If result.Contains("0") Then
            MessageBox.Show("Comments are disabled.", "Comments Disabled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            showStatus("disabled")
        Else
            MessageBox.Show("The command failed. Please try again.", "Command Failed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Encodes with code page 28591 (ISO-8859-1), so each character becomes one byte, then waits
    ''' for the reply. Any write or read failure that escapes sets MSIIITerminal.streamClosed and
    ''' returns "Closed".
    ''' </summary>
    Private Function sendCommand(ByVal s As String) As String
        Dim sendBytes As [Byte]() = System.Text.Encoding.GetEncoding(28591).GetBytes(s)

        Try
            MainForm.stream.Write(sendBytes, 0, sendBytes.Length)
            Return readStream()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("The communication stream closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MSIIITerminal.streamClosed = True
            Return "Closed"
        End Try
    End Function

    ''' <summary>
    ''' Appends chunks until a carriage return appears, so a reply split across several reads is
    ''' joined. Any exception, including the 20-second read timeout, is reported as a timeout.
    ''' </summary>
    Private Function readStream() As String
        Dim data(1024) As Byte
        Dim result As String = ""
        MainForm.stream.ReadTimeout = 20000

        Try
            While True
                ' Pausing before each read gives the unit time to send more of its reply.
                Thread.Sleep(100)
                Dim bytes As Int32 = MainForm.stream.Read(data, 0, data.Length)
                ' A read of zero bytes means the other end closed the stream.
                If bytes = 0 Then
                    MessageBox.Show("The communication stream closed.", "Stream Closed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    MSIIITerminal.streamClosed = True
                    Return "Closed"
                End If
                result = result & System.Text.Encoding.GetEncoding(28591).GetString(data, 0, bytes)
                If result.Contains(vbCr) Then
                    Return result
                End If
            End While
        Catch ex As Exception
            MessageBox.Show("The communication timed out.", "Communication Timeout", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return "Timeout"
        End Try
    End Function
End Class
