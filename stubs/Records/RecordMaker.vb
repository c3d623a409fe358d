' STAND-IN (stubs/Records): not part of the program. Makes seismograph record files of every kind
' the program reads, from a RecordSpec, in the layouts that the program's own parsers read
' (MSIIIFunctions, ParseMSIIISummary, Mini_Seis; README "Record maker"). It is the record memory of
' the seismograph stand-in and makes the records that tests read. As a program it writes one file:
'   mono Records.exe --kind evt --folder DIR --sn 1234 --event 7 --date "2024-03-05 14:30:00" ...

Public Class RecordMaker

    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const MidScale As Integer = 32768

    ' Full scales of the Mini-Seis III gain codes (in/s and millibar) and the codes of versions 1-3.
    Private Shared ReadOnly SeisScales() As Double = {1.28, 2.56, 5.12, 10.24, 20.48, 40.96, 81.92}
    Private Shared ReadOnly SeisCodes() As Byte = {1, 2, 5, 10, 20, 40, 80}
    Private Shared ReadOnly AirScales() As Double = {1.28, 2.56, 5.12, 10.24, 20.48, 40.96}
    Private Shared ReadOnly AirCodes() As Byte = {1, 2, 5, 10, 20, 40}

    ' Byte sequences that the parsers (and the program's heading and notes editors) search for.
    ' Binary data must not form them by accident; see Buffer.TryAdd.
    Private Shared ReadOnly IIIMarkers() As String = {"<SD" & vbCr, "<ED" & vbCr, "ED>" & vbCr, "<EC" & vbCr, "EC>" & vbCr, "<CT" & vbCr, "CT>" & vbCr,
        "<HD" & vbCr, "<CD", "<UH", "UH>", "<ND", "ND>", "<?xml", "</Summary>"}
    Private Shared ReadOnly MSMarkers() As String = {"BAD", "OVERWRITTEN", "<CD", "CD>", "<UH", "UH>", "<ND", "ND>", "#CalDate", "#V10", "#Comments", "#Note"}

#Region "API"
    ''' <summary>The whole record file for spec.</summary>
    Public Shared Function Make(spec As RecordSpec) As Byte()
        Select Case spec.Kind
            Case RecordKind.Evt, RecordKind.Cal, RecordKind.Hst, RecordKind.ProEvt, RecordKind.ProCal, RecordKind.ProHst
                Return MakeIII(spec)
            Case RecordKind.Dtb
                Return MakeDtb(spec)
            Case RecordKind.Bar
                Return MakeBar(spec)
            Case RecordKind.Hbt
                Return Latin1.GetBytes(spec.RecordDate.ToString("yyyy-MM-dd HH:mm:ss", Inv))
            Case Else
                Return MakeAbsf(spec)
        End Select
    End Function

    ''' <summary>
    ''' The name the program gives a downloaded record: SN, yyyyMMddHHmmss, the event in four digits
    ''' and the extension (RenameFiles); for Mini-Seis SN, yyyyMMdd, HHmm and the event as it is
    ''' (SimpleCommunication).
    ''' </summary>
    Public Shared Function FileName(spec As RecordSpec) As String
        If spec.Kind = RecordKind.Dtb Or spec.Kind = RecordKind.Bar Then
            Return spec.SerialNumber & spec.RecordDate.ToString("yyyyMMddHHmm", Inv) & spec.EventNumber & Extension(spec.Kind)
        End If
        Return spec.SerialNumber & spec.RecordDate.ToString("yyyyMMddHHmmss", Inv) & spec.EventNumber.ToString("D4") & Extension(spec.Kind)
    End Function

    Public Shared Function Extension(kind As RecordKind) As String
        Return "." & kind.ToString.ToLowerInvariant
    End Function

    ''' <summary>Writes Make(spec) into folder under FileName(spec) and returns the path.</summary>
    Public Shared Function WriteFile(spec As RecordSpec, folder As String) As String
        Directory.CreateDirectory(folder)
        Dim path As String = System.IO.Path.Combine(folder, FileName(spec))
        File.WriteAllBytes(path, Make(spec))
        Return path
    End Function

    Public Shared Function Main(args() As String) As Integer
        Try
            Dim s As New RecordSpec
            Dim folder As String = "."
            Dim i As Integer = 0
            While i < args.Length
                Dim key As String = args(i).ToLowerInvariant
                If key = "--compressed" Then
                    s.Compressed = True
                ElseIf key = "--no-air" Then
                    s.AirOn = False
                ElseIf key = "--second-unit" Then
                    s.SecondUnit = True
                Else
                    If i + 1 >= args.Length Then Throw New ArgumentException("No value for " & args(i))
                    i += 1
                    Dim v As String = args(i)
                    Select Case key
                        Case "--kind" : s.Kind = CType([Enum].Parse(GetType(RecordKind), v, True), RecordKind)
                        Case "--folder" : folder = v
                        Case "--sn" : s.SerialNumber = CInt(v)
                        Case "--event" : s.EventNumber = CInt(v)
                        Case "--date" : s.RecordDate = Date.Parse(v, Inv)
                        Case "--rate" : s.SampleRate = CInt(v)
                        Case "--duration" : s.Duration = CInt(v)
                        Case "--intervals" : s.Intervals = CInt(v)
                        Case "--interval" : s.IntervalSeconds = CInt(v)
                        Case "--freq" : s.RadialHz = Num(v) : s.VerticalHz = s.RadialHz : s.TransverseHz = s.RadialHz
                        Case "--peak" : s.RadialPeak = Num(v) : s.VerticalPeak = s.RadialPeak : s.TransversePeak = s.RadialPeak
                        Case "--r-freq" : s.RadialHz = Num(v)
                        Case "--v-freq" : s.VerticalHz = Num(v)
                        Case "--t-freq" : s.TransverseHz = Num(v)
                        Case "--air-freq" : s.AirHz = Num(v)
                        Case "--r-peak" : s.RadialPeak = Num(v)
                        Case "--v-peak" : s.VerticalPeak = Num(v)
                        Case "--t-peak" : s.TransversePeak = Num(v)
                        Case "--air-peak" : s.AirPeak = Num(v)
                        Case "--cycles" : s.Cycles = CInt(v)
                        Case "--version" : s.Version = CInt(v)
                        Case "--units" : s.Units = v
                        Case "--battery" : s.Battery = Num(v)
                        Case "--cal-date" : s.CalibrationDate = Date.Parse(v, Inv)
                        Case "--heading" : s.Heading = v
                        Case "--comments" : s.Comments = v
                        Case "--notes" : s.Notes = v
                        Case "--status" : s.Status = v
                        Case "--lat" : s.Latitude = Num(v)
                        Case "--lon" : s.Longitude = Num(v)
                        Case Else : Throw New ArgumentException("Unknown option " & args(i - 1))
                    End Select
                End If
                i += 1
            End While
            Console.WriteLine(WriteFile(s, folder))
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("Records: " & ex.Message)
            Console.Error.WriteLine("Options: --kind evt|cal|hst|proevt|procal|prohst|dtb|bar|hbt|absf --folder DIR --sn N --event N --date ""yyyy-MM-dd HH:mm:ss""" &
                " --rate SPS --duration S --intervals N --interval S --freq HZ --peak P --r-/v-/t-/air-freq --r-/v-/t-/air-peak --cycles N" &
                " --no-air --compressed --second-unit --version N --units in/s|mm/s --battery V --cal-date D --heading T --comments T --notes T --status T --lat D --lon D")
            Return 1
        End Try
    End Function

    Private Shared Function Num(v As String) As Double
        Return Double.Parse(v, Inv)
    End Function
#End Region

#Region "Signal"
    ' Rows follow the program's wave arrays: 0 air, 1 radial, 2 vertical, 3 transverse, and 4 to 7
    ' the same for a Pro second unit.
    Private Shared Function RowHz(s As RecordSpec, row As Integer) As Double
        Select Case row Mod 4
            Case 0 : Return If(s.AirOn, s.AirHz, 0)
            Case 1 : Return s.RadialHz
            Case 2 : Return s.VerticalHz
            Case Else : Return s.TransverseHz
        End Select
    End Function

    ' The peak of a row: seismic in in/s, or in mm/s when mm is set; air in millibar.
    Private Shared Function RowPeak(s As RecordSpec, row As Integer, mm As Boolean) As Double
        Dim p As Double
        Select Case row Mod 4
            Case 0 : Return If(s.AirOn, s.AirPeak, 0)
            Case 1 : p = s.RadialPeak
            Case 2 : p = s.VerticalPeak
            Case Else : p = s.TransversePeak
        End Select
        If IsMm(s) And Not mm Then p /= 25.4
        Return p
    End Function

    Private Shared Function IsMm(s As RecordSpec) As Boolean
        Return s.Units.ToLowerInvariant.StartsWith("mm")
    End Function

    Private Shared Function MaxSeisPeak(s As RecordSpec, mm As Boolean) As Double
        Return Math.Max(RowPeak(s, 1, mm), Math.Max(RowPeak(s, 2, mm), RowPeak(s, 3, mm)))
    End Function

    ''' <summary>
    ''' n samples, flat except for Cycles whole cycles of a sine at hz from sample start on, scaled so
    ''' that the largest sample is peak.
    ''' </summary>
    Private Shared Function SineBurst(n As Integer, start As Integer, rate As Integer, hz As Double, peak As Double, cycles As Integer) As Double()
        Dim w(n - 1) As Double
        If hz <= 0 Or peak = 0 Then Return w
        Dim last As Integer = CInt(Math.Min(n - 1, start + Math.Round(cycles * rate / hz)))
        Dim largest As Double = 0
        For i As Integer = start To last
            w(i) = Math.Sin(2 * Math.PI * hz * (i - start) / rate)
            largest = Math.Max(largest, Math.Abs(w(i)))
        Next
        If largest = 0 Then Return New Double(n - 1) {}
        For i As Integer = start To last
            w(i) = w(i) * peak / largest
        Next
        Return w
    End Function

    Private Shared Function Counts(w() As Double, perCount As Double) As Integer()
        Return w.Select(Function(x) CInt(Math.Round(x / perCount))).ToArray
    End Function

    ''' <summary>Interval values 1 to n under a half-sine envelope whose largest value is peak.</summary>
    Private Shared Function Envelope(n As Integer, peak As Integer) As Integer()
        Dim w(n) As Integer
        Dim largest As Double = 0
        For q As Integer = 1 To n
            largest = Math.Max(largest, Math.Sin(Math.PI * q / (n + 1)))
        Next
        For q As Integer = 1 To n
            w(q) = CInt(Math.Round(peak * Math.Sin(Math.PI * q / (n + 1)) / largest))
        Next
        Return w
    End Function

    ' Zero-crossing count of the parsers: half a period in samples (Hz = rate / (2 x count)).
    Private Shared Function HalfPeriod(rate As Integer, hz As Double) As Integer
        If hz <= 0 Then Return 0
        Return CInt(Math.Round(rate / (2 * hz)))
    End Function

    Private Shared Function MaxAbs(a() As Integer, first As Integer, last As Integer) As Integer
        Dim m As Integer = 0
        For i As Integer = first To Math.Min(last, a.Length - 1)
            m = Math.Max(m, Math.Abs(a(i)))
        Next
        Return m
    End Function

    ' Largest R² + V² + T² over the samples (rows r, v, t).
    Private Shared Function MaxSquares(r() As Integer, v() As Integer, t() As Integer, first As Integer, last As Integer) As Long
        Dim m As Long = 0
        For i As Integer = first To Math.Min(last, r.Length - 1)
            m = Math.Max(m, CLng(r(i)) * r(i) + CLng(v(i)) * v(i) + CLng(t(i)) * t(i))
        Next
        Return m
    End Function

    ' The smallest full scale that holds the peak with a tenth to spare.
    Private Shared Function PickScale(scales() As Double, factor As Double, peak As Double) As Integer
        For i As Integer = 0 To scales.Length - 1
            If peak <= scales(i) * factor * 0.9 Then Return i
        Next
        Throw New ArgumentException("Peak " & peak & " is above the largest full scale " & scales(scales.Length - 1) * factor)
    End Function
#End Region

#Region "Bytes"
    Private Shared Sub U16(b As List(Of Byte), v As Long)
        b.Add(CByte(v And &HFF)) : b.Add(CByte((v >> 8) And &HFF))
    End Sub

    Private Shared Sub U16BE(b As List(Of Byte), v As Long)
        b.Add(CByte((v >> 8) And &HFF)) : b.Add(CByte(v And &HFF))
    End Sub

    Private Shared Sub U32(b As List(Of Byte), v As Long)
        U16(b, v And &HFFFF) : U16(b, (v >> 16) And &HFFFF)
    End Sub

    Private Shared Sub F32(b As List(Of Byte), v As Double)
        b.AddRange(BitConverter.GetBytes(CSng(v)))
    End Sub

    Private Shared Sub DateBytes(b As List(Of Byte), d As Date)
        b.Add(CByte(d.Month)) : b.Add(CByte(d.Day)) : b.Add(CByte(d.Year Mod 100))
    End Sub

    ''' <summary>
    ''' A record being built. TryAdd appends a piece of binary data unless a marker would end inside
    ''' it; the caller then changes the piece (one sample by one count, or a wider delta code) and
    ''' tries again (the last try throws), so that no parser finds a marker in the data.
    ''' </summary>
    Private Class Buffer
        Public ReadOnly Bytes As New List(Of Byte)
        Private ReadOnly markers As List(Of Byte())

        Public Sub New(markers() As String)
            Me.markers = markers.Select(Function(m) Latin1.GetBytes(m)).ToList
        End Sub

        Public Sub Add(text As String)
            Bytes.AddRange(Latin1.GetBytes(text))
        End Sub

        Public Function TryAdd(piece As List(Of Byte), Optional lastTry As Boolean = False) As Boolean
            For Each m In markers
                For start As Integer = Math.Max(0, Bytes.Count - m.Length + 1) To Bytes.Count + piece.Count - m.Length
                    Dim found As Boolean = True
                    For j As Integer = 0 To m.Length - 1
                        Dim p As Integer = start + j
                        If If(p < Bytes.Count, Bytes(p), piece(p - Bytes.Count)) <> m(j) Then found = False : Exit For
                    Next
                    If found And lastTry Then Throw New InvalidOperationException("The data of this record forms a marker; change a peak slightly")
                    If found Then Return False
                Next
            Next
            Bytes.AddRange(piece)
            Return True
        End Function

        ' A fixed binary part (a summary or header): it must not hold a marker either.
        Public Sub AddFixed(piece As List(Of Byte))
            TryAdd(piece, True)
        End Sub
    End Class

    ' One sample (a value per row) as u16 offset binary, changed by one count in one row on each
    ' further try until it forms no marker.
    Private Shared Sub AddSamples(buf As Buffer, w()() As Integer, rows As List(Of Integer), first As Integer, last As Integer, offset As Integer)
        For q As Integer = first To last
            For t As Integer = 0 To 4 * rows.Count - 1
                Dim piece As New List(Of Byte)
                For Each r In rows
                    U16(piece, w(r)(q) + offset)
                Next
                If buf.TryAdd(piece, t = 4 * rows.Count - 1) Then Exit For
                Nudge(w(rows(t Mod rows.Count)), q, t \ rows.Count)
            Next
        Next
    End Sub

    ' Try t moves a(q) one count away from where it began: +1, back, -1, back.
    Private Shared Sub Nudge(a() As Integer, q As Integer, t As Integer)
        a(q) += If(t Mod 4 = 0 Or t Mod 4 = 3, 1, -1)
    End Sub
#End Region

#Region "Mini-Seis III and Pro"
    Private Shared Function MakeIII(s As RecordSpec) As Byte()
        Dim pro As Boolean = s.Kind = RecordKind.ProEvt Or s.Kind = RecordKind.ProCal Or s.Kind = RecordKind.ProHst
        Dim hist As Boolean = s.Kind = RecordKind.Hst Or s.Kind = RecordKind.ProHst
        Dim isCal As Boolean = s.Kind = RecordKind.Cal Or s.Kind = RecordKind.ProCal
        Dim ver As Integer = If(s.Version > 0, s.Version, If(pro, 2, 4))
        Dim second As Boolean = pro And s.SecondUnit
        If Not pro And (s.SerialNumber < 0 Or s.SerialNumber > 99999) Then Throw New ArgumentException("A Mini-Seis III serial number has five digits")
        If Not pro And (s.RecordDate.Year < 2000 Or s.RecordDate.Year > 2029) Then Throw New ArgumentException("A Mini-Seis III record date lies in 2000-2029")
        If s.Kind = RecordKind.Hst And (s.IntervalSeconds < 1 Or s.IntervalSeconds > 255) Then Throw New ArgumentException("A Mini-Seis III histogram has an interval of 1-255 s")
        If s.Kind = RecordKind.ProHst And ver >= 3 Then Throw New ArgumentException("The program reads Pro histogram data of versions below 3 only")

        Dim rate As Integer = s.SampleRate
        Dim mm As Boolean = (pro Or ver >= 4) And IsMm(s)
        Dim factor As Double = If(mm, 25.4, 1)
        Dim si As Integer = PickScale(SeisScales, factor, MaxSeisPeak(s, mm))
        Dim ai As Integer = PickScale(AirScales, 1, RowPeak(s, 0, mm))
        Dim seisScale As Double = SeisScales(si) * factor
        Dim airScale As Double = AirScales(ai)
        Dim samples As Integer = s.Duration * rate + 1024
        Dim calSamples As Integer = If(pro, 100, 50) * rate \ 1024
        Dim lastRow As Integer = If(second, 7, 3)

        ' Rows in the order of the data: V, R, T, (A), then V2, R2, T2, (A2).
        Dim rows As New List(Of Integer) From {2, 1, 3}
        If s.AirOn Then rows.Add(0)
        If second Then
            rows.AddRange({6, 5, 7})
            If s.AirOn Then rows.Add(4)
        End If

        Dim perCount(7) As Double
        For r As Integer = 0 To 7
            perCount(r) = If(r Mod 4 = 0, airScale, seisScale) / MidScale
        Next

        ' The calibration pulse (the whole signal of a Cal record): samples 0 to CalSamples, the
        ' last one flat, as MSIIICal shows samples 1 to CalSamples - 1 of a Cal record.
        Dim cal(7)() As Integer
        For r As Integer = 0 To 7
            cal(r) = Counts(SineBurst(calSamples, 0, rate, RowHz(s, r), RowPeak(s, r, mm), s.Cycles), perCount(r)).Concat({0}).ToArray
        Next

        Dim data As New Buffer(IIIMarkers)
        Dim peaks(7) As Long, hz(7) As Integer, vs(1) As Long
        If hist Then
            Dim n As Integer = s.Intervals
            Dim h(7)() As Integer
            For r As Integer = 0 To 7
                h(r) = Envelope(n, CInt(Math.Round(RowPeak(s, r, mm) / perCount(r))))
                If r > lastRow Or RowHz(s, r) <= 0 Then h(r) = New Integer(n) {}
                hz(r) = If(MaxAbs(h(r), 1, n) > 0, HalfPeriod(rate, RowHz(s, r)), 0)
            Next
            AddCal(data, cal, rows, calSamples)
            data.Add("<HD" & vbCr)
            ' Per interval: III A, R, V, T peaks, vector sum (squared), counts V, R, T, A; Pro V, R, T, (A)
            ' each with its count, vector sum, then the second unit the same way.
            Dim nudged() As Integer = If(s.AirOn And Not pro, New Integer() {0, 1, 2, 3}, New Integer() {2, 1, 3})
            For q As Integer = 1 To n
                For t As Integer = 0 To 15
                    Dim piece As New List(Of Byte)
                    If pro Then
                        For Each r In rows
                            U16(piece, h(r)(q)) : U16(piece, hz(r))
                            If r = 0 Or (r = 3 And Not s.AirOn) Then U32(piece, Squares(h, q, 0))
                        Next
                        If second Then U32(piece, Squares(h, q, 4))
                    Else
                        For Each r In {0, 1, 2, 3}
                            U16(piece, h(r)(q))
                        Next
                        U32(piece, Squares(h, q, 0))
                        For Each r In {2, 1, 3, 0}
                            U16(piece, hz(r))
                        Next
                    End If
                    If data.TryAdd(piece, t = 15) Then Exit For
                    Dim row() As Integer = h(nudged(t Mod nudged.Length))
                    Nudge(row, q, t \ nudged.Length)
                    If row(q) < 0 Then row(q) = 1
                Next
            Next
            data.Add("HD>" & vbCr)
            AddCal(data, cal, rows, calSamples)
            For r As Integer = 0 To 7
                peaks(r) = MaxAbs(h(r), 1, n)
            Next
            For q As Integer = 1 To n
                vs(0) = Math.Max(vs(0), Squares(h, q, 0))
                vs(1) = Math.Max(vs(1), Squares(h, q, 4))
            Next
        Else
            Dim w(7)() As Integer
            If isCal Then
                w = cal
                samples = calSamples
                AddCal(data, cal, rows, calSamples)
            Else
                Dim length As Integer = 64 * (samples \ 64 + 1) + 1
                For r As Integer = 0 To 7
                    w(r) = Counts(SineBurst(length, 1024, rate, RowHz(s, r), RowPeak(s, r, mm), s.Cycles), perCount(r))
                Next
                If s.Compressed Then
                    data.Add("<EC" & vbCr)
                    AddBlocks(data, w, samples, pro, s.AirOn, second)
                    data.Add("EC>" & vbCr)
                Else
                    data.Add("<ED" & vbCr)
                    AddSamples(data, w, rows, 0, samples, MidScale)
                    data.Add("ED>" & vbCr)
                End If
                AddCal(data, cal, rows, calSamples)
            End If
            For r As Integer = 0 To 7
                If r > lastRow Or (r Mod 4 = 0 And Not s.AirOn) Then w(r) = New Integer(w(1).Length - 1) {}
                peaks(r) = MaxAbs(w(r), 0, samples)
                hz(r) = If(peaks(r) > 0, HalfPeriod(rate, RowHz(s, r)), 0)
            Next
            vs(0) = MaxSquares(w(1), w(2), w(3), 0, samples)
            vs(1) = MaxSquares(w(5), w(6), w(7), 0, samples)
        End If

        Dim rec As New Buffer(IIIMarkers)
        If s.Heading <> "" Then rec.Add("<UH" & vbCr & s.Heading & "UH>" & vbCr)
        Dim seisTrig As Integer = MidScale + CInt(Math.Round(0.02 * factor / seisScale * MidScale))
        Dim airTrig As Integer = MidScale + CInt(Math.Round(0.1 / airScale * MidScale))
        If pro Then
            rec.Add(ProXml(s, ver, hist, isCal, rate, seisScale, airScale, seisTrig, airTrig, mm, peaks, hz, vs, second))
        Else
            rec.Add("<SD" & vbCr)
            Dim sd As New List(Of Byte)
            sd.Add(CByte(ver))
            sd.AddRange(Latin1.GetBytes(s.SerialNumber.ToString("D5")))
            U16(sd, CLng(Math.Round(s.Battery * 100)))
            If hist Then
                Dim ends As Date = s.RecordDate.AddSeconds(CDbl(s.Intervals) * s.IntervalSeconds)
                U16(sd, CLng(Math.Round(s.Battery * 100)))
                U16(sd, s.EventNumber)
                For Each pair In {s.RecordDate.Month, ends.Month, s.RecordDate.Day, ends.Day, s.RecordDate.Year Mod 100, ends.Year Mod 100,
                                  s.RecordDate.Hour, ends.Hour, s.RecordDate.Minute, ends.Minute, s.RecordDate.Second, ends.Second}
                    sd.Add(CByte(pair))
                Next
                sd.Add(CByte(s.IntervalSeconds))
                U32(sd, s.Intervals - 1)
                U16(sd, rate)
            Else
                U16(sd, s.EventNumber)
                DateBytes(sd, s.RecordDate)
                sd.Add(CByte(s.RecordDate.Hour)) : sd.Add(CByte(s.RecordDate.Minute)) : sd.Add(CByte(s.RecordDate.Second))
                U16(sd, s.Duration)
                U16(sd, rate)
                U16(sd, seisTrig)
                U16(sd, airTrig)
            End If
            sd.Add(If(s.AirOn, CByte(1), CByte(0)))
            If ver >= 4 Then
                F32(sd, airScale) : sd.Add(0) : F32(sd, seisScale)
            Else
                sd.Add(AirCodes(ai)) : sd.Add(0) : sd.Add(SeisCodes(si))
            End If
            ' Peaks (histograms keep each in a 6-byte slot and the vector sum in an 8-byte slot).
            Dim slot As Integer = If(hist, 4, 0)
            For Each r In {0, 1, 2, 3}
                U16(sd, peaks(r)) : sd.AddRange(New Byte(slot - 1) {})
            Next
            U32(sd, vs(0)) : sd.AddRange(New Byte(slot - 1) {})
            For Each r In {0, 1, 2, 3}
                U16(sd, hz(r))
            Next
            If Not hist Then sd.Add(If(s.Compressed, CByte(1), CByte(0)))
            If ver >= 3 Then
                sd.Add(16)
                DateBytes(sd, s.CalibrationDate) : U16(sd, s.SerialNumber And &HFFFF)
                DateBytes(sd, s.CalibrationDate) : U16(sd, s.SerialNumber And &HFFFF)
            End If
            If ver >= 4 Then
                F32(sd, 50) : sd.Add(If(mm, CByte(1), CByte(0))) : sd.Add(1)
            End If
            rec.AddFixed(sd)
            rec.Add("SD>" & vbCr)
            If s.Comments <> "" Then rec.Add("<CD" & vbCr & TextLines(s.Comments, 21) & "CD>" & vbCr)
        End If
        rec.Bytes.AddRange(data.Bytes)
        If s.Notes <> "" Then rec.Add("<ND" & s.Notes & "ND>")
        Return rec.Bytes.ToArray
    End Function

    ' A calibration block: CalSamples + 1 samples of V, R, T, (A), (V2, R2, T2, A2), u16 with 32768 as zero.
    Private Shared Sub AddCal(buf As Buffer, cal()() As Integer, rows As List(Of Integer), calSamples As Integer)
        buf.Add("<CT" & vbCr)
        AddSamples(buf, cal, rows, 0, calSamples, MidScale)
        buf.Add("CT>" & vbCr)
    End Sub

    ' Sum of squares of the seismic rows of set (0 or 4) at interval q.
    Private Shared Function Squares(h()() As Integer, q As Integer, setBase As Integer) As Long
        Return CLng(h(setBase + 1)(q)) ^ 2 + CLng(h(setBase + 2)(q)) ^ 2 + CLng(h(setBase + 3)(q)) ^ 2
    End Function

    ' Six lines of a fixed width, space padded (the text's own lines, cut to width).
    Private Shared Function TextLines(text As String, width As Integer) As String
        Dim lines() As String = text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        Dim result As New StringBuilder
        For i As Integer = 0 To 5
            Dim line As String = If(i < lines.Length, lines(i), "")
            result.Append(If(line.Length > width, line.Substring(0, width), line.PadRight(width)))
        Next
        Return result.ToString
    End Function

    ''' <summary>
    ''' Compressed data: blocks of 64 samples. A block is a u16 header of four delta widths (nibbles,
    ''' most significant first, 0 = 16 bits: III V R T A, Pro A T R V; a Pro second unit adds a second
    ''' header word), the absolute first samples (V, R, T, A; a Pro record without air leaves out A),
    ''' then for each row of the data 64 deltas in two's complement, packed from the top bit of
    ''' little-endian u16 words. Block k starts at sample 64k.
    ''' </summary>
    Private Shared Sub AddBlocks(buf As Buffer, w()() As Integer, samples As Integer, pro As Boolean, airOn As Boolean, second As Boolean)
        Dim deltaRows As New List(Of Integer) From {2, 1, 3}
        If airOn Then deltaRows.Add(0)
        If second Then
            deltaRows.AddRange({6, 5, 7})
            If airOn Then deltaRows.Add(4)
        End If
        ' The decoder stops once the air row (Pro without air: the vertical row) reaches Samples - 1;
        ' a Mini-Seis III record without air is read to the end of the bytes, so its blocks go on
        ' until one starts past Samples.
        Dim blocks As Integer = If(Not pro And Not airOn, samples \ 64 + 1, Math.Max(1, CInt(Math.Ceiling((samples - 1) / 64.0))))
        For k As Integer = 0 To blocks - 1
            Dim b As Integer = 64 * k
            Dim width(7) As Integer
            For Each r In deltaRows
                width(r) = DeltaWidth(w(r), b)
            Next
            For t As Integer = 0 To 64
                Dim piece As New List(Of Byte)
                If pro Then
                    U16(piece, Nib(width(0)) << 12 Or Nib(width(3)) << 8 Or Nib(width(1)) << 4 Or Nib(width(2)))
                    If second Then U16(piece, Nib(width(4)) << 12 Or Nib(width(7)) << 8 Or Nib(width(5)) << 4 Or Nib(width(6)))
                Else
                    U16(piece, Nib(width(2)) << 12 Or Nib(width(1)) << 8 Or Nib(width(3)) << 4 Or Nib(width(0)))
                End If
                For Each r In {2, 1, 3}
                    U16(piece, w(r)(b) + MidScale)
                Next
                If airOn Or Not pro Then U16(piece, If(airOn, w(0)(b), 0) + MidScale)
                If second Then
                    For Each r In {6, 5, 7}
                        U16(piece, w(r)(b) + MidScale)
                    Next
                    If airOn Then U16(piece, w(4)(b) + MidScale)
                End If
                For Each r In deltaRows
                    PackDeltas(piece, w(r), b, width(r))
                Next
                If buf.TryAdd(piece, t = 64) Then Exit For
                ' Another width changes the block's bytes without changing its samples.
                Dim row As Integer = deltaRows(t Mod deltaRows.Count)
                width(row) = If(width(row) < 16, width(row) + 1, DeltaWidth(w(row), b))
            Next
        Next
    End Sub

    Private Shared Function Nib(width As Integer) As Integer
        Return If(width >= 16, 0, width)
    End Function

    ' The fewest bits that hold the 64 deltas of block b: n bits hold -2^(n-1) to 2^(n-1) - 1.
    Private Shared Function DeltaWidth(a() As Integer, b As Integer) As Integer
        Dim n As Integer = 1
        For i As Integer = 1 To 64
            Dim d As Integer = a(b + i) - a(b + i - 1)
            While d > (1 << (n - 1)) - 1 Or d < -(1 << (n - 1))
                n += 1
                If n > 16 Then Throw New ArgumentException("The signal is too steep for compressed data: a step between samples is above 32767 counts")
            End While
        Next
        Return n
    End Function

    Private Shared Sub PackDeltas(piece As List(Of Byte), a() As Integer, b As Integer, n As Integer)
        Dim word As Integer = 0, used As Integer = 0
        For i As Integer = 1 To 64
            Dim d As Integer = a(b + i) - a(b + i - 1)
            Dim raw As Integer = If(d < 0, d + (1 << n), d)
            For bit As Integer = n - 1 To 0 Step -1
                word = (word << 1) Or ((raw >> bit) And 1)
                used += 1
                If used = 16 Then
                    U16(piece, word)
                    word = 0 : used = 0
                End If
            Next
        Next
    End Sub

    ' The peak-to-peak counts of a channel's calibration pulse, which the program checks it against.
    Private Shared Function CalTarget(s As RecordSpec, row As Integer, mm As Boolean, scale As Double) As Long
        Return 2 * CLng(Math.Round(RowPeak(s, row, mm) / (scale / MidScale)))
    End Function

    ' The Pro summary: XML with "." decimals; peaks are counts (scaled by maxScale / 32768).
    Private Shared Function ProXml(s As RecordSpec, ver As Integer, hist As Boolean, isCal As Boolean, rate As Integer, seisScale As Double, airScale As Double,
                                   seisTrig As Integer, airTrig As Integer, mm As Boolean, peaks() As Long, hz() As Integer, vs() As Long, second As Boolean) As String
        Dim x As New StringBuilder
        x.Append("<?xml version=""1.0""?>" & vbCrLf & "<Summary>" & vbCrLf)
        Dim el = Sub(name As String, value As Object) x.Append("<" & name & ">" & Convert.ToString(value, Inv) & "</" & name & ">" & vbCrLf)
        Dim dt = Sub(name As String, d As Date)
                     x.Append("<" & name & ">")
                     x.Append("<year>" & d.Year & "</year><month>" & d.Month & "</month><day>" & d.Day & "</day>")
                     x.Append("<hour>" & d.Hour & "</hour><min>" & d.Minute & "</min><sec>" & d.Second & "</sec>")
                     x.Append("</" & name & ">" & vbCrLf)
                 End Sub
        el("version", ver)
        el("recordType", If(hist, "Histogram", If(isCal, "Cal", "Waveform")))
        el("serialNumber", s.SerialNumber)
        el("startVolts", s.Battery.ToString("0.00", Inv))
        el("eventNumber", s.EventNumber)
        dt("startDate", s.RecordDate)
        If hist Then
            el("numPeriods", s.Intervals)
            el("endVolts", s.Battery.ToString("0.00", Inv))
            dt("endDate", s.RecordDate.AddSeconds(CDbl(s.Intervals) * s.IntervalSeconds))
            el("hiPeriodSec", s.IntervalSeconds)
        Else
            el("wfDurationSec", s.Duration)
            el("numSamples", s.Duration * rate + 1024)
        End If
        el("sampleRate", rate)
        el("resolution", 16)
        el("compressed", If(s.Compressed And Not hist And Not isCal, 1, 0))
        x.Append("<seisConfig><trigLvl>" & seisTrig & "</trigLvl><unit>" & If(mm, "mmps", "ips") & "</unit><maxScale>" & seisScale.ToString("0.###", Inv) & "</maxScale><calTarget>" & CalTarget(s, 2, mm, seisScale) & "</calTarget></seisConfig>" & vbCrLf)
        If s.AirOn Then
            x.Append("<acousticConfig><aWeighted>0</aWeighted><trigLvl>" & airTrig & "</trigLvl><unit>mb</unit><maxScale>" & airScale.ToString("0.###", Inv) &
                     "</maxScale><minScale>50</minScale><calTarget>" & CalTarget(s, 0, mm, airScale) & "</calTarget></acousticConfig>" & vbCrLf)
        End If
        Dim rowOf() As Integer = {2, 1, 3, 0, 6, 5, 7, 4}
        For c As Integer = 1 To If(second, 8, 4)
            Dim r As Integer = rowOf(c - 1)
            If r Mod 4 = 0 And Not s.AirOn Then Continue For
            Dim f As Double = If(peaks(r) > 0, RowHz(s, r), 0)
            x.Append("<channel" & c & "><peak>" & peaks(r) & "</peak><freqHz>" & f.ToString("0.0", Inv) & "</freqHz></channel" & c & ">" & vbCrLf)
            If c = 4 Or (c = 3 And Not s.AirOn) Then el("vectorSum1", vs(0))
        Next
        If second Then el("vectorSum2", vs(1))
        For Each cal In {"seisCal1", "airCal1"}
            x.Append("<" & cal & "><sensorSerNum>" & s.SerialNumber & "</sensorSerNum><year>" & s.CalibrationDate.Year & "</year><month>" & s.CalibrationDate.Month &
                     "</month><day>" & s.CalibrationDate.Day & "</day></" & cal & ">" & vbCrLf)
        Next
        If s.Comments <> "" Then el("comment", Security.SecurityElement.Escape(s.Comments))
        el("securityCode", 0)
        If s.Latitude.HasValue Then
            x.Append("<gps><latitude>" & s.Latitude.Value.ToString("0.000000", Inv) & "</latitude><longitude>" & s.Longitude.GetValueOrDefault.ToString("0.000000", Inv) &
                     "</longitude><offset>0</offset></gps>" & vbCrLf)
        End If
        x.Append("</Summary>" & vbCrLf)
        Return x.ToString
    End Function
#End Region

#Region "Mini-Seis"
    ''' <summary>
    ''' A Mini-Seis waveform: "#" and the event in three digits, CR LF, a 48-byte big-endian header
    ''' (Mini_Seis.GetSummary with StartByte at the "#"), CR LF, the samples as one line of hex
    ''' digits (Mini_Seis.DecompressWaveform), CR LF, the calibration date, the six 40-character
    ''' comment lines and "OK" CR.
    ''' </summary>
    Private Shared Function MakeDtb(s As RecordSpec) As Byte()
        Dim rate As Integer = s.SampleRate
        Dim flags As Integer = If(rate > 1024, &H8000, 0)
        Dim divisor As Integer = If(rate > 1024, 2048, 1024) \ Math.Max(1, rate)
        If rate < 1 Or divisor < 1 Or divisor > 255 OrElse divisor * rate <> If(rate > 1024, 2048, 1024) Then
            Throw New ArgumentException("A Mini-Seis sample rate is 1024 or 2048 divided by a whole number")
        End If
        CheckMiniSeis(s)
        Dim post As Integer = s.Duration * rate
        Dim pre As Integer = If(post >= 70, 512, 0)
        Dim samples As Integer = post + pre

        ' Counts per in/s (SeisMult / 100 in/s a count, full scale 2.5 to 20 in/s) and per millibar
        ' (AirMult x 0.02 mb a count, full scale 2.5 to 20 mb): the finest whose steps between samples
        ' fit the 8-bit deltas of the hex coding.
        Dim seisMults() As Double = {0.125, 0.25, 0.5, 1}
        Dim airMults() As Integer = {1, 2, 4, 8}
        Dim w(4)() As Integer
        Dim mi As Integer = -1, ai As Integer = -1
        For i As Integer = 0 To 3
            Dim fits As Boolean = MaxSeisPeak(s, False) <= 20 * seisMults(i) * 0.95
            For r As Integer = 1 To 3
                w(r) = MsChannel(s, r, samples, pre, seisMults(i) / 100)
                fits = fits And MaxStep(w(r)) <= 125
            Next
            If fits Then mi = i : Exit For
        Next
        For i As Integer = 0 To 3
            w(0) = MsChannel(s, 0, samples, pre, airMults(i) * 0.02)
            If RowPeak(s, 0, False) <= 2.5 * airMults(i) * 0.95 And MaxStep(w(0)) <= 125 Then ai = i : Exit For
        Next
        If mi < 0 Or ai < 0 Then Throw New ArgumentException("The signal is too large or too steep for the Mini-Seis waveform coding")
        w(4) = New Integer(samples + 50) {}

        ' The hex line: per sample A, R, V, T and flags, each an 8-bit delta from the previous sample
        ' (the first sample carries 128 on non-zero values; the 50 calibration samples restart from
        ' zero). 0x80 would be an escape and is never written.
        Dim hex As New Buffer(MSMarkers)
        For n As Integer = 1 To samples + 50
            For t As Integer = 0 To 15
                Dim piece As New List(Of Byte)
                For r As Integer = 0 To 4
                    Dim prev As Integer = If(n = samples + 1, 0, w(r)(n - 1))
                    Dim d As Integer = w(r)(n) - prev
                    If n = 1 And d <> 0 Then d += 128
                    piece.AddRange(Latin1.GetBytes((d And &HFF).ToString("X2")))
                Next
                If hex.TryAdd(piece, t = 15) Then Exit For
                Nudge(w(t Mod 4), n, t \ 4)
            Next
        Next

        Dim h(47) As Byte
        Dim seisMult As Double = seisMults(mi), airMult As Integer = airMults(ai)
        h(4) = CByte(Math.Max(1, Math.Round(2 / seisMult)))
        h(5) = CByte(Math.Max(1, Math.Round(5.0 / airMult)))
        h(6) = CByte(divisor)
        h(7) = CByte(If(airMult = 2 Or airMult = 8, 1, 0))
        Dim airPeak As Integer = MaxAbs(w(0), 1, samples)
        If airPeak > &H1FFF Then Throw New ArgumentException("The air peak is above the Mini-Seis range")
        Dim rangeBits() As Integer = {&H6000, &H4000, &H2000, 0}
        Put16(h, 8, rangeBits(mi) Or airPeak)
        For r As Integer = 1 To 3
            Put16(h, 8 + 2 * r, MaxAbs(w(r), 1, samples))
        Next
        ' Vector sum: 12-bit mantissa and exponent, sqrt(mantissa x 2^exp) counts.
        Dim sq As Long = MaxSquares(w(1), w(2), w(3), 1, samples)
        Dim exp As Integer = 0
        While sq / 2 ^ exp >= 4095.5
            exp += 1
        End While
        Dim mant As Integer = CInt(Math.Round(sq / 2 ^ exp))
        h(16) = CByte(mant >> 4)
        h(17) = CByte(((mant And 15) << 4) Or (exp + 1))
        For r As Integer = 0 To 3
            Put16(h, 28 + 2 * r, If(MaxAbs(w(r), 1, samples) > 0, CInt(Math.Round(RowHz(s, r) * 10)), 0))
        Next
        h(36) = CByte(Math.Round(s.Battery * 10))
        h(37) = CByte(s.RecordDate.Month) : h(38) = CByte(s.RecordDate.Day) : h(39) = CByte(s.RecordDate.Year Mod 100)
        h(40) = CByte(s.RecordDate.Hour) : h(41) = CByte(s.RecordDate.Minute)
        Put16(h, 42, flags Or If(airMult >= 4, &H100, 0))
        Put16(h, 44, s.SerialNumber)
        Put16(h, 46, post)

        Dim hexText As String = Latin1.GetString(hex.Bytes.ToArray)
        Return MsRecord(s, h.ToList, If(s.Status <> "", s.Status, hexText) & vbCrLf)
    End Function

    ' One Mini-Seis channel in counts, samples 1 to Samples then the 50 calibration samples.
    Private Shared Function MsChannel(s As RecordSpec, row As Integer, samples As Integer, pre As Integer, perCount As Double) As Integer()
        Dim w() As Integer = Counts(SineBurst(samples + 1, pre + 1, s.SampleRate, RowHz(s, row), RowPeak(s, row, False), s.Cycles), perCount)
        Dim c() As Integer = Counts(SineBurst(51, 1, s.SampleRate, RowHz(s, row), RowPeak(s, row, False), s.Cycles), perCount)
        Return w.Concat(c.Skip(1)).ToArray
    End Function

    Private Shared Function MaxStep(a() As Integer) As Integer
        Dim m As Integer = 0
        For i As Integer = 1 To a.Length - 1
            m = Math.Max(m, Math.Abs(a(i) - a(i - 1)))
        Next
        Return Math.Max(m, Math.Abs(a(0)))
    End Function

    Private Shared Sub Put16(h() As Byte, at As Integer, v As Integer)
        h(at) = CByte((v >> 8) And &HFF) : h(at + 1) = CByte(v And &HFF)
    End Sub

    Private Shared Sub CheckMiniSeis(s As RecordSpec)
        If s.SerialNumber < 0 Or s.SerialNumber > 65535 Then Throw New ArgumentException("A Mini-Seis serial number fits 16 bits")
        If s.EventNumber < 0 Or s.EventNumber > 999 Then Throw New ArgumentException("A Mini-Seis event number has three digits")
        If s.RecordDate.Year < 1980 Or s.RecordDate.Year > 2079 Then Throw New ArgumentException("A Mini-Seis record date lies in 1980-2079")
    End Sub

    ' "#", event, CR LF, the binary header, CR LF, the body (data or a status line), then the
    ' calibration date, comments, "OK" CR, and the program's heading and notes.
    Private Shared Function MsRecord(s As RecordSpec, header As List(Of Byte), body As String) As Byte()
        Dim rec As New Buffer(MSMarkers)
        rec.Add("#" & s.EventNumber.ToString("D3") & vbCrLf)
        rec.AddFixed(header)
        rec.Add(vbCrLf & body)
        rec.Add("<CD" & s.CalibrationDate.ToString("MM/dd/yyyy", Inv) & "CD>" & vbCrLf)
        rec.Add(TextLines(s.Comments, 40).Replace(vbCr, " ") & "OK" & vbCr)
        If s.Heading <> "" Then rec.Add("<UH" & vbCr & s.Heading & "UH>" & vbCr)
        If s.Notes <> "" Then rec.Add("<ND" & s.Notes & "ND>")
        Return rec.Bytes.ToArray
    End Function

    ''' <summary>
    ''' A Mini-Seis bargraph: "#" and the event in three digits, CR LF, a 50-byte header
    ''' (Mini_Seis.Decompresssum_Bar), then per interval air u8, PPV u16 and vector sum u16
    ''' (getBarData), CR LF, and the same tail as a waveform.
    ''' </summary>
    Private Shared Function MakeBar(s As RecordSpec) As Byte()
        CheckMiniSeis(s)
        Dim code As Integer
        If s.IntervalSeconds = 6 Then
            code = 0
        ElseIf s.IntervalSeconds Mod 60 = 0 And s.IntervalSeconds >= 60 And s.IntervalSeconds <= 255 * 60 Then
            code = s.IntervalSeconds \ 60
        Else
            Throw New ArgumentException("A Mini-Seis bargraph interval is 6 s or a whole number of minutes")
        End If
        Dim n As Integer = s.Intervals
        ' PPV and vector sum: RangeMult x SeisMult (0.0625) / 100 in/s a count; air 2 or 4 / 100 mb a count.
        Dim seisPeak As Double = MaxSeisPeak(s, False)
        Dim rangeMult As Integer = If(seisPeak <= 5, 1, If(seisPeak <= 10, 2, 4))
        Dim airPer As Integer = If(RowPeak(s, 0, False) <= 5.1 * 0.95, 2, 4)
        Dim perCount As Double = rangeMult * 0.0625 / 100
        Dim h(3)() As Integer
        h(0) = Envelope(n, CInt(Math.Round(RowPeak(s, 0, False) / (airPer / 100.0))))
        If MaxAbs(h(0), 1, n) > 255 Then Throw New ArgumentException("The air peak is above the Mini-Seis bargraph range")
        For r As Integer = 1 To 3
            h(r) = Envelope(n, CInt(Math.Round(RowPeak(s, r, False) / perCount)))
        Next
        Dim ppv(n) As Integer, vsum(n) As Integer
        Dim data As New Buffer(MSMarkers)
        For q As Integer = 1 To n
            ppv(q) = Math.Max(h(1)(q), Math.Max(h(2)(q), h(3)(q)))
            vsum(q) = CInt(Math.Round(Math.Sqrt(Squares(h, q, 0))))
            If vsum(q) > 65535 Then Throw New ArgumentException("The peak is above the Mini-Seis bargraph range")
            For t As Integer = 0 To 11
                Dim piece As New List(Of Byte) From {CByte(h(0)(q))}
                U16BE(piece, ppv(q)) : U16BE(piece, vsum(q))
                If data.TryAdd(piece, t = 11) Then Exit For
                Dim a() As Integer = If(t Mod 3 = 0, h(0), If(t Mod 3 = 1, ppv, vsum))
                Nudge(a, q, t \ 3)
                If a(q) < 0 Then a(q) = 1 Else If a(q) > If(t Mod 3 = 0, 255, 65535) Then a(q) -= 2
            Next
        Next
        Dim x(49) As Byte
        x(4) = CByte(s.RecordDate.Month) : x(5) = CByte(s.RecordDate.Day) : x(6) = CByte(s.RecordDate.Year Mod 100)
        x(7) = CByte(s.RecordDate.Hour) : x(8) = CByte(s.RecordDate.Minute)
        x(11) = CByte(Math.Round(s.Battery * 255 / 7.5)) : x(12) = x(11)
        Put16(x, 17, MaxAbs(h(0), 1, n))
        Put16(x, 23, MaxAbs(ppv, 1, n))
        Put16(x, 29, MaxAbs(vsum, 1, n))
        x(35) = CByte(If(airPer = 4, 128, 0) Or If(rangeMult = 2, 1, If(rangeMult = 4, 2, 0)))
        x(36) = 128
        x(37) = CByte(code)
        Put16(x, 44, s.SerialNumber)
        Put16(x, 46, n)
        Dim header As List(Of Byte) = x.ToList
        If s.Status = "" Then header.AddRange(data.Bytes)
        Return MsRecord(s, header, If(s.Status <> "", s.Status & vbCrLf, ""))
    End Function
#End Region

#Region "Simulation"
    ''' <summary>
    ''' A simulation (.absf), text: "Key=Value" lines that are summary entries, a line "Data", then
    ''' one line per sample 0 to Samples with radial, vertical and transverse in SeisUnits, separated
    ''' by a space, "." as decimal point (README "Record maker").
    ''' </summary>
    Private Shared Function MakeAbsf(s As RecordSpec) As Byte()
        Dim rate As Integer = s.SampleRate
        Dim samples As Integer = s.Duration * rate + 1024
        Dim w(3)() As Double
        For r As Integer = 1 To 3
            w(r) = SineBurst(samples + 1, 1024, rate, RowHz(s, r), RowPeak(s, r, IsMm(s)), s.Cycles).Select(Function(v) Math.Round(v, 6)).ToArray
        Next
        Dim peak(3) As Double, vsMax As Double = 0
        For q As Integer = 0 To samples
            For r As Integer = 1 To 3
                peak(r) = Math.Max(peak(r), Math.Abs(w(r)(q)))
            Next
            vsMax = Math.Max(vsMax, Math.Sqrt(w(1)(q) ^ 2 + w(2)(q) ^ 2 + w(3)(q) ^ 2))
        Next
        Dim hz(3) As Double
        For r As Integer = 1 To 3
            hz(r) = If(peak(r) > 0, RowHz(s, r), 0)
        Next
        ' PPV and PeakHz as the program picks them: the largest of R, V, T (V wins a tie with R).
        Dim top As Integer = If(peak(1) > peak(2), 1, 2)
        If peak(3) > peak(top) Then top = 3
        Dim num = Function(v As Double) v.ToString("0.000000", Inv)
        Dim x As New StringBuilder
        x.Append("SN=" & s.SerialNumber & vbCrLf)
        x.Append("EventNumber=" & s.EventNumber.ToString("D4") & vbCrLf)
        x.Append("RecordDate=" & s.RecordDate.ToString("yyyy-MM-dd HH:mm:ss", Inv) & vbCrLf)
        x.Append("Samplerate=" & rate & vbCrLf)
        x.Append("Samples=" & samples & vbCrLf)
        x.Append("PreTrigger=1024" & vbCrLf)
        x.Append("Duration=" & s.Duration * rate & vbCrLf)
        x.Append("SeisUnits=" & If(IsMm(s), "mm/s", "in/s") & vbCrLf)
        x.Append("MaxR=" & num(peak(1)) & vbCrLf & "MaxV=" & num(peak(2)) & vbCrLf & "MaxT=" & num(peak(3)) & vbCrLf)
        x.Append("RHz=" & hz(1).ToString("0.0", Inv) & vbCrLf & "VHz=" & hz(2).ToString("0.0", Inv) & vbCrLf & "THz=" & hz(3).ToString("0.0", Inv) & vbCrLf)
        x.Append("PPV=" & num(peak(top)) & vbCrLf & "PeakHz=" & hz(top).ToString("0.0", Inv) & vbCrLf)
        x.Append("MaxVS=" & num(vsMax) & vbCrLf)
        x.Append("Data" & vbCrLf)
        For q As Integer = 0 To samples
            x.Append(num(w(1)(q)) & " " & num(w(2)(q)) & " " & num(w(3)(q)) & vbCrLf)
        Next
        If s.Heading <> "" Then x.Append("<UH" & vbCr & s.Heading & "UH>" & vbCr)
        If s.Notes <> "" Then x.Append("<ND" & s.Notes & "ND>")
        Return Latin1.GetBytes(x.ToString)
    End Function
#End Region

End Class
