' Builds the text of the tbLocatorData box for the sample column chosen by nudLocator.Value, one
' line per channel. The routines here add to the box with &= rather than clearing it, so any text
' already in it stays ahead of the new lines. The channel arrays share one row layout: row 0 is
' the first acoustic (channel4Label), 1 is radial (channel2Label), 2 is vertical (channel1Label)
' and 3 is transverse (channel3Label). Rows 4 to 7 are the second set, under the channel8,
' channel6, channel5 and channel7 labels. Those rows are read only when summary("Channels") is
' above 4, and the acoustic rows are skipped when summary("AirOff") is true.
Option Strict Off

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports pdfsharp.pdf
Imports pdfsharp
Imports pdfsharp.drawing


Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "idc7special codes"

    ''' <summary>
    ''' Appends the raw wave value at column nudLocator.Value for each channel, formatted with that
    ''' channel's precision and units, then the frequency getLocatorFrequency gives for the same row
    ''' and column. A channel is written only when its name is non-empty and its Show setting is on.
    ''' VB's And does not short-circuit, so every condition on a line is evaluated even when an
    ''' earlier one is already false.
    ''' </summary>
    Private Sub advancedLocatorOrder()

        '   Purpose:    To populate the locator display box with discrete points

        If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then _
           tbLocatorData.Text &= channel1Label & ": " & wave(2, nudLocator.Value).ToString(channel1Precision) & " " & channel1Units & " @ " & getLocatorFrequency(wave, 2, nudLocator.Value, summary) & " Hz" & vbCrLf
        If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then _
           tbLocatorData.Text &= channel2Label & ": " & wave(1, nudLocator.Value).ToString(channel2Precision) & " " & channel2Units & " @ " & getLocatorFrequency(wave, 1, nudLocator.Value, summary) & " Hz" & vbCrLf
        If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then _
           tbLocatorData.Text &= channel3Label & ": " & wave(3, nudLocator.Value).ToString(channel3Precision) & " " & channel3Units & " @ " & getLocatorFrequency(wave, 3, nudLocator.Value, summary) & " Hz" & vbCrLf
        ' Row 0 holds the channel4 values and is left out when summary("AirOff") converts to True.
        ' With AirOff set, only the first three channels print before the second set.
        If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And Convert.ToBoolean(summary("AirOff")) = False Then _
           tbLocatorData.Text &= channel4Label & ": " & wave(0, nudLocator.Value).ToString(channel4Precision) & " " & channel4Units & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf

        ' Rows 4 to 7 are used only when the recording has more than four channels. For a
        ' four-channel file summary("Channels") is 4, this block is skipped, and those rows are
        ' not indexed by this routine.
        If CDbl(summary("Channels")) > 4 Then
            If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then _
               tbLocatorData.Text &= channel5Label & ": " & wave(6, nudLocator.Value).ToString(channel5Precision) & " " & channel5Units & " @ " & getLocatorFrequency(wave, 6, nudLocator.Value, summary) & " Hz" & vbCrLf
            If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then _
               tbLocatorData.Text &= channel6Label & ": " & wave(5, nudLocator.Value).ToString(channel6Precision) & " " & channel6Units & " @ " & getLocatorFrequency(wave, 5, nudLocator.Value, summary) & " Hz" & vbCrLf
            If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then _
               tbLocatorData.Text &= channel7Label & ": " & wave(7, nudLocator.Value).ToString(channel7Precision) & " " & channel7Units & " @ " & getLocatorFrequency(wave, 7, nudLocator.Value, summary) & " Hz" & vbCrLf
            ' Row 4 is the second acoustic channel and follows the same AirOff rule as row 0.
            If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And Convert.ToBoolean(summary("AirOff")) = False Then _
               tbLocatorData.Text &= channel8Label & ": " & wave(4, nudLocator.Value).ToString(channel8Precision) & " " & channel8Units & " @ " & getLocatorFrequency(wave, 4, nudLocator.Value, summary) & " Hz" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Writes a heading naming the process type and chooses the units string. It then passes each
    ''' of the ten configured channel names to locatorAnalysisOrderNoA with those units, calling in
    ''' settings order from Channel1 through Channel10.
    ''' </summary>
    Private Sub locatorAnalysis()

        '   Purpose:        This routine uses older approach to display locator information for idc7 data.
        '   Arguments:      None.
        '   Assumptions:    Data may or may not be displayed in A & V sequence.
        '                   Orientation order is unknown.   Need to use *.cfg entries found in the Seismograph Module.
        '   Results:        None.

        Dim units As String = ""

        '   If waveform, then determine units.
        If processType = ProcessTypes.Displacement Then             '   Determine waveform type
            tbLocatorData.Text &= "Displacement" & vbCrLf
            ' Displacement units follow the seismic units setting: "in/s" gives "in", and any
            ' other value gives "mm".
            If My.Settings.SeismicUnits = "in/s" Then units = "in" Else units = "mm"
        ElseIf processType = ProcessTypes.Acceleration Then
            tbLocatorData.Text &= "Acceleration" & vbCrLf
            ' Acceleration defaults to g's and changes to a per-second-squared unit only when UseG
            ' is off. For example, SeismicUnits "in/s" with UseG False gives "in/sec/sec", and any
            ' other seismic unit with UseG False gives "mm/sec/sec".
            units = "g's"
            If My.Settings.SeismicUnits = "in/s" Then
                If Not My.Settings.UseG Then units = "in/sec/sec" '   Show g's or in/sec/sec.
            Else
                If My.Settings.UseG = False Then units = "mm/sec/sec" '   Show g's or mm/sec/sec.
            End If
        ElseIf processType = ProcessTypes.ResponseWaveform Then
            tbLocatorData.Text &= "Response Waveform" & vbCrLf
            ' Response waveforms use the seismic units unchanged. Any other process type writes no
            ' heading and passes units on as an empty string.
            units = My.Settings.SeismicUnits
        End If

        locatorAnalysisOrderNoA(My.Settings.Channel1, units)
        locatorAnalysisOrderNoA(My.Settings.Channel2, units)
        locatorAnalysisOrderNoA(My.Settings.Channel3, units)
        locatorAnalysisOrderNoA(My.Settings.Channel4, units)
        locatorAnalysisOrderNoA(My.Settings.Channel5, units)
        locatorAnalysisOrderNoA(My.Settings.Channel6, units)
        locatorAnalysisOrderNoA(My.Settings.Channel7, units)
        locatorAnalysisOrderNoA(My.Settings.Channel8, units)
        locatorAnalysisOrderNoA(My.Settings.Channel9, units)
        locatorAnalysisOrderNoA(My.Settings.Channel10, units)
    End Sub

    ''' <summary>
    ''' Uses the same channel conditions and row mapping as advancedLocatorOrder, but reads the
    ''' value from the analysis array. The frequency is still taken from wave at the same row and
    ''' column. The heading says Integration for displacement and Differentiation for acceleration;
    ''' other process types get no heading.
    ''' </summary>
    Private Sub advancedLocatorAnalysis()

        '   Purpose:    For an idc7 seismograph dat file.
        '   Arguments:  None.
        '   Results:    Populates the tbLocatorData textbox with values in chronological order.
        '   Note:       Due to a bug in AGS Seismic software.  A & V can be in any chronological order.

        If processType = ProcessTypes.Displacement Then
            tbLocatorData.Text &= "Integration" & vbCrLf
        ElseIf processType = ProcessTypes.Acceleration Then
            tbLocatorData.Text &= "Differentiation" & vbCrLf
        End If

        If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then _
           tbLocatorData.Text &= channel1Label & ": " & analysis(2, nudLocator.Value).ToString(channel1Precision) & " " & channel1Units & " @ " & getLocatorFrequency(wave, 2, nudLocator.Value, summary) & " Hz" & vbCrLf
        If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then _
           tbLocatorData.Text &= channel2Label & ": " & analysis(1, nudLocator.Value).ToString(channel2Precision) & " " & channel2Units & " @ " & getLocatorFrequency(wave, 1, nudLocator.Value, summary) & " Hz" & vbCrLf
        If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then _
           tbLocatorData.Text &= channel3Label & ": " & analysis(3, nudLocator.Value).ToString(channel3Precision) & " " & channel3Units & " @ " & getLocatorFrequency(wave, 3, nudLocator.Value, summary) & " Hz" & vbCrLf
        If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And Convert.ToBoolean(summary("AirOff")) = False Then _
           tbLocatorData.Text &= channel4Label & ": " & analysis(0, nudLocator.Value).ToString(channel4Precision) & " " & channel4Units & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf

        ' The second channel set has the same channel-count guard as in advancedLocatorOrder.
        If CDbl(summary("Channels")) > 4 Then
            If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then _
               tbLocatorData.Text &= channel5Label & ": " & analysis(6, nudLocator.Value).ToString(channel5Precision) & " " & channel5Units & " @ " & getLocatorFrequency(wave, 6, nudLocator.Value, summary) & " Hz" & vbCrLf
            If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then _
               tbLocatorData.Text &= channel6Label & ": " & analysis(5, nudLocator.Value).ToString(channel6Precision) & " " & channel6Units & " @ " & getLocatorFrequency(wave, 5, nudLocator.Value, summary) & " Hz" & vbCrLf
            If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then _
               tbLocatorData.Text &= channel7Label & ": " & analysis(7, nudLocator.Value).ToString(channel7Precision) & " " & channel7Units & " @ " & getLocatorFrequency(wave, 7, nudLocator.Value, summary) & " Hz" & vbCrLf
            If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And Convert.ToBoolean(summary("AirOff")) = False Then _
               tbLocatorData.Text &= channel8Label & ": " & analysis(4, nudLocator.Value).ToString(channel8Precision) & " " & channel8Units & " @ " & getLocatorFrequency(wave, 4, nudLocator.Value, summary) & " Hz" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Appends one line for the histogram entry whose name matches channelName exactly, reading
    ''' histogram and hstHz at column nudLocator.Value. The frequency is shown to one decimal place.
    ''' A name that matches no branch, or whose Show setting is off, appends nothing. Each name
    ''' reads the row used by the locator routines; for example, "Vertical #1" reads row 2 under
    ''' channel1Label.
    ''' </summary>
    Private Sub locatorHistogramOrder(ByVal channelName As String)

        '   Purpose:        To display discrete histogram information for idc7 dat file.
        '   Arguments:      channelName     =   Name of channel.
        '   Assumptions:    Frequency analysis order needs to come from idc7 *.cfg file.

        If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic = True And Convert.ToBoolean(summary("AirOff")) = False Then
            ' When the data is not A-weighted and the acoustic units are "dB", the stored value is
            ' converted through getdBValue with the summary. With other units, the raw value is
            ' shown with the acoustic precision.
            If Convert.ToBoolean(summary("AWeighted")) = False Then
                If My.Settings.AcousticUnits = "dB" Then
                    tbLocatorData.Text &= channel4Label & ": " & getdBValue(summary, histogram(0, nudLocator.Value)) & " " & My.Settings.AcousticUnits & " @ " & hstHz(0, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
                Else
                    tbLocatorData.Text &= channel4Label & ": " & histogram(0, nudLocator.Value).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & hstHz(0, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
                End If
            Else
                ' A-weighted acoustic values print to one decimal place, with no units and no
                ' frequency.
                tbLocatorData.Text &= channel4Label & ": " & histogram(0, nudLocator.Value).ToString("F1") & vbCrLf
            End If
        ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial = True Then
            ' Seismic histogram lines all use the shared SeismicPrecision and SeismicUnits
            ' settings, not the per-channel precision and units used by the waveform routines.
            tbLocatorData.Text &= channel2Label & ":  " & histogram(1, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(1, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical = True Then
            tbLocatorData.Text &= channel1Label & ": " & histogram(2, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(2, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse = True Then
            tbLocatorData.Text &= channel3Label & ": " & histogram(3, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(3, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 = True And Convert.ToBoolean(summary("AirOff")) = False And CDbl(summary("Channels")) > 4 Then
            If My.Settings.AcousticUnits = "dB" Then
                tbLocatorData.Text &= channel8Label & ": " & getdBValue(summary, histogram(4, nudLocator.Value)) & " " & My.Settings.AcousticUnits & " @ " & hstHz(4, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
            Else
                tbLocatorData.Text &= channel8Label & ": " & histogram(4, nudLocator.Value).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & hstHz(4, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
            End If
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 = True And CDbl(summary("Channels")) > 4 Then
            tbLocatorData.Text &= channel6Label & ":  " & histogram(5, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(5, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 = True And CDbl(summary("Channels")) > 4 Then
            tbLocatorData.Text &= channel5Label & ":  " & histogram(6, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(6, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 = True And CDbl(summary("Channels")) > 4 Then
            tbLocatorData.Text &= channel7Label & ":  " & histogram(7, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & hstHz(7, nudLocator.Value).ToString("F1") & " Hz" & vbCrLf
        ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS = True Then
            ' The VS lines take their labels from the Channel9 and Channel10 settings and read row
            ' 0 or row 1 of vs, with no frequency. The 5-7 line also needs more than four
            ' channels.
            tbLocatorData.Text &= My.Settings.Channel9 & ": " & vs(0, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
        ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 = True And CDbl(summary("Channels")) > 4 Then
            tbLocatorData.Text &= My.Settings.Channel10 & ": " & vs(1, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
        End If
    End Sub

#End Region


End Class
