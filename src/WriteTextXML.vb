' Builds the common header of a delimited text export, one "label, delimiter, value" line per
' item, from a shared summary dictionary, the application settings and the class's per-channel
' name, unit and range fields. writeCommonHeader calls setUseChannels first so the two shared
' flags match the current save settings. It then writes a title, the record identity,
' type-specific timing lines, per-channel peak lines, voltage, gains and, in standard mode,
' calibration lines. Standard mode sends each of ten configurable channel slots through
' writeCommonOrder, while advanced mode writes fixed channels 1–8 through writeAdvancedLine.
' Exceptions are caught and shown in a message box instead of being passed to the caller.
Imports System.IO
Imports Seismograph_Data_Analysis_V13.My

Partial Public Class WriteTextXML

    ''' <summary>
    ''' True when either acoustic save setting is on; shared between calls and recomputed by
    ''' setUseChannels at the start of every header write, so it must not be read before that call.
    ''' </summary>
    Private Shared useAcoustic As Boolean = False
    ''' <summary>
    ''' True when any of the eight seismic save settings (radial, vertical, transverse or VS on
    ''' either unit) is on; it governs whether the standard-mode seismic gain line is written.
    ''' </summary>
    Private Shared useSeismic As Boolean = False

#Region "Write Common Text Header"

    ''' <summary>
    ''' Both flags are cleared first so a setting switched off since the last export cannot leave a
    ''' flag stuck on; VB's non-short-circuit Or reads every setting, which is harmless here.
    ''' </summary>
    Private Shared Sub setUseChannels()
        'setup related general settings
        useAcoustic = False
        useSeismic = False
        If Settings.SaveAsAcoustic1 Or Settings.SaveASAcoustic2 Then useAcoustic = True  'check for use of acoustic channels
        If Settings.SaveAsRadial1 Or Settings.SaveAsVertical1 Or Settings.SaveAsTransverse1 Or Settings.SaveAsVS1 Or Settings.SaveAsRadial2 Or Settings.SaveAsVertical2 Or Settings.SaveAsTransverse2 Or Settings.SaveAsVS2 Then useSeismic = True 'check for use of seismic channels
    End Sub

    ''' <summary>
    ''' path is opened for writing and any existing file there is replaced; only the file-name part
    ''' of recordPath is written, and delimiter separates label from value on every line.
    ''' </summary>
    Public Shared Sub writeCommonHeader(ByVal path As String, ByVal delimiter As String, ByVal recordPath As String)
        'writes common heading information used by all data files sets everything up
        Try
            ' Must run before any use of useAcoustic or useSeismic below.
            setUseChannels()
            ' Using disposes, and so flushes and closes, the writer even when an exception jumps
            ' to the Catch, which can leave a partly written header on disk.
            Using wr As New StreamWriter(path) 'all file writes use streamwriter to create this file
                With wr
                    If Not ReviewAnalyze.useAdvanced Then
                        .WriteLine("SDA V13 Text File - Standard Record")
                    Else
                        .WriteLine("SDA V13 Text File - Advanced Record")
                    End If

                    'Common Data Header 
                    'write values used by all
                    .WriteLine("Record" & delimiter & My.Computer.FileSystem.GetName(recordPath))
                    .WriteLine("SN" & delimiter & summary("SN"))
                    .WriteLine("Type" & delimiter & summary("Type"))
                    .WriteLine("Number" & delimiter & summary("EventNumber"))
                    .WriteLine("Date" & delimiter & summary("RecordDate"))
                    ' Types other than Waveform, Histogram or Bargraph get no timing lines at all.
                    If summary("Type") = "Waveform" Then 'Waveform
                        ' A duration above 50 is treated as a sample count and divided by the
                        ' sample rate; for example 2048 at 1024 gives "2 Seconds". Because VB's /
                        ' works in Double, 1000 at 1024 gives 0.9765625. Any value of 50 or less
                        ' prints the fixed text "50 ms".
                        If CInt(summary("Duration")) > 50 Then
                            .WriteLine("Duration" & delimiter & CStr(CInt(summary("Duration")) / CInt(summary("Samplerate"))) & " Seconds")
                        Else
                            .WriteLine("Duration" & delimiter & "50 ms")
                        End If
                        .WriteLine("Sample Rate" & delimiter & summary("Samplerate"))
                        ' Pre-trigger samples become seconds the same way, for example 256 at 1024
                        ' gives 0.25; a zero sample rate yields Infinity or NaN here, not an
                        ' exception.
                        .WriteLine("Pre-Trigger" & delimiter & CStr(CInt(summary("PreTrigger")) / CInt(summary("Samplerate"))) & " Seconds")

                        ' Trigger levels are written only for standard records.
                        If Not ReviewAnalyze.useAdvanced Then
                            .WriteLine("Seismic Trigger" & delimiter & summary("SeisTrig") & " " & Settings.SeismicUnits)
                            ' CBool accepts "True"/"False" or numeric text; any other stored value
                            ' throws and ends the header in the Catch.
                            If useAcoustic And Not CBool(summary("AirOff")) Then                                        'acoustic units
                                ' For trigger lines, A-weighting takes precedence over the unit
                                ' setting: an A-weighted record always prints dBTrig with "dBA".
                                If Not CBool(summary("AWeighted")) Then
                                    If Settings.AcousticUnits = "dB" Then
                                        .WriteLine("Acoustic Trigger" & delimiter & summary("dBTrig") & " dB")
                                    Else
                                        .WriteLine("Acoustic Trigger" & delimiter & summary("AirTrig") & " " & Settings.AcousticUnits)
                                    End If 'acoustic units
                                Else 'a-weighted do not use peak unit
                                    .WriteLine("Acoustic Trigger" & delimiter & summary("dBTrig") & " dBA")
                                End If 'Not sdf.AWeight
                            End If
                        End If
                    ElseIf summary("Type") = "Histogram" Or summary("Type") = "Bargraph" Then

                        ' Histogram and bargraph records give a sample count and a sample period
                        ' in place of duration and rate.
                        .WriteLine("Samples" & delimiter & summary("Samples"))
                        .WriteLine("Sample Period" & delimiter & summary("Interval") & " Seconds")

                    End If

                    'write channel information 1 line per channel
                    If Not ReviewAnalyze.useAdvanced Then 'advanced takes a different approach below
                        ' The ten slots are written in settings order, so the order of peak lines
                        ' in the file follows the user's channel order; writeCommonOrder writes
                        ' nothing for an empty or unrecognised slot.
                        writeCommonOrder(wr, Settings.Channel1, delimiter)
                        writeCommonOrder(wr, Settings.Channel2, delimiter)
                        writeCommonOrder(wr, Settings.Channel3, delimiter)
                        writeCommonOrder(wr, Settings.Channel4, delimiter)
                        writeCommonOrder(wr, Settings.Channel5, delimiter)
                        writeCommonOrder(wr, Settings.Channel6, delimiter)
                        writeCommonOrder(wr, Settings.Channel7, delimiter)
                        writeCommonOrder(wr, Settings.Channel8, delimiter)
                        writeCommonOrder(wr, Settings.Channel9, delimiter)
                        writeCommonOrder(wr, Settings.Channel10, delimiter)
                    Else 'writing advanced
                        ' More than one channel writes channels 1–4, and more than four adds 5–8.
                        ' Exactly one writes only channel 4, and any other count writes no peak
                        ' lines.
                        If CDbl(summary("Channels")) > 1 Then 'channels greater than 1
                            ' Channel 1 is paired with the V keys, 2 with R, 3 with T and 4 with
                            ' A, and the same pairing repeats for 5–8 with the "2" keys. A channel
                            ' is skipped when its name is empty or its show setting is off, and
                            ' channels 4 and 8 are also skipped when the record has air turned
                            ' off.
                            If channel1Name.Length > 0 And Settings.ShowChannel1 Then writeAdvancedLine(wr, channel1Name, delimiter, summary("MaxV"), channel1Units, summary("VHz"))
                            If channel2Name.Length > 0 And Settings.ShowChannel2 Then writeAdvancedLine(wr, channel2Name, delimiter, summary("MaxR"), channel2Units, summary("RHz"))
                            If channel3Name.Length > 0 And Settings.ShowChannel3 Then writeAdvancedLine(wr, channel3Name, delimiter, summary("MaxT"), channel3Units, summary("THz"))
                            If channel4Name.Length > 0 And Settings.ShowChannel4 And Not CBool(summary("AirOff")) Then writeAdvancedLine(wr, channel4Name, delimiter, summary("MaxA"), channel4Units, summary("AHz"))
                            If CDbl(summary("Channels")) > 4 Then
                                If channel5Name.Length > 0 And Settings.ShowChannel5 Then writeAdvancedLine(wr, channel5Name, delimiter, summary("MaxV2"), channel5Units, summary("VHz2"))
                                If channel6Name.Length > 0 And Settings.ShowChannel6 Then writeAdvancedLine(wr, channel6Name, delimiter, summary("MaxR2"), channel6Units, summary("RHz2"))
                                If channel7Name.Length > 0 And Settings.ShowChannel7 Then writeAdvancedLine(wr, channel7Name, delimiter, summary("MaxT2"), channel7Units, summary("THz2"))
                                If channel8Name.Length > 0 And Settings.ShowChannel8 And Not CBool(summary("AirOff")) Then writeAdvancedLine(wr, channel8Name, delimiter, summary("MaxA2"), channel8Units, summary("AHz2"))
                            End If
                        ElseIf CDbl(summary("Channels")) = 1 Then 'one channel - only write that one to file
                            ' The single-channel case writes channel 4 without checking its show
                            ' setting or AirOff.
                            .WriteLine(channel4Name & " Peak" & delimiter & summary("MaxA") & " " & channel4Units)
                            .WriteLine(channel4Name & " Hz" & delimiter & summary("AHz"))
                        End If
                    End If
                    ' Voltage is written in both modes.
                    .WriteLine("Voltage" & delimiter & summary("Voltage"))
                    If Not ReviewAnalyze.useAdvanced Then
                        If useSeismic Then 'simple
                            .WriteLine("Seismic Gain" & delimiter & summary("SeismicGain") & " " & Settings.SeismicUnits)
                        End If
                        If useAcoustic And Not CBool(summary("AirOff")) Then 'acoustic units
                            ' For gain the unit setting is checked first: A-weighting only changes
                            ' the suffix under dB, and with other units AcousticGain is written
                            ' even for an A-weighted record.
                            If Settings.AcousticUnits = "dB" Then
                                If Not CBool(summary("AWeighted")) Then
                                    .WriteLine("Acoustic Gain" & delimiter & summary("dBGain") & " dB")
                                Else 'a-weighted
                                    .WriteLine("Acoustic Gain" & delimiter & summary("dBGain") & " dBA")
                                End If
                            Else
                                .WriteLine("Acoustic Gain" & delimiter & summary("AcousticGain") & " " & Settings.AcousticUnits)
                            End If 'acoustic units
                        End If

                        '   Update calibration info
                        '   ***************************************************************************************************************
                        If summary("Seismograph").Contains("III") Then 'updated calibration information Series III - BE1132C will be different - only included 2017
                            ' Only the seismic date is tested for Nothing; when it is present, the
                            ' acoustic date and serial number are read without their own test.
                            If summary("CalibrationDateSeis") IsNot Nothing Then
                                If useSeismic Then .WriteLine("Seismic Calibration Date (SN)" & delimiter & summary("CalibrationDateSeis") & " (" & summary("CalibrationSNSeis") & ")")
                                If useAcoustic And Not CBool(summary("AirOff")) Then .WriteLine("Acoustic Calibration Date (SN)" & delimiter & summary("CalibrationDateAir") & " (" & summary("CalibrationSNAir") & ")")
                            Else
                                ' In this branch both placeholder lines are written whatever the
                                ' use flags say.
                                .WriteLine("Seismic Calibration Date (SN)" & delimiter & "Not Availble")
                                .WriteLine("Acoustic Calibration Date (SN)" & delimiter & "Not Available")
                            End If
                        Else 'older seis w/tt 
                            If summary("CalibrationDateSeis") IsNot Nothing Then
                                .WriteLine("Calibration Date" & delimiter & summary("CalibrationDateSeis"))
                            Else
                                .WriteLine("Calibration Date" & delimiter & "Not Available")
                            End If
                        End If

                        'summary information
                    Else 'advanced
                        ' Advanced gain lines use the same name, show and AirOff filters as the
                        ' advanced peak lines, so each gain line appears alongside its channel's
                        ' peak lines.
                        If CDbl(summary("Channels")) > 1 Then 'channels greater than 1
                            If channel1Name.Length > 0 And Settings.ShowChannel1 Then .WriteLine("Channel 1 Gain" & delimiter & CStr(channel1Range) & " " & channel1Units)
                            If channel2Name.Length > 0 And Settings.ShowChannel2 Then .WriteLine("Channel 2 Gain" & delimiter & CStr(channel2Range) & " " & channel2Units)
                            If channel3Name.Length > 0 And Settings.ShowChannel3 Then .WriteLine("Channel 3 Gain" & delimiter & CStr(channel3Range) & " " & channel3Units)
                            If channel4Name.Length > 0 And Settings.ShowChannel4 And Not CBool(summary("AirOff")) Then .WriteLine("Channel 4 Gain" & delimiter & CStr(channel4Range) & " " & channel4Units)
                            If CDbl(summary("Channels")) > 4 Then
                                If channel5Name.Length > 0 And Settings.ShowChannel5 Then .WriteLine("Channel 5 Gain" & delimiter & CStr(channel5Range) & " " & channel5Units)
                                If channel6Name.Length > 0 And Settings.ShowChannel6 Then .WriteLine("Channel 6 Gain" & delimiter & CStr(channel6Range) & " " & channel6Units)
                                If channel7Name.Length > 0 And Settings.ShowChannel7 Then .WriteLine("Channel 7 Gain" & delimiter & CStr(channel7Range) & " " & channel7Units)
                                If channel8Name.Length > 0 And Settings.ShowChannel8 And Not CBool(summary("AirOff")) Then .WriteLine("Channel 8 Gain" & delimiter & CStr(channel8Range) & " " & channel8Units)
                            End If
                        Else 'only one channel summary
                            ' This Else also runs for a channel count of 0, when the peak section
                            ' above wrote nothing, so a channel 4 gain line can appear without a
                            ' matching peak line.
                            .WriteLine("Channel 4 Gain" & delimiter & CStr(channel4Range) & " " & channel4Units)
                        End If

                    End If
                    'end of updated calibration info

                    .Flush()
                End With
            End Using
        Catch ex As Exception
            ' The error is reported and swallowed; the caller continues as if the header had been
            ' written.
            MessageBox.Show(ex.Message, "Program Error - WriteTextXML.writeCommonHeader", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes exactly two lines per channel: the peak with its unit suffix, then the frequency with
    ''' no unit.
    ''' </summary>
    Private Shared Sub writeAdvancedLine(ByVal wr As StreamWriter, ByVal channel As String, ByVal delimiter As String, ByVal peak As String, ByVal units As String, ByVal hz As String)
        wr.WriteLine(channel & " Peak" & delimiter & peak & " " & units)
        wr.WriteLine(channel & " Hz" & delimiter & hz)
    End Sub

    ''' <summary>
    ''' Matches one channel-slot name against fixed literal names and writes that channel's lines
    ''' when the matching save or show setting is on. At most one branch runs per call, and a name
    ''' that matches no literal produces no output.
    ''' </summary>
    Private Shared Sub writeCommonOrder(ByVal wr As StreamWriter, ByVal channel As String, ByVal delimiter As String)
        Try
            ' Waveform and Histogram share the per-channel path; Bargraph and any other type fall
            ' to the simplified single-value path below.
            If summary("Type") = "Waveform" Or summary("Type") = "Histogram" Then 'waveform/histogram writing handled same way - output all peak value keyed off dictionary entries

                ' AirOff is checked again here, so acoustic peaks are dropped for air-off records
                ' even when acoustic saving is on.
                If channel = "Acoustic #1" And Settings.SaveAsAcoustic1 And Not CBool(summary("AirOff")) Then 'acoustic
                    If Settings.AcousticUnits = "dB" Then
                        If Not CBool(summary("AWeighted")) Then
                            wr.WriteLine("Acoustic #1 Peak" & delimiter & summary("MaxdB") & " dB")
                        Else 'a-weighted
                            wr.WriteLine("Acoustic #1 Peak" & delimiter & summary("MaxdB") & " dBA")
                        End If
                    Else
                        wr.WriteLine("Acoustic #1 Peak" & delimiter & summary("MaxA") & " " & Settings.AcousticUnits)
                    End If 'acoustic units 

                    ' The frequency line is omitted for A-weighted records, so the peak line then
                    ' stands alone.
                    If Not CBool(summary("AWeighted")) Then 'add frequency is only not a weighted
                        wr.WriteLine("Acoustic #1 Hz" & delimiter & summary("AHz"))
                    End If
                ElseIf channel = "Radial #1" And Settings.SaveAsRadial1 Then 'radial
                    wr.WriteLine("Radial #1 Peak" & delimiter & summary("MaxR") & " " & Settings.SeismicUnits)
                    wr.WriteLine("Radial #1 Hz" & delimiter & summary("RHz"))
                ElseIf channel = "Vertical #1" And Settings.SaveAsVertical1 Then 'vertical
                    wr.WriteLine("Vertical #1 Peak" & delimiter & summary("MaxV") & " " & Settings.SeismicUnits)
                    wr.WriteLine("Vertical #1 Hz" & delimiter & summary("VHz"))
                ElseIf channel = "Transverse #1" And Settings.SaveAsTransverse1 Then 'transverse
                    wr.WriteLine("Transverse #1 Peak" & delimiter & summary("MaxT") & " " & Settings.SeismicUnits)
                    wr.WriteLine("Transverse #1 Hz" & delimiter & summary("THz"))
                ElseIf channel = "1-3 VS" And Settings.SaveAsVS1 Then
                    ' VS channels have only a peak, never a Hz line; the ContainsKey test skips
                    ' the line when no VS peak was computed.
                    If summary.ContainsKey("MaxVS") Then wr.WriteLine("VS #1 Peak" & delimiter & summary("MaxVS") & " " & Settings.SeismicUnits)

                    'Channel 2
                    'acoustic
                ElseIf channel = "Acoustic #2" And Settings.SaveASAcoustic2 And Not CBool(summary("AirOff")) Then
                    ' Second-unit channels are guarded by a presence test on their peak key, so a
                    ' record without a second unit produces no lines for slots 5–8. Acoustic #2
                    ' has no A-weighting branch and always labels dB values as "dB".
                    If summary.ContainsKey("MaxA2") Then
                        If Settings.AcousticUnits = "dB" Then
                            wr.WriteLine("Acoustic #2 Peak" & delimiter & summary("MaxdB2") & " dB")
                        Else
                            wr.WriteLine("Acoustic #2 Peak" & delimiter & summary("MaxA2") & " " & Settings.AcousticUnits)
                        End If
                        wr.WriteLine("Acoustic #2 Hz" & delimiter & summary("AHz2"))
                    End If
                ElseIf channel = "Radial #2" And Settings.SaveAsRadial2 Then
                    If summary.ContainsKey("MaxR2") Then
                        wr.WriteLine("Radial #2 Peak" & delimiter & summary("MaxR2") & " " & Settings.SeismicUnits)
                        wr.WriteLine("Radial #2 Hz" & delimiter & summary("RHz2"))
                    End If
                ElseIf channel = "Vertical #2" And Settings.SaveAsVertical2 Then
                    If summary.ContainsKey("MaxV2") Then
                        wr.WriteLine("Vertical #2 Peak" & delimiter & summary("MaxV2") & " " & Settings.SeismicUnits)
                        wr.WriteLine("Vertical #2 Hz" & delimiter & summary("VHz2"))
                    End If
                ElseIf channel = "Transverse #2" And Settings.SaveAsTransverse2 Then
                    If summary.ContainsKey("MaxT2") Then
                        wr.WriteLine("Transverse #2 Peak" & delimiter & summary("MaxT2") & " " & Settings.SeismicUnits)
                        wr.WriteLine("Transverse #2 Hz" & delimiter & summary("THz2"))
                    End If
                ElseIf channel = "5-7 VS" And Settings.SaveAsVS2 Then
                    If summary.ContainsKey("MaxVS2") Then wr.WriteLine("VS #2 Peak" & delimiter & summary("MaxVS2") & " " & Settings.SeismicUnits)
                End If
            Else 'only way to show bar data is single with no distinction of channel
                ' In the bar path only three slot names produce output, governed by the BG show
                ' settings rather than the save settings; the Radial #1 slot stands for the
                ' combined PPV line, and all second-unit slots write nothing.
                If channel = "Acoustic #1" And Settings.BGShowAcoustic Then
                    If Settings.AcousticUnits = "dB" Then
                        ' Settings.AcousticUnits is "dB" in this branch, so the suffix is "dB" and
                        ' the value comes from MaxdB rather than MaxA.
                        wr.WriteLine("Acoustic Peak" & delimiter & summary("MaxdB") & " " & Settings.AcousticUnits)
                    Else
                        wr.WriteLine("Acoustic Peak" & delimiter & summary("MaxA") & " " & Settings.AcousticUnits)
                    End If
                ElseIf channel = "Radial #1" And Settings.BGShowSeismic Then
                    wr.WriteLine("PPV" & delimiter & summary("PPV") & " " & Settings.SeismicUnits)
                ElseIf channel = "1-3 VS" And Settings.BGShowVS Then
                    wr.WriteLine("VS Peak" & delimiter & summary("MaxVS") & " " & Settings.SeismicUnits)
                End If
            End If

        Catch ex As Exception
            ' Caught per slot, so a failing channel shows a message and writeCommonHeader
            ' continues with the next slot and the remaining header lines.
            MessageBox.Show(ex.Message, "Program Error - WriteTextXML.writeCommonOrder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
