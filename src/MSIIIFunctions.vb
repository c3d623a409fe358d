''' <summary>
''' Decodes seismograph record files held as byte arrays. Summary readers find a tagged header
''' block, either a binary layout chosen by a version byte or an embedded XML summary, and fill a
''' dictionary of strings. Waveform, calibration and histogram readers then take Samples, Channels,
''' gains, resolution and AirOff from such a dictionary to size and scale their output. Several
''' readers read or write sharedVariables (summary, histogram, vs, hstHz, startCal, wave), so a
''' summary must be loaded before the data readers run. Sections are found by scanning for four-byte
''' tags, and multi-byte fields are little-endian.
''' </summary>
Public Class MSIIIFunctions

#Region "Custom Functions"
    ''' <summary>
    ''' Parses the binary header of a waveform record into a new dictionary. Field offsets are fixed
    ''' from the version byte up to the gains; after that a running index advances by amounts that
    ''' depend on the version. Returns Nothing when the header tag is absent or when any read fails,
    ''' for example an index error from a truncated array. Otherwise it returns the filled
    ''' dictionary, with PreTrigger fixed at 1024.
    ''' </summary>
    Public Shared Function getSummary(byteArray() As Byte) As Dictionary(Of String, String)

        ' *****************************************************************************************************
        '   This method reads the header block of the record, and retrieves the information from it
        ' *****************************************************************************************************

        Dim mySummary As New Dictionary(Of String, String) From {
            {"Channels", 4}
        }

        Try
            Dim mySummaryIndex As Int32 = -1
            Dim myVersion As Int32
            Dim myAWeighted, myAirOff As Boolean

            ' Scanning backward from the last position that still has four bytes means the last
            ' occurrence of the tag wins. The index then points at the version byte just past the
            ' tag.
            For q As Int32 = byteArray.GetUpperBound(0) - 3 To 0 Step -1
                If byteArray(q) = &H3C And byteArray(q + 1) = &H53 And byteArray(q + 2) = &H44 And byteArray(q + 3) = &HD Then
                    mySummaryIndex = q + 4
                    Exit For
                End If
            Next q

            ' -1 can only survive when no tag matched, because a match always yields an index of
            ' at least 4.
            If mySummaryIndex = -1 Then
                Return Nothing
            End If

            ' The version byte sits directly after the tag. It selects where the A-weighting flag
            ' is read, how gains are encoded and which optional blocks follow the peak fields.
            myVersion = byteArray(mySummaryIndex)

            mySummary.Add("Version", myVersion)

            ' Five bytes are turned into characters, joined and parsed with CInt, so they must be
            ' digit characters. Digits 0, 0, 4, 2, 7 store 427. Any other byte makes CInt throw,
            ' and the method returns Nothing.
            mySummary.Add("SN", CInt(ChrW(byteArray(mySummaryIndex + 1)) & ChrW(byteArray(mySummaryIndex + 2)) & ChrW(byteArray(mySummaryIndex + 3)) & ChrW(byteArray(mySummaryIndex + 4)) & ChrW(byteArray(mySummaryIndex + 5))))
            ' The value is a little-endian 16-bit count in hundredths. Low byte 0xB0 and high byte
            ' 0x04 give 1200, stored as 12.00 with the current culture's decimal separator.
            mySummary.Add("Voltage", ((256 * byteArray(mySummaryIndex + 7) + byteArray(mySummaryIndex + 6)) / 100).ToString("F2"))
            ' The event number is zero-padded to four digits, so 7 becomes 0007. Values above 9999
            ' keep all their digits.
            mySummary.Add("EventNumber", (256 * byteArray(mySummaryIndex + 9) + byteArray(mySummaryIndex + 8)).ToString("0000"))

            ' Bytes from offset 10 are month, day, year, hour, minute and second. The DateSerial
            ' and TimeSerial results are joined with a space in the current culture's default text
            ' form. Out-of-range values are rolled over by DateSerial and TimeSerial rather than
            ' rejected.
            mySummary.Add("RecordDate", DateSerial(byteArray(mySummaryIndex + 12), byteArray(mySummaryIndex + 10), byteArray(mySummaryIndex + 11)) & " " & TimeSerial(byteArray(mySummaryIndex + 13), byteArray(mySummaryIndex + 14), byteArray(mySummaryIndex + 15)))
            ' Duration, sample rate and seismic trigger are plain little-endian 16-bit words at
            ' offsets 16, 18 and 20. Samplerate is read back later for the frequency fields.
            mySummary.Add("Duration", 256 * byteArray(mySummaryIndex + 17) + byteArray(mySummaryIndex + 16))
            mySummary.Add("Samplerate", 256 * byteArray(mySummaryIndex + 19) + byteArray(mySummaryIndex + 18))
            mySummary.Add("SeisTrig", 256 * byteArray(mySummaryIndex + 21) + byteArray(mySummaryIndex + 20))

            ' The A-weighting flag byte moves with the version: offset 26 for versions 2 and 3,
            ' and offset 29 from version 4 on. Versions below 2 are never A-weighted.
            myAWeighted = False
            If myVersion > 1 And myVersion < 4 Then
                If byteArray(mySummaryIndex + 26) = 0 Then
                    myAWeighted = False
                Else
                    myAWeighted = True
                End If
            ElseIf myVersion >= 4 Then
                If byteArray(mySummaryIndex + 29) = 0 Then
                    myAWeighted = False
                Else
                    myAWeighted = True
                End If
            End If

            ' Stored as the text True or False, which Convert.ToBoolean reads back in the waveform
            ' and histogram readers.
            mySummary.Add("AWeighted", myAWeighted)

            mySummary.Add("AirTrig", 256 * byteArray(mySummaryIndex + 23) + byteArray(mySummaryIndex + 22))

            ' A zero byte at offset 24 sets AirOff; any other value clears it. Every data reader
            ' uses AirOff to decide whether acoustic words are present and how far to step through
            ' the data.
            myAirOff = False
            If byteArray(mySummaryIndex + 24) = 0 Then
                myAirOff = True
            Else
                myAirOff = False
            End If

            mySummary.Add("AirOff", myAirOff)

            ' Gains come either as one-byte codes (versions 1 to 3) or as single-precision floats
            ' (above 3). A version matching neither case adds no gain keys and leaves the running
            ' index on the version byte.
            Select Case myVersion
                Case 1, 2, 3
                    Dim mySeismicGain, myAcousticGain As Single

                    ' The byte at offset 25 is stored under AcousticGain. Codes 1, 2, 5, 10, 20
                    ' and 40 map to the listed values, and any other code passes through
                    ' unchanged, so 3 stays 3. When A-weighted, the value is forced to 120
                    ' whatever the code.
                    mySeismicGain = CInt(byteArray(mySummaryIndex + 25))

                    If Not myAWeighted Then
                        Select Case mySeismicGain
                            Case 1
                                mySeismicGain = 1.28
                            Case 2
                                mySeismicGain = 2.56
                            Case 5
                                mySeismicGain = 5.12
                            Case 10
                                mySeismicGain = 10.24
                            Case 20
                                mySeismicGain = 20.48
                            Case 40
                                mySeismicGain = 40.96
                        End Select
                    Else
                        mySeismicGain = 120
                    End If

                    mySummary.Add("AcousticGain", mySeismicGain)

                    ' The byte at offset 27 is stored under SeismicGain. It uses the same code
                    ' table with 80 added, and unlisted codes are kept as they are.
                    myAcousticGain = CInt(byteArray(mySummaryIndex + 27))

                    Select Case myAcousticGain
                        Case 1
                            myAcousticGain = 1.28
                        Case 2
                            myAcousticGain = 2.56
                        Case 5
                            myAcousticGain = 5.12
                        Case 10
                            myAcousticGain = 10.24
                        Case 20
                            myAcousticGain = 20.48
                        Case 40
                            myAcousticGain = 40.96
                        Case 80
                            myAcousticGain = 81.92
                    End Select

                    mySummary.Add("SeismicGain", myAcousticGain)

                    ' Moves the index so that the peak fields below start at offset 28 for
                    ' versions 1 to 3.
                    mySummaryIndex += 28

                Case Is > 3
                    Dim mySeismicGain, myAcousticGain As Single

                    ' BitConverter reads four bytes in the machine's byte order, which is
                    ' little-endian on common .NET platforms. The floats sit at offsets 25 and 30,
                    ' and the index then moves to offset 34.
                    mySeismicGain = BitConverter.ToSingle(byteArray, mySummaryIndex + 25)
                    mySummary.Add("AcousticGain", mySeismicGain)

                    myAcousticGain = BitConverter.ToSingle(byteArray, mySummaryIndex + 30)
                    mySummary.Add("SeismicGain", myAcousticGain)

                    mySummaryIndex += 34

            End Select

            ' From here the running index drives the layout: each peak is a little-endian 16-bit
            ' word, and the index advances by two after each one.
            mySummary.Add("MaxA", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 2

            mySummary.Add("MaxR", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 2

            mySummary.Add("MaxV", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 2

            mySummary.Add("MaxT", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 2

            ' The vector-sum peak is a 32-bit little-endian value built from four bytes with
            ' powers of two, so it is computed as a Double before being stored as text.
            mySummary.Add("MaxVS", Math.Pow(2, 24) * byteArray(mySummaryIndex + 3) + Math.Pow(2, 16) * byteArray(mySummaryIndex + 2) + 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 4

            ' Frequency is Samplerate divided by twice the stored count, with one decimal.
            ' Samplerate 1024 and a count of 100 give 1024 / 200 = 5.12, stored as 5.1. A zero
            ' count stores 0 instead of dividing.
            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 = 0 Then
                mySummary.Add("AHz", 0)
            Else
                ' Samplerate is parsed back from the dictionary's string with CDbl, so it must
                ' have been added above and must parse under the current culture.
                mySummary.Add("AHz", (CDbl(mySummary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            End If
            ' The index advances past each frequency word whether or not its count was zero,
            ' keeping the following fields aligned.
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 = 0 Then
                mySummary.Add("RHz", 0)
            Else
                mySummary.Add("RHz", (CDbl(mySummary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            End If
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 = 0 Then
                mySummary.Add("VHz", 0)
            Else
                mySummary.Add("VHz", (CDbl(mySummary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            End If
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 = 0 Then
                mySummary.Add("THz", 0)
            Else
                mySummary.Add("THz", (CDbl(mySummary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            End If
            mySummaryIndex += 2

            ' A CompressionType of 0 makes MSIIIWaveform read raw samples; any other value sends
            ' the data to decompressMSIII.
            mySummary.Add("CompressionType", byteArray(mySummaryIndex))
            mySummaryIndex += 1

            ' Versions above 2 carry a resolution byte. Older versions default to 16, which
            ' MSIIIWaveform maps to a zero offset of 32768 because only 12 selects 2048.
            If myVersion > 2 Then
                mySummary.Add("MSIIIResolution", byteArray(mySummaryIndex))
                mySummaryIndex += 1
            Else
                mySummary.Add("MSIIIResolution", 16)
            End If

            ' Calibration blocks exist only from version 3. Each holds month, day and a year
            ' offset from 2000, then a 16-bit sensor serial, first for seismic and then for air.
            ' Bytes 3, 15, 21 give 15 March 2021.
            If myVersion > 2 Then
                Dim myMonth, myDay, myYear As Byte

                myMonth = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myDay = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myYear = byteArray(mySummaryIndex)

                mySummary.Add("CalibrationDateSeis", DateSerial(2000 + myYear, myMonth, myDay))
                mySummaryIndex += 1

                mySummary.Add("CalibrationSNSeis", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
                mySummaryIndex += 2

                Dim myMonth2, myDay2, myYear2 As Byte

                myMonth2 = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myDay2 = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myYear2 = byteArray(mySummaryIndex)

                mySummary.Add("CalibrationDateAir", DateSerial(2000 + myYear2, myMonth2, myDay2))
                mySummaryIndex += 1

                mySummary.Add("CalibrationSNAir", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
                mySummaryIndex += 2
            End If

            ' Version 4 adds a float minimum acoustic level and one unit byte each for seismic and
            ' air. Older versions get MinAcoustic 50, which the A-weighted formulas in the data
            ' readers add to each acoustic value.
            If myVersion > 3 Then
                Dim myMinAcoustic As Single
                myMinAcoustic = BitConverter.ToSingle(byteArray, mySummaryIndex)
                mySummary.Add("MinAcoustic", myMinAcoustic)
                mySummaryIndex += 4

                mySummary.Add("SeisUnits", byteArray(mySummaryIndex))
                mySummaryIndex += 1

                mySummary.Add("AirUnits", byteArray(mySummaryIndex))
                mySummaryIndex += 1
            Else
                mySummary.Add("MinAcoustic", 50)
            End If

            ' userHeading adds RecordHeadings only when both heading tags are present. It must run
            ' once per dictionary, because a second Add with the same key would throw.
            userHeading(byteArray, mySummary)

            ' The comment tag is three bytes ending at q and is found scanning backward, so the
            ' last occurrence wins. Starting at 3 or above keeps q - 2 in range.
            For q As Int32 = byteArray.GetUpperBound(0) To 3 Step -1
                If byteArray(q - 2) = &H3C And byteArray(q - 1) = &H43 And byteArray(q) = &H44 Then
                    ' After q += 1, the first character is read at q + 1, so one byte after the
                    ' tag is skipped. Six rows of 21 contiguous bytes (126 in all) are converted
                    ' with Chr, each ending in CRLF. The array must extend 127 bytes past the
                    ' tag's last byte; otherwise the read throws and the whole summary is
                    ' discarded.
                    q += 1
                    Dim myComments As String = Nothing
                    For r As Int16 = 0 To 5
                        For s As Int16 = 1 To 21
                            myComments = myComments & Chr(byteArray(q + s + (21 * r)))
                        Next s
                        myComments &= Microsoft.VisualBasic.vbCrLf
                    Next r

                    mySummary.Add("RecordComments", myComments)

                    Exit For
                End If
            Next q

            ' Waveform headers get a fixed PreTrigger of 1024, while getHistogramSummary stores 0.
            mySummary.Add("PreTrigger", 1024)
        Catch ex As Exception
            ' Any failure, including index errors from a short header, is shown to the user and
            ' the partly filled dictionary is dropped.
            MessageBox.Show(ex.Message, "MSIIIFunctions.getSummary", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Return mySummary

    End Function

    ''' <summary>
    ''' Reads the binary header of a histogram record into sharedVariables.summary instead of
    ''' returning it. The dictionary is first replaced with an empty one, stays empty when the tag
    ''' is missing, and is set to Nothing on any error. Unlike getSummary's layout, it holds start
    ''' and end voltages and timestamps, an interval and a sample count. Every peak field is
    ''' followed by bytes that are skipped.
    ''' </summary>
    Public Shared Sub getHistogramSummary(byteArray() As Byte)

        ' *****************************************************************************************************
        '   This method reads the header block of the record, and retrieves the information from it
        ' *****************************************************************************************************

        sharedVariables.summary = New Dictionary(Of String, String)

        Try
            ' Zero is the not-found value here; a found tag always yields an index of at least 4,
            ' so the two cannot be confused.
            Dim mySummaryIndex As Int32 = 0

            For q As Int32 = byteArray.GetUpperBound(0) - 3 To 0 Step -1
                If byteArray(q) = &H3C And byteArray(q + 1) = &H53 And byteArray(q + 2) = &H44 And byteArray(q + 3) = &HD Then
                    mySummaryIndex = q + 4
                    Exit For
                End If
            Next q

            If mySummaryIndex = 0 Then
                Exit Sub
            End If

            Dim myVersion As Int32
            ' As in getSummary, the version byte directly after the tag chooses flag offsets, gain
            ' encoding and optional blocks.
            myVersion = byteArray(mySummaryIndex)

            sharedVariables.summary.Add("Channels", 4)
            ' Same five-digit serial rule as getSummary: non-digit bytes make CInt throw and the
            ' shared summary becomes Nothing.
            sharedVariables.summary.Add("SN", CInt(ChrW(byteArray(mySummaryIndex + 1)) & ChrW(byteArray(mySummaryIndex + 2)) & ChrW(byteArray(mySummaryIndex + 3)) & ChrW(byteArray(mySummaryIndex + 4)) & ChrW(byteArray(mySummaryIndex + 5))))

            ' Voltages are divided by 100 and stored without the two-decimal formatting used in
            ' getSummary, so 1200 becomes 12.
            sharedVariables.summary.Add("Voltage", (256 * byteArray(mySummaryIndex + 7) + byteArray(mySummaryIndex + 6)) / 100)
            sharedVariables.summary.Add("VoltageEnd", (256 * byteArray(mySummaryIndex + 9) + byteArray(mySummaryIndex + 8)) / 100)
            sharedVariables.summary.Add("EventNumber", (256 * byteArray(mySummaryIndex + 11) + byteArray(mySummaryIndex + 10)).ToString("0000"))

            ' Start and end timestamps are interleaved byte by byte: month at 12 and 13, day at 14
            ' and 15, year at 16 and 17, hour at 18 and 19, minute at 20 and 21, second at 22 and
            ' 23. The first of each pair belongs to the start. The time is always written as
            ' 24-hour HH:mm:ss text.
            sharedVariables.summary.Add("RecordDate", DateSerial(byteArray(mySummaryIndex + 16), byteArray(mySummaryIndex + 12), byteArray(mySummaryIndex + 14)) & " " & TimeSerial(byteArray(mySummaryIndex + 18), byteArray(mySummaryIndex + 20), byteArray(mySummaryIndex + 22)).ToString("HH:mm:ss"))
            sharedVariables.summary.Add("JobEndDateTime", DateSerial(byteArray(mySummaryIndex + 17), byteArray(mySummaryIndex + 13), byteArray(mySummaryIndex + 15)) & " " & TimeSerial(byteArray(mySummaryIndex + 19), byteArray(mySummaryIndex + 21), byteArray(mySummaryIndex + 23)).ToString("HH:mm:ss"))

            ' Interval is a single byte. MSIIIHistogram multiplies it by the row number to place
            ' each row in time, in seconds.
            sharedVariables.summary.Add("Interval", byteArray(mySummaryIndex + 24))
            ' The sample count is a 32-bit little-endian value plus one, so a stored 99 becomes
            ' 100. MSIIIHistogram uses it as the upper bound of its arrays.
            sharedVariables.summary.Add("Samples", (Math.Pow(2, 24) * byteArray(mySummaryIndex + 28) + Math.Pow(2, 16) * byteArray(mySummaryIndex + 27) + 256 * byteArray(mySummaryIndex + 26) + byteArray(mySummaryIndex + 25)) + 1)
            ' Samplerate is read back by the frequency fields below and by getHstHz through the
            ' shared summary.
            sharedVariables.summary.Add("Samplerate", 256 * byteArray(mySummaryIndex + 30) + byteArray(mySummaryIndex + 29))

            Dim myAWeighted As Boolean = False
            ' Same A-weighting rule as getSummary at offsets shifted by 7: 33 for versions 2 and
            ' 3, and 36 from version 4.
            If myVersion > 1 And myVersion < 4 Then
                If byteArray(mySummaryIndex + 33) > 0 Then
                    myAWeighted = True
                End If
            ElseIf myVersion >= 4 Then
                If byteArray(mySummaryIndex + 36) > 0 Then
                    myAWeighted = True
                End If
            End If
            sharedVariables.summary.Add("AWeighted", myAWeighted)

            Dim myAirOff As Boolean = False
            ' AirOff is set when byte 31 is zero, the same rule as getSummary at a different
            ' offset.
            If byteArray(mySummaryIndex + 31) = 0 Then
                myAirOff = True
            End If
            sharedVariables.summary.Add("AirOff", myAirOff)

            Select Case myVersion
                Case 1, 2, 3
                    Dim mySeismicGain, myAcousticGain As Single
                    ' Same code tables as getSummary, read from offsets 32 and 34. The first value
                    ' goes to AcousticGain and the second to SeismicGain, and the index then moves
                    ' to offset 35.
                    mySeismicGain = byteArray(mySummaryIndex + 32)
                    If Not myAWeighted Then
                        Select Case mySeismicGain
                            Case 1
                                mySeismicGain = 1.28
                            Case 2
                                mySeismicGain = 2.56
                            Case 5
                                mySeismicGain = 5.12
                            Case 10
                                mySeismicGain = 10.24
                            Case 20
                                mySeismicGain = 20.48
                            Case 40
                                mySeismicGain = 40.96
                        End Select
                    Else
                        mySeismicGain = 120
                    End If
                    sharedVariables.summary.Add("AcousticGain", mySeismicGain)

                    myAcousticGain = byteArray(mySummaryIndex + 34)
                    Select Case myAcousticGain
                        Case 1
                            myAcousticGain = 1.28
                        Case 2
                            myAcousticGain = 2.56
                        Case 5
                            myAcousticGain = 5.12
                        Case 10
                            myAcousticGain = 10.24
                        Case 20
                            myAcousticGain = 20.48
                        Case 40
                            myAcousticGain = 40.96
                        Case 80
                            myAcousticGain = 81.92
                    End Select
                    sharedVariables.summary.Add("SeismicGain", myAcousticGain)

                    mySummaryIndex += 35

                ' Versions above 3 read float gains.
                Case Is > 3
                    Dim mySeismicGain, myAcousticGain As Single
                    ' The floats are at offsets 32 and 37, and the index then moves to offset 41.
                    mySeismicGain = BitConverter.ToSingle(byteArray, mySummaryIndex + 32)
                    sharedVariables.summary.Add("AcousticGain", mySeismicGain)

                    myAcousticGain = BitConverter.ToSingle(byteArray, mySummaryIndex + 37)
                    sharedVariables.summary.Add("SeismicGain", myAcousticGain)

                    mySummaryIndex += 41
            End Select

            ' Each peak word is followed by four bytes this reader does not decode, hence the step
            ' of 6. The 32-bit vector sum is followed by four more, hence the step of 8.
            sharedVariables.summary.Add("MaxA", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 6

            sharedVariables.summary.Add("MaxR", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 6

            sharedVariables.summary.Add("MaxV", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 6

            sharedVariables.summary.Add("MaxT", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 6

            sharedVariables.summary.Add("MaxVS", Math.Pow(2, 24) * byteArray(mySummaryIndex + 3) + Math.Pow(2, 16) * byteArray(mySummaryIndex + 2) + 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
            mySummaryIndex += 8

            ' Same Samplerate / (2 × count) rule as getSummary, here tested as count greater than
            ' zero. A zero count stores 0.
            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 > 0 Then
                sharedVariables.summary.Add("AHz", (CDbl(sharedVariables.summary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            Else
                sharedVariables.summary.Add("AHz", 0)
            End If
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 > 0 Then
                sharedVariables.summary.Add("RHz", (CDbl(sharedVariables.summary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            Else
                sharedVariables.summary.Add("RHz", 0)
            End If
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 > 0 Then
                sharedVariables.summary.Add("VHz", (CDbl(sharedVariables.summary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            Else
                sharedVariables.summary.Add("VHz", 0)
            End If
            mySummaryIndex += 2

            If (256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2 > 0 Then
                sharedVariables.summary.Add("THz", (CDbl(sharedVariables.summary("Samplerate")) / ((256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex)) * 2)).ToString("F1"))
            Else
                sharedVariables.summary.Add("THz", 0)
            End If
            mySummaryIndex += 2

            ' No compression byte precedes the resolution byte in this layout, so this reader
            ' never sets CompressionType.
            If myVersion > 2 Then
                sharedVariables.summary.Add("MSIIIResolution", byteArray(mySummaryIndex))
                mySummaryIndex += 1
            Else
                sharedVariables.summary.Add("MSIIIResolution", 16)
            End If

            If myVersion > 2 Then
                Dim myMonth, myDay, myYear As Byte

                myMonth = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myDay = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myYear = byteArray(mySummaryIndex)

                ' Same calibration layout as getSummary: month, day, year offset from 2000, then a
                ' 16-bit serial, for seismic and then air.
                sharedVariables.summary.Add("CalibrationDateSeis", DateSerial(2000 + myYear, myMonth, myDay))
                mySummaryIndex += 1

                sharedVariables.summary.Add("CalibrationSNSeis", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
                mySummaryIndex += 2

                Dim myMonth2, myDay2, myYear2 As Byte

                myMonth2 = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myDay2 = byteArray(mySummaryIndex)
                mySummaryIndex += 1
                myYear2 = byteArray(mySummaryIndex)

                sharedVariables.summary.Add("CalibrationDateAir", DateSerial(2000 + myYear2, myMonth2, myDay2))
                mySummaryIndex += 1

                sharedVariables.summary.Add("CalibrationSNAir", 256 * byteArray(mySummaryIndex + 1) + byteArray(mySummaryIndex))
                mySummaryIndex += 2
            End If

            ' Only version 4 and above add MinAcoustic and the two unit bytes.
            If myVersion > 3 Then
                Dim myMinAcoustic As Single
                myMinAcoustic = BitConverter.ToSingle(byteArray, mySummaryIndex)
                sharedVariables.summary.Add("MinAcoustic", myMinAcoustic)
                mySummaryIndex += 4

                sharedVariables.summary.Add("SeisUnits", byteArray(mySummaryIndex))
                mySummaryIndex += 1

                sharedVariables.summary.Add("AirUnits", byteArray(mySummaryIndex))
                mySummaryIndex += 1
            End If

            ' userHeading receives the shared dictionary and adds RecordHeadings to it only when
            ' both heading tags exist.
            userHeading(byteArray, sharedVariables.summary)

            ' Same 126-byte, six-row comment block and skipped leading byte as in getSummary.
            For q As Int32 = byteArray.GetUpperBound(0) To 3 Step -1
                If byteArray(q - 2) = &H3C And byteArray(q - 1) = &H43 And byteArray(q) = &H44 Then
                    q += 1
                    Dim myComments As String = Nothing
                    For r As Int16 = 0 To 5
                        For s As Int16 = 1 To 21
                            myComments = myComments & Chr(byteArray(q + s + (21 * r)))
                        Next s
                        myComments &= Microsoft.VisualBasic.vbCrLf
                    Next r

                    sharedVariables.summary.Add("RecordComments", myComments)
                    Exit For
                End If
            Next q

            ' Histogram headers store PreTrigger 0, while the waveform summary readers store 1024.
            sharedVariables.summary.Add("PreTrigger", 0)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MSIIIFunctions.getHistogramSummary", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' This Sub returns nothing, so a Nothing shared summary is how a failure reaches
            ' callers.
            sharedVariables.summary = Nothing
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Extracts the bytes between an opening heading tag and a closing heading tag and adds them
    ''' under RecordHeadings. The opening tag is the first found scanning forward, and the closing
    ''' tag is searched only from just after it, so r - q is never negative. If either tag is
    ''' missing, the dictionary is left unchanged.
    ''' </summary>
    Private Shared Sub userHeading(byteArray() As Byte, ByRef summary As Dictionary(Of String, String))
        Dim q As Int32 = -1
        Dim r As Int32 = -1

        For s As Int32 = 0 To byteArray.GetUpperBound(0) - 3
            If byteArray(s) = &H3C And byteArray(s + 1) = &H55 And byteArray(s + 2) = &H48 And byteArray(s + 3) = &HD Then
                q = s + 4
                Exit For
            End If
        Next s

        If q >= 0 Then
            For s As Int32 = q To byteArray.GetUpperBound(0) - 3
                If byteArray(s) = &H55 And byteArray(s + 1) = &H48 And byteArray(s + 2) = &H3E And byteArray(s + 3) = &HD Then
                    r = s
                    Exit For
                End If
            Next s
        End If

        If q >= 0 And r >= 0 Then
            ' Code page 28591 (Latin-1) maps each byte to the character with the same code, so
            ' every byte decodes to exactly one character.
            summary.Add("RecordHeadings", System.Text.Encoding.GetEncoding(28591).GetString(byteArray, q, r - q))
        End If
    End Sub

    ''' <summary>
    ''' Builds the summary for records that embed an XML summary document, using the same keys as
    ''' the binary readers. The text from the last XML declaration to the last closing Summary tag
    ''' is loaded, and elements are copied into the dictionary. Channel, calibration, GPS and
    ''' comment elements are optional. The start fields and securityCode are required, and a missing
    ''' one raises a null-reference error that ends in Nothing.
    ''' </summary>
    Public Shared Function getProSummary(byteArray() As Byte) As Dictionary(Of String, String)

        Dim mySummary As New Dictionary(Of String, String)

        Try
            ' Decoding the whole array as Latin-1 keeps string positions equal to byte positions,
            ' so the XML can be located by text search even inside binary data.
            Dim myByteString As String = System.Text.Encoding.GetEncoding(28591).GetString(byteArray)
            ' InStrRev is 1-based and returns 0 when the text is not found, so subtracting 1 gives
            ' a 0-based index, or -1 for a missing declaration.
            Dim myXMLBegin As Int32 = InStrRev(myByteString, "<?xml") - 1
            If myXMLBegin < 0 Then
                Return Nothing
            End If
            ' Adding 9 to the 1-based position of the ten-character closing tag gives the 0-based
            ' index just past it. A tag at position 101 (index 100) gives 110, which serves as the
            ' exclusive end for Substring.
            Dim myXMLEnd As Int32 = InStrRev(myByteString, "</Summary>") + 9
            If myXMLEnd < 0 Then
                Return Nothing
            End If

            Dim myActualXML As String = myByteString.Substring(myXMLBegin, myXMLEnd - myXMLBegin)
            ' A summary containing BUSY returns an empty dictionary rather than Nothing.
            If myActualXML.Contains("BUSY") Then
                Return mySummary
            End If

            ' XML numbers use a dot, and several values are later parsed with CDbl under the
            ' current culture. The dot is therefore replaced by that culture's decimal separator,
            ' so 1.5 becomes 1,5 where the separator is a comma.
            Dim myCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
            Dim myDecimalSeparator As String = myCultureInfo.NumberFormat.NumberDecimalSeparator

            Dim mySummary_XML As New System.Xml.XmlDocument
            ' LoadXml throws on malformed XML, which ends in the catch block and a Nothing result.
            mySummary_XML.LoadXml(myActualXML)

            ' A Seismograph value containing Pro selects the Pro header and absolute-sample
            ' layouts in decompressMSIII.
            mySummary.Add("Seismograph", "Mini-Seis III Pro")

            Dim myYear, myMonth, myDay, myHour, myMinute, mySecond As String
            Dim myChannels As Int32

            ' Version and Type are kept as element text. MSIIIHistogram later parses Version with
            ' CInt, and MSIIICal compares Type with Cal.
            mySummary.Add("Version", mySummary_XML.SelectSingleNode("/Summary/version").InnerText)
            mySummary.Add("Type", mySummary_XML.SelectSingleNode("/Summary/recordType").InnerText)
            mySummary.Add("SN", mySummary_XML.SelectSingleNode("/Summary/serialNumber").InnerText)
            mySummary.Add("Voltage", mySummary_XML.SelectSingleNode("/Summary/startVolts").InnerText)
            mySummary.Add("EventNumber", mySummary_XML.SelectSingleNode("/Summary/eventNumber").InnerText)

            myYear = mySummary_XML.SelectSingleNode("/Summary/startDate/year").InnerText
            myMonth = mySummary_XML.SelectSingleNode("/Summary/startDate/month").InnerText
            myDay = mySummary_XML.SelectSingleNode("/Summary/startDate/day").InnerText
            myHour = mySummary_XML.SelectSingleNode("/Summary/startDate/hour").InnerText
            myMinute = mySummary_XML.SelectSingleNode("/Summary/startDate/min").InnerText
            mySecond = mySummary_XML.SelectSingleNode("/Summary/startDate/sec").InnerText

            ' Waveform and Cal records have one timestamp, so JobEndDateTime copies RecordDate,
            ' and Interval and VoltageEnd are empty strings. Every other record type is read as a
            ' histogram with start and end times.
            If mySummary("Type") = "Waveform" Or mySummary("Type") = "Cal" Then
                ' DateSerial and TimeSerial convert the element text implicitly, so each value
                ' must be an integer string.
                mySummary.Add("RecordDate", DateSerial(myYear, myMonth, myDay) & " " & TimeSerial(myHour, myMinute, mySecond))
                mySummary.Add("Duration", mySummary_XML.SelectSingleNode("/Summary/wfDurationSec").InnerText)
                mySummary.Add("Samples", mySummary_XML.SelectSingleNode("/Summary/numSamples").InnerText)
                mySummary.Add("Interval", "")
                mySummary.Add("VoltageEnd", "")
                mySummary.Add("JobEndDateTime", mySummary("RecordDate"))

            Else
                Dim myActualSamples As Int32 = 0

                ' Histogram-type records take numPeriods as the sample count; the recomputation
                ' below may replace it.
                mySummary.Add("Samples", mySummary_XML.SelectSingleNode("/Summary/numPeriods").InnerText)
                mySummary.Add("VoltageEnd", mySummary_XML.SelectSingleNode("/Summary/endVolts").InnerText)
                mySummary.Add("RecordDate", DateSerial(myYear, myMonth, myDay) & " " & TimeSerial(myHour, myMinute, mySecond))

                ' The start values were already used for RecordDate, so the same variables are
                ' reused for the end date.
                myYear = mySummary_XML.SelectSingleNode("/Summary/endDate/year").InnerText
                myMonth = mySummary_XML.SelectSingleNode("/Summary/endDate/month").InnerText
                myDay = mySummary_XML.SelectSingleNode("/Summary/endDate/day").InnerText
                myHour = mySummary_XML.SelectSingleNode("/Summary/endDate/hour").InnerText
                myMinute = mySummary_XML.SelectSingleNode("/Summary/endDate/min").InnerText
                mySecond = mySummary_XML.SelectSingleNode("/Summary/endDate/sec").InnerText

                mySummary.Add("JobEndDateTime", DateSerial(myYear, myMonth, myDay) & " " & TimeSerial(myHour, myMinute, mySecond))

                mySummary.Add("Interval", mySummary_XML.SelectSingleNode("/Summary/hiPeriodSec").InnerText)

                ' The sample count is recomputed as elapsed seconds divided by the interval, and
                ' it replaces numPeriods when they differ. Start 10:00:00, end 11:00:00 and
                ' interval 60 give 3600 / 60 = 60. The Double quotient is rounded into an Int32,
                ' and an interval of 0 makes that conversion fail, which ends in Nothing.
                myActualSamples = DateDiff(DateInterval.Second, CDate(mySummary("RecordDate")), CDate(mySummary("JobEndDateTime"))) / CInt(mySummary("Interval"))
                If myActualSamples <> CDbl(mySummary("Samples")) Then
                    mySummary("Samples") = myActualSamples
                End If
            End If

            ' Samplerate, seismic trigger and units are read for every record type, so these
            ' elements are required.
            mySummary.Add("Samplerate", mySummary_XML.SelectSingleNode("/Summary/sampleRate").InnerText)
            mySummary.Add("SeisTrig", mySummary_XML.SelectSingleNode("/Summary/seisConfig/trigLvl").InnerText)
            mySummary.Add("SeisUnits", mySummary_XML.SelectSingleNode("/Summary/seisConfig/unit").InnerText)
            ' Any unit text other than ips is shown as mm/s.
            If mySummary("SeisUnits") = "ips" Then
                mySummary("SeisUnits") = "in/s"
            Else
                mySummary("SeisUnits") = "mm/s"
            End If
            mySummary.Add("SeismicGain", mySummary_XML.SelectSingleNode("/Summary/seisConfig/maxScale").InnerText)
            mySummary("SeismicGain") = mySummary("SeismicGain").Replace(".", myDecimalSeparator)

            ' Channel counting starts at 0. A missing acousticConfig adds one in its place, and
            ' each channel element present adds one more.
            myChannels = 0

            ' AirOff comes from whether an acousticConfig element exists, not from a flag value.
            ' The acoustic gain, level and trigger keys exist only when it does.
            If Not mySummary_XML.SelectSingleNode("/Summary/acousticConfig") Is Nothing Then
                ' AWeighted is stored as the text True or False so Convert.ToBoolean can read it.
                ' Any aWeighted text other than 0 counts as weighted.
                If mySummary_XML.SelectSingleNode("/Summary/acousticConfig/aWeighted").InnerText = "0" Then
                    mySummary.Add("AWeighted", "False")
                Else
                    mySummary.Add("AWeighted", "True")
                End If
                mySummary.Add("AirTrig", mySummary_XML.SelectSingleNode("/Summary/acousticConfig/trigLvl").InnerText)
                mySummary.Add("AirUnits", mySummary_XML.SelectSingleNode("/Summary/acousticConfig/unit").InnerText)
                mySummary.Add("AcousticGain", mySummary_XML.SelectSingleNode("/Summary/acousticConfig/maxScale").InnerText)
                mySummary("AcousticGain") = mySummary("AcousticGain").Replace(".", myDecimalSeparator)
                mySummary.Add("MinAcoustic", mySummary_XML.SelectSingleNode("/Summary/acousticConfig/minScale").InnerText)
                mySummary.Add("AirOff", "False")

                If Not mySummary_XML.SelectSingleNode("/Summary/acousticConfig/calTarget") Is Nothing Then
                    mySummary.Add("AirCalTarget", mySummary_XML.SelectSingleNode("/Summary/acousticConfig/calTarget").InnerText)
                End If
            Else
                mySummary.Add("AirOff", "True")
                mySummary.Add("AWeighted", "False")
                myChannels += 1
            End If

            ' The eight channel elements map to key sets in the fixed order vertical, radial,
            ' transverse and acoustic, and then the same four with a 2 suffix.
            If Not mySummary_XML.SelectSingleNode("/Summary/channel1") Is Nothing Then
                addKVPVertical(mySummary_XML, "/Summary/channel1/", mySummary)
                ' VHz exists only after addKVPVertical has run, so each separator replacement must
                ' stay inside its own block.
                mySummary("VHz") = mySummary("VHz").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel2") Is Nothing Then
                addKVPRadial(mySummary_XML, "/Summary/channel2/", mySummary)
                mySummary("RHz") = mySummary("RHz").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel3") Is Nothing Then
                addKVPTransverse(mySummary_XML, "/Summary/channel3/", mySummary)
                mySummary("THz") = mySummary("THz").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel4") Is Nothing Then
                addKVPAcoustic(mySummary_XML, "/Summary/channel4/", mySummary)
                mySummary("AHz") = mySummary("AHz").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/vectorSum1") Is Nothing Then
                mySummary.Add("MaxVS", mySummary_XML.SelectSingleNode("/Summary/vectorSum1").InnerText)
                mySummary("MaxVS") = mySummary("MaxVS").Replace(".", myDecimalSeparator)
                ' VSPointer is added as 0 whether or not a vector-sum element exists.
                mySummary.Add("VSPointer", 0)
            Else
                mySummary.Add("VSPointer", 0)
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel5") Is Nothing Then
                addKVPVertical2(mySummary_XML, "/Summary/channel5/", mySummary)
                mySummary("VHz2") = mySummary("VHz2").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel6") Is Nothing Then
                addKVPRadial2(mySummary_XML, "/Summary/channel6/", mySummary)
                mySummary("RHz2") = mySummary("RHz2").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel7") Is Nothing Then
                addKVPTransverse2(mySummary_XML, "/Summary/channel7/", mySummary)
                mySummary("THz2") = mySummary("THz2").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/channel8") Is Nothing Then
                addKVPAcoustic2(mySummary_XML, "/Summary/channel8/", mySummary)
                mySummary("AHz2") = mySummary("AHz2").Replace(".", myDecimalSeparator)
                myChannels += 1
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/seisConfig/calTarget") Is Nothing Then
                mySummary.Add("SeisCalTarget", mySummary_XML.SelectSingleNode("/Summary/seisConfig/calTarget").InnerText)
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/vectorSum2") Is Nothing Then
                mySummary.Add("MaxVS2", mySummary_XML.SelectSingleNode("/Summary/vectorSum2").InnerText)
                mySummary("MaxVS2") = mySummary("MaxVS2").Replace(".", myDecimalSeparator)
                mySummary.Add("VSPointer2", 0)
            Else
                mySummary.Add("VSPointer2", 0)
            End If

            ' A count of 7 is stored as 8. For example, no acousticConfig (1) plus channels 1 to 3
            ' and 5 to 7 (6) gives 7, which becomes 8.
            If myChannels = 7 Then
                myChannels = 8
            End If

            mySummary.Add("Channels", myChannels)

            ' A missing resolution defaults to 16, like older binary headers, and a missing
            ' compression flag defaults to 0.
            If Not mySummary_XML.SelectSingleNode("/Summary/resolution") Is Nothing Then
                mySummary.Add("MSIIIResolution", mySummary_XML.SelectSingleNode("/Summary/resolution").InnerText)
            Else
                mySummary.Add("MSIIIResolution", 16)
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/compressed") Is Nothing Then
                mySummary.Add("CompressionType", mySummary_XML.SelectSingleNode("/Summary/compressed").InnerText)
            Else
                mySummary.Add("CompressionType", 0)
            End If

            ' XML calibration dates carry a full year, unlike the binary headers, which add 2000
            ' to a one-byte value.
            If Not mySummary_XML.SelectSingleNode("/Summary/seisCal1") Is Nothing Then
                mySummary.Add("CalibrationSNSeis", mySummary_XML.SelectSingleNode("/Summary/seisCal1/sensorSerNum").InnerText)

                myYear = mySummary_XML.SelectSingleNode("/Summary/seisCal1/year").InnerText
                myMonth = mySummary_XML.SelectSingleNode("/Summary/seisCal1/month").InnerText
                myDay = mySummary_XML.SelectSingleNode("/Summary/seisCal1/day").InnerText
                mySummary.Add("CalibrationDateSeis", DateSerial(myYear, myMonth, myDay))
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/airCal1") Is Nothing Then
                mySummary.Add("CalibrationSNAir", mySummary_XML.SelectSingleNode("/Summary/airCal1/sensorSerNum").InnerText)

                myYear = mySummary_XML.SelectSingleNode("/Summary/airCal1/year").InnerText
                myMonth = mySummary_XML.SelectSingleNode("/Summary/airCal1/month").InnerText
                myDay = mySummary_XML.SelectSingleNode("/Summary/airCal1/day").InnerText
                mySummary.Add("CalibrationDateAir", DateSerial(myYear, myMonth, myDay))

            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/seisCal2") Is Nothing Then
                mySummary.Add("CalibrationSNSeis2", mySummary_XML.SelectSingleNode("/Summary/seisCal2/sensorSerNum").InnerText)

                myYear = mySummary_XML.SelectSingleNode("/Summary/seisCal2/year").InnerText
                myMonth = mySummary_XML.SelectSingleNode("/Summary/seisCal2/month").InnerText
                myDay = mySummary_XML.SelectSingleNode("/Summary/seisCal2/day").InnerText
                mySummary.Add("CalibrationDateSeis2", DateSerial(myYear, myMonth, myDay))

            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/airCal2") Is Nothing Then
                mySummary.Add("CalibrationSNAir2", mySummary_XML.SelectSingleNode("/Summary/airCal2/sensorSerNum").InnerText)

                myYear = mySummary_XML.SelectSingleNode("/Summary/airCal2/year").InnerText
                myMonth = mySummary_XML.SelectSingleNode("/Summary/airCal2/month").InnerText
                myDay = mySummary_XML.SelectSingleNode("/Summary/airCal2/day").InnerText
                mySummary.Add("CalibrationDateAir2", DateSerial(myYear, myMonth, myDay))
            End If

            If Not mySummary_XML.SelectSingleNode("/Summary/comment") Is Nothing Then
                mySummary.Add("RecordComments", mySummary_XML.SelectSingleNode("/Summary/comment").InnerText)
            End If

            Dim mySecurityCode As Int32

            ' securityCode is required and must parse as an Int32. A missing element or
            ' non-numeric text ends in Nothing.
            mySecurityCode = mySummary_XML.SelectSingleNode("/Summary/securityCode").InnerText
            mySummary.Add("SecurityCode", mySecurityCode)

            ' Longitude and offset are read only when latitude exists, and they must then be
            ' present too.
            If Not mySummary_XML.SelectSingleNode("/Summary/gps/latitude") Is Nothing Then
                mySummary.Add("GPSLatitude", mySummary_XML.SelectSingleNode("/Summary/gps/latitude").InnerText)
                mySummary.Add("GPSLongitude", mySummary_XML.SelectSingleNode("/Summary/gps/longitude").InnerText)
                mySummary.Add("GPSOffset", mySummary_XML.SelectSingleNode("/Summary/gps/offset").InnerText)
            End If


            ' userHeading scans the raw bytes rather than the XML, so it can run after all XML
            ' fields are in.
            mySummary.Add("PreTrigger", 1024)

            userHeading(byteArray, mySummary)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MSIIIFunctions.getProSummary", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Return mySummary

    End Function

    ''' <summary>
    ''' Each addKVP helper copies the peak and freqHz child texts of one channel element under its
    ''' own key set and adds a pointer of 0. The node argument must end with a slash because the
    ''' child name is appended directly. Calling a helper twice on the same dictionary would throw
    ''' on the duplicate key.
    ''' </summary>
    Private Shared Sub addKVPAcoustic(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxA", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("APointer", 0)
        summary.Add("AHz", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPRadial(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxR", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("RPointer", 0)
        summary.Add("RHz", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPVertical(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxV", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("VPointer", 0)
        summary.Add("VHz", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPTransverse(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxT", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("TPointer", 0)
        summary.Add("THz", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    ''' <summary>
    ''' The 2 variants write MaxA2, MaxR2 and similar keys. MSIIIHistogram and MSIIIStartCal test
    ''' whether MaxR2 exists to decide whether to read the second set of four rows.
    ''' </summary>
    Private Shared Sub addKVPAcoustic2(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxA2", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("APointer2", 0)
        summary.Add("AHz2", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPRadial2(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxR2", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("RPointer2", 0)
        summary.Add("RHz2", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPVertical2(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxV2", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("VPointer2", 0)
        summary.Add("VHz2", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    Private Shared Sub addKVPTransverse2(doc As System.Xml.XmlDocument, node As String, ByRef summary As Dictionary(Of String, String))
        summary.Add("MaxT2", doc.SelectSingleNode(node + "peak").InnerText)
        summary.Add("TPointer2", 0)
        summary.Add("THz2", doc.SelectSingleNode(node + "freqHz").InnerText)
    End Sub

    ''' <summary>
    ''' Sets each named channel's scale to its range divided by the resolution passed in, so a range
    ''' of 10 at 32768 gives about 0.000305 per count. Channels with an empty name keep their
    ''' previous scale, as do channels 4 and 8 while AirOff is true. AirOff is read from the summary
    ''' dictionary, so one must be loaded first.
    ''' </summary>
    Private Shared Sub getChannelScales(resolution As Integer)
        If channel1Name.Length > 0 Then
            channel1Scale = channel1Range / resolution
        End If


        If channel2Name.Length > 0 Then
            channel2Scale = channel2Range / resolution
        End If


        If channel3Name.Length > 0 Then
            channel3Scale = channel3Range / resolution
        End If

        If channel4Name.Length > 0 And Convert.ToBoolean(summary.Item("AirOff")) = False Then
            channel4Scale = channel4Range / resolution
        End If


        If channel5Name.Length > 0 Then
            channel5Scale = channel5Range / resolution
        End If


        If channel6Name.Length > 0 Then
            channel6Scale = channel6Range / resolution
        End If


        If channel7Name.Length > 0 Then
            channel7Scale = channel7Range / resolution
        End If


        If channel8Name.Length > 0 And Convert.ToBoolean(summary.Item("AirOff")) = False Then
            channel8Scale = channel8Range / resolution
        End If

    End Sub

    ''' <summary>
    ''' Turns a waveform record's sample block into a Single array indexed by row and sample number.
    ''' Uncompressed blocks are read here as 16-bit offset-binary words; compressed blocks are found
    ''' with a different tag pair and handed to decompressMSIII. Channel count, sample count,
    ''' resolution, gains and AirOff come from the summary argument. Returns Nothing for a Nothing
    ''' summary or on any failure.
    ''' </summary>
    Public Shared Function MSIIIWaveform(byteArray() As Byte, summary As Dictionary(Of String, String)) As Single(,)
        Dim mySeismicGain, myAcousticGain As Single

        Try
            If Not summary Is Nothing Then
                Dim myResolution As Int32

                ' The zero point is 2 to the power of bits minus one: 2048 for 12-bit data and
                ' 32768 otherwise. Subtracting it turns an unsigned word into a signed count.
                If summary("MSIIIResolution") = 12 Then
                    myResolution = 2048
                Else
                    myResolution = 32768
                End If

                If ReviewAnalyze.useAdvanced Then
                    getChannelScales(myResolution)
                End If

                ' Rejects a header sample count too large for the record before the array is
                ' allocated.
                If Not sampleCountFits(CDbl(summary.Item("Samples")), byteArray) Then
                    Throw New Exception("Sample count exceeds record size")
                End If

                ' Dimensions are upper bounds, so Channels + 1 rows and Samples + 1 columns are
                ' allocated. Rows are filled in the fixed order 2, 1, 3, 0 and then 6, 5, 7, 4,
                ' not in file order.
                Dim myWave(summary.Item("Channels"), summary.Item("Samples")) As Single
                Dim myWaveIndex, myEndIndex As Int32

                myWaveIndex = -1
                myEndIndex = -1

                If CDbl(summary("CompressionType")) = 0 Then

                    ' Gains are per count of the zero offset. SeismicGain 10.24 at 32768 gives
                    ' 0.0003125, so a raw 33024 (256 above zero) becomes 0.08. With AirOff true,
                    ' the acoustic gain stays 1.
                    mySeismicGain = CDbl(summary("SeismicGain")) / myResolution
                    myAcousticGain = 1
                    If Convert.ToBoolean(summary("AirOff")) = False Then
                        myAcousticGain = CDbl(summary("AcousticGain")) / myResolution
                    End If

                    ' The start tag is searched forward and the end tag backward. A missing start
                    ' tag leaves -1, and the first read throws, so the method returns Nothing.
                    For q As Int32 = 0 To byteArray.GetUpperBound(0) - 3
                        If byteArray(q) = &H3C And byteArray(q + 1) = &H45 And byteArray(q + 2) = &H44 And byteArray(q + 3) = &HD Then
                            myWaveIndex = q + 4
                            Exit For
                        End If
                    Next q

                    ' myEndIndex is set to the byte just before the end tag, which is the last
                    ' byte of sample data.
                    For q As Int32 = byteArray.GetUpperBound(0) To 3 Step -1
                        If byteArray(q) = &HD And byteArray(q - 1) = &H3E And byteArray(q - 2) = &H44 And byteArray(q - 3) = &H45 Then
                            myEndIndex = q - 4
                            Exit For
                        End If
                    Next q

                    ' The loop runs at most to the sample count. With an end tag present, it can
                    ' stop earlier through the check at the bottom.
                    For q As Int32 = 0 To summary.Item("Samples")

                        If Not ReviewAnalyze.useAdvanced Then
                            If CDbl(summary("Channels")) > 1 Then

                                ' In the standard layout, each sample has three seismic words for
                                ' rows 2, 1 and 3, then an acoustic word only when air is on. With
                                ' more than four channels, three more seismic words and an
                                ' optional acoustic word follow. The index moves before each word,
                                ' so an absent acoustic word consumes nothing.
                                myWave(2, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain : myWaveIndex += 2
                                myWave(1, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain : myWaveIndex += 2
                                myWave(3, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain

                                If Convert.ToBoolean(summary("AirOff")) = False Then
                                    myWaveIndex += 2
                                    If Not Convert.ToBoolean(summary("AWeighted")) Then
                                        myWave(0, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * myAcousticGain
                                    Else
                                        ' A-weighted acoustic words are unsigned levels:
                                        ' MinAcoustic plus raw × 70 / full scale, where full scale
                                        ' is 4095 for 12-bit data and 65535 otherwise. MinAcoustic
                                        ' is read from sharedVariables.summary, not the summary
                                        ' argument, so both must describe this record.
                                        Dim myFullScale As Int32 = 65535
                                        If summary("MSIIIResolution") = 12 Then
                                            myFullScale = 4095
                                        End If
                                        myWave(0, q) = sharedVariables.summary("MinAcoustic") + (byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) * 70 / myFullScale
                                    End If
                                End If

                                If CDbl(summary("Channels")) > 4 Then
                                    myWaveIndex += 2
                                    myWave(6, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain : myWaveIndex += 2
                                    myWave(5, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain : myWaveIndex += 2
                                    myWave(7, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * mySeismicGain

                                    If Convert.ToBoolean(summary("AirOff")) = False Then
                                        myWaveIndex += 2
                                        myWave(4, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * myAcousticGain
                                    End If
                                End If

                                ' Steps past the last word read for this sample. The final word of
                                ' each group is read before its increment.
                                myWaveIndex += 2
                            Else

                                ' A single-channel record holds only acoustic-row samples, one
                                ' word each.
                                myWave(0, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * myAcousticGain : myWaveIndex += 2
                            End If
                        Else
                            If CDbl(summary("Channels")) > 1 Then

                                ' The advanced layout always steps four words per sample (eight
                                ' with more than four channels) and scales by the shared
                                ' per-channel scales. The index advances even for unnamed channels
                                ' and past the acoustic word regardless of AirOff, so later words
                                ' stay aligned. AirOff is read from sharedVariables.summary here.
                                If channel1Name.Length > 0 Then
                                    myWave(2, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel1Scale
                                End If
                                myWaveIndex += 2

                                If channel2Name.Length > 0 Then
                                    myWave(1, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel2Scale
                                End If
                                myWaveIndex += 2

                                If channel3Name.Length > 0 Then
                                    myWave(3, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel3Scale
                                End If
                                myWaveIndex += 2

                                If channel4Name.Length > 0 And Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                                    myWave(0, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel4Scale
                                End If
                                myWaveIndex += 2

                                If CDbl(summary("Channels")) > 4 Then
                                    If channel5Name.Length > 0 Then
                                        myWave(6, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel5Scale
                                    End If
                                    myWaveIndex += 2

                                    If channel6Name.Length > 0 Then
                                        myWave(5, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel6Scale
                                    End If
                                    myWaveIndex += 2

                                    If channel7Name.Length > 0 Then
                                        myWave(7, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel7Scale
                                    End If
                                    myWaveIndex += 2

                                    If channel8Name.Length > 0 And Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                                        myWave(4, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel8Scale
                                    End If
                                    myWaveIndex += 2

                                End If

                            Else
                                ' Single-channel advanced samples are scaled with channel 4's
                                ' scale.
                                myWave(0, q) = ((byteArray(myWaveIndex) + 256 * byteArray(myWaveIndex + 1)) - myResolution) * channel4Scale
                                myWaveIndex += 2
                            End If
                        End If

                        ' The end index is used only when a tag was found: reading stops once the
                        ' next word's position plus 2 passes the last data byte. Without an end
                        ' tag, the loop ends at the sample count.
                        If myEndIndex > 0 Then
                            If myWaveIndex + 2 > myEndIndex Then
                                Exit For
                            End If
                        Else
                            If q = summary.Item("Samples") Then
                                Exit For
                            End If
                        End If

                    Next q

                Else
                    ' Compressed data has its own start and end tags. Only the start position is
                    ' passed on, and decompressMSIII stops by column count or array length.
                    For q As Int32 = 0 To byteArray.GetUpperBound(0) - 3
                        If byteArray(q) = &H3C And byteArray(q + 1) = &H45 And byteArray(q + 2) = &H43 And byteArray(q + 3) = &HD Then
                            myWaveIndex = q + 4
                            Exit For
                        End If
                    Next q

                    For q As Int32 = byteArray.GetUpperBound(0) To 3 Step -1
                        If byteArray(q) = &HD And byteArray(q - 1) = &H3E And byteArray(q - 2) = &H43 And byteArray(q - 3) = &H45 Then
                            myEndIndex = q - 4
                            Exit For
                        End If
                    Next q

                    ' If the compressed start tag is missing, the array is returned with all
                    ' zeros.
                    If myWaveIndex >= 0 Then
                        decompressMSIII(byteArray, myWaveIndex, myWave, myResolution, summary)
                    End If

                End If

                Return myWave

            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MSIIIFunctions.MSIIIWaveform", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Decodes compressed data as a run of blocks. Each block has a header word (two for Pro
    ''' records with more than four channels) holding one four-bit delta width per row. One absolute
    ''' 16-bit sample per row follows, then 64 packed deltas per row decoded by decompressChannel.
    ''' waveIndex holds each row's current column, and each block's absolute sample lands on the
    ''' column the previous block's last delta filled.
    ''' </summary>
    Private Shared Sub decompressMSIII(dataArray() As Byte, dataIndex As Int32, ByRef Wave(,) As Single, resolution As Int32, summary As Dictionary(Of String, String))
        Dim mySeismicGain, myAcousticGain As Single

        ' Gains are computed as in MSIIIWaveform, as gain per count of the zero offset.
        mySeismicGain = CDbl(summary("SeismicGain")) / resolution

        myAcousticGain = 1
        If Convert.ToBoolean(summary("AirOff")) = False Then
            myAcousticGain = CDbl(summary("AcousticGain")) / resolution
        End If

        ' Eight widths and column indices, one per row. Rows 4 to 7 are used only for Pro records
        ' with more than four channels.
        Dim bitsNeeded(0 To 7) As Byte
        Dim waveIndex(0 To 7) As Int32
        Dim bResult As Boolean = False

        waveIndex(0) = 0
        waveIndex(1) = 0
        waveIndex(2) = 0
        waveIndex(3) = 0

        Do
            Dim myTempValue As String = ""

            ' Multi-channel headers are a little-endian word formatted as four hex digits, so
            ' bytes 0x34, 0x12 give 1234. Single-channel headers are one byte formatted by Hex
            ' without a leading zero. With fewer than two bytes left, decoding ends.
            If dataIndex + 1 < dataArray.Length Then
                If CDbl(summary("Channels")) > 1 Then
                    myTempValue = Format(CInt(dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)), "X4")
                Else
                    myTempValue = Hex(dataArray(dataIndex))
                End If
            Else
                Exit Do
            End If

            ' Nibble order depends on the layout. For the Pro header 1234, the widths become row 0
            ' = 1, row 3 = 2, row 1 = 3 and row 2 = 4. In the other layout the same word gives row
            ' 2 = 1, row 1 = 2, row 3 = 3 and row 0 = 4.
            If summary("Seismograph").Contains("Pro") And CDbl(summary("Channels")) > 1 Then
                bitsNeeded(0) = CInt("&H" & Mid(myTempValue, 1, 1))
                bitsNeeded(3) = CInt("&H" & Mid(myTempValue, 2, 1))
                bitsNeeded(1) = CInt("&H" & Mid(myTempValue, 3, 1))
                bitsNeeded(2) = CInt("&H" & Mid(myTempValue, 4, 1))

                ' Pro records with more than four channels carry a second header word, whose
                ' nibbles go to rows 4, 7, 5 and 6 in that order.
                If CDbl(summary("Channels")) > 4 Then
                    dataIndex += 2
                    myTempValue = Format(CInt(dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)), "X4")

                    bitsNeeded(4) = CInt("&H" & Mid(myTempValue, 1, 1))
                    bitsNeeded(7) = CInt("&H" & Mid(myTempValue, 2, 1))
                    bitsNeeded(5) = CInt("&H" & Mid(myTempValue, 3, 1))
                    bitsNeeded(6) = CInt("&H" & Mid(myTempValue, 4, 1))
                End If

                dataIndex += 2
            ElseIf summary("Seismograph").Contains("Pro") And CDbl(summary("Channels")) = 1 Then
                ' A Pro single-channel header is one byte, and only the first character of its Hex
                ' text sets the row 0 width. Because Hex has no leading zero, a byte below 16
                ' gives its only digit.
                bitsNeeded(0) = CInt("&H" & Mid(myTempValue, 1, 1))

                dataIndex += 1
            Else
                bitsNeeded(2) = CInt("&H" & Mid(myTempValue, 1, 1))
                bitsNeeded(1) = CInt("&H" & Mid(myTempValue, 2, 1))
                bitsNeeded(3) = CInt("&H" & Mid(myTempValue, 3, 1))
                bitsNeeded(0) = CInt("&H" & Mid(myTempValue, 4, 1))

                dataIndex += 2
            End If

            ' A zero width means 16 bits. Rows not named in the header start at zero, so they also
            ' become 16.
            For q As Byte = 0 To 7
                If bitsNeeded(q) = 0 Then
                    bitsNeeded(q) = 0 + 16
                End If
            Next q

            If CDbl(summary("Channels")) > 1 Then
                If Not ReviewAnalyze.useAdvanced Then
                    ' The absolute samples follow the header as offset-binary words in row order
                    ' 2, 1, 3, 0. The standard path does not write columns beyond Samples.
                    If waveIndex(2) <= summary.Item("Samples") Then
                        Wave(2, waveIndex(2)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * mySeismicGain
                    End If

                    If waveIndex(1) <= summary.Item("Samples") Then
                        Wave(1, waveIndex(1)) = ((dataArray(dataIndex + 2) + 256 * dataArray(dataIndex + 3)) - resolution) * mySeismicGain
                    End If

                    If waveIndex(3) <= summary.Item("Samples") Then
                        Wave(3, waveIndex(3)) = ((dataArray(dataIndex + 4) + 256 * dataArray(dataIndex + 5)) - resolution) * mySeismicGain
                    End If

                    If Convert.ToBoolean(summary.Item("AirOff")) = False Then
                        If Not Convert.ToBoolean(summary("AWeighted")) Then
                            If waveIndex(0) <= summary.Item("Samples") Then
                                Wave(0, waveIndex(0)) = ((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) - resolution) * myAcousticGain
                            End If
                        Else
                            ' Same A-weighted formula as MSIIIWaveform, but here MinAcoustic comes
                            ' from the summary argument.
                            Dim myFullScale As Int32 = 65535
                            If CDbl(summary("MSIIIResolution")) = 12 Then
                                myFullScale = 4095
                            End If
                            If waveIndex(0) <= summary.Item("Samples") Then
                                Wave(0, waveIndex(0)) = summary("MinAcoustic") + (((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) * 70) / myFullScale)
                            End If
                        End If
                    End If
                Else
                    ' The advanced path writes absolute samples with the shared channel scales and
                    ' does not check the column against Samples.
                    If channel1Name.Length > 0 Then
                        Wave(2, waveIndex(2)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * channel1Scale
                    End If

                    If channel2Name.Length > 0 Then
                        Wave(1, waveIndex(1)) = ((dataArray(dataIndex + 2) + 256 * dataArray(dataIndex + 3)) - resolution) * channel2Scale
                    End If

                    If channel3Name.Length > 0 Then
                        Wave(3, waveIndex(3)) = ((dataArray(dataIndex + 4) + 256 * dataArray(dataIndex + 5)) - resolution) * channel3Scale
                    End If

                    If channel4Name.Length > 0 And Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                        Wave(0, waveIndex(0)) = ((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) - resolution) * channel4Scale
                    End If
                End If

                ' For Pro records with more than four channels, the index first skips the first
                ' absolute group (8 bytes, or 6 with air off) and reads the second group for rows
                ' 6, 5, 7 and 4. The shared step below then skips that second group; in every
                ' other case it skips the only group.
                If summary("Seismograph").Contains("Pro") Then
                    If CDbl(summary("Channels")) > 4 Then
                        If Convert.ToBoolean(summary("AirOff")) = False Or summary("Seismograph").Contains("Pro") = False Then
                            dataIndex += 8
                        Else
                            dataIndex += 6
                        End If

                        If Not ReviewAnalyze.useAdvanced Then

                            Wave(6, waveIndex(6)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * mySeismicGain
                            Wave(5, waveIndex(5)) = ((dataArray(dataIndex + 2) + 256 * dataArray(dataIndex + 3)) - resolution) * mySeismicGain
                            Wave(7, waveIndex(7)) = ((dataArray(dataIndex + 4) + 256 * dataArray(dataIndex + 5)) - resolution) * mySeismicGain
                            If Not Convert.ToBoolean(summary("AWeighted")) Then
                                Wave(4, waveIndex(4)) = ((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) - resolution) * myAcousticGain
                            Else
                                Dim myFullScale As Int32 = 65535
                                If CDbl(summary("MSIIIResolution")) = 12 Then
                                    myFullScale = 4095
                                End If
                                Wave(4, waveIndex(4)) = summary("MinAcoustic") + (((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) * 70) / myFullScale)
                            End If
                        Else
                            If channel5Name.Length > 0 Then
                                Wave(6, waveIndex(6)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * channel5Scale
                            End If

                            If channel6Name.Length > 0 Then
                                Wave(5, waveIndex(5)) = ((dataArray(dataIndex + 2) + 256 * dataArray(dataIndex + 3)) - resolution) * channel6Scale
                            End If

                            If channel7Name.Length > 0 Then
                                Wave(7, waveIndex(7)) = ((dataArray(dataIndex + 4) + 256 * dataArray(dataIndex + 5)) - resolution) * channel7Scale
                            End If

                            If channel8Name.Length > 0 And Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                                Wave(4, waveIndex(4)) = ((dataArray(dataIndex + 6) + 256 * dataArray(dataIndex + 7)) - resolution) * channel8Scale
                            End If
                        End If
                    End If
                End If

                ' Non-Pro blocks always step over 8 bytes of absolute samples, and Pro blocks step
                ' over 6 when air is off.
                If Convert.ToBoolean(summary.Item("AirOff")) = False Or summary("Seismograph").Contains("Pro") = False Then
                    dataIndex += 8
                Else
                    dataIndex += 6
                End If

                ' Deltas follow in the same row order as the absolute samples. Each call consumes
                ' exactly 4 × width words, so a width of 3 takes 24 bytes, and it leaves dataIndex
                ' on the next row's first word.
                decompressChannel(dataArray, 2, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)

                decompressChannel(dataArray, 1, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)

                decompressChannel(dataArray, 3, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)


                If Convert.ToBoolean(summary.Item("AirOff")) = False Then
                    decompressChannel(dataArray, 0, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)
                End If

                If summary("Seismograph").Contains("Pro") Then
                    If CDbl(summary("Channels")) > 4 Then
                        decompressChannel(dataArray, 6, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)
                        decompressChannel(dataArray, 5, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)
                        decompressChannel(dataArray, 7, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)

                        If Convert.ToBoolean(summary("AirOff")) = False Then
                            ' decompressChannel applies its first gain to every row above 0, so
                            ' the acoustic gain is passed in that position for row 4.
                            decompressChannel(dataArray, 4, dataIndex, waveIndex, bitsNeeded, Wave, myAcousticGain, myAcousticGain, summary)
                        End If
                    End If
                End If

            Else
                ' A single-channel block has one absolute word for row 0 followed by that row's 64
                ' deltas.
                If Not ReviewAnalyze.useAdvanced Then
                    Wave(0, waveIndex(0)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * myAcousticGain
                    dataIndex += 2

                    decompressChannel(dataArray, 0, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)
                Else
                    ' The absolute sample uses channel 4's scale here, and decompressChannel's
                    ' advanced branch applies the same scale to the deltas.
                    Wave(0, waveIndex(0)) = ((dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)) - resolution) * channel4Scale
                    dataIndex += 2

                    decompressChannel(dataArray, 0, dataIndex, waveIndex, bitsNeeded, Wave, mySeismicGain, myAcousticGain, summary)
                End If

            End If

            ' Decoding ends when the tracked row's column reaches Samples - 1. Row 0 is tracked
            ' except for Pro records with air off, which track row 2.
            If Convert.ToBoolean(summary.Item("AirOff")) = False Or summary("Seismograph").Contains("Pro") = False Then
                If waveIndex(0) >= Wave.GetUpperBound(1) - 1 Then
                    bResult = True
                End If
            Else
                If waveIndex(2) >= Wave.GetUpperBound(1) - 1 Then
                    bResult = True
                End If
            End If

        Loop Until bResult

    End Sub

    ''' <summary>
    ''' Reads 64 signed deltas of bitsNeeded(Channel) bits for one row from 16-bit little-endian
    ''' words, taking bits from the most significant end. Each delta times the gain is added to the
    ''' previous column's value. dataIndex and waveIndex are updated in place for the next call, and
    ''' because 64 deltas of w bits fill exactly 4 × w words, the final step lands on the following
    ''' word.
    ''' </summary>
    Private Shared Sub decompressChannel(dataArray() As Byte, Channel As Byte, ByRef dataIndex As Int32, ByRef waveIndex() As Int32, bitsNeeded() As Byte, ByRef Wave(,) As Single, sResolution As Single, aResolution As Single, summary As Dictionary(Of String, String))
        ' myScale is the next bit position in the current word, counting down from 15. When it
        ' drops below 0, the next word is loaded.
        Dim myScale As Int32 = 15
        Dim counter As Int32 = 0 + 1
        Dim myTempValue As Int32

        ' With fewer than two bytes left, nothing is decoded and both indices stay as they are.
        If dataIndex + 1 < dataArray.Length Then
            myTempValue = dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)
        Else
            Exit Sub
        End If


        Do
            Dim myValue As Int32 = 0

            ' Bits are assembled most significant first, so width 3 with bits 1, 0, 1 gives 4 + 1
            ' = 5 before the sign step below.
            For q As Byte = 0 To bitsNeeded(Channel) - 1
                If myScale < 0 Then
                    myScale = 15
                    dataIndex += 2
                    ' If the data ends mid-block, the last loaded word is reused for the remaining
                    ' bits instead of reading past the array.
                    If dataIndex + 1 < dataArray.Length Then
                        myTempValue = dataArray(dataIndex) + 256 * dataArray(dataIndex + 1)
                    End If
                End If

                If (myTempValue And (2 ^ myScale)) > 0 Then
                    myValue += 2 ^ (bitsNeeded(Channel) - 1 - q)
                End If

                myScale -= 1
            Next

            ' This is n-bit two's complement. For n = 4, the raw values 8 to 15 are negative: 13
            ' becomes 13 - 16 = -3.
            If myValue >= 2 ^ bitsNeeded(Channel) / 2 Then
                myValue -= 2 ^ bitsNeeded(Channel)
            End If

            ' waveIndex counts decoded deltas, stored or not, and decompressMSIII compares it with
            ' the array length to end the loop.
            waveIndex(Channel) += 1

            ' Deltas past Samples are not stored in either path, but their bits are still
            ' consumed so later rows stay aligned.
            If Not ReviewAnalyze.useAdvanced And waveIndex(Channel) <= summary.Item("Samples") Then
                ' Rows above 0 use the first gain. Row 0 uses the second gain unless it is
                ' A-weighted, in which case each delta count adds 70 / 65535.
                If Channel > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * sResolution
                Else
                    If Convert.ToBoolean(summary.Item("AirOff")) = False Then
                        If Not Convert.ToBoolean(summary("AWeighted")) Then
                            Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * aResolution
                        Else
                            Wave(0, waveIndex(0)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * 70 / 65535
                        End If
                    End If
                End If
            ElseIf waveIndex(Channel) <= summary.Item("Samples") Then
                ' The advanced path maps rows to channel scales: row 2 to channel 1, row 1 to 2,
                ' row 3 to 3, row 0 to 4, row 6 to 5, row 5 to 6, row 7 to 7 and row 4 to 8.
                ' Unnamed channels get no value, but their bits are still read.
                If Channel = 0 And channel4Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel4Scale
                ElseIf Channel = 1 And channel2Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel2Scale
                ElseIf Channel = 2 And channel1Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel1Scale
                ElseIf Channel = 3 And channel3Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel3Scale
                ElseIf Channel = 4 And channel8Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel8Scale
                ElseIf Channel = 5 And channel6Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel6Scale
                ElseIf Channel = 6 And channel5Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel5Scale
                ElseIf Channel = 7 And channel7Name.Length > 0 Then
                    Wave(Channel, waveIndex(Channel)) = Wave(Channel, waveIndex(Channel) - 1) + myValue * channel7Scale
                End If
            End If


            ' Exactly 64 deltas are decoded per call, which matches the block length
            ' decompressMSIII assumes when it reads the next header.
            counter += 1

        Loop Until counter > 64

        dataIndex += 2

    End Sub

    ''' <summary>
    ''' Accepts counts from 0 up to eight times the byte length. This only bounds array allocation;
    ''' exact layout sizes are checked by the readers' own tag and length tests.
    ''' </summary>
    Private Shared Function sampleCountFits(samples As Double, byteArray() As Byte) As Boolean
        Return samples >= 0 AndAlso samples <= CDbl(byteArray.LongLength) * 8
    End Function

    ''' <summary>
    ''' Reads a record's calibration block into an Int32 array of signed counts per row, using
    ''' sharedVariables.summary for CalSamples, AirOff, AWeighted, Channels and Type. For Cal
    ''' records it also rebuilds sharedVariables.wave scaled by the gains. The start tag is the last
    ''' one in the array and the end tag the first after it. Missing tags leave the count array all
    ''' zeros.
    ''' </summary>
    Public Shared Function MSIIICal(byteArray() As Byte) As Int32(,)
        If Not sampleCountFits(CDbl(sharedVariables.summary.Item("CalSamples")), byteArray) Then
            Throw New Exception("Sample count exceeds record size")
        End If

        ' Eight rows are allocated whatever Channels says, with CalSamples as the column upper
        ' bound.
        Dim calWave(7, sharedVariables.summary.Item("CalSamples")) As Int32
        Dim CalIndex, CalEndIndex As Int32

        CalIndex = -1
        CalEndIndex = -1

        ' Scanning backward makes the last start tag win, and CalIndex then points at the first
        ' sample byte.
        For q As Int32 = byteArray.GetUpperBound(0) - 3 To 0 Step -1
            If byteArray(q) = &H3C And byteArray(q + 1) = &H43 And byteArray(q + 2) = &H54 And byteArray(q + 3) = &HD Then
                CalIndex = q + 4
                Exit For
            End If
        Next q

        If CalIndex >= 0 Then
            CalEndIndex = -1
            For q As Int32 = CalIndex To byteArray.GetUpperBound(0)
                If byteArray(q) = &HD And byteArray(q - 1) = &H3E And byteArray(q - 2) = &H54 And byteArray(q - 3) = &H43 Then
                    ' CalEndIndex is the first byte of the end tag. The search starts at CalIndex,
                    ' which is at least 4, so q - 3 stays in range.
                    CalEndIndex = q - 3
                    Exit For
                End If
            Next q

            If CalEndIndex >= 0 Then
                For q As Int32 = 0 To sharedVariables.summary.Item("CalSamples")
                    ' Samples are 16-bit with a fixed zero of 32768 regardless of MSIIIResolution.
                    ' Rows follow the waveform order 2, 1, 3, 0 and then 6, 5, 7, 4.
                    calWave(2, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                    calWave(1, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                    calWave(3, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2

                    If Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                        ' An A-weighted acoustic word is still stepped over but stored as 0.
                        If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = True Then
                            calWave(0, q) = 0
                        Else
                            calWave(0, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768
                        End If
                        CalIndex += 2
                    End If

                    ' The second group of rows is read when Channels exceeds 4, while
                    ' MSIIIStartCal decides by whether a MaxR2 key exists.
                    If CDbl(sharedVariables.summary("Channels")) > 4 Then
                        calWave(6, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                        calWave(5, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                        calWave(7, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2

                        If Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                            If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = True Then
                                calWave(4, q) = 0
                            Else
                                calWave(4, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768
                            End If
                            CalIndex += 2
                        End If
                    End If

                    ' Stops once fewer than eight bytes remain before the end tag, so a short
                    ' block leaves later columns at 0.
                    If CalIndex + 8 > CalEndIndex Then
                        Exit For
                    End If
                Next q

            End If
        End If

        If sharedVariables.summary("Type") = "Cal" Then
            ' Scaled value is count / 32768 times the gain, so 16384 counts with SeismicGain 10.24
            ' gives 5.12. Rows 0 and 4 use AcousticGain when air is on. Only rows 0 to Channels -
            ' 1 and columns 1 to CalSamples - 1 are filled, so column 0 and the last row and
            ' column stay 0.
            ReDim sharedVariables.wave(sharedVariables.summary.Item("Channels"), sharedVariables.summary.Item("CalSamples"))

            For q As Int32 = 0 To CDbl(sharedVariables.summary.Item("Channels") - 1)
                For r As Int32 = 1 To CDbl(sharedVariables.summary.Item("CalSamples") - 1)
                    If (q = 0 Or q = 4) And Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                        sharedVariables.wave(q, r) = (calWave(q, r) / 32768) * CDbl(sharedVariables.summary.Item("AcousticGain"))
                    Else
                        sharedVariables.wave(q, r) = (calWave(q, r) / 32768) * CDbl(sharedVariables.summary.Item("SeismicGain"))
                    End If
                Next r
            Next q
        End If

        Return calWave

    End Function

    ''' <summary>
    ''' Decodes histogram rows into sharedVariables: a timestamp per row, values per channel row,
    ''' vector sums, frequencies, and the time of each row's largest value. Summary values come from
    ''' the shared summary, which must already hold the record's header. The layout differs between
    ''' the non-Pro model and Pro versions below 3, and each has a standard and an advanced variant.
    ''' Returns False after showing a message if anything fails.
    ''' </summary>
    Public Shared Function MSIIIHistogram(byteArray() As Byte) As Boolean

        ' *****************************************************************************************************
        '   This method reads the histogram or combo record
        ' *****************************************************************************************************

        Try
            Dim myHstIndex As Int32 = -1
            Dim myResolution As Int32

            ' Resolution is 2 raised to bits minus one, so 32768 for 16-bit and 2048 for 12-bit
            ' data. Histogram words are unsigned, so nothing is subtracted: raw 16384 with
            ' SeismicGain 10.24 gives 16384 × 10.24 / 32768 = 5.12.
            myResolution = 2 ^ (CDbl(summary("MSIIIResolution")) - 1)
            If ReviewAnalyze.useAdvanced Then
                getChannelScales(myResolution)
            End If

            Dim mySeismicGain, myAcousticGain As Single

            mySeismicGain = CDbl(summary("SeismicGain")) / myResolution

            myAcousticGain = 1
            If Convert.ToBoolean(summary("AirOff")) = False Then
                myAcousticGain = CDbl(summary("AcousticGain")) / myResolution
            End If

            If Not sampleCountFits(CDbl(sharedVariables.summary("Samples")), byteArray) Then
                Throw New Exception("Sample count exceeds record size")
            End If

            ' Arrays use Samples as their upper bound. Value rows are filled from column 1, so
            ' column 0 stays 0, while hstDateTime(0) holds the start time.
            ReDim sharedVariables.hstDateTime(CDbl(sharedVariables.summary("Samples")))
            ReDim sharedVariables.histogram(7, CDbl(sharedVariables.summary("Samples")))
            ReDim sharedVariables.vs(1, CDbl(sharedVariables.summary("Samples")))
            ReDim sharedVariables.hstHz(7, CDbl(sharedVariables.summary("Samples")))
            ' Peak times are kept for eight channel rows and two vector sums.
            ReDim sharedVariables.peakHstDateTime(7)
            ReDim sharedVariables.vsHstDateTime(1)

            ' Unlike the summary readers, the data tag is searched forward, so its first
            ' occurrence is used. A missing tag throws and the method returns False.
            For q As Int32 = 0 To byteArray.GetUpperBound(0) - 3
                If byteArray(q) = &H3C And byteArray(q + 1) = &H48 And byteArray(q + 2) = &H44 And byteArray(q + 3) = &HD Then
                    myHstIndex = q
                    Exit For
                End If
            Next q

            If myHstIndex = -1 Then
                Throw New Exception("Missing Data Tag")
            End If

            myHstIndex += 4

            sharedVariables.hstDateTime(0) = CDate(sharedVariables.summary("RecordDate"))

            ' Because the maxima start at 0, a row whose values never rise above 0 keeps a default
            ' peak time.
            Dim myMaximums() As Single = New Single(7) {}     'Create an array of floats to hold our maximum values and initialize it to 0
            Dim myVSMax() As Single = New Single(1) {}        'Create an array for our VS value(s)

            For q As Int32 = 1 To sharedVariables.summary("Samples")
                ' Row q is stamped Interval × q seconds after RecordDate, so an interval of 60
                ' puts row 3 at 180 seconds.
                sharedVariables.hstDateTime(q) = DateAdd("s", q * sharedVariables.summary("Interval"), sharedVariables.summary("RecordDate"))
                ' The non-Pro layout per row is an acoustic word, words for rows 1, 2 and 3, a
                ' 32-bit value for the vector sum, then frequency words for rows 2, 1, 3 and 0: 20
                ' bytes in all.
                If sharedVariables.summary("Seismograph") = "Mini-Seis III" Then
                    If ReviewAnalyze.useAdvanced = False Then
                        If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
                            sharedVariables.histogram(0, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * myAcousticGain)
                        Else
                            Dim myFullScale As Int32 = 65535
                            If summary("MSIIIResolution") = 12 Then
                                myFullScale = 4095
                            End If
                            sharedVariables.histogram(0, q) = sharedVariables.summary("MinAcoustic") + (byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * 70 / myFullScale
                        End If
                        ' Only values strictly above the running maximum move the peak time, so
                        ' ties keep the earliest row.
                        If sharedVariables.histogram(0, q) > myMaximums(0) Then
                            myMaximums(0) = sharedVariables.histogram(0, q) : sharedVariables.peakHstDateTime(0) = sharedVariables.hstDateTime(q)
                        End If
                        myHstIndex += 2

                        sharedVariables.histogram(1, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * mySeismicGain)
                        If sharedVariables.histogram(1, q) > myMaximums(1) Then
                            myMaximums(1) = sharedVariables.histogram(1, q) : sharedVariables.peakHstDateTime(1) = sharedVariables.hstDateTime(q)
                        End If
                        myHstIndex += 2

                        sharedVariables.histogram(2, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * mySeismicGain)
                        If sharedVariables.histogram(2, q) > myMaximums(2) Then
                            myMaximums(2) = sharedVariables.histogram(2, q) : sharedVariables.peakHstDateTime(2) = sharedVariables.hstDateTime(q)
                        End If
                        myHstIndex += 2

                        sharedVariables.histogram(3, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * mySeismicGain)
                        If sharedVariables.histogram(3, q) > myMaximums(3) Then
                            myMaximums(3) = sharedVariables.histogram(3, q) : sharedVariables.peakHstDateTime(3) = sharedVariables.hstDateTime(q)
                        End If
                        myHstIndex += 2

                        ' The vector sum is the square root of the 32-bit value times the seismic
                        ' gain, so a stored 10000 gives 100 × gain.
                        sharedVariables.vs(0, q) = System.Math.Sqrt((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1) + Math.Pow(2, 16) * byteArray(myHstIndex + 2) + Math.Pow(2, 24) * byteArray(myHstIndex + 3))) * mySeismicGain
                        If sharedVariables.vs(0, q) > myVSMax(0) Then
                            myVSMax(0) = sharedVariables.vs(0, q) : sharedVariables.vsHstDateTime(0) = sharedVariables.hstDateTime(q)
                        End If
                        myHstIndex += 4

                        'Now compute the HST Hz Value

                        sharedVariables.hstHz(2, q) = getHstHz(myHstIndex, byteArray)
                        ' Each getHstHz call reads one frequency word and advances the shared
                        ' index, so these calls must keep this order.
                        sharedVariables.hstHz(1, q) = getHstHz(myHstIndex, byteArray)
                        sharedVariables.hstHz(3, q) = getHstHz(myHstIndex, byteArray)
                        sharedVariables.hstHz(0, q) = getHstHz(myHstIndex, byteArray)
                    Else
                        'Advanced
                        If channel4Name.Length > 0 And Convert.ToBoolean(summary.Item("AirOff")) = False Then
                            ' Advanced non-Pro rows scale raw words by channel range over
                            ' resolution. Each word is stepped over even when its channel is
                            ' unnamed.
                            sharedVariables.histogram(0, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel4Range) / myResolution
                            If sharedVariables.histogram(0, q) > myMaximums(0) Then
                                myMaximums(0) = sharedVariables.histogram(0, q) : sharedVariables.peakHstDateTime(0) = sharedVariables.hstDateTime(q)
                            End If

                        End If
                        myHstIndex += 2

                        If channel2Name.Length > 0 Then
                            sharedVariables.histogram(1, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel2Range) / myResolution
                            If sharedVariables.histogram(1, q) > myMaximums(1) Then
                                myMaximums(1) = sharedVariables.histogram(1, q) : sharedVariables.peakHstDateTime(1) = sharedVariables.hstDateTime(q)
                            End If
                        End If
                        myHstIndex += 2

                        If channel1Name.Length > 0 Then
                            sharedVariables.histogram(2, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel1Range) / myResolution
                            If sharedVariables.histogram(2, q) > myMaximums(2) Then
                                myMaximums(2) = sharedVariables.histogram(2, q) : sharedVariables.peakHstDateTime(2) = sharedVariables.hstDateTime(q)
                            End If
                        End If
                        myHstIndex += 2

                        If channel3Name.Length > 0 Then
                            sharedVariables.histogram(3, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel3Range) / myResolution
                            If sharedVariables.histogram(3, q) > myMaximums(3) Then
                                myMaximums(3) = sharedVariables.histogram(3, q) : sharedVariables.peakHstDateTime(3) = sharedVariables.hstDateTime(q)
                            End If
                        End If
                        ' Skips the row 3 word together with the 4-byte vector-sum value, which
                        ' the advanced path does not decode.
                        myHstIndex += 6

                        Dim myTempValue As Int32

                        myTempValue = (byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * 2
                        If myTempValue > 0 Then
                            sharedVariables.hstHz(2, q) = CDbl(sharedVariables.summary("Samplerate")) / myTempValue
                        End If
                        myHstIndex += 2


                        myTempValue = (byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * 2
                        If myTempValue > 0 Then
                            sharedVariables.hstHz(1, q) = CDbl(sharedVariables.summary("Samplerate")) / myTempValue
                        End If
                        myHstIndex += 2

                        myTempValue = (byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * 2
                        If myTempValue > 0 Then
                            sharedVariables.hstHz(3, q) = CDbl(sharedVariables.summary("Samplerate")) / myTempValue
                        End If
                        myHstIndex += 2


                        ' The acoustic frequency word is consumed only when air is on, while the
                        ' acoustic value word at the start of the row is always consumed.
                        If Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                            myTempValue = (byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * 2
                            If myTempValue > 0 Then
                                sharedVariables.hstHz(0, q) = CDbl(sharedVariables.summary("Samplerate")) / myTempValue
                            End If
                            myHstIndex += 2
                        End If
                    End If
                ElseIf CInt(sharedVariables.summary("Version")) < 3 Then 'Mini-Seis III Pro

                    ' Pro rows are pairs of a value word and a frequency word per channel, in
                    ' order 2, 1, 3, then 0 with air on. An optional 4-byte vector sum follows
                    ' when MaxVS exists. Then the same pattern repeats for rows 6, 5, 7, 4, and
                    ' for MaxVS2, when MaxR2 exists.
                    If ReviewAnalyze.useAdvanced = False Then
                        getProHistogramUnsignedData(2, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                        getProHistogramUnsignedData(1, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                        getProHistogramUnsignedData(3, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                        If Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                            getProHistogramUnsignedData(0, q, byteArray, myAcousticGain, myMaximums, myHstIndex)
                        End If

                        If sharedVariables.summary.ContainsKey("MaxVS") Then
                            getProHistogramVSData(0, q, byteArray, mySeismicGain, myVSMax, myHstIndex)
                        End If

                        If sharedVariables.summary.ContainsKey("MaxR2") Then
                            getProHistogramUnsignedData(6, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                            getProHistogramUnsignedData(5, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                            getProHistogramUnsignedData(7, q, byteArray, mySeismicGain, myMaximums, myHstIndex)
                            If Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) = False Then
                                getProHistogramUnsignedData(4, q, byteArray, myAcousticGain, myMaximums, myHstIndex)
                            End If

                            If sharedVariables.summary.ContainsKey("MaxVS2") Then
                                getProHistogramVSData(1, q, byteArray, mySeismicGain, myVSMax, myHstIndex)
                            End If

                        End If
                    Else
                        ' The advanced Pro path uses the same value and frequency pairs, but it
                        ' decides the second group by Channels greater than 4 and reads no vector
                        ' sums.
                        If channel1Name.Length > 0 Then
                            sharedVariables.histogram(2, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel1Range) / myResolution
                        End If
                        myHstIndex += 2

                        sharedVariables.hstHz(2, q) = getHstHz(myHstIndex, byteArray)

                        If channel2Name.Length > 0 Then
                            sharedVariables.histogram(1, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel2Range) / myResolution
                        End If
                        myHstIndex += 2

                        sharedVariables.hstHz(1, q) = getHstHz(myHstIndex, byteArray)

                        If channel3Name.Length > 0 Then
                            sharedVariables.histogram(3, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel3Range) / myResolution
                        End If
                        myHstIndex += 2

                        sharedVariables.hstHz(3, q) = getHstHz(myHstIndex, byteArray)

                        ' With air off or no channel 4 name, the acoustic pair is not consumed at
                        ' all.
                        If channel4Name.Length > 0 And Convert.ToBoolean(summary.Item("AirOff")) = False Then
                            sharedVariables.histogram(0, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel4Range) / myResolution
                            myHstIndex += 2

                            sharedVariables.hstHz(0, q) = getHstHz(myHstIndex, byteArray)
                        End If

                        If CDbl(summary("Channels")) > 4 Then
                            If channel5Name.Length > 0 Then
                                sharedVariables.histogram(6, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel5Range) / myResolution
                            End If

                            myHstIndex += 2
                            sharedVariables.hstHz(6, q) = getHstHz(myHstIndex, byteArray)

                            If channel6Name.Length > 0 Then
                                sharedVariables.histogram(5, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel6Range) / myResolution
                            End If

                            myHstIndex += 2
                            sharedVariables.hstHz(5, q) = getHstHz(myHstIndex, byteArray)

                            If channel7Name.Length > 0 Then
                                sharedVariables.histogram(7, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel7Range) / myResolution
                            End If

                            myHstIndex += 2
                            sharedVariables.hstHz(7, q) = getHstHz(myHstIndex, byteArray)

                            If channel8Name.Length > 0 And Convert.ToBoolean(summary.Item("AirOff")) = False Then
                                sharedVariables.histogram(4, q) = ((byteArray(myHstIndex) + 256 * byteArray(myHstIndex + 1)) * channel8Range) / myResolution
                                myHstIndex += 2

                                sharedVariables.hstHz(4, q) = getHstHz(myHstIndex, byteArray)
                            End If

                        End If
                    End If

                End If

                ' Stops early once the index passes the array's end; later rows keep their default
                ' values and timestamps.
                If myHstIndex > byteArray.GetUpperBound(0) Then
                    Exit For
                End If
            Next q
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MSIIIFunctions.MSIIIHistogram", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Stores one Pro histogram value for a row and column, updates that row's peak and peak time,
    ''' and then reads the following frequency word through getHstHz, advancing dataIndex by 4 in
    ''' total. Rows 0 and 4 are acoustic. When A-weighted they use MinAcoustic plus raw × 70 / full
    ''' scale; otherwise they use raw times the gain passed in.
    ''' </summary>
    Private Shared Sub getProHistogramUnsignedData(channel As Int32, counter As Int32, byteArray() As Byte, resolution As Single, ByRef myPeak() As Single, ByRef dataIndex As Int32)
        Dim myIADNumber As Int16 = channel
        If myIADNumber = 0 Or myIADNumber = 4 Then
            If Not Convert.ToBoolean(sharedVariables.summary("AWeighted")) Then
                sharedVariables.histogram(channel, counter) = ((byteArray(dataIndex) + 256 * byteArray(dataIndex + 1)) * resolution)
            Else
                Dim myFullScale As Int32 = 65535
                If sharedVariables.summary("MSIIIResolution") = 12 Then
                    myFullScale = 4095
                End If
                sharedVariables.histogram(channel, counter) = sharedVariables.summary("MinAcoustic") + (byteArray(dataIndex) + 256 * byteArray(dataIndex + 1)) * 70 / myFullScale
            End If

            If sharedVariables.histogram(channel, counter) > myPeak(channel) Then
                myPeak(channel) = sharedVariables.histogram(channel, counter) : sharedVariables.peakHstDateTime(channel) = sharedVariables.hstDateTime(counter)
            End If
            dataIndex += 2

            'Pro Hst Hz
            sharedVariables.hstHz(channel, counter) = getHstHz(dataIndex, byteArray)
        Else
            sharedVariables.histogram(channel, counter) = ((byteArray(dataIndex) + 256 * byteArray(dataIndex + 1)) * resolution)
            If sharedVariables.histogram(channel, counter) > myPeak(channel) Then
                myPeak(channel) = sharedVariables.histogram(channel, counter) : sharedVariables.peakHstDateTime(channel) = sharedVariables.hstDateTime(counter)
            End If
            dataIndex += 2

            sharedVariables.hstHz(channel, counter) = getHstHz(dataIndex, byteArray)

        End If

    End Sub

    ''' <summary>
    ''' The vector sum is the square root of a 32-bit little-endian value times the gain, so 40000
    ''' gives 200 × gain. Updates the peak and its time, then advances 4 bytes.
    ''' </summary>
    Private Shared Sub getProHistogramVSData(channel As Int32, counter As Int32, byteArray() As Byte, resolution As Single, ByRef myVSPeak() As Single, ByRef dataIndex As Int32)
        sharedVariables.vs(channel, counter) = System.Math.Sqrt((byteArray(dataIndex) + 256 * byteArray(dataIndex + 1) + Math.Pow(2, 16) * byteArray(dataIndex + 2) + Math.Pow(2, 24) * byteArray(dataIndex + 3))) * resolution

        If sharedVariables.vs(channel, counter) > myVSPeak(channel) Then
            myVSPeak(channel) = sharedVariables.vs(channel, counter) : sharedVariables.vsHstDateTime(channel) = sharedVariables.hstDateTime(counter)
        End If

        dataIndex += 4
    End Sub

    ''' <summary>
    ''' Converts the frequency word at dataIndex into Samplerate / (2 × count) and advances
    ''' dataIndex by 2 once the read succeeds. Samplerate 1024 and a count of 64 give 8. A zero
    ''' count returns 0. An error also returns 0, and an error in the read itself leaves dataIndex
    ''' unchanged.
    ''' </summary>
    Private Shared Function getHstHz(ByRef dataIndex As Int32, byteArray() As Byte) As Single
        Try
            Dim myTempValue As Int32

            myTempValue = (byteArray(dataIndex) + 256 * byteArray(dataIndex + 1)) * 2
            dataIndex += 2

            If myTempValue > 0 Then
                Return CDbl(sharedVariables.summary("Samplerate")) / myTempValue
            End If
        Catch ex As Exception

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Fills sharedVariables.startCal with the calibration block's signed counts, as MSIIICal does,
    ''' but it takes the first start tag instead of the last and decides the second row group by
    ''' whether a MaxR2 key exists. An oversized CalSamples throws to the caller, since nothing here
    ''' catches it.
    ''' </summary>
    Public Shared Sub MSIIIStartCal(byteArray() As Byte)

        ' *****************************************************************************************************
        '   This method reads the start of the start of the cal wave from the event record
        ' *****************************************************************************************************

        If Not sampleCountFits(CDbl(sharedVariables.summary.Item("CalSamples")), byteArray) Then
            Throw New Exception("Sample count exceeds record size")
        End If

        ReDim sharedVariables.startCal(7, sharedVariables.summary.Item("CalSamples"))

        Dim CalIndex, CalEndIndex As Int32

        CalIndex = -1
        CalEndIndex = -1

        ' Searching forward takes the first start tag, unlike MSIIICal, which takes the last.
        For q As Int32 = 0 To byteArray.GetUpperBound(0) - 3
            If byteArray(q) = &H3C And byteArray(q + 1) = &H43 And byteArray(q + 2) = &H54 And byteArray(q + 3) = &HD Then
                CalIndex = q + 4
                Exit For
            End If
        Next q

        ' Exits quietly without a start or end tag. startCal has already been resized, so it holds
        ' zeros.
        If CalIndex < 0 Then
            Exit Sub
        End If

        CalEndIndex = -1
        For q As Int32 = CalIndex To byteArray.GetUpperBound(0)
            If byteArray(q) = &HD And byteArray(q - 1) = &H3E And byteArray(q - 2) = &H54 And byteArray(q - 3) = &H43 Then
                CalEndIndex = q - 3
                Exit For
            End If
        Next q

        If CalEndIndex < 0 Then
            Exit Sub
        End If

        ' Same fixed 32768 zero and row order as MSIIICal. An A-weighted acoustic word is stepped
        ' over and stored as 0.
        For q As Int32 = 0 To sharedVariables.summary.Item("CalSamples")
            startCal(2, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
            startCal(1, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
            startCal(3, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2

            If Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = True Then
                    startCal(0, q) = 0
                Else
                    startCal(0, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768
                End If
                CalIndex += 2
            End If

            ' The second group is read when a MaxR2 key exists, which getProSummary adds when a
            ' channel6 element is present.
            If sharedVariables.summary.ContainsKey("MaxR2") Then
                startCal(6, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                startCal(5, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2
                startCal(7, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768 : CalIndex += 2

                If Convert.ToBoolean(sharedVariables.summary("AirOff")) = False Then
                    If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = True Then
                        startCal(4, q) = 0
                    Else
                        startCal(4, q) = byteArray(CalIndex) + 256 * byteArray(CalIndex + 1) - 32768
                    End If
                    CalIndex += 2
                End If
            End If

            ' Stops once fewer than eight bytes remain before the end tag, leaving later columns
            ' at 0.
            If CalIndex + 8 > CalEndIndex Then
                Exit For
            End If
        Next q

    End Sub

#End Region
End Class
