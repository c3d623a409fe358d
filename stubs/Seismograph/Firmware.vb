' STAND-IN (stubs/Seismograph): not part of the program. The firmware upload of a Mini-Seis III or
' Mini-Seis III Pro unit (README, "Firmware upload"): "FW part lines", "FL line" for each line of
' the file, "FE sum". An upload whose line count, byte sum and PART line agree is applied: the unit
' then runs the VERSION that the file names (V# answers it). Unit.Answer hands FW, FL and FE here.

Partial Public Class Unit
    Private loadPart As String = ""
    Private loadCount As Integer
    Private ReadOnly loadLines As New List(Of String)

    Private Function firmwareAnswer(command As String, line As String) As Byte()
        Select Case command
            Case "FW"
                ' The III takes an ARM and an MSP file, the Pro one PRO file.
                Dim a() As String = line.Trim.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                loadLines.Clear()
                loadPart = ""
                Dim parts() As String = If(IsPro, {"PRO"}, {"ARM", "MSP"})
                If a.Length < 3 OrElse Not parts.Contains(a(1).ToUpperInvariant) OrElse Not Integer.TryParse(a(2), loadCount) Then
                    Return text("FW REFUSED")
                End If
                loadPart = a(1).ToUpperInvariant
                Return text("FW READY")
            Case "FL"
                If loadPart = "" Then Return text("?")
                loadLines.Add(If(line.Length > 3, line.Substring(3), ""))
                Return text(loadLines.Count)
            Case "FE"
                Dim part As String = loadPart
                loadPart = ""
                Dim sum As Integer = loadLines.Sum(Function(l) latin.GetBytes(l).Sum(Function(b) CInt(b))) Mod 65536
                Dim version As String = loadLines.Where(Function(l) l.StartsWith("VERSION ")).Select(Function(l) l.Substring(8).Trim).FirstOrDefault
                If part = "" OrElse loadLines.Count <> loadCount OrElse line.Trim <> "FE " & sum OrElse
                        Not loadLines.Contains("PART " & part) OrElse String.IsNullOrEmpty(version) Then
                    Return text("FW BAD")
                End If
                ' The MSP file has no version of its own that the unit reports.
                If part <> "MSP" Then Firmware = version
                addLog(Clock, part & " firmware " & version & " loaded")
                Return text("FW OK " & version)
        End Select
        Return text("?")
    End Function
End Class
