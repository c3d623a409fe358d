' Edits per-channel analysis settings held in the shared sharedVariables store, across five tab
' pages: standard, FFT, integration, differentiation and histogram. The setup routines copy stored
' values into the numeric text boxes and turn the boxes on or off by the channel count. The enable
' routines only change which boxes can be edited. On OK, the values on one tab page are parsed
' back into sharedVariables, and any box that does not parse gets a fixed default. The histogram
' and standard pages both read and write the same channelNScale fields, so an edit made on either
' page shows up on the other.
Partial Public Class AdvancedAnalysisParameters
    Inherits System.Windows.Forms.Form

#Region " Private Methods "


    ''' <summary>
    ''' Sets Enabled on the FFT start, end and scale boxes together, so all three settings for a
    ''' channel become editable or locked as a group; text and stored values are left unchanged.
    ''' </summary>
    Private Sub enableFFT(value As Boolean)
        ntbChannel1FFTStart.Enabled = value
        ntbChannel2FFTStart.Enabled = value
        ntbChannel3FFTStart.Enabled = value
        ntbChannel5FFTStart.Enabled = value
        ntbChannel6FFTStart.Enabled = value
        ntbChannel7FFTStart.Enabled = value
        ntbChannel8FFTStart.Enabled = value

        ntbChannel1FFTEnd.Enabled = value
        ntbChannel2FFTEnd.Enabled = value
        ntbChannel3FFTEnd.Enabled = value
        ntbChannel5FFTEnd.Enabled = value
        ntbChannel6FFTEnd.Enabled = value
        ntbChannel7FFTEnd.Enabled = value
        ntbChannel8FFTEnd.Enabled = value

        ntbChannel1FFTScale.Enabled = value
        ntbChannel2FFTScale.Enabled = value
        ntbChannel3FFTScale.Enabled = value
        ntbChannel5FFTScale.Enabled = value
        ntbChannel6FFTScale.Enabled = value
        ntbChannel7FFTScale.Enabled = value
        ntbChannel8FFTScale.Enabled = value

    End Sub

    ''' <summary>
    ''' Fills the integration filter and scale boxes from sharedVariables, then enables them only
    ''' when summary("Channels") is greater than 1, so a stored count of 1 or 0 leaves them
    ''' read-only. Assigning the numeric fields to Text relies on VB's implicit number-to-string
    ''' conversion.
    ''' </summary>
    Private Sub setupIntegration()
        ntbChannel1IntFilter.Text = sharedVariables.channel1IntFilter
        ntbChannel2IntFilter.Text = sharedVariables.channel2IntFilter
        ntbChannel3IntFilter.Text = sharedVariables.channel3IntFilter
        ntbChannel4IntFilter.Text = sharedVariables.channel4IntFilter
        ntbChannel5IntFilter.Text = sharedVariables.channel5IntFilter
        ntbChannel6IntFilter.Text = sharedVariables.channel6IntFilter
        ntbChannel7IntFilter.Text = sharedVariables.channel7IntFilter
        ntbChannel8IntFilter.Text = sharedVariables.channel8IntFilter

        ntbChannel1IntScale.Text = sharedVariables.channel1IntScale
        ntbChannel2IntScale.Text = sharedVariables.channel2IntScale
        ntbChannel3IntScale.Text = sharedVariables.channel3IntScale
        ntbChannel4IntScale.Text = sharedVariables.channel4IntScale
        ntbChannel5IntScale.Text = sharedVariables.channel5IntScale
        ntbChannel6IntScale.Text = sharedVariables.channel6IntScale
        ntbChannel7IntScale.Text = sharedVariables.channel7IntScale
        ntbChannel8IntScale.Text = sharedVariables.channel8IntScale

        ' The comparison is strictly greater than 1. A count of 2 enables editing, while exactly 1
        ' disables it.
        If sharedVariables.summary("Channels") > 1 Then
            enableIntegration(True)
        Else
            enableIntegration(False)
        End If
    End Sub

    ''' <summary>
    ''' Companion of enableFFT for the integration page; it sets the filter and scale boxes to the
    ''' same Enabled state so the two settings stay locked or unlocked together.
    ''' </summary>
    Private Sub enableIntegration(value As Boolean)
        ntbChannel1IntFilter.Enabled = value
        ntbChannel2IntFilter.Enabled = value
        ntbChannel3IntFilter.Enabled = value
        ntbChannel5IntFilter.Enabled = value
        ntbChannel6IntFilter.Enabled = value
        ntbChannel7IntFilter.Enabled = value
        ntbChannel8IntFilter.Enabled = value

        ntbChannel1IntScale.Enabled = value
        ntbChannel2IntScale.Enabled = value
        ntbChannel3IntScale.Enabled = value
        ntbChannel5IntScale.Enabled = value
        ntbChannel6IntScale.Enabled = value
        ntbChannel7IntScale.Enabled = value
        ntbChannel8IntScale.Enabled = value
    End Sub

    ''' <summary>
    ''' Loads each channel's differentiation scale into its box, then applies the same channel-count
    ''' rule as setupIntegration: editing is allowed only when summary("Channels") exceeds 1.
    ''' </summary>
    Private Sub setupDifferentiation()
        ntbChannel1DifScale.Text = sharedVariables.channel1DifScale
        ntbChannel2DifScale.Text = sharedVariables.channel2DifScale
        ntbChannel3DifScale.Text = sharedVariables.channel3DifScale
        ntbChannel4DifScale.Text = sharedVariables.channel4DifScale
        ntbChannel5DifScale.Text = sharedVariables.channel5DifScale
        ntbChannel6DifScale.Text = sharedVariables.channel6DifScale
        ntbChannel7DifScale.Text = sharedVariables.channel7DifScale
        ntbChannel8DifScale.Text = sharedVariables.channel8DifScale

        If sharedVariables.summary("Channels") > 1 Then
            enableDifferentiation(True)
        Else
            enableDifferentiation(False)
        End If

    End Sub

    ''' <summary>
    ''' Sets Enabled on the differentiation scale boxes as a group; it does not touch their values.
    ''' </summary>
    Private Sub enableDifferentiation(value As Boolean)
        ntbChannel1DifScale.Enabled = value
        ntbChannel2DifScale.Enabled = value
        ntbChannel3DifScale.Enabled = value
        ntbChannel5DifScale.Enabled = value
        ntbChannel6DifScale.Enabled = value
        ntbChannel7DifScale.Enabled = value
        ntbChannel8DifScale.Enabled = value
    End Sub

    ''' <summary>
    ''' The histogram boxes show the channelNScale fields, which the standard page also saves,
    ''' rather than separate histogram fields, so both pages display the same stored scale.
    ''' </summary>
    Private Sub setupHistogram()
        ntbChannel1HstScale.Text = sharedVariables.channel1Scale
        ntbChannel2HstScale.Text = sharedVariables.channel2Scale
        ntbChannel3HstScale.Text = sharedVariables.channel3Scale
        ntbChannel4HstScale.Text = sharedVariables.channel4Scale
        ntbChannel5HstScale.Text = sharedVariables.channel5Scale
        ntbChannel6HstScale.Text = sharedVariables.channel6Scale
        ntbChannel7HstScale.Text = sharedVariables.channel7Scale
        ntbChannel8HstScale.Text = sharedVariables.channel8Scale
    End Sub

#End Region

#Region " Ok / Cancel Buttons "

    ''' <summary>
    ''' Saves from only one page: the If/ElseIf chain runs the first reader whose tab page is still
    ''' in TabControl1, in the order standard, FFT, integration, differentiation, histogram. For
    ''' example, if tpFFT and tpIntegration are both present, only getFFT runs and the integration
    ''' boxes are discarded. If none of the five pages is present, nothing is written, but the
    ''' dialog still returns OK.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If TabControl1.TabPages.Contains(tpStandard) Then
            getStandard()
        ElseIf TabControl1.TabPages.Contains(tpFFT) Then
            getFFT()
        ElseIf TabControl1.TabPages.Contains(tpIntegration) Then
            getIntegration()
        ElseIf TabControl1.TabPages.Contains(tpDifferentiation) Then
            getDifferentiation()
        ElseIf TabControl1.TabPages.Contains(tpHistogram) Then
            getHistogram()
        End If
        ' Setting DialogResult on a form shown with ShowDialog closes it, and the caller sees OK.
        ' This is set after the values are written, so the caller reads updated sharedVariables.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    ''' <summary>
    ''' TryParse writes straight into the shared field. On failure that field is first zeroed by
    ''' TryParse, then set to 0 again here, so blank or non-numeric text such as "abc" stores a
    ''' scale of 0. Parsing follows the current culture's number format.
    ''' </summary>
    Private Sub getStandard()
        If Not Single.TryParse(ntbChannel1Scale.Text, sharedVariables.channel1Scale) Then sharedVariables.channel1Scale = 0
        If Not Single.TryParse(ntbChannel2Scale.Text, sharedVariables.channel2Scale) Then sharedVariables.channel2Scale = 0
        If Not Single.TryParse(ntbChannel3Scale.Text, sharedVariables.channel3Scale) Then sharedVariables.channel3Scale = 0
        If Not Single.TryParse(ntbChannel4Scale.Text, sharedVariables.channel4Scale) Then sharedVariables.channel4Scale = 0
        If Not Single.TryParse(ntbChannel5Scale.Text, sharedVariables.channel5Scale) Then sharedVariables.channel5Scale = 0
        If Not Single.TryParse(ntbChannel6Scale.Text, sharedVariables.channel6Scale) Then sharedVariables.channel6Scale = 0
        If Not Single.TryParse(ntbChannel7Scale.Text, sharedVariables.channel7Scale) Then sharedVariables.channel7Scale = 0
        If Not Single.TryParse(ntbChannel8Scale.Text, sharedVariables.channel8Scale) Then sharedVariables.channel8Scale = 0
    End Sub

    ''' <summary>
    ''' Reads start, end and scale for each channel in turn. Start and end are parsed as Integer,
    ''' falling back to 1 and 100; scale is parsed as Single, falling back to 0. For example, a
    ''' blank end box stores 100, and "3000000000" in a start box overflows Integer, fails, and
    ''' stores 1. The fallbacks are applied per field, so a bad start does not affect a valid end
    ''' for the same channel.
    ''' </summary>
    Private Sub getFFT()
        If Not Integer.TryParse(ntbChannel1FFTStart.Text, sharedVariables.channel1FFTStart) Then sharedVariables.channel1FFTStart = 1
        If Not Integer.TryParse(ntbChannel1FFTEnd.Text, sharedVariables.channel1FFTend) Then sharedVariables.channel1FFTend = 100
        If Not Single.TryParse(ntbChannel1FFTScale.Text, sharedVariables.channel1FFTScale) Then sharedVariables.channel1FFTScale = 0
        If Not Integer.TryParse(ntbChannel2FFTStart.Text, sharedVariables.channel2FFTStart) Then sharedVariables.channel2FFTStart = 1
        If Not Integer.TryParse(ntbChannel2FFTEnd.Text, sharedVariables.channel2FFTend) Then sharedVariables.channel2FFTend = 100
        If Not Single.TryParse(ntbChannel2FFTScale.Text, sharedVariables.channel2FFTScale) Then sharedVariables.channel2FFTScale = 0
        If Not Integer.TryParse(ntbChannel3FFTStart.Text, sharedVariables.channel3FFTStart) Then sharedVariables.channel3FFTStart = 1
        If Not Integer.TryParse(ntbChannel3FFTEnd.Text, sharedVariables.channel3FFTend) Then sharedVariables.channel3FFTend = 100
        If Not Single.TryParse(ntbChannel3FFTScale.Text, sharedVariables.channel3FFTScale) Then sharedVariables.channel3FFTScale = 0
        If Not Integer.TryParse(ntbChannel4FFTStart.Text, sharedVariables.channel4FFTStart) Then sharedVariables.channel4FFTStart = 1
        If Not Integer.TryParse(ntbChannel4FFTEnd.Text, sharedVariables.channel4FFTend) Then sharedVariables.channel4FFTend = 100
        If Not Single.TryParse(ntbChannel4FFTScale.Text, sharedVariables.channel4FFTScale) Then sharedVariables.channel4FFTScale = 0
        If Not Integer.TryParse(ntbChannel5FFTStart.Text, sharedVariables.channel5FFTStart) Then sharedVariables.channel5FFTStart = 1
        If Not Integer.TryParse(ntbChannel5FFTEnd.Text, sharedVariables.channel5FFTend) Then sharedVariables.channel5FFTend = 100
        If Not Single.TryParse(ntbChannel5FFTScale.Text, sharedVariables.channel5FFTScale) Then sharedVariables.channel5FFTScale = 0
        If Not Integer.TryParse(ntbChannel6FFTStart.Text, sharedVariables.channel6FFTStart) Then sharedVariables.channel6FFTStart = 1
        If Not Integer.TryParse(ntbChannel6FFTEnd.Text, sharedVariables.channel6FFTend) Then sharedVariables.channel6FFTend = 100
        If Not Single.TryParse(ntbChannel6FFTScale.Text, sharedVariables.channel6FFTScale) Then sharedVariables.channel6FFTScale = 0
        If Not Integer.TryParse(ntbChannel7FFTStart.Text, sharedVariables.channel7FFTStart) Then sharedVariables.channel7FFTStart = 1
        If Not Integer.TryParse(ntbChannel7FFTEnd.Text, sharedVariables.channel7FFTend) Then sharedVariables.channel7FFTend = 100
        If Not Single.TryParse(ntbChannel7FFTScale.Text, sharedVariables.channel7FFTScale) Then sharedVariables.channel7FFTScale = 0
        If Not Integer.TryParse(ntbChannel8FFTStart.Text, sharedVariables.channel8FFTStart) Then sharedVariables.channel8FFTStart = 1
        If Not Integer.TryParse(ntbChannel8FFTEnd.Text, sharedVariables.channel8FFTend) Then sharedVariables.channel8FFTend = 100
        If Not Single.TryParse(ntbChannel8FFTScale.Text, sharedVariables.channel8FFTScale) Then sharedVariables.channel8FFTScale = 0
    End Sub

    ''' <summary>
    ''' The filter values must parse as whole numbers, so text like "2.5" fails Integer.TryParse and
    ''' the fallback of 2 is stored. Scales fall back to 0 like the other pages.
    ''' </summary>
    Private Sub getIntegration()
        If Not Integer.TryParse(ntbChannel1IntFilter.Text, sharedVariables.channel1IntFilter) Then sharedVariables.channel1IntFilter = 2
        If Not Integer.TryParse(ntbChannel2IntFilter.Text, sharedVariables.channel2IntFilter) Then sharedVariables.channel2IntFilter = 2
        If Not Integer.TryParse(ntbChannel3IntFilter.Text, sharedVariables.channel3IntFilter) Then sharedVariables.channel3IntFilter = 2
        If Not Integer.TryParse(ntbChannel4IntFilter.Text, sharedVariables.channel4IntFilter) Then sharedVariables.channel4IntFilter = 2
        If Not Integer.TryParse(ntbChannel5IntFilter.Text, sharedVariables.channel5IntFilter) Then sharedVariables.channel5IntFilter = 2
        If Not Integer.TryParse(ntbChannel6IntFilter.Text, sharedVariables.channel6IntFilter) Then sharedVariables.channel6IntFilter = 2
        If Not Integer.TryParse(ntbChannel7IntFilter.Text, sharedVariables.channel7IntFilter) Then sharedVariables.channel7IntFilter = 2
        If Not Integer.TryParse(ntbChannel8IntFilter.Text, sharedVariables.channel8IntFilter) Then sharedVariables.channel8IntFilter = 2

        ' Scale parsing is separate from the filter block above, so one channel can keep a typed
        ' filter while its scale drops to 0, or the reverse.
        If Not Single.TryParse(ntbChannel1IntScale.Text, sharedVariables.channel1IntScale) Then sharedVariables.channel1IntScale = 0
        If Not Single.TryParse(ntbChannel2IntScale.Text, sharedVariables.channel2IntScale) Then sharedVariables.channel2IntScale = 0
        If Not Single.TryParse(ntbChannel3IntScale.Text, sharedVariables.channel3IntScale) Then sharedVariables.channel3IntScale = 0
        If Not Single.TryParse(ntbChannel4IntScale.Text, sharedVariables.channel4IntScale) Then sharedVariables.channel4IntScale = 0
        If Not Single.TryParse(ntbChannel5IntScale.Text, sharedVariables.channel5IntScale) Then sharedVariables.channel5IntScale = 0
        If Not Single.TryParse(ntbChannel6IntScale.Text, sharedVariables.channel6IntScale) Then sharedVariables.channel6IntScale = 0
        If Not Single.TryParse(ntbChannel7IntScale.Text, sharedVariables.channel7IntScale) Then sharedVariables.channel7IntScale = 0
        If Not Single.TryParse(ntbChannel8IntScale.Text, sharedVariables.channel8IntScale) Then sharedVariables.channel8IntScale = 0
    End Sub

    ''' <summary>
    ''' Each channel's differentiation scale is parsed as Single, and any box that does not parse
    ''' stores 0; channels are independent of one another.
    ''' </summary>
    Private Sub getDifferentiation()
        If Not Single.TryParse(ntbChannel1DifScale.Text, sharedVariables.channel1DifScale) Then sharedVariables.channel1DifScale = 0
        If Not Single.TryParse(ntbChannel2DifScale.Text, sharedVariables.channel2DifScale) Then sharedVariables.channel2DifScale = 0
        If Not Single.TryParse(ntbChannel3DifScale.Text, sharedVariables.channel3DifScale) Then sharedVariables.channel3DifScale = 0
        If Not Single.TryParse(ntbChannel4DifScale.Text, sharedVariables.channel4DifScale) Then sharedVariables.channel4DifScale = 0
        If Not Single.TryParse(ntbChannel5DifScale.Text, sharedVariables.channel5DifScale) Then sharedVariables.channel5DifScale = 0
        If Not Single.TryParse(ntbChannel6DifScale.Text, sharedVariables.channel6DifScale) Then sharedVariables.channel6DifScale = 0
        If Not Single.TryParse(ntbChannel7DifScale.Text, sharedVariables.channel7DifScale) Then sharedVariables.channel7DifScale = 0
        If Not Single.TryParse(ntbChannel8DifScale.Text, sharedVariables.channel8DifScale) Then sharedVariables.channel8DifScale = 0
    End Sub

    ''' <summary>
    ''' Writes into the same channelNScale fields as getStandard, so saving from the histogram page
    ''' replaces the standard scales; setupHistogram reads them back from there.
    ''' </summary>
    Private Sub getHistogram()
        If Not Single.TryParse(ntbChannel1HstScale.Text, sharedVariables.channel1Scale) Then sharedVariables.channel1Scale = 0
        If Not Single.TryParse(ntbChannel2HstScale.Text, sharedVariables.channel2Scale) Then sharedVariables.channel2Scale = 0
        If Not Single.TryParse(ntbChannel3HstScale.Text, sharedVariables.channel3Scale) Then sharedVariables.channel3Scale = 0
        If Not Single.TryParse(ntbChannel4HstScale.Text, sharedVariables.channel4Scale) Then sharedVariables.channel4Scale = 0
        If Not Single.TryParse(ntbChannel5HstScale.Text, sharedVariables.channel5Scale) Then sharedVariables.channel5Scale = 0
        If Not Single.TryParse(ntbChannel6HstScale.Text, sharedVariables.channel6Scale) Then sharedVariables.channel6Scale = 0
        If Not Single.TryParse(ntbChannel7HstScale.Text, sharedVariables.channel7Scale) Then sharedVariables.channel7Scale = 0
        If Not Single.TryParse(ntbChannel8HstScale.Text, sharedVariables.channel8Scale) Then sharedVariables.channel8Scale = 0
    End Sub


    ''' <summary>
    ''' Closes the dialog with Cancel without calling any reader, so every value in sharedVariables
    ''' stays as it was before the dialog opened.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

End Class
