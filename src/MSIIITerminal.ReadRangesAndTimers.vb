' Queries the connected instrument through text commands for its acoustic and seismic units and
' ranges, trigger levels, resolution and timer schedules, and turns the replies into gains and
' thresholds kept in form fields. Each routine sends one command through sendCommand, splits or
' parses the reply, and passes the results to the bwLoad background worker through ReportProgress,
' with a text tag naming the setting. The unit readers must run before the trigger readers,
' because the trigger conversions depend on the unit strings and gain fields that they set.
Imports System.Threading
Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form

    'get the air units and range
    Private Function getAirUnitsRange() As String
        'send ssp 0
        'setting 0 returns 4 values, index 1 is the range, index 2 is 0 for dB, 1 for Mb, 2 for Pa, 3 for psi NOTE decimal is . regardless of element decimal place
        Dim AirUnitsRange As String() = Trim(sendCommand("SSP 0" & vbCr)).Split(" ")
        ' The reply is split on spaces. If it has fewer than three fields, or if fields 1 and 2
        ' are not numeric, no field changes and only field 0 is returned. Field 0 always exists
        ' because Split returns at least one element.
        If AirUnitsRange.Length >= 3 Then
            If IsNumeric(AirUnitsRange(1)) And IsNumeric(AirUnitsRange(2)) Then
                'record select unit
                If AirUnitsRange(2) = 0 Then
                    ' ReportProgress carries the unit code 0 to 3 in its percentage argument and
                    ' the "AirUnits" tag in userState.
                    acousticUnits = "dB"
                    bwLoad.ReportProgress(0, "AirUnits")
                ElseIf AirUnitsRange(2) = 1 Then
                    acousticUnits = "Mb"
                    bwLoad.ReportProgress(1, "AirUnits")
                ElseIf AirUnitsRange(2) = 2 Then
                    acousticUnits = "Pa"
                    bwLoad.ReportProgress(2, "AirUnits")
                ElseIf AirUnitsRange(2) = 3 Then
                    acousticUnits = "psi"
                    bwLoad.ReportProgress(3, "AirUnits")
                End If
                'record all four gain factors
                AirUnitsRange(1) = AirUnitsRange(1).Replace(".", sep)
                ' Field 1 has its "." replaced by sep just above, ahead of the implicit
                ' string-to-number conversions here. The gains are set only while acousticdBGain
                ' is still zero, so a later call leaves them unchanged.
                If acousticdBGain = 0 Then
                    If acousticUnits = "dB" Or acousticUnits = "Mb" Then
                        ' In both the dB and Mb cases the range is taken as millibars, and
                        ' 0.0000002 Mb serves as the dB reference. For example, a range of 0.5
                        ' gives 20*log10(2,500,000) ≈ 127.96 dB, 50 Pa and 0.00725 psi.
                        acousticdBGain = 20 * (Math.Log10(AirUnitsRange(1) / 0.0000002))
                        acousticMbGain = AirUnitsRange(1)
                        acousticPaGain = AirUnitsRange(1) * 100
                        acousticpsiGain = AirUnitsRange(1) * 0.0145
                    ElseIf acousticUnits = "Pa" Then
                        ' Pascals use the 0.00002 Pa reference. For example, a range of 200 Pa
                        ' gives 140 dB, 2 Mb and 0.029 psi.
                        acousticdBGain = 20 * (Math.Log10(AirUnitsRange(1) / 0.00002))
                        acousticMbGain = AirUnitsRange(1) / 100
                        acousticPaGain = AirUnitsRange(1)
                        acousticpsiGain = AirUnitsRange(1) / 100 * 0.0145
                    ElseIf acousticUnits = "psi" Then
                        ' A psi range is first converted to Mb by dividing by 0.0145, then the Mb
                        ' reference is applied.
                        acousticdBGain = 20 * (Math.Log10((AirUnitsRange(1) / 0.0145) / 0.0000002))
                        acousticMbGain = AirUnitsRange(1) / 0.0145
                        acousticPaGain = AirUnitsRange(1) / 0.0145 * 100
                        acousticpsiGain = AirUnitsRange(1)
                    End If
                End If
                ' The percentage is 0 here because the range values are already held in the gain
                ' fields.
                bwLoad.ReportProgress(0, "AirRange")
            End If
        End If
        Return AirUnitsRange(0)
    End Function

    Private Function getAirTrigger() As String
        'send TA and get current trigger value, note that this command does not work correctly if the unit is printing data
        For i As Integer = 0 To 3
            Dim airTrigger As String = sendCommand("TA" & vbCr)
            Dim triggerCount As Integer
            If Integer.TryParse(airTrigger, triggerCount) Then
                If triggerCount > 0 Then
                    If acousticUnits = "dB" Or acousticUnits = "Mb" Then
                        ' A count of 32768 corresponds to the full range. For example, 16384
                        ' counts with an Mb gain of 0.5 give 0.25 Mb, 25 Pa and
                        ' 20*log10(1,250,000) ≈ 121.94 dB.
                        acousticdBTrigger = 20 * (Math.Log10((triggerCount * acousticMbGain / 32768) / 0.0000002))
                        acousticMbTrigger = airTrigger * acousticMbGain / 32768
                        acousticPaTrigger = airTrigger * acousticMbGain / 32768 * 100
                        acousticpsiTrigger = airTrigger * acousticMbGain / 32768 * 0.0145
                    ElseIf acousticUnits = "Pa" Then
                        acousticdBTrigger = 20 * (Math.Log10((triggerCount * acousticPaGain / 32768) / 0.00002))
                        acousticMbTrigger = airTrigger * acousticPaGain / 32768 / 100
                        acousticPaTrigger = airTrigger * acousticPaGain / 32768
                        acousticpsiTrigger = airTrigger * acousticPaGain / 32768 / 100 * 0.0145
                    ElseIf acousticUnits = "psi" Then
                        ' The reference 0.0000002*0.0145 is the Mb dB reference expressed in psi,
                        ' so all three branches give the same dB value for the same pressure.
                        acousticdBTrigger = 20 * (Math.Log10((triggerCount * acousticpsiGain / 32768) / (0.0000002 * 0.0145)))
                        acousticMbTrigger = airTrigger * acousticpsiGain / 32768 / 0.0145
                        acousticPaTrigger = airTrigger * acousticpsiGain / 32768 / 0.0145 * 100
                        acousticpsiTrigger = airTrigger * acousticpsiGain / 32768
                    End If
                    bwLoad.ReportProgress(triggerCount, "AirTrigger")
                    ' The integer count is converted to text by the String return type.
                    Return triggerCount
                Else
                    Thread.Sleep(100)
                End If
            Else
                Thread.Sleep(100)
            End If
        Next
        'if we are here, it did not work.  Note a value of 0 stil returns True so this is not the best way to do this
        'might be easions to read it in binary?
        bwLoad.ReportProgress(0, "AirTrigger")
        ' Reached only after four failed attempts, so a zero trigger is reported and "0" is
        ' returned.
        Return 0
    End Function

    Private Function getSeisUnitsRange() As String
        'send ssp 1
        'setting 1 returns 4 values, index 1 is the range, index 2 is 0 for ips, 1 for mmps
        Dim seisUnitsRange As String() = Trim(sendCommand("SSP 1" & vbCr)).Split(" ")
        If seisUnitsRange.Length >= 3 Then
            If IsNumeric(seisUnitsRange(1)) And IsNumeric(seisUnitsRange(2)) Then
                'record select unit
                If seisUnitsRange(2) = 0 Then
                    seismicUnits = "IPS"
                ElseIf seisUnitsRange(2) = 1 Then
                    seismicUnits = "MMPS"
                End If
                ' The raw unit code is reported as the percentage: 0 for IPS, 1 for MMPS.
                bwLoad.ReportProgress(seisUnitsRange(2), "SeismicUnits")
                'record both gain factors
                seisUnitsRange(1) = seisUnitsRange(1).Replace(".", sep)
                ' The gains are set only while seismicIPSGain is zero. Any unit other than IPS
                ' takes the MMPS branch. There are 25.4 mm per inch, so an IPS range of 2 gives an
                ' MMPS gain of 50.8.
                If seismicIPSGain = 0 Then
                    If seismicUnits = "IPS" Then
                        seismicIPSGain = seisUnitsRange(1)
                        seismicMMPSGain = seisUnitsRange(1) * 25.4
                    Else
                        seismicIPSGain = seisUnitsRange(1) / 25.4
                        seismicMMPSGain = seisUnitsRange(1)
                    End If
                End If
                bwLoad.ReportProgress(0, "SeismicRange")
            End If
        End If
        Return seisUnitsRange(0)
    End Function

    Private Function getSeismicTrigger() As String
        'send TS to get current trigger value.  NOTE - this only works if the unit is idle (we can not get trigger value while running), and it 
        'only works when probes are connected
        Dim seisTrigger As String = sendCommand("TS" & vbCr)
        ' The reply is offset so that 32768 means zero. For example, 49152 counts with an IPS gain
        ' of 2 give (16384*2)/32768 = 1 IPS, or 25.4 MMPS. A non-numeric reply leaves the triggers
        ' unchanged and is returned as it is.
        If IsNumeric(seisTrigger) Then
            seisTrigger = CInt(seisTrigger)
            If seismicUnits = "IPS" Then
                seismicIPSTrigger = (seisTrigger - 32768) * seismicIPSGain / 32768
                seismicMMPSTrigger = (seisTrigger - 32768) * seismicIPSGain / 32768 * 25.4
            Else
                seismicIPSTrigger = (seisTrigger - 32768) * seismicMMPSGain / 32768 / 25.4
                seismicMMPSTrigger = (seisTrigger - 32768) * seismicMMPSGain / 32768
            End If
            bwLoad.ReportProgress(0, "SeismicTrigger")
        End If
        Return seisTrigger
    End Function

    Private Function getResolution() As String
        'send RE
        Dim res As String = sendCommand("RE" & vbCr)
        If IsNumeric(res) Then
            ' The numeric resolution reply itself is passed as the progress percentage.
            bwLoad.ReportProgress(res, "Resolution")
        End If
        Return res
    End Function

    Private Function getTimer() As String
        'send TM and get values
        Dim timer As String() = sendCommand("TM" & vbCr).Split(" ")
        ' An instrument type containing "Pro" replies with six fields, including a separate off
        ' flag. Other types reply with five fields, and no "TimerOff" is reported for them.
        If Not sharedVariables.instrumentType.Contains("Pro") Then
            If timer.Length >= 5 Then
                bwLoad.ReportProgress(CInt(timer(0)), "TimerOn")
                bwLoad.ReportProgress(CInt(timer(1)), "TimerOnHour")
                bwLoad.ReportProgress(CInt(timer(2)), "TimerOnMinute")
                bwLoad.ReportProgress(CInt(timer(3)), "TimerOffHour")
                bwLoad.ReportProgress(CInt(timer(4)), "TimerOffMinute")
            End If
        Else
            If timer.Length >= 6 Then
                bwLoad.ReportProgress(CInt(timer(0)), "TimerOn")
                bwLoad.ReportProgress(CInt(timer(1)), "TimerOnHour")
                bwLoad.ReportProgress(CInt(timer(2)), "TimerOnMinute")
                bwLoad.ReportProgress(CInt(timer(3)), "TimerOff")
                bwLoad.ReportProgress(CInt(timer(4)), "TimerOffHour")
                bwLoad.ReportProgress(CInt(timer(5)), "TimerOffMinute")
            End If
        End If

        ' Field 0 is the on flag. It exists even when the reply is too short for the reports
        ' above.
        Return timer(0)
    End Function

    Private Function gethstTimer() As String
        ' The interval timer reply uses the same five-field layout as the non-Pro TM reply and is
        ' reported under "Interval" tags.
        Dim timer As String() = sendCommand("HIT" & vbCr).Split(" ")
        If timer.Length >= 5 Then
            bwLoad.ReportProgress(CInt(timer(0)), "IntervalTimerOn")
            bwLoad.ReportProgress(CInt(timer(1)), "IntervalTimerOnHour")
            bwLoad.ReportProgress(CInt(timer(2)), "IntervalTimerOnMinute")
            bwLoad.ReportProgress(CInt(timer(3)), "IntervalTimerOffHour")
            bwLoad.ReportProgress(CInt(timer(4)), "IntervalTimerOffMinute")
        End If
        Return timer(0)
    End Function

End Class
