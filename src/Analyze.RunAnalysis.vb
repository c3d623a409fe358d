' Starts an analysis run on the form. It clears the cancel flag and the progress bar. For
' waveform-type records it then counts how many plots the chosen processType will produce, so that
' ProgressBar1.Maximum matches, and shows a wait message. Finally it starts the background worker
' bw. The count depends on the per-channel show settings, the record's AirOff flag, whether the
' record has more than four channels, and the process type; other record types skip the counting
' and go straight to the worker.
Imports System.ComponentModel

Partial Class Analyze
    Inherits System.Windows.Forms.Form

    'Cancel Analysis

    Private Sub runAnalysis()
        ' Clears any cancel request left from an earlier run before the new run starts.
        cancelAnalysis = False
        ' Restarts the bar from empty; the maximum is only recomputed for the record types handled
        ' below.
        ProgressBar1.Value = 0
        ' Only these three record types get a plot count; for any other type, Maximum keeps
        ' whatever value it already had.
        If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
            ' Returning here means bw is never started, so no run begins without waveform data.
            If wave Is Nothing Then
                MessageBox.Show("There is no waveform data.", "No Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' The block below adds a base count for every process type, and each branch adds more
            ' on top. For example, Standard with radial, vertical and transverse shown on a
            ' four-channel record gives 3.
            Dim plotnum = 0
            ' The acoustic plot counts only when the summary's AirOff value converts to False.
            If My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
            If My.Settings.WFShowRadial Then plotnum += 1
            If My.Settings.WFShowVertical Then plotnum += 1
            If My.Settings.WFShowTransverse Then plotnum += 1
            If My.Settings.WFShowVS Then plotnum += 1
            ' The second set of channel settings is counted only when the record has more than
            ' four channels.
            If summary("Channels") > 4 Then
                If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
                If My.Settings.WFShowRadial2 Then plotnum += 1
                If My.Settings.WFShowVertical2 Then plotnum += 1
                If My.Settings.WFShowTransverse2 Then plotnum += 1
                If My.Settings.WFShowVS2 Then plotnum += 1
            End If
            ' Standard adds nothing beyond the base count.
            If processType = ProcessTypes.Standard Then
                lblProgress.Text = "Drawing Waveform... Please Wait"
            ElseIf processType = ProcessTypes.FFT Then
                ' FFT counts the same channels a second time, doubling the base; radial, vertical
                ' and transverse shown on four channels gives 6.
                If My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If My.Settings.WFShowVS Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                    If My.Settings.WFShowVS2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating and Drawing FFT... Please Wait"
            ElseIf processType = ProcessTypes.Curve Then
                ' Curve adds only radial, vertical and transverse; acoustic and VS are not counted
                ' again.
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating and Drawing Curves... Please Wait"
            ElseIf processType = ProcessTypes.Displacement Then
                ' Displacement adds radial, vertical, transverse and VS on top of the base, but
                ' not acoustic.
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If My.Settings.WFShowVS Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                    If My.Settings.WFShowVS2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating Integration... Please Wait"
            ElseIf processType = ProcessTypes.Acceleration Then
                ' Acceleration adds the same channels as Displacement.
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If My.Settings.WFShowVS Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                    If My.Settings.WFShowVS2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating Differentiation... Please Wait"
            ElseIf processType = ProcessTypes.Compare Then
                ' Compare adds three per first-set channel but only one per second-set channel.
                ' With radial and vertical on four channels: base 2 plus 6 gives 8.
                If My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 3
                If My.Settings.WFShowRadial Then plotnum += 3
                If My.Settings.WFShowVertical Then plotnum += 3
                If My.Settings.WFShowTransverse Then plotnum += 3
                If My.Settings.WFShowVS Then plotnum += 3
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                    If My.Settings.WFShowVS2 Then plotnum += 1
                End If
                lblProgress.Text = "Drawing Waveforms to Compare... Please Wait"
            ElseIf processType = ProcessTypes.CompareFFT Then
                ' CompareFFT works like Compare but leaves VS out of its extra count.
                If My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 3
                If My.Settings.WFShowRadial Then plotnum += 3
                If My.Settings.WFShowVertical Then plotnum += 3
                If My.Settings.WFShowTransverse Then plotnum += 3
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) Then plotnum += 1
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                End If
                lblProgress.Text = "Drawing Waveform FFTs to Compare... Please Wait"
            ElseIf processType = ProcessTypes.ResponseSpectra Then
                ' total is the inclusive count from start to end, so start 1 and end 5 gives 5,
                ' and each selected channel then adds 6.
                Dim total As Integer = My.Settings.AnalysisPVRSEnd - My.Settings.AnalysisPVRSStart + 1
                If My.Settings.WFShowRadial Then plotnum += (1 + total)
                If My.Settings.WFShowVertical Then plotnum += (1 + total)
                If My.Settings.WFShowTransverse Then plotnum += (1 + total)
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += (1 + total)
                    If My.Settings.WFShowVertical2 Then plotnum += (1 + total)
                    If My.Settings.WFShowTransverse2 Then plotnum += (1 + total)
                End If
                lblProgress.Text = "Calculating and Drawing Response Spectra... Please Wait"
            ElseIf processType = ProcessTypes.ResponseWaveform Then
                ' ResponseWaveform adds one per shown radial, vertical, transverse and VS channel.
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If My.Settings.WFShowVS Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                    If My.Settings.WFShowVS2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating and Drawing Response Waveform... Please Wait"
            ElseIf processType = ProcessTypes.Ponderation Then
                ' Ponderation adds one per shown radial, vertical and transverse channel.
                If My.Settings.WFShowRadial Then plotnum += 1
                If My.Settings.WFShowVertical Then plotnum += 1
                If My.Settings.WFShowTransverse Then plotnum += 1
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then plotnum += 1
                    If My.Settings.WFShowVertical2 Then plotnum += 1
                    If My.Settings.WFShowTransverse2 Then plotnum += 1
                End If
                lblProgress.Text = "Calculating and Drawing Ponderation... Please Wait"
            End If
            ' Maximum is set once, after every increment for the chosen type has been applied.
            ProgressBar1.Maximum = plotnum
        End If
        ' RunWorkerAsync throws if the worker is already busy; the empty Catch makes such a call
        ' return quietly and leaves the running work untouched.
        Try
            bw.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub
End Class
