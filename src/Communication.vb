Imports System.ComponentModel
Imports System.Globalization
Imports System.IO

''' <summary>
''' Talks to the seismograph over MainForm.stream, a serial port (LocalContact) or a TCP connection
''' (RemoteContact). Commands and replies are text in code page 28591: a command ends with CR, a
''' reply with CR LF. The unit is woken with 0x01 (any unit) or 0x03 and the low 16 bits of its
''' serial number, and answers "model,SN,firmware". The README's "Seismograph protocol" section
''' lists the commands this module and the seismograph stand-in agree on.
''' </summary>
Public Module Communication
    ''' <summary>
    ''' Set by CommunicationSuccessful's Cancel button or by a canceled search. The flows stop at
    ''' their next check and report "Cancel".
    ''' </summary>
    Public cancel As Boolean
    ''' <summary>
    ''' The records that communicationFlow or loadEventGrid found, for SimpleCommunication's grid.
    ''' Nothing when no record satisfied the range.
    ''' </summary>
    Public dt As DataTable
    ''' <summary>
    ''' Set by saveData when the file already on disk holds the same bytes as the download, so it is
    ''' replaced without asking.
    ''' </summary>
    Public replaceFiles As Boolean

    ' Event, name and size of the last record downloaded, as the unit announced it. testBytes and
    ' getFilename use them.
    Private recordEvent As Integer = 0
    Private recordName As String = ""
    Private recordSize As Integer = 0

    Private ReadOnly latin As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)

#Region "Commands"
    ''' <summary>
    ''' Sends a command and returns the reply with its line ending: "" when no reply came within the
    ''' latency, "Closed" when the stream is gone.
    ''' </summary>
    Public Function sendCommand(command As String) As String
        Return doGetCommand(Nothing, command)
    End Function

    ''' <summary>
    ''' As sendCommand; a worker passed in is told when the stream has closed.
    ''' </summary>
    Public Function doGetCommand(bw As BackgroundWorker, command As String) As String
        Dim reply As String = talk(MainForm.stream, command, Function(text) text.Contains(vbCr))
        If reply = "Closed" Then report(bw, 0, "Closed")
        Return reply
    End Function

    ''' <summary>
    ''' Writes the command and reads until complete() accepts the text. Read timeouts follow the
    ''' Latency setting, and the stream's own timeout is put back afterwards because the terminals
    ''' poll with a short one.
    ''' </summary>
    Private Function talk(s As Stream, command As String, complete As Func(Of String, Boolean)) As String
        If s Is Nothing OrElse Not s.CanRead Then Return "Closed"
        Dim oldTimeout As Integer = s.ReadTimeout
        Try
            Dim toSend() As Byte = latin.GetBytes(command)
            s.Write(toSend, 0, toSend.Length)
            s.Flush()
            s.ReadTimeout = My.Settings.Latency * 1000
            Dim reply As String = ""
            Dim buffer(1024) As Byte
            Do
                Dim count As Integer = s.Read(buffer, 0, buffer.Length)
                If count = 0 Then
                    ' A TCP peer that closes gives 0 bytes; the stream is closed too, so CanRead tells
                    ' the forms.
                    s.Close()
                    Return "Closed"
                End If
                ' A LF left from the end of the previous reply is dropped.
                reply = (reply & latin.GetString(buffer, 0, count)).TrimStart(ChrW(10))
                If complete(reply) Then Return reply
            Loop
        Catch ex As Exception
            If Not s.CanRead Then Return "Closed"
            Return ""
        Finally
            Try
                If s.CanRead Then s.ReadTimeout = oldTimeout
            Catch ex As Exception
            End Try
        End Try
    End Function

    Private Sub report(bw As BackgroundWorker, value As Integer, state As String)
        If bw IsNot Nothing AndAlso bw.WorkerReportsProgress Then bw.ReportProgress(value, state)
    End Sub

    ''' <summary>
    ''' 0x01 wakes any unit; 0x03 and the low 16 bits of a serial number, high byte first, wake only
    ''' that unit of a multi-drop line. Serial 1234 (0x04D2) gives 03 04 D2.
    ''' </summary>
    Private Function wakeUp(sn As Integer) As String
        If sn = 0 Then Return Chr(1)
        Dim snBytes() As Byte = BitConverter.GetBytes(sn)
        Return Chr(3) & ChrW(snBytes(1)) & ChrW(snBytes(0))
    End Function

    ''' <summary>
    ''' Wakes the unit in contact. False, after reporting Closed or Timeout, when it does not answer.
    ''' </summary>
    Private Function wake(bw As BackgroundWorker) As Boolean
        Dim reply As String = sendCommand(wakeUp(If(useSN, instrumentSN, 0)))
        If reply = "Closed" Then
            report(bw, 0, "Closed")
            Return False
        ElseIf reply.Length = 0 Then
            report(bw, 0, "Timeout")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Contact"
    ''' <summary>
    ''' Wakes the unit with serial number sn (0 = any unit) and reads who answered. On success it
    ''' sets instrumentType, instrumentSN and firmware and returns the serial number. Nothing means
    ''' no (valid) answer, so the caller tries again; "Closed" and "Cancel" stop the search.
    ''' </summary>
    Public Function findInstrument(bw As BackgroundWorker, sn As Integer) As String
        cancel = False
        Dim reply As String = sendCommand(wakeUp(sn))
        If reply = "Closed" Then
            report(bw, 0, "Closed")
            Return "Closed"
        End If
        If cancel Or (bw IsNot Nothing AndAlso bw.CancellationPending) Then
            cancel = True
            report(bw, 0, "Cancel")
            Return "Cancel"
        End If
        If reply.Length = 0 Then Return Nothing

        ' The answer is "model,SN,firmware", for example "Mini-Seis III,1234,1.19.7".
        Dim fields() As String = reply.Trim.Split(","c)
        Dim foundSN As Integer
        If fields.Length < 3 OrElse Not Integer.TryParse(fields(1), foundSN) OrElse (sn <> 0 And foundSN <> sn) Then
            report(bw, 0, "WrongSN")
            Return Nothing
        End If
        instrumentType = fields(0).Trim
        instrumentSN = foundSN
        firmware = fields(2).Trim
        ' Later wake-ups (SimpleCommunication, the flows below) address the unit found here.
        useSN = sn <> 0
        report(bw, 0, "Firmware")
        Return CStr(foundSN)
    End Function

    ''' <summary>
    ''' Sets the unit's clock to the present time in the zone picked in SelectTimeZone. Returns the
    ''' time set, or "Failed", "Timeout" or "Closed".
    ''' </summary>
    Public Function syncTime(stream As Stream) As String
        Dim setTime As Date = Now
        Try
            setTime = TimeZoneInfo.ConvertTime(Now, TimeZoneInfo.FindSystemTimeZoneById(SelectTimeZone.selectedTimeZone))
        Catch ex As Exception
            ' No zone picked, or one this system does not know: the computer's own time is used.
        End Try
        Dim timeText As String = setTime.ToString("dd MM yyyy HH mm ss", CultureInfo.InvariantCulture)
        ' The unit answers with its clock in the form of the ST query, which must be the time sent.
        Dim reply As String = talk(stream, "ST " & timeText & vbCr, Function(text) text.Contains(vbCr))
        If reply = "Closed" Then
            Return "Closed"
        ElseIf reply.Length = 0 Then
            Return "Timeout"
        ElseIf reply.Trim = timeText Then
            Return setTime.ToString
        End If
        Return "Failed"
    End Function
#End Region

#Region "Record lists"
    ''' <summary>
    ''' Review by date and the command terminal. The unit must answer first; for the terminal that
    ''' is all. For a review, dt receives the records from startDate up to, not including, endDate.
    ''' </summary>
    Public Sub communicationFlow(bw As BackgroundWorker, startDate As Date, endDate As Date)
        If Not wake(bw) Then Exit Sub
        If My.Settings.CommandTerminal Then Exit Sub
        If cancel Then
            report(bw, 0, "Cancel")
            Exit Sub
        End If

        Dim records As List(Of String) = listRecords(bw)
        If records IsNot Nothing Then
            loadTable(bw, records, Function(eventNumber, recordDate) recordDate >= startDate.Date And recordDate < endDate.Date)
        End If
        ' A Mini-Seis leaves programming mode once its list is read.
        If Not instrumentType.Contains("III") Then sendCommand("GO" & vbCr)
    End Sub

    ''' <summary>
    ''' Review by event range (Mini-Seis III and Pro): dt receives the listed records whose event
    ''' number is in events. False when the unit could not be read or the user canceled.
    ''' </summary>
    Public Function loadEventGrid(events As List(Of Integer), bw As BackgroundWorker) As Boolean
        If Not wake(bw) Then Return False
        Dim records As List(Of String) = listRecords(bw)
        If records Is Nothing Then Return False
        loadTable(bw, records, Function(eventNumber, recordDate) events.Contains(eventNumber))
        Return Not cancel
    End Function

    ''' <summary>
    ''' Fills fileList with the unit's record list, one "event,date,type,peaks" line per record.
    ''' </summary>
    Public Sub getFileList(bw As BackgroundWorker, fileList As List(Of String))
        If Not wake(bw) Then Exit Sub
        Dim records As List(Of String) = listRecords(bw)
        If records Is Nothing Then Exit Sub
        If records.Count = 0 Then report(bw, 0, "NoList")
        fileList.AddRange(records)
    End Sub

    ''' <summary>
    ''' Adds to events the event number of each listed record dated from startDate to endDate, both
    ''' days included.
    ''' </summary>
    Public Sub filterList(fileList As List(Of String), events As List(Of Integer), startDate As Date, endDate As Date)
        For Each line As String In fileList
            Dim eventNumber As Integer
            Dim recordDate As Date
            If parseRecord(line.Split(","c), eventNumber, recordDate) Then
                If recordDate.Date >= startDate.Date And recordDate.Date <= endDate.Date Then events.Add(eventNumber)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends LS and returns the lines before END. A Mini-Seis is put in programming mode first.
    ''' Nothing, after reporting why, when there is no list.
    ''' </summary>
    Private Function listRecords(bw As BackgroundWorker) As List(Of String)
        Dim miniSeis As Boolean = Not instrumentType.Contains("III")
        If miniSeis AndAlso Not getCarat(bw) Then
            report(bw, 0, "MaintenanceMode")
            Return Nothing
        End If
        report(bw, 0, "GetList")
        Dim reply As String = talk(MainForm.stream, "LS" & vbCr, Function(text) (vbLf & text).Contains(vbLf & "END" & vbCr))
        If reply = "Closed" Then
            report(bw, 0, "Closed")
            Return Nothing
        ElseIf reply.Length = 0 Then
            report(bw, 0, If(miniSeis, "NoSummary", "Timeout"))
            Return Nothing
        End If
        Dim records As New List(Of String)
        For Each line As String In reply.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If line.Trim = "END" Then Exit For
            records.Add(line.Trim)
        Next
        If miniSeis And records.Count = 0 Then report(bw, 0, "SummaryEmpty")
        Return records
    End Function

    ''' <summary>
    ''' A list line is "event,yyyy-MM-dd HH:mm:ss,type,peak,peak,...".
    ''' </summary>
    Private Function parseRecord(fields() As String, ByRef eventNumber As Integer, ByRef recordDate As Date) As Boolean
        Return fields.Length >= 3 AndAlso Integer.TryParse(fields(0), eventNumber) AndAlso
            Date.TryParseExact(fields(1), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, recordDate)
    End Function

    ''' <summary>
    ''' Builds dt from the listed records that keep() accepts. The peak columns are those of
    ''' SimpleCommunication's grid: Radial, Vertical, Transverse, Acoustic, or PPV, VS, Acoustic for
    ''' a Mini-Seis in Bargraph mode, whose list then gives only its bargraph records.
    ''' </summary>
    Private Sub loadTable(bw As BackgroundWorker, records As List(Of String), keep As Func(Of Integer, Date, Boolean))
        Dim miniSeis As Boolean = Not instrumentType.Contains("III")
        Dim peaks() As String = {"Radial", "Vertical", "Transverse", "Acoustic"}
        If miniSeis And operatingMode = "Bargraph" Then peaks = {"PPV", "VS", "Acoustic"}

        Dim table As New DataTable("Events")
        table.Columns.Add("Event", GetType(Integer))
        table.Columns.Add("Date", GetType(Date))
        table.Columns.Add("Type", GetType(String))
        For Each name As String In peaks
            table.Columns.Add(name, GetType(Single))
        Next

        Dim selected As New List(Of String())
        For Each line As String In records
            Dim fields() As String = line.Split(","c)
            Dim eventNumber As Integer
            Dim recordDate As Date
            If Not parseRecord(fields, eventNumber, recordDate) Then
                report(bw, 0, If(miniSeis, "SummaryWrong", "NoList"))
                Exit Sub
            End If
            ' A Mini-Seis lists both kinds of record; the mode chosen in MSMode picks one.
            If keep(eventNumber, recordDate) And (Not miniSeis OrElse fields(2) = operatingMode) Then selected.Add(fields)
        Next
        If selected.Count = 0 Then
            report(bw, 0, "NoEvents")
            Exit Sub
        End If

        CommunicationSuccessful.eventCount = selected.Count
        report(bw, selected.Count, "Summaries")
        For n As Integer = 0 To selected.Count - 1
            If cancel Then
                report(bw, 0, "Cancel")
                Exit Sub
            End If
            Dim fields() As String = selected(n)
            Dim value As Single
            If fields.Length < 3 + peaks.Length OrElse
                Not fields.Skip(3).Take(peaks.Length).All(Function(f) Single.TryParse(f, NumberStyles.Float, CultureInfo.InvariantCulture, value)) Then
                report(bw, 0, If(miniSeis, "SummaryWrong", "NoList"))
                Exit Sub
            End If
            Dim row As DataRow = table.NewRow
            row("Event") = CInt(fields(0))
            row("Date") = Date.ParseExact(fields(1), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            row("Type") = fields(2)
            For p As Integer = 0 To peaks.Length - 1
                row(peaks(p)) = Single.Parse(fields(3 + p), CultureInfo.InvariantCulture)
            Next
            table.Rows.Add(row)
            report(bw, n + 1, If(miniSeis, "MSSummary", "Summary"))
        Next
        dt = table
    End Sub
#End Region

#Region "Downloads"
    ''' <summary>
    ''' Puts a Mini-Seis in programming mode with "^". Reports Mode with each attempt, and Mode 0
    ''' when every attempt failed.
    ''' </summary>
    Public Function getCarat(bw As BackgroundWorker) As Boolean
        For attempt As Integer = 1 To My.Settings.Retries
            report(bw, attempt, "Mode")
            Dim reply As String = doGetCommand(bw, "^")
            If reply = "Closed" Then Return False
            If reply.Length > 0 Then Return True
        Next
        report(bw, 0, "Mode")
        Return False
    End Function

    ''' <summary>
    ''' The Mini-Seis's last calibration date as MM/dd/yyyy, or Nothing when it gives none.
    ''' </summary>
    Public Function getMSCalDate(bw As BackgroundWorker) As String
        report(bw, 1, "CalDate")
        Dim reply As String = doGetCommand(bw, "CD" & vbCr).Trim
        Dim calDate As Date
        If Date.TryParseExact(reply, "MM/dd/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, calDate) Then Return reply
        Return Nothing
    End Function

    ''' <summary>
    ''' Downloads one Mini-Seis III or Pro record. An empty array when nothing came.
    ''' </summary>
    Public Function downloadEvent(eventNumber As Integer, bw As BackgroundWorker) As Byte()
        Dim data() As Byte = readRecord(bw, eventNumber)
        If data Is Nothing Then Return New Byte() {}
        Return data
    End Function

    ''' <summary>
    ''' Downloads one Mini-Seis record (in programming mode) and keeps the calibration date with it
    ''' as "&lt;CD date CD&gt;" CR LF before the six 40-character comment lines that end the record
    ''' with "OK" CR (Mini_Seis.getCalibrationDate, getComments). Nothing when nothing came.
    ''' </summary>
    Public Function downloadMSEvent(eventNumber As Integer, calDate As String) As Byte()
        Dim data() As Byte = readRecord(Nothing, eventNumber)
        If data Is Nothing OrElse data.Length = 0 Then Return Nothing
        If calDate IsNot Nothing AndAlso calDate.Length > 0 Then
            Dim record As String = latin.GetString(data)
            Dim at As Integer = record.LastIndexOf("OK" & vbCr) - 240
            If at < 0 Then at = record.Length
            data = latin.GetBytes(record.Insert(at, "<CD" & calDate & "CD>" & vbCrLf))
        End If
        Return data
    End Function

    ''' <summary>
    ''' Sends "DL event". The unit answers "filename size" CR LF and then the record's bytes, or
    ''' "NONE" when it has no such event. Returns the bytes that came (fewer than size after a
    ''' timeout), or Nothing when no record was announced.
    ''' </summary>
    Private Function readRecord(bw As BackgroundWorker, eventNumber As Integer) As Byte()
        recordEvent = eventNumber
        recordName = ""
        recordSize = 0
        Dim s As Stream = MainForm.stream
        If s Is Nothing OrElse Not s.CanRead Then Return Nothing
        Dim received As New MemoryStream
        Dim dataStart As Integer = -1
        Try
            Dim toSend() As Byte = latin.GetBytes("DL " & eventNumber & vbCr)
            s.Write(toSend, 0, toSend.Length)
            s.Flush()
            s.ReadTimeout = My.Settings.Latency * 1000
            Dim buffer(4095) As Byte
            Do
                Dim count As Integer = s.Read(buffer, 0, buffer.Length)
                If count = 0 Then
                    s.Close()
                    Return Nothing
                End If
                received.Write(buffer, 0, count)
                If dataStart < 0 Then
                    Dim text As String = latin.GetString(received.ToArray)
                    ' A LF left from the previous reply is skipped before the header line.
                    Dim headerStart As Integer = text.Length - text.TrimStart(ChrW(10)).Length
                    Dim headerEnd As Integer = text.IndexOf(vbLf, headerStart)
                    If headerEnd < 0 Then Continue Do
                    Dim header() As String = text.Substring(headerStart, headerEnd - headerStart).Trim.Split(" "c)
                    If header.Length <> 2 OrElse Not Integer.TryParse(header(1), recordSize) Then
                        recordSize = 0
                        Return Nothing
                    End If
                    recordName = header(0)
                    dataStart = headerEnd + 1
                End If
                Dim got As Integer = CInt(received.Length) - dataStart
                report(bw, got, "Downloading Event " & eventNumber)
                If got >= recordSize Then Exit Do
            Loop
        Catch ex As Exception
            If dataStart < 0 Then Return Nothing
        End Try
        Return received.ToArray.Skip(dataStart).Take(recordSize).ToArray
    End Function

    ''' <summary>
    ''' True when data holds the whole record last announced by the unit; filename then receives
    ''' the unit's name for it (serial number, date and time, event number, extension).
    ''' </summary>
    Public Function testBytes(data() As Byte, ByRef filename As String) As Boolean
        If data Is Nothing OrElse recordSize = 0 OrElse data.Length < recordSize Then Return False
        filename = recordName
        Return True
    End Function

    ''' <summary>
    ''' The full name for the record just downloaded: the folder (ending with its separator) and the
    ''' unit's file name, or the custom name followed by the event number, as the Mini-Seis review
    ''' names its files ("Site" and event 12 give "Site12.evt").
    ''' </summary>
    Public Function getFilename(folder As String, filenameFormat As String, filename As String) As String
        If filenameFormat IsNot Nothing AndAlso filenameFormat.Length > 0 Then
            Return folder & filenameFormat & recordEvent & Path.GetExtension(filename)
        End If
        Return folder & filename
    End Function

    ''' <summary>
    ''' Adds the heading to the record as AddHeadings does (in front for .evt, .cal, .hst and Pro
    ''' records, at the end for the others), then decides whether the caller writes it: "Write",
    ''' "NoReplace" (keep the file already there) or "Cancel" (stop the download).
    ''' </summary>
    Public Function saveData(ByRef data() As Byte, heading As String, filename As String) As String
        If heading IsNot Nothing AndAlso heading.Length > 0 Then
            Dim block As String = "<UH" & vbCr & heading & "UH>" & vbCr
            Dim record As String = latin.GetString(data)
            If {".evt", ".cal", ".hst", ".pro"}.Any(Function(x) LCase(Path.GetFileName(filename)).Contains(x)) Then
                record = block & record
            Else
                record = record & block
            End If
            data = latin.GetBytes(record)
        End If

        If File.Exists(filename) Then
            replaceFiles = File.ReadAllBytes(filename).SequenceEqual(data)
            If Not replaceFiles Then
                Select Case MessageBox.Show("The file " & filename & " already exists in the download folder. Do you want to replace it?", "File Already Exists", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        Return "Write"
                    Case DialogResult.No
                        Return "NoReplace"
                    Case Else
                        Return "Cancel"
                End Select
            End If
        End If
        Return "Write"
    End Function
#End Region

End Module
