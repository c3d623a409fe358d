' Lets the user view per-channel analysis parameters, showing only the tab page that matches the
' current process type and the summary type of the loaded data. On load, every tab page is
' detached from TabControl1 and at most one is reattached, and then that page's setup routine
' copies the matching values into its text boxes. Values flow from sharedVariables and My.Settings
' into the controls. The fields below hold per-channel boxes for the standard, differentiation,
' histogram and FFT pages.
Partial Public Class AdvancedAnalysisParameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-channel scale boxes for the standard waveform page, one for each of the eight channels;
    ''' setupStandard fills them.
    ''' </summary>
    Public WithEvents ntbChannel1Scale As NumericTextBox
    Public WithEvents ntbChannel2Scale As NumericTextBox
    Public WithEvents ntbChannel3Scale As NumericTextBox
    Public WithEvents ntbChannel4Scale As NumericTextBox
    Public WithEvents ntbChannel5Scale As NumericTextBox
    Public WithEvents ntbChannel6Scale As NumericTextBox
    Public WithEvents ntbChannel7Scale As NumericTextBox
    Public WithEvents ntbChannel8Scale As NumericTextBox
    ''' <summary>
    ''' The differentiation scale boxes run from channel 2 to channel 8, so this set has no channel
    ''' 1 box.
    ''' </summary>
    Public WithEvents ntbChannel2DifScale As NumericTextBox
    Public WithEvents ntbChannel3DifScale As NumericTextBox
    Public WithEvents ntbChannel4DifScale As NumericTextBox
    Public WithEvents ntbChannel5DifScale As NumericTextBox
    Public WithEvents ntbChannel6DifScale As NumericTextBox
    Public WithEvents ntbChannel7DifScale As NumericTextBox
    Public WithEvents ntbChannel8DifScale As NumericTextBox
    ''' <summary>
    ''' Histogram scale boxes, one for each of the eight channels.
    ''' </summary>
    Public WithEvents ntbChannel1HstScale As NumericTextBox
    Public WithEvents ntbChannel2HstScale As NumericTextBox
    Public WithEvents ntbChannel3HstScale As NumericTextBox
    Public WithEvents ntbChannel4HstScale As NumericTextBox
    Public WithEvents ntbChannel5HstScale As NumericTextBox
    Public WithEvents ntbChannel6HstScale As NumericTextBox
    Public WithEvents ntbChannel7HstScale As NumericTextBox
    Public WithEvents ntbChannel8HstScale As NumericTextBox
    ''' <summary>
    ''' Unlike the other scale sets, the FFT scale boxes are declared Private, so only code inside
    ''' this class can reach them; setupFFT fills them.
    ''' </summary>
    Private WithEvents ntbChannel1FFTScale As NumericTextBox
    Private WithEvents ntbChannel2FFTScale As NumericTextBox
    Private WithEvents ntbChannel3FFTScale As NumericTextBox
    Private WithEvents ntbChannel4FFTScale As NumericTextBox
    Private WithEvents ntbChannel5FFTScale As NumericTextBox
    Private WithEvents ntbChannel6FFTScale As NumericTextBox
    Private WithEvents ntbChannel7FFTScale As NumericTextBox
    Private WithEvents ntbChannel8FFTScale As NumericTextBox

    Private Sub AdvancedAnalysisParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.TabControl1
            ' Removing all five pages first means only the page added below stays visible,
            ' whatever pages the designer placed on the control.
            .TabPages.Remove(tpStandard)
            .TabPages.Remove(tpFFT)
            .TabPages.Remove(tpIntegration)
            .TabPages.Remove(tpDifferentiation)
            .TabPages.Remove(tpHistogram)
            ' Branch order matters. The standard page needs both the Standard process type and a
            ' Waveform summary. The histogram test is reached only when no earlier branch matched,
            ' so Standard with a Histogram summary shows the histogram page. If nothing matches,
            ' the control is left with no pages. Because And does not short-circuit,
            ' summary("Type") is read even when processType is not Standard.
            If (sharedVariables.processType = ProcessTypes.Standard And sharedVariables.summary("Type") = "Waveform") Then
                .TabPages.Add(tpStandard)
                setupStandard()
            ElseIf (sharedVariables.processType = ProcessTypes.FFT) Then
                .TabPages.Add(tpFFT)
                setupFFT()
            ElseIf (sharedVariables.processType = ProcessTypes.Displacement) Then
                .TabPages.Add(tpIntegration)
                setupIntegration()
            ElseIf (sharedVariables.processType = ProcessTypes.Acceleration) Then
                .TabPages.Add(tpDifferentiation)
                setupDifferentiation()
            ElseIf (sharedVariables.summary("Type") = "Histogram") Then
                .TabPages.Add(tpHistogram)
                setupHistogram()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Copies the eight stored channel scales into the text boxes, assigning each value straight to
    ''' Text and relying on implicit conversion to a string.
    ''' </summary>
    Private Sub setupStandard()
        Me.ntbChannel1Scale.Text = sharedVariables.channel1Scale
        Me.ntbChannel2Scale.Text = sharedVariables.channel2Scale
        Me.ntbChannel3Scale.Text = sharedVariables.channel3Scale
        Me.ntbChannel4Scale.Text = sharedVariables.channel4Scale
        Me.ntbChannel5Scale.Text = sharedVariables.channel5Scale
        Me.ntbChannel6Scale.Text = sharedVariables.channel6Scale
        Me.ntbChannel7Scale.Text = sharedVariables.channel7Scale
        Me.ntbChannel8Scale.Text = sharedVariables.channel8Scale
    End Sub

    ''' <summary>
    ''' Fills the FFT page in order: the start and end for each channel, then the scales, then the
    ''' power-spectrum check box, then the enabled state.
    ''' </summary>
    Private Sub setupFFT()
        Me.ntbChannel1FFTStart.Text = sharedVariables.channel1FFTstart
        Me.ntbChannel2FFTStart.Text = sharedVariables.channel2FFTstart
        Me.ntbChannel3FFTStart.Text = sharedVariables.channel3FFTstart
        Me.ntbChannel4FFTStart.Text = sharedVariables.channel4FFTstart
        Me.ntbChannel5FFTStart.Text = sharedVariables.channel5FFTstart
        Me.ntbChannel6FFTStart.Text = sharedVariables.channel6FFTstart
        Me.ntbChannel7FFTStart.Text = sharedVariables.channel7FFTstart
        Me.ntbChannel8FFTStart.Text = sharedVariables.channel8FFTstart
        Me.ntbChannel1FFTEnd.Text = sharedVariables.channel1FFTend
        Me.ntbChannel2FFTEnd.Text = sharedVariables.channel2FFTend
        Me.ntbChannel3FFTEnd.Text = sharedVariables.channel3FFTend
        Me.ntbChannel4FFTEnd.Text = sharedVariables.channel4FFTend
        Me.ntbChannel5FFTEnd.Text = sharedVariables.channel5FFTend
        Me.ntbChannel6FFTEnd.Text = sharedVariables.channel6FFTend
        Me.ntbChannel7FFTEnd.Text = sharedVariables.channel7FFTend
        Me.ntbChannel8FFTEnd.Text = sharedVariables.channel8FFTend

        Me.ntbChannel1FFTScale.Text = sharedVariables.channel1FFTScale
        Me.ntbChannel2FFTScale.Text = sharedVariables.channel2FFTScale
        Me.ntbChannel3FFTScale.Text = sharedVariables.channel3FFTScale
        Me.ntbChannel4FFTScale.Text = sharedVariables.channel4FFTScale
        Me.ntbChannel5FFTScale.Text = sharedVariables.channel5FFTScale
        Me.ntbChannel6FFTScale.Text = sharedVariables.channel6FFTScale
        Me.ntbChannel7FFTScale.Text = sharedVariables.channel7FFTScale
        Me.ntbChannel8FFTScale.Text = sharedVariables.channel8FFTScale

        ' This check box takes its state from the saved application settings rather than from
        ' sharedVariables.
        Me.cbPowerSpectrum.Checked = My.Settings.AdvancedPowerSpectrum

        ' The summary's channel count is converted with CDbl, so a count of 1 passes False to
        ' enableFFT and a count of 2 or more passes True.
        If CDbl(sharedVariables.summary("Channels")) > 1 Then
            enableFFT(True)
        Else
            enableFFT(False)
        End If

    End Sub

End Class
