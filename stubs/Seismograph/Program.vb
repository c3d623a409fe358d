' STAND-IN (stubs/Seismograph): not part of the program. Plays one or more seismographs on a line
' for the program's serial (pty linked as /dev/ttyUSB<n>) and remote (127.0.0.1 TCP) contact:
'
'   mono Seismograph.exe [--tcp PORT] [--pty /dev/ttyUSB9] MODEL SN FIRMWARE [MODEL SN FIRMWARE]...
'
' MODEL is "Mini-Seis", "Mini-Seis III" or "Mini-Seis III Pro". Several units share the line as on a
' multi-drop line. It prints READY once listening and stops when its standard input closes or reads
' "quit". The program itself needs ptyshim.so preloaded to open the pty (README).

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args() As String) As Integer
        Dim port As Integer = 0
        Dim link As String = Nothing
        Dim units As New List(Of Unit)
        Dim i As Integer = 0
        While i < args.Length
            If args(i) = "--tcp" Then
                port = CInt(args(i + 1))
                i += 2
            ElseIf args(i) = "--pty" Then
                link = args(i + 1)
                i += 2
            ElseIf i + 2 < args.Length Then
                units.Add(New Unit(args(i), CInt(args(i + 1)), args(i + 2)))
                i += 3
            Else
                Exit While
            End If
        End While
        If units.Count = 0 Or (port = 0 And link Is Nothing) Then
            Console.Error.WriteLine("usage: Seismograph.exe [--tcp PORT] [--pty /dev/ttyUSB9] MODEL SN FIRMWARE [MODEL SN FIRMWARE]...")
            Return 2
        End If

        If port > 0 Then
            Dim listener As New TcpListener(IPAddress.Loopback, port)
            listener.Start()
            Dim accept As New Thread(Sub() acceptClients(listener, units)) With {.IsBackground = True}
            accept.Start()
        End If
        Dim line As Pty = Nothing
        If link IsNot Nothing Then
            line = New Pty(link)
            Dim serial As New Session(units, AddressOf line.Write)
            Dim reader As New Thread(Sub() line.ReadLoop(AddressOf serial.Receive)) With {.IsBackground = True}
            reader.Start()
        End If

        Console.WriteLine("READY")
        Do
            Dim command As String = Console.ReadLine()
            If command Is Nothing OrElse command = "quit" Then Exit Do
        Loop
        If line IsNot Nothing Then line.Remove()
        Return 0
    End Function

    ''' <summary>Each connection is a line of its own; it is never closed from this side.</summary>
    Private Sub acceptClients(listener As TcpListener, units As List(Of Unit))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(
                Sub()
                    Dim stream As NetworkStream = client.GetStream
                    Dim connection As New Session(units, Sub(bytes) stream.Write(bytes, 0, bytes.Length))
                    Dim buffer(4095) As Byte
                    Try
                        Do
                            Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                            If count = 0 Then Exit Do
                            connection.Receive(buffer, count)
                        Loop
                    Catch ex As Exception
                    End Try
                    client.Close()
                End Sub) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub
End Module
