' STAND-IN (stubs/Seismograph): not part of the program. One seismograph unit of the stand-in: its
' identity, settings, clock, system log, comments, calibration information, reporting and record
' memory, and its answer to each command of the wire protocol that the program's Communication
' module and terminals speak (README, "Seismograph protocol"). A new command is one more Case.

Public Class Unit
    Public ReadOnly Model As String
    Public SerialNumber As Integer
    Public Firmware As String
    ''' <summary>The records in memory; their bytes are made by Records.RecordMaker when asked for.</summary>
    Public ReadOnly Records As New List(Of RecordSpec)

    Private Shared ReadOnly latin As Encoding = Encoding.GetEncoding(28591)
    Private Shared ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    ' Mini-Seis III and Pro: operating mode and setup parameters.
    Private mode As String = "WF"
    Private busy As Boolean = False
    Private sampleRate As Integer = 1024
    Private duration As Integer = 2
    Private period As Integer = 60
    Private interval As Integer = 1
    Private airUsed As Integer = 1
    Private weighting As Integer = 1
    Private airRange As String = "1"
    Private airUnits As Integer = 1
    Private seisRange As String = "10.24"
    Private seisUnits As Integer = 0
    Private dBRange As String = "140"
    Private airTrigger As Integer = 33424
    Private seisTrigger As Integer = 32832
    Private resolution As Integer = 16
    Private timer() As Integer = {0, 8, 0, 0, 17, 0}      ' on, on hour, on minute, off on (Pro), off hour, off minute
    Private intervalTimer() As Integer = {0, 8, 0, 17, 0} ' on, on hour, on minute, off hour, off minute
    Private compression As Boolean = True
    Private battery As Double = 6.5
    Private clockOffset As TimeSpan = TimeSpan.Zero
    Private ReadOnly log As New List(Of KeyValuePair(Of Date, String))
    Private comment As String = ""
    Private commentEnabled As Boolean = False
    Private ReadOnly seisSN() As String = {"", "1001", "1002"}
    Private ReadOnly airSN() As String = {"", "2001", "2002"}
    Private ReadOnly seisCal() As Date = {Nothing, Today.AddDays(-100), Today.AddDays(-100)}
    Private ReadOnly airCal() As Date = {Nothing, Today.AddDays(-90), Today.AddDays(-90)}
    Private reportMode As Integer = 0
    Private reportTime As String = "0800"
    Private reportInterval As Integer = 1
    Private heartbeat As Boolean = False
    Private heartbeatTime As String = "0600"

    ' Mini-Seis: programming mode, comments, reporting, event counter and time log.
    Private programming As Boolean = False
    Private ReadOnly msComments() As String = {"", "", "", "", "", "", ""}
    Private reporting As Boolean = False
    Private counter As Integer = 0
    Private ReadOnly timeLog As New List(Of String)

    Public Sub New(model As String, sn As Integer, firmware As String)
        Me.Model = model
        SerialNumber = sn
        Me.Firmware = firmware
        Dim kinds() As RecordKind
        If IsMiniSeis Then
            kinds = {RecordKind.Dtb, RecordKind.Bar, RecordKind.Dtb}
        ElseIf IsPro Then
            kinds = {RecordKind.ProEvt, RecordKind.ProHst, RecordKind.ProEvt, RecordKind.ProCal}
        Else
            kinds = {RecordKind.Evt, RecordKind.Hst, RecordKind.Evt, RecordKind.Cal}
        End If
        ' Records of the last weeks, the newest five days old, so that the program's default review
        ' range (the last two months) holds them all.
        Dim days() As Integer = {-20, -12, -5, -5}
        addLog(Today.AddDays(-30).AddHours(8), "Power on")
        For n As Integer = 0 To kinds.Length - 1
            Dim r As New RecordSpec With {
                .Kind = kinds(n), .SerialNumber = sn, .EventNumber = n + 1,
                .RecordDate = Today.AddDays(days(n)).AddHours(9 + n).AddMinutes(15 * n),
                .RadialPeak = 0.2 * (n + 1), .VerticalPeak = 0.1 * (n + 1), .TransversePeak = 0.05 * (n + 1),
                .AirPeak = 0.25 * (n + 1), .Battery = battery, .CalibrationDate = seisCal(1),
                .Compressed = compression And (kinds(n) = RecordKind.Evt Or kinds(n) = RecordKind.ProEvt)}
            Records.Add(r)
            addLog(r.RecordDate, "Event " & r.EventNumber & " recorded")
            timeLog.Add(r.RecordDate.ToString("MM/dd/yy HH:mm", inv) & " EVENT " & r.EventNumber)
        Next
    End Sub

    Public ReadOnly Property IsMiniSeis As Boolean
        Get
            Return Not Model.Contains("III")
        End Get
    End Property

    Public ReadOnly Property IsPro As Boolean
        Get
            Return Model.Contains("Pro")
        End Get
    End Property

    ''' <summary>The Mini-Seis's calibration date as CD answers it.</summary>
    Public ReadOnly Property CalDate As String
        Get
            Return seisCal(1).ToString("MM/dd/yyyy", inv)
        End Get
    End Property

    Private ReadOnly Property Clock As Date
        Get
            Return Now + clockOffset
        End Get
    End Property

    Private Sub addLog(time As Date, entry As String)
        log.Add(New KeyValuePair(Of Date, String)(time, entry))
    End Sub

    Private Shared Function text(reply As String) As Byte()
        Return latin.GetBytes(reply & vbCrLf)
    End Function

    ''' <summary>The answer to a wake-up: "model,SN,firmware".</summary>
    Public Function Identity() As Byte()
        Return text(Model & "," & SerialNumber & "," & Firmware)
    End Function

    ''' <summary>
    ''' A record's bytes as the unit sends them: the record file less the calibration date that the
    ''' program itself puts into a Mini-Seis record ("<CD date CD>" CR LF, before the comments).
    ''' </summary>
    Public Function RecordBytes(r As RecordSpec) As Byte()
        Dim file As String = latin.GetString(RecordMaker.Make(r))
        If IsMiniSeis Then file = file.Replace("<CD" & r.CalibrationDate.ToString("MM/dd/yyyy", inv) & "CD>" & vbCrLf, "")
        Return latin.GetBytes(file)
    End Function

#Region "Lists and downloads (all models)"
    Private Shared Function typeName(kind As RecordKind) As String
        Select Case kind
            Case RecordKind.Cal, RecordKind.ProCal
                Return "Cal"
            Case RecordKind.Hst, RecordKind.ProHst
                Return "Histogram"
            Case RecordKind.Bar
                Return "Bargraph"
            Case Else
                Return "Waveform"
        End Select
    End Function

    ''' <summary>LS: "event,yyyy-MM-dd HH:mm:ss,type,peaks" per record, then END.</summary>
    Private Function list() As Byte()
        Dim sb As New StringBuilder
        For Each r As RecordSpec In Records
            Dim air As Double = If(r.AirOn, r.AirPeak, 0)
            Dim peaks() As Double = {r.RadialPeak, r.VerticalPeak, r.TransversePeak, air}
            If r.Kind = RecordKind.Bar Then
                ' A bargraph lists its peak particle velocity and vector sum.
                peaks = {Math.Max(r.RadialPeak, Math.Max(r.VerticalPeak, r.TransversePeak)),
                         Math.Sqrt(r.RadialPeak ^ 2 + r.VerticalPeak ^ 2 + r.TransversePeak ^ 2), air}
            End If
            sb.Append(r.EventNumber & "," & r.RecordDate.ToString("yyyy-MM-dd HH:mm:ss", inv) & "," & typeName(r.Kind))
            For Each p As Double In peaks
                sb.Append("," & p.ToString("0.0000", inv))
            Next
            sb.Append(vbCrLf)
        Next
        Return latin.GetBytes(sb.ToString & "END" & vbCrLf)
    End Function

    ''' <summary>DL n: "filename size" CR LF and the record's bytes, or NONE.</summary>
    Private Function download(args() As String) As Byte()
        Dim eventNumber As Integer
        Dim r As RecordSpec = Nothing
        If args.Length > 0 AndAlso Integer.TryParse(args(0), eventNumber) Then
            r = Records.FirstOrDefault(Function(x) x.EventNumber = eventNumber)
        End If
        If r Is Nothing Then Return text("NONE")
        Dim data() As Byte = RecordBytes(r)
        Return latin.GetBytes(RecordMaker.FileName(r) & " " & data.Length & vbCrLf).Concat(data).ToArray
    End Function
#End Region

#Region "Mini-Seis III and Pro"
    ''' <summary>
    ''' The answer to one CR-terminated command line, or Nothing for none (GR, RM).
    ''' </summary>
    Public Function Answer(line As String) As Byte()
        Dim t() As String = line.Trim.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        If t.Length = 0 Then Return Nothing
        Dim a() As String = t.Skip(1).ToArray
        Select Case t(0).ToUpperInvariant
            Case "SM"
                If a.Length > 0 AndAlso a(0) = "ID" Then
                    busy = False
                    addLog(Clock, "Mode " & mode & " idle")
                ElseIf a.Length > 0 AndAlso {"WF", "HI", "HW"}.Contains(a(0)) Then
                    mode = a(0)
                    busy = True
                    addLog(Clock, "Mode " & mode & " active")
                End If
                Return text(mode & If(busy, " BUSY", " IDLE"))
            Case "RT"
                ' The Pro takes samples per second, the III thousands (1024) of them.
                If a.Length > 0 Then sampleRate = CInt(Val(a(0)) * If(IsPro, 1, 1024))
                Return text(sampleRate)
            Case "DU"
                If a.Length > 0 Then duration = CInt(a(0))
                Return text(duration)
            Case "SP"
                If a.Length > 0 Then period = CInt(a(0))
                Return text(period)
            Case "HI"
                If a.Length > 0 Then interval = CInt(a(0))
                Return text(interval)
            Case "AU"
                If Not IsPro Then Exit Select
                If a.Length > 0 Then airUsed = CInt(a(0))
                Return text(airUsed)
            Case "AW"
                If a.Length > 0 Then weighting = CInt(a(0))
                Return text(weighting)
            Case "SSP"
                If a.Length = 0 Then Exit Select
                If a(0) = "0" Then
                    If a.Length >= 3 Then
                        airRange = a(1)
                        airUnits = CInt(a(2))
                    End If
                    Return text("0 " & airRange & " " & airUnits & " 0")
                ElseIf a(0) = "1" Then
                    If a.Length >= 3 Then
                        seisRange = a(1)
                        seisUnits = CInt(a(2))
                    End If
                    Return text("1 " & seisRange & " " & seisUnits & " 0")
                ElseIf a(0) = "2" Then
                    Return text("2 " & dBRange & " 0 0")
                End If
            Case "TA"
                If a.Length > 0 Then airTrigger = CInt(a(0))
                Return text(airTrigger)
            Case "TS"
                If a.Length > 0 Then seisTrigger = CInt(a(0))
                Return text(seisTrigger)
            Case "RE"
                If a.Length > 0 AndAlso (a(0) = "12" Or a(0) = "16") Then resolution = CInt(a(0))
                Return text(resolution)
            Case "TM"
                ' The III has no off flag, and "TM 0" only switches its timer off.
                If IsPro And a.Length >= 6 Then
                    timer = a.Take(6).Select(Function(x) CInt(x)).ToArray
                ElseIf Not IsPro And a.Length >= 5 Then
                    timer = {CInt(a(0)), CInt(a(1)), CInt(a(2)), 0, CInt(a(3)), CInt(a(4))}
                ElseIf Not IsPro And a.Length = 1 Then
                    timer(0) = CInt(a(0))
                End If
                If IsPro Then Return text(String.Join(" ", timer))
                Return text(String.Join(" ", New Integer() {timer(0), timer(1), timer(2), timer(4), timer(5)}))
            Case "HIT"
                If IsPro Then Exit Select
                If a.Length >= 5 Then intervalTimer = a.Take(5).Select(Function(x) CInt(x)).ToArray
                Return text(String.Join(" ", intervalTimer))
            Case "ST"
                ' Set as "ST DD MM YYYY HH MM SS"; both forms answer with the clock.
                If a.Length >= 6 Then
                    Dim newTime As New Date(CInt(a(2)), CInt(a(1)), CInt(a(0)), CInt(a(3)), CInt(a(4)), CInt(a(5)))
                    clockOffset = newTime - Now
                    addLog(newTime, "Time set")
                    Return text(newTime.ToString("dd MM yyyy HH mm ss", inv))
                End If
                Return text(Clock.ToString("dd MM yyyy HH mm ss", inv))
            Case "EM"
                Records.Clear()
                addLog(Clock, "Memory erased")
                Return text("Erase Complete")
            Case "TDL", "TDS"
                Dim lines As New List(Of String)
                For n As Integer = 0 To log.Count - 1
                    lines.Add("Time: " & log(n).Key.ToString("yyyy-MM-dd HH:mm:ss", inv) & " Entry " & (n + 1) & ": " & log(n).Value)
                Next
                lines.Add("END")
                Return text(String.Join(vbCrLf, lines))
            Case "CL"
                log.Clear()
                Return text("Log Cleared")
            Case "ER"
                ' Modes: 0 off, 1 on trigger, 2 daily at HHMM, 3 every n hours.
                If a.Length > 0 Then
                    reportMode = CInt(a(0))
                    If reportMode = 2 And a.Length > 1 Then reportTime = a(1).PadLeft(4, "0"c)
                    If reportMode = 3 And a.Length > 1 Then reportInterval = CInt(a(1))
                End If
                If reportMode = 2 Then Return text("2 " & reportTime.Substring(0, 2) & " " & reportTime.Substring(2, 2))
                If reportMode = 3 Then Return text("3 " & reportInterval)
                Return text(reportMode)
            Case "HB"
                If a.Length > 0 Then
                    heartbeat = a(0) = "1"
                    If heartbeat And a.Length > 1 Then heartbeatTime = a(1).PadLeft(4, "0"c)
                End If
                If heartbeat Then Return text("1 " & heartbeatTime.Substring(0, 2) & " " & heartbeatTime.Substring(2, 2))
                Return text("0")
            Case "V#", "TV#"
                Return text(Firmware)
            Case "TBV", "BV"
                Return text(battery.ToString("0.00", inv) & " V")
            Case "FN"
                Return text("#" & Records.Count)
            Case "COMP"
                ' Waveforms are sent compressed or not from now on.
                If a.Length > 0 Then compression = a(0) = "1"
                For Each r As RecordSpec In Records
                    r.Compressed = compression And (r.Kind = RecordKind.Evt Or r.Kind = RecordKind.ProEvt)
                Next
                Return text("Compression " & If(compression, "Enabled", "Disabled"))
            Case "RM"
                busy = False
                addLog(Clock, "Reset")
                Return Nothing
            Case "GR"
                addLog(Clock, "Report sent")
                Return Nothing
            Case "CO"
                ' III: "CO 1" reads comment 1, "CO 1 text" stores it; Pro: "CO" and "CO text".
                Dim rest As String = line.Trim.Substring(2).Trim
                If Not IsPro Then
                    If Not rest.StartsWith("1") Then Exit Select
                    rest = rest.Substring(1).Trim
                End If
                If rest.Length > 0 Then comment = rest
                Return text(If(IsPro, "", "[1] ") & comment)
            Case "CS"
                ' III: "CS 1 0|1"; Pro: "CS 0|1". The answer is the state.
                Dim value() As String = If(IsPro, a, a.Skip(1).ToArray)
                If value.Length > 0 Then commentEnabled = value(0) = "1"
                Return text(If(commentEnabled, "1", "0"))
            Case "US"
                If a.Length > 0 Then SerialNumber = CInt(a(0))
                Return text(SerialNumber)
            Case "SS", "AS"
                ' Sensor serial numbers: III "SS sn"; Pro "SS 1|2 sn".
                Dim sensors() As String = If(t(0).ToUpperInvariant = "SS", seisSN, airSN)
                Dim n As Integer = If(IsPro And a.Length > 0, CInt(Val(a(0))), 1)
                Dim value() As String = If(IsPro, a.Skip(1).ToArray, a)
                If n < 1 Or n > 2 Then Exit Select
                If value.Length > 0 Then sensors(n) = value(0)
                Return text(sensors(n))
            Case "SC", "AC"
                ' Calibration dates: set as DDMMYY and echoed, read as DDMMYYYY ("Sensor n: " on a Pro).
                Dim dates() As Date = If(t(0).ToUpperInvariant = "SC", seisCal, airCal)
                Dim n As Integer = If(IsPro And a.Length > 0, CInt(Val(a(0))), 1)
                Dim value() As String = If(IsPro, a.Skip(1).ToArray, a)
                If n < 1 Or n > 2 Then Exit Select
                If value.Length > 0 AndAlso value(0).Length = 6 Then
                    dates(n) = New Date(2000 + CInt(value(0).Substring(4, 2)), CInt(value(0).Substring(2, 2)), CInt(value(0).Substring(0, 2)))
                    Return text(value(0))
                End If
                Return text(If(IsPro, "Sensor " & n & ": ", "") & dates(n).ToString("ddMMyyyy", inv))
            Case "LS"
                Return list()
            Case "DL"
                Return download(a)
        End Select
        Return text("?")
    End Function
#End Region

#Region "Mini-Seis"
    ''' <summary>
    ''' The Mini-Seis's one-key commands: ^ (programming mode; three numbers), F (time log; the
    ''' heading comes at once, the log itself is printed after it), T (report, no answer).
    ''' </summary>
    Public Function Key(c As Char, ByRef later As Byte()) As Byte()
        Select Case c
            Case "^"c
                programming = True
                Return text("256 336 " & Records.Count)
            Case "F"c
                later = latin.GetBytes(String.Join(vbCrLf, timeLog) & vbCrLf & "END OF LOG" & vbCrLf)
                Return text("TIME LOG")
            Case "T"c
                timeLog.Add(Clock.ToString("MM/dd/yy HH:mm", inv) & " REPORT")
                Return Nothing
        End Select
        Return Nothing
    End Function

    ''' <summary>*0 reporting off, *4 on, *2 event counter + 1, *3 counter reset.</summary>
    Public Function Star(c As Char) As Byte()
        Select Case c
            Case "0"c, "4"c
                reporting = c = "4"c
                Return text("REPORTING " & If(reporting, "ON", "OFF"))
            Case "2"c
                counter += 1
                Return text("COUNTER " & counter)
            Case "3"c
                counter = 0
                Return text("COUNTER 0")
        End Select
        Return text("?")
    End Function

    ''' <summary>
    ''' A Mini-Seis command line. All but GO work in programming mode only. Cn lines are followed by
    ''' their text, which comes to MSComment.
    ''' </summary>
    Public Function MSLine(line As String) As Byte()
        Dim t() As String = line.Trim.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim command As String = If(t.Length > 0, t(0).ToUpperInvariant, line)
        If Not programming Then Return text("?")
        Select Case command
            Case "GO"
                programming = False
                Return text("OK")
            Case "XF"
                timeLog.Clear()
                Return text("TIME LOG CLEARED")
            Case "XY"
                Return text("PRESS SELECT TO CLEAR MEMORY")
            Case vbTab
                Records.Clear()
                Return text("MEMORY CLEARED")
            Case "XV"
                seisCal(1) = Clock.Date
                For Each r As RecordSpec In Records
                    r.CalibrationDate = seisCal(1)
                Next
                Return text("CAL DATE " & seisCal(1).ToString("MM/dd/yyyy", inv))
            Case "E1"
                Return text("OK")
            Case "COLD"
                programming = False
                timeLog.Add(Clock.ToString("MM/dd/yy HH:mm", inv) & " COLD START")
                Return text("COLD START")
            Case "CD"
                Return text(CalDate)
            Case "LS"
                Return list()
            Case "DL"
                Return download(t.Skip(1).ToArray)
        End Select
        Return text("?")
    End Function

    Public Function MSComment(n As Integer, line As String) As Byte()
        msComments(n) = line
        Return text("OK")
    End Function
#End Region

End Class
