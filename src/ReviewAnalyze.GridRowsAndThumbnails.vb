' Builds the rows of the records grid and draws the small waveform or histogram picture shown in
' each row. getFiles gathers the folder's record files into fileList, and loadSearchRecords resets
' the form and starts bwLoad. loadGrid reads the shared summary dictionary for one file, asks
' drawImage for a thumbnail, and passes the finished DataGridViewRow through
' bwLoad.ReportProgress. drawImage picks a decoder by file extension and fills the shared wave or
' histogram arrays. drawThumbnail then lays the channels out in the bitmap, reading the same
' summary values. The useAdvanced flag switches the file patterns, the row layout and the channel
' drawing order together.
Imports System.IO
Imports System.Data.SQLite
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    Private Sub loadGrid(file As String, bytes As Byte())
        ' Heartbeat files have no summary: the whole file text is converted with CDate, and the
        ' row gets only the name, the fixed type "Heartbeat", that date and the full path in the
        ' last cell.
        If file.Contains(".hbt") Then
            Dim newRowX As New DataGridViewRow()
            newRowX.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), "Heartbeat", Nothing, CDate(My.Computer.FileSystem.ReadAllText(file)), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, file)

            ' The percentage argument is -1 and the row travels as the progress event's UserState,
            ' so this has to run while bwLoad is working.
            bwLoad.ReportProgress(-1, newRowX)

            recordsDisplayed += 1
        Else
            Try

                ' The shared summary dictionary is read for this file, and nothing here fills it.
                ' When it is empty, no row is reported and recordsDisplayed stays the same.
                If summary.Count > 0 Then
                    Dim newRow As New DataGridViewRow()
                    If Not summary("Status").Contains("Bad") Then
                        Dim maxA As Single = 0
                        Dim maxA2 As Single = 0
                        ' The acoustic column is filled only when air is on, basic mode is active
                        ' and there is more than one channel. In dB units the value comes from
                        ' MaxdB. Otherwise it comes from MaxA only if that key exists, so a
                        ' missing key leaves 0.
                        If Not Convert.ToBoolean(summary("AirOff")) And Not useAdvanced And CDbl(summary("Channels")) > 1 Then
                            showAcoustic = True
                            If My.Settings.AcousticUnits = "dB" Then
                                maxA = CSng(summary("MaxdB"))
                            ElseIf summary.ContainsKey("MaxA") Then
                                maxA = CSng(summary("MaxA"))
                            End If
                            ' Whether MaxA2 is present decides whether the second acoustic column
                            ' is shown, even when the dB value MaxdB2 is the one read.
                            If summary.ContainsKey("MaxA2") Then
                                showAcoustic2 = True
                                If My.Settings.AcousticUnits = "dB" Then
                                    maxA2 = CSng(summary("MaxdB2"))
                                Else
                                    maxA2 = CSng(summary("MaxA2"))
                                End If
                            End If
                        End If

                        Dim myImage As Image = Nothing
                        ' drawImage can change summary: it may replace it for .absf files or
                        ' update pointers. So every summary read below this call sees the values
                        ' left by drawing.
                        If My.Settings.ShowThumbnails And Not summary("Status").Contains("Overwritten") Then
                            drawImage(bytes, "Thumbnail", file, myImage)
                            ' A Nothing image means the data could not be decoded. For event, cal
                            ' and histogram files the Status text is replaced so the grid explains
                            ' the blank cell. Other extensions keep their original status.
                            If myImage Is Nothing Then
                                ' Contains is case-sensitive. These checks match because getFiles
                                ' lowercased every path.
                                If file.Contains(".evt") Or file.Contains(".proevt") Then
                                    summary("Status") = "Waveform data not available"
                                ElseIf file.Contains(".procal") Or file.Contains(".cal") Then
                                    summary("Status") = "Waveform cal test data not available"
                                ElseIf file.Contains(".hst") Or file.Contains(".prohst") Then
                                    summary("Status") = "Histogram data not available"
                                End If
                            End If
                        End If

                        If Not useAdvanced Then
                            showPPV = True
                            ' Basic rows pass eighteen values: index 0, name, type, event number,
                            ' date, five first-set values, five second-set values, status, image
                            ' and path. A channel count of exactly 4 leaves the second set empty.
                            ' Counts of 2 or 3 match neither branch and produce no row in this
                            ' mode.
                            If CDbl(summary("Channels")) = 4 Then
                                newRow.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), summary("Type"), summary("EventNumber"), CDate(summary("RecordDate")), CSng(summary("PPV")), CSng(summary("MaxR")), CSng(summary("MaxV")),
                                         CSng(summary("MaxT")), maxA, Nothing, Nothing, Nothing, Nothing, Nothing, summary("Status"), myImage, file)

                                bwLoad.ReportProgress(-1, newRow)
                                recordsDisplayed += 1
                            ElseIf CDbl(summary("Channels")) > 4 Then
                                ' More than four channels fills the second set from the keys with
                                ' the 2 suffix, paired with maxA2 from above.
                                showPPV2 = True
                                newRow.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), summary("Type"), summary("EventNumber"), CDate(summary("RecordDate")), CSng(summary("PPV")), CSng(summary("MaxR")), CSng(summary("MaxV")),
                                         CSng(summary("MaxT")), maxA, CSng(summary("PPV2")), CSng(summary("MaxR2")), CSng(summary("MaxV2")), CSng(summary("MaxT2")), maxA2, summary("Status"), myImage, file)

                                bwLoad.ReportProgress(-1, newRow)
                                recordsDisplayed += 1
                            End If
                        Else
                            If CDbl(summary("Channels")) > 1 Then
                                ' Assigning Nothing to a Single gives 0. A hidden channel
                                ' therefore shows as "0 " after the value, space and unit are
                                ' joined, while a shown one reads, for example, "1.25 " plus its
                                ' unit text.
                                Dim gMaxV As Single = Nothing
                                Dim gMaxVUnit As String = Nothing
                                Dim gMaxR As Single = Nothing
                                Dim gMaxRUnit As String = Nothing
                                Dim gMaxT As Single = Nothing
                                Dim gMaxTUnit As String = Nothing
                                Dim gMaxA As Single = Nothing
                                Dim gMaxAUnit As String = Nothing
                                Dim gMaxV2 As Single = Nothing
                                Dim gMaxV2Unit As String = Nothing
                                Dim gMaxR2 As Single = Nothing
                                Dim gMaxR2Unit As String = Nothing
                                Dim gMaxT2 As Single = Nothing
                                Dim gMaxT2Unit As String = Nothing
                                Dim gMaxA2 As Single = Nothing
                                Dim gMaxA2Unit As String = Nothing
                                ' A channel is shown only when it has a non-empty name and its
                                ' ShowChannel setting is on. Channels 1 to 4 read MaxV, MaxR, MaxT
                                ' and MaxA in that order, and channels 5 to 8 read the same keys
                                ' with the suffix 2.
                                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                                    showChannel1 = True
                                    gMaxV = CSng(summary("MaxV"))
                                    gMaxVUnit = channel1Units
                                End If
                                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                                    showChannel2 = True
                                    gMaxR = CSng(summary("MaxR"))
                                    gMaxRUnit = channel2Units
                                End If
                                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                                    showChannel3 = True
                                    gMaxT = CSng(summary("MaxT"))
                                    gMaxTUnit = channel3Units
                                End If
                                ' The acoustic channels, 4 and 8, are also dropped when AirOff is
                                ' true, so their MaxA keys are never read for air-off records.
                                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                                    showChannel4 = True
                                    gMaxA = CSng(summary("MaxA"))
                                    gMaxAUnit = channel4Units
                                End If
                                If CDbl(summary("Channels")) > 4 Then
                                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                                        showChannel5 = True
                                        gMaxV2 = CSng(summary("MaxV2"))
                                        gMaxV2Unit = channel5Units
                                    End If
                                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                                        showChannel6 = True
                                        gMaxR2 = CSng(summary("MaxR2"))
                                        gMaxR2Unit = channel6Units
                                    End If
                                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                                        showChannel7 = True
                                        gMaxT2 = CSng(summary("MaxT2"))
                                        gMaxT2Unit = channel7Units
                                    End If
                                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                                        showChannel8 = True
                                        gMaxA2 = CSng(summary("MaxA2"))
                                        gMaxA2Unit = channel8Units
                                    End If
                                End If


                                ' Advanced rows pass sixteen values: eight channel text cells sit
                                ' between the date and Status, in place of the ten numeric cells
                                ' used by basic rows.
                                newRow.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), summary("Type"), summary("EventNumber"), CDate(summary("RecordDate")), gMaxV & " " & gMaxVUnit, gMaxR & " " & gMaxRUnit,
                                         gMaxT & " " & gMaxTUnit, gMaxA & " " & gMaxAUnit, gMaxV2 & " " & gMaxV2Unit, gMaxR2 & " " & gMaxR2Unit, gMaxT2 & " " & gMaxT2Unit, gMaxA2 & " " & gMaxA2Unit, summary("Status"), myImage, file)

                                bwLoad.ReportProgress(-1, newRow)
                                recordsDisplayed += 1
                            Else
                                ' A single-channel record in advanced mode is treated as acoustic
                                ' only. MaxA plus channel4Units goes into the fourth channel cell.
                                showChannel4 = True
                                newRow.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), summary("Type"), summary("EventNumber"), CDate(summary("RecordDate")), Nothing, Nothing, Nothing, CStr(CSng(summary("MaxA"))) & " " & channel4Units, Nothing, Nothing, Nothing,
                                         Nothing, summary("Status"), myImage, file)

                                bwLoad.ReportProgress(-1, newRow)
                                recordsDisplayed += 1
                            End If
                        End If
                    ElseIf summary("Status").Contains("Bad") Then
                        ' Bad records get only the name, type, status and path, with the status in
                        ' the same position as in basic rows. This branch does not add to
                        ' recordsDisplayed.
                        newRow.CreateCells(dgvRecords, 0, My.Computer.FileSystem.GetName(file), summary("Type"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                          Nothing, summary("Status"), Nothing, file)

                        bwLoad.ReportProgress(-1, newRow)
                    End If
                End If
            Catch ex As Exception
                ' Any failed conversion or missing key ends the work for this file. The message is
                ' shown and no row is reported.
                MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.loadGrid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub getFiles(thisFolder As String)
        ' A new list is created on each call, so results from an earlier folder are dropped rather
        ' than merged.
        fileList = New List(Of String)

        If Not useAdvanced Then
            ' Basic mode also picks up database, bar, absf, cal and heartbeat files. "*.pro*"
            ' covers every extension that starts with "pro", such as .proevt, .prohst and .procal.
            fileList.AddRange(My.Computer.FileSystem.GetFiles(thisFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.dtb", "*.bar", "*.evt", "*.hst", "*.absf", "*.pro*", "*.cal", "*.procal", "*.hbt"))
        Else
            fileList.AddRange(My.Computer.FileSystem.GetFiles(thisFolder, FileIO.SearchOption.SearchTopLevelOnly, "*.evt", "*.hst", "*.pro*"))
        End If
        ' All paths are lowercased here, which the later extension checks with Contains depend on.
        fileList = fileList.ConvertAll(Of String)(Function(low As String) low.ToLowerInvariant())
        fileCount = fileList.Count
    End Sub


    ''' <summary>
    ''' This uses whatever fileList already holds, so getFiles or another filler has to run first.
    ''' </summary>
    Sub loadSearchRecords()
        Initialize()
        resetControls()
        fileCount = fileList.Count
        ' The progress bar's maximum is set to the number of files, so each file can count as one
        ' step.
        pbProgress.Maximum = fileCount
        ' RunWorkerAsync throws InvalidOperationException while bwLoad is still busy, so a new
        ' load has to wait until the previous run finishes.
        bwLoad.RunWorkerAsync()
    End Sub


    Private Sub drawImage(bytes As Byte(), type As String, file As String, ByRef myImage As Image)
        Dim sz As Size
        sz = Nothing
        ' Thumbnails are a fixed 55 by 40 pixels. Any other type takes the current size of the
        ' pbReview preview box.
        If type = "Thumbnail" Then
            sz = New Size(55, 40)
        Else
            sz = New Size(pbReview.Width, pbReview.Height)
        End If

        ' myImage starts as a new white bitmap and is set to Nothing when the waveform or
        ' histogram data cannot be read or drawing fails. Otherwise the caller keeps the bitmap.
        myImage = New Bitmap(sz.Width, sz.Height)
        ' Only the Graphics object is disposed at the end of the Using block. The bitmap is handed
        ' back to the caller through myImage.
        Using g As Graphics = Graphics.FromImage(myImage)
            g.Clear(Color.White)
            Try
                ' The thumbnail and the preview show the whole record.
                setWholeRecordWindow()
                ' For event files, getWaveformData leaves the shared wave array Nothing when it
                ' cannot decode the bytes. That is the case that yields no image.
                If LCase(file).Contains(".evt") Or LCase(file).Contains(".proevt") Then
                    getWaveformData(LCase(file), bytes)
                    If wave IsNot Nothing Then
                        getPeakPointers(wave, summary)
                        drawThumbnail(myImage, g, wave)
                    Else
                        myImage = Nothing
                    End If
                ElseIf LCase(file).Contains(".cal") Or LCase(file).Contains(".procal") Then
                    waveCal = MSIIICal(bytes)
                    drawThumbnail(myImage, g, wave)
                ElseIf LCase(file).Contains(".hst") Or LCase(file).Contains(".prohst") Then
                    ' The return value of MSIIIHistogram decides success. The decoded data is then
                    ' read from the shared histogram array.
                    If MSIIIHistogram(bytes) Then
                        getPeakHstPointers()
                        drawThumbnail(myImage, g, histogram)
                    Else
                        myImage = Nothing
                    End If
                ElseIf LCase(file).Contains(".dtb") Then
                    getWaveformData(LCase(file), bytes)
                    If wave IsNot Nothing Then
                        getPeakPointers(wave, summary)
                        drawThumbnail(myImage, g, wave)
                    End If
                ElseIf LCase(file).Contains(".bar") Then
                    ' Bar files are drawn only when findData reports at least one channel.
                    ' Otherwise the bitmap stays blank white.
                    Dim barChannels As Integer = findData(bytes)
                    If barChannels > 0 Then
                        getBarData(bytes)
                        getBarPointers()
                        ' The three bar bands use acoustic, PPV and VS data, each scaled to twice
                        ' its peak. For a 40-pixel thumbnail, the position arguments come to about
                        ' 11.43, 22.86 and 34.29, and each band height is about 11.43 (40 / 3.5).
                        drawHistogramChannel(g, histogram, 0, CSng(2 * summary("MaxA")), myImage.Height / 3.5, myImage.Width, myImage.Height / 3.5, My.Settings.WFColorAcoustic, CInt(summary("APointer")), 0)
                        drawHistogramChannel(g, histogram, 1, CSng(2 * summary("PPV")), 2 * myImage.Height / 3.5, myImage.Width, myImage.Height / 3.5, My.Settings.BGColorSeismic, CInt(summary("PPVPointer")), 0)
                        drawHistogramChannel(g, histogram, 2, CSng(2 * summary("MaxVS")), 3 * myImage.Height / 3.5,
                                             myImage.Width, myImage.Height / 3.5, My.Settings.WFColorVS, CInt(summary("VSPointer")), 0)

                    End If
                ElseIf LCase(file).Contains(".absf") Then
                    ' The shared summary is replaced here with values read from the absf file.
                    ' loadGrid and drawThumbnail then use these values, not the earlier ones.
                    summary = getABSFSummary(file, wave)
                    getPeakPointers(wave, summary)
                    drawThumbnail(myImage, g, wave)
                End If
            Catch ex As Exception
                ' A drawing failure returns Nothing, so loadGrid treats it the same as data that
                ' could not be read.
                myImage = Nothing
                MessageBox.Show(ex.Message, "Program Error - ReviewAnalyze.drawImage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


        End Using
    End Sub

    Private Sub drawThumbnail(myImage As Image, g As Graphics, wave(,) As Single)
        ' draw starts at 1 and is passed to every per-channel call as a drawing position counter.
        Dim draw As Byte = 1
        Dim channels As Byte = 0
        If Not useAdvanced Then
            ' In basic mode the number of drawn channels is the summary count, minus one when air
            ' is off. For example, "8" with AirOff true gives 7.
            channels = CByte(summary("Channels"))
            If Convert.ToBoolean(summary("AirOff")) Then
                channels -= 1
            End If
        Else
            getAdvancedChannels(channels)
        End If

        If Not useAdvanced Then
            ' Channel settings 1 to 10 are passed in order, so the user's channel order decides
            ' the vertical order in the thumbnail.
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel1, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel2, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel3, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel4, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel5, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel6, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel7, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel8, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel9, draw)
            drawThumbnailOrder(myImage, g, wave, channels, My.Settings.Channel10, draw)
        Else
            If CDbl(summary("Channels")) > 1 Then
                ' Advanced mode maps channels to wave columns: V→2, R→1, T→3, A→0, and for the
                ' second set V2→6, R2→5, T2→7, A2→8. Each channel is scaled to twice its stored
                ' peak, so a MaxV of 0.5 passes 1.0.
                If channel1Name.Length > 0 Then doThumbnailDraw(g, wave, 2, CSng(2 * summary("MaxV")), draw, myImage, channels, channel1Color, CInt(summary("VPointer")))
                If channel2Name.Length > 0 Then doThumbnailDraw(g, wave, 1, CSng(2 * summary("MaxR")), draw, myImage, channels, channel2Color, CInt(summary("RPointer")))
                If channel3Name.Length > 0 Then doThumbnailDraw(g, wave, 3, CSng(2 * summary("MaxT")), draw, myImage, channels, channel3Color, CInt(summary("TPointer")))
                If channel4Name.Length > 0 And Not Convert.ToBoolean(summary("AirOff")) Then doThumbnailDraw(g, wave, 0, CSng(2 * summary("MaxA")), draw, myImage, channels, channel4Color, CInt(summary("APointer")))
                If CDbl(summary("Channels")) > 4 Then
                    If channel5Name.Length > 0 Then doThumbnailDraw(g, wave, 6, CSng(2 * summary("MaxV2")), draw, myImage, channels, channel5Color, CInt(summary("VPointer2")))
                    If channel6Name.Length > 0 Then doThumbnailDraw(g, wave, 5, CSng(2 * summary("MaxR2")), draw, myImage, channels, channel6Color, CInt(summary("RPointer2")))
                    If channel7Name.Length > 0 Then doThumbnailDraw(g, wave, 7, CSng(2 * summary("MaxT2")), draw, myImage, channels, channel7Color, CInt(summary("TPointer2")))
                    If channel8Name.Length > 0 And Not Convert.ToBoolean(summary("AirOff")) Then doThumbnailDraw(g, wave, 8, CSng(2 * summary("MaxA2")), draw, myImage, channels, channel8Color, CInt(summary("APointer2")))
                End If
            Else
                ' With one channel, only the acoustic trace is drawn. For a 40-pixel-high
                ' thumbnail the position argument is 40 × 1 / 2 = 20 and the height argument is
                ' 20.
                drawChannel(g, wave, 0, CSng(2 * summary("MaxA")), myImage.Height * draw / 2, myImage.Width, myImage.Height / 2, channel4Color, CInt(summary("APointer")), 0, False)
            End If
        End If

    End Sub


End Class
