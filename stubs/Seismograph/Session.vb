' STAND-IN (stubs/Seismograph): not part of the program. One line to the stand-in's units (a TCP
' connection or the pty): splits the incoming bytes into wake-ups, one-key commands and command
' lines, hands them to the unit that the last wake-up addressed, and sends each answer in one write.

Public Class Session
    Private ReadOnly units As List(Of Unit)
    Private ReadOnly send As Action(Of Byte())
    Private unit As Unit
    Private ReadOnly line As New StringBuilder
    Private snBytes As Integer = -1         ' bytes of the serial number still expected after 0x03
    Private snValue As Integer
    Private star As Boolean                 ' Mini-Seis: "*" seen, its digit comes next
    Private commentLine As Integer = 0      ' Mini-Seis: Cn seen, its text is the next line

    ''' <summary>The units on the line; the first answers until a wake-up addresses another.</summary>
    Public Sub New(units As List(Of Unit), send As Action(Of Byte()))
        Me.units = units
        Me.send = send
        unit = units(0)
    End Sub

    Public Sub Receive(data() As Byte, count As Integer)
        SyncLock units
            For i As Integer = 0 To count - 1
                Try
                    take(ChrW(data(i)))
                Catch ex As Exception
                    Console.Error.WriteLine("stand-in: " & ex.Message)
                    reply(Encoding.ASCII.GetBytes("?" & vbCrLf))
                End Try
            Next
        End SyncLock
    End Sub

    Private Sub reply(answer() As Byte)
        If answer IsNot Nothing Then send(answer)
    End Sub

    Private Sub take(c As Char)
        If snBytes > 0 Then
            ' 0x03 and the low 16 bits of a serial number, high byte first: only that unit answers.
            snValue = snValue * 256 + AscW(c)
            snBytes -= 1
            If snBytes = 0 Then
                unit = units.FirstOrDefault(Function(u) (u.SerialNumber And &HFFFF) = snValue)
                If unit IsNot Nothing Then reply(unit.Identity)
            End If
            Return
        End If
        If line.Length = 0 And commentLine = 0 Then
            If c = ChrW(1) Then
                ' Any unit: the one addressed last, else the first.
                If unit Is Nothing Then unit = units(0)
                reply(unit.Identity)
                Return
            ElseIf c = ChrW(3) Then
                snBytes = 2
                snValue = 0
                Return
            End If
            If unit IsNot Nothing AndAlso unit.IsMiniSeis Then
                If star Then
                    star = False
                    reply(unit.Star(c))
                    Return
                ElseIf c = "*"c Then
                    star = True
                    Return
                ElseIf c = "^"c Or c = "F"c Or c = "T"c Then
                    Dim later() As Byte = Nothing
                    reply(unit.Key(c, later))
                    If later IsNot Nothing Then
                        ' The time log is printed after its heading, as a terminal shows it.
                        Threading.Tasks.Task.Delay(300).ContinueWith(Sub() send(later))
                    End If
                    Return
                End If
            End If
        End If
        If c = vbLf Then Return
        If c <> vbCr Then
            line.Append(c)
            Return
        End If
        Dim text As String = line.ToString
        line.Clear()
        If unit Is Nothing Then Return
        If Not unit.IsMiniSeis Then
            reply(unit.Answer(text))
        ElseIf commentLine > 0 Then
            reply(unit.MSComment(commentLine, text))
            commentLine = 0
        ElseIf text.Length = 2 AndAlso text(0) = "C"c AndAlso "123456".Contains(text(1)) Then
            commentLine = CInt(text.Substring(1))
        Else
            reply(unit.MSLine(text))
        End If
    End Sub
End Class
