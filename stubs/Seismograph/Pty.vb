' STAND-IN (stubs/Seismograph): not part of the program. The stand-in's serial line: a pty pair
' whose slave is linked as /dev/ttyUSB<n>, so that the program's LocalContact lists it as a com
' port. The slave is kept open here, raw, so the pair outlives the program's opening and closing.

Imports System.Runtime.InteropServices

Public Class Pty
    <DllImport("libc", SetLastError:=True)> Private Shared Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function tcgetattr(fd As Integer, termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Sub cfmakeraw(termios() As Byte)
    End Sub
    <DllImport("libc", SetLastError:=True)> Private Shared Function tcsetattr(fd As Integer, action As Integer, termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function read(fd As Integer, buffer() As Byte, count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function write(fd As Integer, buffer() As Byte, count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function symlink(target As String, path As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function unlink(path As String) As Integer
    End Function

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private ReadOnly master As Integer
    Private ReadOnly slave As Integer
    Private ReadOnly link As String

    Public Sub New(link As String)
        Me.link = link
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IOException("no pty: error " & Marshal.GetLastWin32Error)
        End If
        Dim slaveName As String = Marshal.PtrToStringAnsi(ptsname(master))
        slave = open(slaveName, O_RDWR Or O_NOCTTY)
        ' Raw from the start: no echo and no CR/LF translation (the termios buffer is larger than the struct).
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)
        unlink(link)
        If symlink(slaveName, link) <> 0 Then Throw New IOException("cannot link " & link & ": error " & Marshal.GetLastWin32Error)
    End Sub

    ''' <summary>Hands what the program writes to receive, until the stand-in stops.</summary>
    Public Sub ReadLoop(receive As Action(Of Byte(), Integer))
        Dim buffer(4095) As Byte
        Do
            Dim count As Integer = CInt(read(master, buffer, New IntPtr(buffer.Length)))
            If count > 0 Then
                receive(buffer, count)
            Else
                Threading.Thread.Sleep(10)
            End If
        Loop
    End Sub

    ''' <summary>One answer, written whole.</summary>
    Public Sub Write(bytes() As Byte)
        Dim done As Integer = 0
        While done < bytes.Length
            Dim part() As Byte = bytes.Skip(done).ToArray
            Dim count As Integer = CInt(write(master, part, New IntPtr(part.Length)))
            If count <= 0 Then Exit While
            done += count
        End While
    End Sub

    Public Sub Remove()
        unlink(link)
    End Sub
End Class
