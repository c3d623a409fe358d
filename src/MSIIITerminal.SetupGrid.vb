' Fills the dgvReview grid with one row per progress report from the bwLoad background worker, so
' the settings appear as they are read. The UserState tag picks which setting the report is about,
' and ProgressPercentage carries that setting's raw value rather than a percentage. Column 0 holds
' the label and column 1 the current value. Column 2 holds either a combobox of allowed choices, a
' read-only "Not Editable" marker, or an empty editable cell. Several rows also read shared form
' state: sharedVariables.operatingMode, sharedVariables.instrumentType, seismicUnits,
' acousticUnits, AWeighted and the gain and trigger fields.
Imports System.Data.SqlClient
Imports System.Math
Imports System.ComponentModel

Partial Public Class MSIIITerminal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The BackgroundWorker raises ProgressChanged on the thread that started it, so the grid and
    ''' progress bar can be touched here directly. Each recognised tag advances pbLoad by one, so
    ''' pbLoad.Maximum must be at least the number of reports, or setting Value throws. rowIndex is
    ''' then used as the index of the row just added.
    ''' </summary>
    Private Sub bwLoad_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwLoad.ProgressChanged
        ' A new combobox cell is built on every call, so each row that gets a dropdown owns its
        ' own item list. Branches that never attach it simply let it go.
        Dim IUnits As New DataGridViewComboBoxCell                              'Units Combobox
        'Operating Mode
        If e.UserState = "Mode" Then
            ' Operating mode is the only combobox row that also seeds column 2 with the current
            ' value before the combobox cell replaces it.
            pbLoad.Value += 1
            IUnits.Items.Add("Waveform")
            IUnits.Items.Add("Histogram")
            IUnits.Items.Add("Histogram/Waveform")

            dgvReview.Rows.Add(New Object() {"Operating Mode", sharedVariables.operatingMode, sharedVariables.operatingMode})
            ' Cells are addressed by rowIndex rather than by the index returned from Rows.Add.
            ' This works only while rowIndex starts at zero on an empty grid and stays in step
            ' with every added row.
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Monitor Active/Inactive
        ElseIf e.UserState = "Status" Then
            pbLoad.Value += 1

            If sharedVariables.operatingMode = "Waveform" Then
                ' The wording depends on the mode already stored: Waveform shows Armed/Disarmed,
                ' and any other mode shows Active/Inactive. A value of 0 means off, and any other
                ' value means on.
                If e.ProgressPercentage = 0 Then
                    dgvReview.Rows.Add(New Object() {"Status", "Disarmed", "Not Editable"})
                Else
                    dgvReview.Rows.Add(New Object() {"Status", "Armed", "Not Editable"})
                End If
            Else
                If e.ProgressPercentage = 0 Then
                    dgvReview.Rows.Add(New Object() {"Status", "Inactive", "Not Editable"})
                Else
                    dgvReview.Rows.Add(New Object() {"Status", "Active", "Not Editable"})
                End If
            End If
            ' Marking the "Not Editable" cell read-only stops the user typing a new value into a
            ' setting that cannot be changed here.
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Channels
        ElseIf e.UserState = "Channels" Then
            pbLoad.Value += 1
            ' The channel count comes from the form's channels field, not from the report's value.
            dgvReview.Rows.Add(New Object() {"Channels", channels, "Not Editable"})
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Acoustic Used
        ElseIf e.UserState = "AirUsed" Then
            pbLoad.Value += 1

            'Monitoring Air
            If e.ProgressPercentage = 1 Then
                ' Only a value of exactly 1 counts as Yes; any other number shows No.
                dgvReview.Rows.Add(New Object() {"Acoustic Used", "Yes", "Not Editable"})
            Else
                dgvReview.Rows.Add(New Object() {"Acoustic Used", "No", "Not Editable"})
            End If
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Vector Sum
        ElseIf e.UserState = "VSUsed" Then
            pbLoad.Value += 1

            'Vector Sum
            IUnits.Items.Add("Yes") : IUnits.Items.Add("No")
            If e.ProgressPercentage = 1 Then
                ' Only two values are supplied, so column 2 starts empty and is then swapped for a
                ' Yes/No dropdown.
                dgvReview.Rows.Add(New Object() {"Vector Sum Used", "Yes"})
            Else
                dgvReview.Rows.Add(New Object() {"Vector Sum Used", "No"})
            End If
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Data Resolution
        ElseIf e.UserState = "Resolution" Then
            pbLoad.Value += 1

            IUnits.Items.Add("12 bit") : IUnits.Items.Add("16 bit")
            ' The value is the bit count itself. For example, 16 becomes "16 bit", which matches
            ' one of the two dropdown items.
            dgvReview.Rows.Add(New Object() {"Data Resolution", e.ProgressPercentage & " bit", e.ProgressPercentage & " bit"})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Seismic Units
        ElseIf e.UserState = "SeismicUnits" Then
            pbLoad.Value += 1

            'Seismic Units
            IUnits.Items.Add("IPS") : IUnits.Items.Add("MMPS")
            ' Any units string other than "IPS" is shown as MMPS, so the dropdown always starts
            ' from one of its own items.
            If seismicUnits = "IPS" Then
                dgvReview.Rows.Add(New Object() {"Seismic Units", "IPS"})
            Else
                dgvReview.Rows.Add(New Object() {"Seismic Units", "MMPS"})
            End If
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Seismic Range
        ElseIf e.UserState = "SeismicRange" Then
            pbLoad.Value += 1

            ' The range shown is the gain field that matches the units chosen in the previous row,
            ' so seismicUnits must be set before this report arrives.
            If seismicUnits = "IPS" Then
                dgvReview.Rows.Add(New Object() {"Seismic Range", seismicIPSGain, "Not Editable"})
            Else
                dgvReview.Rows.Add(New Object() {"Seismic Range", seismicMMPSGain, "Not Editable"})
            End If
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Seismic Trigger
        ElseIf e.UserState = "SeismicTrigger" Then
            pbLoad.Value += 1
            If seismicUnits = "IPS" Then
                ' The trigger row has no column 2 value, leaving an ordinary editable cell for a
                ' new trigger. That is why there is no ReadOnly line here.
                dgvReview.Rows.Add(New Object() {"Seismic Trigger", seismicIPSTrigger})
            Else
                dgvReview.Rows.Add(New Object() {"Seismic Trigger", seismicMMPSTrigger})
            End If
            rowIndex += 1

            'Acoustic Units
        ElseIf e.UserState = "AirUnits" Then
            pbLoad.Value += 1
            'Acoustic Units
            If AWeighted = False Then
                'Acoustic Units
                IUnits.Items.Add("dB") : IUnits.Items.Add("Mb") : IUnits.Items.Add("Pa") : IUnits.Items.Add("psi")

                ' Unweighted acoustic data can be shown in four units, so column 2 becomes a
                ' dropdown. A-weighted data is fixed to dB and locked.
                dgvReview.Rows.Add(New Object() {"Acoustic Units", acousticUnits, acousticUnits})
                dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
                dgvReview.Rows(rowIndex).Cells(2) = IUnits
                dgvReview.Rows(rowIndex).Cells(2).ReadOnly = False
            Else
                dgvReview.Rows.Add(New Object() {"Acoustic Units", "dB", "Not Editable"})
                dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            End If
            rowIndex += 1

            'Acoustic Range
        ElseIf e.UserState = "AirRange" Then
            pbLoad.Value += 1
            If AWeighted = False Then
                If acousticUnits = "dB" Then
                    ' dB is always shown with one decimal place. The other units use the format
                    ' string held in My.Settings.AcousticPrecision.
                    dgvReview.Rows.Add(New Object() {"Acoustic Range", acousticdBGain.ToString("F1"), "Not Editable"})
                ElseIf acousticUnits = "Mb" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Range", acousticMbGain.ToString(My.Settings.AcousticPrecision), "Not Editable"})
                ElseIf acousticUnits = "Pa" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Range", acousticPaGain.ToString(My.Settings.AcousticPrecision), "Not Editable"})
                ElseIf acousticUnits = "psi" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Range", acousticpsiGain.ToString(My.Settings.AcousticPrecision), "Not Editable"})
                End If
            Else
                ' The A-weighted range is passed as the raw gain value with no format applied,
                ' unlike the unweighted branches.
                dgvReview.Rows.Add(New Object() {"A Weighted Acoustic Range", acousticdBGain, "Not Editable"})
            End If
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Weighting
        ElseIf e.UserState = "Weighting" Then
            pbLoad.Value += 1
            'Weighting
            If e.ProgressPercentage = 1 Then
                ' A value of 1 means Linear weighting; every other value is shown as A weighting.
                dgvReview.Rows.Add(New Object() {"Weighting", "Linear", "Not Editable"})
            Else
                dgvReview.Rows.Add(New Object() {"Weighting", "A", "Not Editable"})
            End If
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

            'Acoustic Trigger
        ElseIf e.UserState = "AirTrigger" Then
            pbLoad.Value += 1
            If AWeighted = False Then
                If acousticUnits = "dB" Then
                    ' Each unit has its own stored trigger field, chosen by acousticUnits with the
                    ' same formatting rules as the range row.
                    dgvReview.Rows.Add(New Object() {"Acoustic Trigger", acousticdBTrigger.ToString("F1")})
                ElseIf acousticUnits = "Mb" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Trigger", acousticMbTrigger.ToString(My.Settings.AcousticPrecision)})
                ElseIf acousticUnits = "Pa" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Trigger", acousticPaTrigger.ToString(My.Settings.AcousticPrecision)})
                ElseIf acousticUnits = "psi" Then
                    dgvReview.Rows.Add(New Object() {"Acoustic Trigger", acousticpsiTrigger.ToString(My.Settings.AcousticPrecision)})
                End If
            Else
                ' For A-weighting the report carries a 16-bit count spread over the 70 dB just
                ' below the gain. For example, gain 140 with count 32768 gives 140 - 70 +
                ' 32768*70/65535 = 105.0005, shown as "105.0". A count of 0 gives gain - 70, and
                ' 65535 gives the gain itself.
                Dim acousticSingle As Single = acousticdBGain - 70 + ((CInt(e.ProgressPercentage) * 70) / 65535)
                dgvReview.Rows.Add(New Object() {"Acoustic Trigger", acousticSingle.ToString("F1")})
            End If
            rowIndex += 1

            'Waveform Duration
        ElseIf e.UserState = "Duration" Then
            pbLoad.Value += 1
            ' Duration is shown as the raw whole number of seconds carried in the report.
            dgvReview.Rows.Add(New Object() {"Waveform Duration (sec)", e.ProgressPercentage})
            rowIndex += 1

            'Sample Rate
        ElseIf e.UserState = "Samplerate" Then
            pbLoad.Value += 1

            ' 1024 sps is offered in every mode. Waveform mode adds 2048 and 4096, plus 8192 and
            ' 16384 on "Pro" instruments and only 16384 on others. Histogram/Waveform adds 2048 to
            ' 16384 only on "Pro" instruments, and any other mode offers 1024 alone.
            IUnits.Items.Add("1024")
            If sharedVariables.operatingMode = "Waveform" Then
                IUnits.Items.Add("2048") : IUnits.Items.Add("4096")
                ' Contains is a case-sensitive substring test, so any instrument type holding
                ' "Pro" anywhere gets the larger set.
                If sharedVariables.instrumentType.Contains("Pro") Then
                    IUnits.Items.Add("8192") : IUnits.Items.Add("16384")
                Else
                    IUnits.Items.Add("16384")
                End If
            ElseIf sharedVariables.operatingMode = "Histogram/Waveform" Then
                If sharedVariables.instrumentType.Contains("Pro") Then
                    IUnits.Items.Add("2048") : IUnits.Items.Add("4096") : IUnits.Items.Add("8192") : IUnits.Items.Add("16384")
                End If
            End If

            dgvReview.Rows.Add(New Object() {"Sample Rate (sps)", e.ProgressPercentage})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Histogram Period
        ElseIf e.UserState = "Period" Then
            pbLoad.Value += 1

            ' The period choices run from 1 to 60 seconds, and "Pro" instruments also get 900
            ' seconds.
            IUnits.Items.Add("1") : IUnits.Items.Add("10") : IUnits.Items.Add("20") : IUnits.Items.Add("30") : IUnits.Items.Add("40") : IUnits.Items.Add("50") : IUnits.Items.Add("60")
            If sharedVariables.instrumentType.Contains("Pro") Then
                IUnits.Items.Add("900")
            End If

            dgvReview.Rows.Add(New Object() {"Histogram Sample Period (sec)", e.ProgressPercentage})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

            'Histogram Interval
        ElseIf e.UserState = "Interval" Then
            pbLoad.Value += 1

            ' The interval dropdown offers every whole hour from 0 to 12.
            IUnits.Items.Add("0") : IUnits.Items.Add("1") : IUnits.Items.Add("2") : IUnits.Items.Add("3") : IUnits.Items.Add("4") : IUnits.Items.Add("5") : IUnits.Items.Add("6")
            IUnits.Items.Add("7") : IUnits.Items.Add("8") : IUnits.Items.Add("9") : IUnits.Items.Add("10") : IUnits.Items.Add("11") : IUnits.Items.Add("12")

            dgvReview.Rows.Add(New Object() {"Histogram Interval (hrs)", e.ProgressPercentage})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "IntervalTimerOn" Then
            pbLoad.Value += 1
            IUnits.Items.Add("On") : IUnits.Items.Add("Off")
            ' 0 shows Off and 1 shows On; the dropdown offers both choices.
            If e.ProgressPercentage = 0 Then
                dgvReview.Rows.Add(New Object() {"Interval Timer On Enabled", "Off"})
            ElseIf e.ProgressPercentage = 1 Then
                dgvReview.Rows.Add(New Object() {"Interval Timer On Enabled", "On"})
            End If
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "IntervalTimerOnHour" Then
            pbLoad.Value += 1
            ' "D2" pads the hour to two digits, so 7 is shown as "07".
            dgvReview.Rows.Add(New Object() {"Interval Timer On Hour", e.ProgressPercentage.ToString("D2")})
            rowIndex += 1

        ElseIf e.UserState = "IntervalTimerOnMinute" Then
            pbLoad.Value += 1
            IUnits.Items.Add("0") : IUnits.Items.Add("30")
            ' The interval timer minute is shown as a plain number, while the Timer minute rows
            ' below pad with "D2". The dropdown allows only 0 or 30.
            dgvReview.Rows.Add(New Object() {"Interval Timer On Minute", e.ProgressPercentage})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "IntervalTimerOffHour" Then
            pbLoad.Value += 1
            ' The hour cell has no dropdown, so the user types a new hour into the empty column 2
            ' cell.
            dgvReview.Rows.Add(New Object() {"Interval Timer Off Hour", e.ProgressPercentage.ToString("D2")})
            rowIndex += 1

        ElseIf e.UserState = "IntervalTimerOffMinute" Then
            pbLoad.Value += 1
            IUnits.Items.Add("0") : IUnits.Items.Add("30")
            dgvReview.Rows.Add(New Object() {"Interval Timer Off Minute", e.ProgressPercentage})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "TimerOn" Then
            ' This group repeats the interval timer rows for the plain timer, with the same 0 =
            ' Off, 1 = On mapping.
            pbLoad.Value += 1
            IUnits.Items.Add("On") : IUnits.Items.Add("Off")
            If e.ProgressPercentage = 0 Then
                dgvReview.Rows.Add(New Object() {"Timer On Enabled", "Off"})
            ElseIf e.ProgressPercentage = 1 Then
                dgvReview.Rows.Add(New Object() {"Timer On Enabled", "On"})
            End If
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "TimerOnHour" Then
            pbLoad.Value += 1
            dgvReview.Rows.Add(New Object() {"Timer On Hour", e.ProgressPercentage.ToString("D2")})
            rowIndex += 1

        ElseIf e.UserState = "TimerOnMinute" Then
            pbLoad.Value += 1
            IUnits.Items.Add("0") : IUnits.Items.Add("30")
            ' Here the minute is padded, so 0 is shown as "00", while the dropdown items stay "0"
            ' and "30".
            dgvReview.Rows.Add(New Object() {"Timer On Minute", e.ProgressPercentage.ToString("D2")})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "TimerOff" Then
            pbLoad.Value += 1
            ' The same On/Off mapping and dropdown are used for the timer's off switch.
            IUnits.Items.Add("On") : IUnits.Items.Add("Off")
            If e.ProgressPercentage = 0 Then
                dgvReview.Rows.Add(New Object() {"Timer Off Enabled", "Off"})
            ElseIf e.ProgressPercentage = 1 Then
                dgvReview.Rows.Add(New Object() {"Timer Off Enabled", "On"})
            End If
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "TimerOffHour" Then
            pbLoad.Value += 1
            dgvReview.Rows.Add(New Object() {"Timer Off Hour", e.ProgressPercentage.ToString("D2")})
            rowIndex += 1

        ElseIf e.UserState = "TimerOffMinute" Then
            pbLoad.Value += 1
            IUnits.Items.Add("0") : IUnits.Items.Add("30")
            ' The off minute follows the on minute: padded current value, with choices of 0 or 30.
            dgvReview.Rows.Add(New Object() {"Timer Off Minute", e.ProgressPercentage.ToString("D2")})
            dgvReview.Rows(rowIndex).Cells(2) = New DataGridViewComboBoxCell
            dgvReview.Rows(rowIndex).Cells(2) = IUnits
            rowIndex += 1

        ElseIf e.UserState = "Date" Then
            pbLoad.Value += 1
            ' The date and time come from the instDateTime field, not the report's value, and are
            ' locked against editing.
            dgvReview.Rows.Add(New Object() {"Date/Time", instDateTime, "Not Editable"})
            dgvReview.Rows(rowIndex).Cells(2).ReadOnly = True
            rowIndex += 1

        End If
    End Sub

End Class
