''' <summary>
''' Shows one analysis-parameters tab, chosen by the shared processType, and fills it from
''' My.Settings or from the shared analysisScale. When OK is pressed, the edited values are written
''' back. Load strips all nine tab pages, re-adds only the page for the current process type, then
''' calls that page's setup routine. OK calls saveValues, which dispatches on the same processType
''' to the matching test routine. Each test routine parses its boxes in order and writes each valid
''' positive value at once. It stops at the first unparseable box with a warning, so the dialog
''' stays open for correction. The Compare tab also reads sample rate and pointer values from the
''' shared compareSummary and summary collections to convert its offset.
''' </summary>
Public Class AnalysisParameters

    '======================================================================================
    '
    '   Setup specific for procedure
    '
    '======================================================================================
    Private Sub AnalysisParameters_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Removing every page first means only one page is visible, whatever pages the designer
        ' placed on the control. The tpXxx fields still hold the removed pages, so any of them can
        ' be added back below.
        With TabControl1 ' Remove all tabs
            .TabPages.Remove(tpFFT)
            .TabPages.Remove(tpAcceleration)
            .TabPages.Remove(tpCompare)
            .TabPages.Remove(tpCurves)
            .TabPages.Remove(tpDisplacement)
            .TabPages.Remove(tpPonderation)
            .TabPages.Remove(tpResponseSpectra)
            .TabPages.Remove(tpResponseWaveform)
            .TabPages.Remove(tpHistogram)

            ' These branches must match those in saveValues. The page shown decides which controls
            ' the user edits, and saveValues reads only that page's controls. A process type not
            ' listed here leaves the control with none of these nine pages.
            If processType = ProcessTypes.FFT Then
                .TabPages.Add(tpFFT)
                setupFFT()
            ElseIf processType = ProcessTypes.Curve Then
                .TabPages.Add(tpCurves)
                setupCurves()
            ElseIf processType = ProcessTypes.Displacement Then
                .TabPages.Add(tpDisplacement)
                setupDisplacement()
            ElseIf processType = ProcessTypes.Acceleration Then
                .TabPages.Add(tpAcceleration)
                setupAcceleration()
            ElseIf processType = ProcessTypes.Compare Then
                .TabPages.Add(tpCompare)
                setupCompare()
            ElseIf processType = ProcessTypes.ResponseSpectra Then
                .TabPages.Add(tpResponseSpectra)
                setupPVRS()
            ElseIf processType = ProcessTypes.ResponseWaveform Then
                .TabPages.Add(tpResponseWaveform)
                setupPVRSWaveform()
            ElseIf processType = ProcessTypes.Ponderation Then
                .TabPages.Add(tpPonderation)
                setupPonderation()
            ElseIf processType = ProcessTypes.Standard Then
                .TabPages.Add(tpHistogram)
                setupHistogram()
            End If
        End With

    End Sub

    '=============================================================================================================
    ' Summary of the variables used for each type of analysis"
    '========================
    ' FFT 
    '========================
    '   "AnalysisAFFTStart"             ntbAFFTStart
    '   "AnalysisAFFTEnd"               ntbAFFTEnd
    '   "AnalysisSFFTStart"             ntbSFFTStart
    '   "AnalysisSFFTEnd"               ntbSFFTEnd
    '   "AnalysisFFTPowerSpectrum"      cbPowerSpectrum
    '   "AnalysisFFTFixedAScale"        ntbFFTaScale
    '   "AnalysisFFTFixedSScale"        ntbFFTsScale
    '   "UseHLPivot"                    cbHL
    '   "HLPivot"                       ntbPivot
    '========================
    ' DISPLACEMENT
    '========================
    '   "DisplacementFilter"            ntbDisplacementFilter
    '   analysisScale                   ntbDisplacementScale
    '========================
    ' ACCELERATION
    '========================
    '   analysisScale                   ntbAccelerationScale
    '========================
    ' RESPONSE SPECTRA
    '========================
    '   "AnalysisPVRSStart"             ntbPVRSStart
    '   "AnalysisPVRSEnd"               ntbPVRSEnd
    '   "AnalysisPVRSDamping"           ntbPVRSDamping
    '========================
    ' CURVES
    '========================
    '   "AnalysisCurvesStart"           ntbCurvesStart
    '   "AnalysisCurvesEnd"             ntbCurvesEnd
    '========================
    ' PVRSWF (Waveform)
    '========================
    '   "AnalysisPVRSFrequency"         ntbPVRSWaveformFrequency
    '   "AnalysisPVRSDamping"           ntbPVRSWaveformDamping
    '   analysisScale                   ntbPVRSScale
    '========================
    ' COMPARE
    '========================
    '   "CompareAcousticScale"          ntbCompareAcousticScale
    '   "CompareSeismicScale"           ntbCompareSeismicScale
    '   "CompareColorAcoustic"          pbAcousticColor
    '   "CompareColorRadial"            pbRadialColor
    '   "CompareColorVertical"          pbVerticalColor
    '   "CompareColorTransverse"        pbTransverseColor
    '   "CompareColorVS"                pbVSColor
    '   "CompareOffset"                 ntbCompareOffset
    '   "CompareAlign"                  ComboBox1
    '========================
    ' PONDERATION
    '========================
    '   analysisScale                   ntbPonderationScale
    '
    '=========================================================================================
    '
    '     Setup the FFT tab based on preferences
    '
    '=========================================================================================
    Private Sub setupFFT()
        ntbAFFTStart.Text = My.Settings.AnalysisAFFTStart.ToString
        ntbAFFTEnd.Text = My.Settings.AnalysisAFFTEnd.ToString
        ntbSFFTStart.Text = My.Settings.AnalysisSFFTStart.ToString
        ntbSFFTEnd.Text = My.Settings.AnalysisSFFTEnd.ToString

        ' A fixed scale of zero or less means no fixed scale, so the box keeps its designer text.
        ' testFFT writes 0 back when the box holds text that does not parse, which is how a fixed
        ' scale is cleared.
        If My.Settings.AnalysisFFTFixedAScale > 0 Then ntbFFTaScale.Text = My.Settings.AnalysisFFTFixedAScale.ToString
        If My.Settings.AnalysisFFTFixedSScale > 0 Then ntbFFTsScale.Text = My.Settings.AnalysisFFTFixedSScale.ToString
        cbPowerSpectrum.Checked = My.Settings.AnalysisFFTPowerSpectrum
        cbHL.Checked = My.Settings.UseHLPivot
        ntbPivot.Text = My.Settings.HLPivot.ToString
    End Sub
    '=========================================================================================
    '
    '     Setup the Curves tab based on preferences
    '
    '=========================================================================================
    Private Sub setupCurves()
        ' Values are shown as stored; testCurves writes them back only when they parse to a
        ' positive whole number.
        ntbCurvesStart.Text = My.Settings.AnalysisCurvesStart.ToString
        ntbCurvesEnd.Text = My.Settings.AnalysisCurvesEnd.ToString
    End Sub
    '=========================================================================================
    '
    '     Setup the Displacement tab based on preferences
    '
    '=========================================================================================
    Private Sub setupDisplacement()
        ntbDisplacementFilter.Text = My.Settings.DisplacementFilter.ToString
        ' analysisScale is a shared variable rather than a setting. The Acceleration, PVRS
        ' Waveform and Ponderation tabs read and write the same variable, so a scale set on one
        ' tab shows up on the others.
        ntbDisplacementScale.Text = analysisScale.ToString
    End Sub
    '=========================================================================================
    '
    '     Setup the Acceleration tab based on preferences
    '
    '=========================================================================================
    Private Sub setupAcceleration()
        ntbAccelerationScale.Text = analysisScale.ToString
    End Sub
    '=========================================================================================
    '
    '     Setup the Response Spectra tab based on preferences
    '
    '=========================================================================================
    Private Sub setupPVRS()

        ntbPVRSStart.Text = My.Settings.AnalysisPVRSStart.ToString
        ntbPVRSEnd.Text = My.Settings.AnalysisPVRSEnd.ToString
        ' Damping of zero or less leaves the designer text in place. The same AnalysisPVRSDamping
        ' setting also feeds the waveform tab, which shows it without this check.
        If My.Settings.AnalysisPVRSDamping > 0 Then
            ntbPVRSDamping.Text = My.Settings.AnalysisPVRSDamping.ToString
        End If


    End Sub
    '=========================================================================================
    '
    '     Setup the Response Spectra Waveform tab based on preferences
    '
    '=========================================================================================
    Private Sub setupPVRSWaveform()

        ntbPVRSWaveformFrequency.Text = My.Settings.AnalysisPVRSFrequency.ToString
        ' Shares AnalysisPVRSDamping with the Response Spectra tab, so changing damping on either
        ' tab changes both.
        ntbPVRSWaveformDamping.Text = My.Settings.AnalysisPVRSDamping.ToString
        ntbPVRSScale.Text = analysisScale.ToString

    End Sub
    '=========================================================================================
    '
    '     Setup the Ponderation tab based on preferences
    '
    '=========================================================================================
    Private Sub setupPonderation()
        ntbPonderationScale.Text = analysisScale.ToString
    End Sub
    '=========================================================================================
    '
    '     Setup the Compare tab based on preferences
    '
    '=========================================================================================
    Private Sub setupCompare()
        ntbCompareSeismicScale.Text = My.Settings.CompareSeismicScale.ToString
        ntbCompareAcousticScale.Text = My.Settings.CompareAcousticScale.ToString

        ' Each picture box acts as a color swatch. Its BackColor holds the chosen color,
        ' CompareColor_Click changes it, and testCompare copies it back to settings.
        pbAcousticColor.BackColor = My.Settings.CompareColorAcoustic
        pbRadialColor.BackColor = My.Settings.CompareColorRadial
        pbVerticalColor.BackColor = My.Settings.CompareColorVertical
        pbTransverseColor.BackColor = My.Settings.CompareColorTransverse
        pbVSColor.BackColor = My.Settings.CompareColorVS

        ' CompareOffset is stored as a sample count but shown as time, with the sign flipped:
        ' displayed = -offset / sample rate. For example, an offset of -500 samples at a sample
        ' rate of 1000 shows as 0.5. TimePrecision is used as the numeric format string.
        ntbCompareOffset.Text = CSng(-My.Settings.CompareOffset / CDbl(compareSummary("Samplerate"))).ToString(My.Settings.TimePrecision)

        ComboBox1.SelectedItem = My.Settings.CompareAlign

    End Sub
    '=========================================================================================
    '
    '     Setup the Histogram tab based on preferences
    '
    '=========================================================================================
    Private Sub setupHistogram()
        ' The list box selection and the up-down value are restored directly. The two unit labels
        ' are display-only text taken from the seismic and acoustic unit settings.
        lbHITimeMarks.SelectedItem = My.Settings.ManualHstTimeMarks
        ' Assigning a stored count outside the up-down control's Minimum to Maximum range raises
        ' an ArgumentOutOfRangeException during Load.
        nudHstPeaks.Value = My.Settings.HstShowPeaks
        ntbHstMinPeakSeis.Text = My.Settings.HstMinPeakSeis.ToString
        ntbHstMinPeakAir.Text = My.Settings.HstMinPeakAir.ToString
        lblHstSeisUnits.Text = My.Settings.SeismicUnits
        lblHstAirUnits.Text = My.Settings.AcousticUnits
    End Sub
    '=========================================================================================
    '
    '     Handle the OK button
    '
    '     Next routine validates the data entry Return True is OK
    '
    '=========================================================================================
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        ' On a False result DialogResult is not set, so the form stays open with the warning
        ' already shown and the user can correct the field. Values written before the failing
        ' field remain written.
        If saveValues() Then DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel writes nothing itself: every setting and analysisScale change happens only inside
        ' the test routines reached from OK.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    '=========================================================================================
    '
    '     Validate user inputs and save to settings
    '
    '=========================================================================================
    Private Function saveValues() As Boolean

        ' Dispatches on the same processType that Load used, so only the visible tab's controls
        ' are validated and stored. The result is the test routine's True or False.
        If processType = ProcessTypes.FFT Then
            Return testFFT()
        ElseIf processType = ProcessTypes.Curve Then
            Return testCurves()
        ElseIf processType = ProcessTypes.Displacement Then
            Return testDisplacement()
        ElseIf processType = ProcessTypes.Acceleration Then
            Return testAcceleration()
        ElseIf processType = ProcessTypes.Compare Then
            Return testCompare()
        ElseIf processType = ProcessTypes.ResponseSpectra Then
            Return testPVRS()
        ElseIf processType = ProcessTypes.ResponseWaveform Then
            Return testPVRSWaveform()
        ElseIf processType = ProcessTypes.Ponderation Then
            Return testPonderation()
        ElseIf processType = ProcessTypes.Standard Then
            Return testHistogram()
        Else
            ' Reached only for a process type with no tab of its own; settings are saved and the
            ' dialog accepts.
            My.Settings.Save()
            Return True
        End If

    End Function
    '=========================================================================================
    '
    '     Test FFT inputs
    '
    '=========================================================================================
    Private Function testFFT() As Boolean
        ' value and scale are reused as TryParse targets for each box in turn. A parse failure on
        ' any required box stops the routine there.
        Dim value As Integer = 0
        Dim scale As Single = 0

        ' Each Integer field follows one rule. Text that does not parse as an Integer, including
        ' empty text, shows a warning and returns False. Text that parses to zero or a negative
        ' number is accepted but leaves the existing setting unchanged. Only a positive number is
        ' stored: '-20' keeps the old start frequency, while '20' stores 20.
        If Integer.TryParse(ntbAFFTStart.Text, value) Then
            If value > 0 Then My.Settings.AnalysisAFFTStart = Math.Abs(CInt(ntbAFFTStart.Text))
        Else
            MessageBox.Show("The starting acoustic FFT frequency is invalid.", "Acoustic FFT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbAFFTEnd.Text, value) Then
            If value > 0 Then My.Settings.AnalysisAFFTEnd = Math.Abs(CInt(ntbAFFTEnd.Text))
        Else
            MessageBox.Show("The ending acoustic FFT frequency is invalid.", "Acoustic FFT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbSFFTStart.Text, value) Then
            If value > 0 Then My.Settings.AnalysisSFFTStart = Math.Abs(CInt(ntbSFFTStart.Text))
        Else
            MessageBox.Show("The starting seismic FFT frequency is invalid.", "Seismic FFT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbSFFTEnd.Text, value) Then
            If value > 0 Then My.Settings.AnalysisSFFTEnd = Math.Abs(CInt(ntbSFFTEnd.Text))
        Else
            MessageBox.Show("The ending seismic FFT frequency is invalid.", "Seismic FFT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The power-spectrum flag is stored before the scale and pivot checks, so it is kept even
        ' if the pivot check below fails.
        My.Settings.AnalysisFFTPowerSpectrum = cbPowerSpectrum.Checked

        ' The fixed scales follow a different rule from the frequencies. Unparseable text, such as
        ' an empty box, clears the fixed scale to 0 instead of failing, and setupFFT then reads
        ' that as no fixed scale. A parsed value of zero or less leaves the old setting.
        If Single.TryParse(ntbFFTaScale.Text, scale) Then
            If scale > 0 Then My.Settings.AnalysisFFTFixedAScale = Math.Abs(CSng(ntbFFTaScale.Text))
        Else
            My.Settings.AnalysisFFTFixedAScale = 0
        End If

        If Single.TryParse(ntbFFTsScale.Text, scale) Then
            If scale > 0 Then My.Settings.AnalysisFFTFixedSScale = Math.Abs(CSng(ntbFFTsScale.Text))
        Else
            My.Settings.AnalysisFFTFixedSScale = 0
        End If

        ' UseHLPivot is stored from the check box before the pivot value is validated.
        My.Settings.UseHLPivot = cbHL.Checked

        If Integer.TryParse(ntbPivot.Text, value) Then
            If value > 0 Then My.Settings.HLPivot = Math.Abs(CInt(ntbPivot.Text))
        Else
            MessageBox.Show("The H/L Pivot is invalid.", "H/L Pivot", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' An invalid pivot also unchecks H/L. If the user then fixes the pivot and presses OK
            ' again without rechecking the box, UseHLPivot is stored as False.
            cbHL.Checked = False
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Curves inputs
    '
    '=========================================================================================
    Private Function testCurves() As Boolean

        Dim value As Integer = 0

        ' Same rule as the FFT frequencies: unparseable text fails, zero or negative keeps the old
        ' value, and a positive value is stored.
        If Integer.TryParse(ntbCurvesStart.Text, value) Then
            If value > 0 Then My.Settings.AnalysisCurvesStart = Math.Abs(CInt(ntbCurvesStart.Text))
        Else
            MessageBox.Show("The starting curves frequency is invalid.", "Curves Frequency", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbCurvesEnd.Text, value) Then
            If value > 0 Then My.Settings.AnalysisCurvesEnd = Math.Abs(CInt(ntbCurvesEnd.Text))
        Else
            MessageBox.Show("The ending curves frequency is invalid.", "Curves Frequency", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Displacement inputs
    '
    '=========================================================================================
    Private Function testDisplacement() As Boolean

        Dim value As Integer = 0
        Dim scale As Single = 0

        ' The filter must parse as a whole number; a decimal entry such as '2.5' fails
        ' Integer.TryParse and shows the warning.
        If Integer.TryParse(ntbDisplacementFilter.Text, value) Then
            If value > 0 Then My.Settings.DisplacementFilter = Math.Abs(CInt(ntbDisplacementFilter.Text))
        Else
            MessageBox.Show("The high pass displacement filter is invalid.", "Displacement Filter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Single.TryParse(ntbDisplacementScale.Text, scale) Then
            ' Writes the shared analysisScale rather than a setting, and this routine does not
            ' save it. A zero or negative entry leaves the previous scale.
            If scale > 0 Then analysisScale = Math.Abs(CSng(ntbDisplacementScale.Text))
        Else
            MessageBox.Show("The displacement scale is invalid.", "Displacement Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Acceleration inputs
    '
    '=========================================================================================
    Private Function testAcceleration() As Boolean

        Dim scale As Single = 0

        ' Parsing as Single accepts decimal scales such as 0.5; only positive values replace
        ' analysisScale.
        If Single.TryParse(ntbAccelerationScale.Text, scale) Then
            If scale > 0 Then analysisScale = Math.Abs(CSng(ntbAccelerationScale.Text))
        Else
            MessageBox.Show("The acceleration scale is invalid.", "Acceleration Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Compare inputs
    '
    '=========================================================================================
    Private Function testCompare() As Boolean

        Dim scale As Single = 0

        ' Both the acoustic and seismic scales must parse. Each positive value replaces its
        ' setting; otherwise the old one stays.
        If Single.TryParse(ntbCompareAcousticScale.Text, scale) Then
            If scale > 0 Then My.Settings.CompareAcousticScale = Math.Abs(CSng(ntbCompareAcousticScale.Text))
        Else
            MessageBox.Show("The acoustic scale is invalid.", "Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Single.TryParse(ntbCompareSeismicScale.Text, scale) Then
            If scale > 0 Then My.Settings.CompareSeismicScale = Math.Abs(CSng(ntbCompareSeismicScale.Text))
        Else
            MessageBox.Show("The seismic scale is invalid.", "Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Colors are copied from the swatches without any check. They are written before the
        ' offset check, so they stay written even if the offset fails.
        My.Settings.CompareColorAcoustic = pbAcousticColor.BackColor
        My.Settings.CompareColorRadial = pbRadialColor.BackColor
        My.Settings.CompareColorVertical = pbVerticalColor.BackColor
        My.Settings.CompareColorTransverse = pbTransverseColor.BackColor
        My.Settings.CompareColorVS = pbVSColor.BackColor

        If Single.TryParse(ntbCompareOffset.Text, scale) Then
            ' Converts the displayed time back to samples, undoing setupCompare: stored =
            ' -displayed × sample rate, rounded by CInt. For example, 0.5 at a rate of 1000 stores
            ' -500, and 0.0012 at 1000 gives -1.2, which rounds to -1.
            My.Settings.CompareOffset = CInt(-CSng(ntbCompareOffset.Text) * CDbl(compareSummary("Samplerate")))
        Else
            MessageBox.Show("The offset is invalid.", "Offset", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Stored before the branches below, so the chosen alignment is remembered even when it
        ' matches none of the pointer cases.
        My.Settings.CompareAlign = ComboBox1.SelectedItem

        ' For any of the five named items, the branches below overwrite the offset just stored
        ' from the text box. The typed offset survives only when the selection matches none of
        ' them.
        If ComboBox1.SelectedItem = "Acoustic" Then
            My.Settings.CompareOffset = compareSummary("APointer") - summary("APointer")
        ElseIf ComboBox1.SelectedItem = "Radial" Then
            ' The offset becomes the comparison record's pointer minus the current record's
            ' pointer for the chosen channel. For example, an RPointer of 1200 in compareSummary
            ' and 1000 in summary gives an offset of 200.
            My.Settings.CompareOffset = compareSummary("RPointer") - summary("RPointer")
        ElseIf ComboBox1.SelectedItem = "Vertical" Then
            My.Settings.CompareOffset = compareSummary("VPointer") - summary("VPointer")
        ElseIf ComboBox1.SelectedItem = "Transverse" Then
            My.Settings.CompareOffset = compareSummary("TPointer") - summary("TPointer")
        ElseIf ComboBox1.SelectedItem = "Vector Sum" Then
            My.Settings.CompareOffset = compareSummary("VSPointer") - summary("VSPointer")
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Response Spectra inputs
    '
    '=========================================================================================
    Private Function testPVRS() As Boolean

        Dim value As Integer = 0

        ' Same whole-number rule as the other frequency fields: unparseable fails, zero or
        ' negative keeps the old value.
        If Integer.TryParse(ntbPVRSStart.Text, value) Then
            If value > 0 Then My.Settings.AnalysisPVRSStart = Math.Abs(CInt(ntbPVRSStart.Text))
        Else
            MessageBox.Show("The starting PVRS frequency is invalid.", "PVRS Frequency", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbPVRSEnd.Text, value) Then
            If value > 0 Then My.Settings.AnalysisPVRSEnd = Math.Abs(CInt(ntbPVRSEnd.Text))
        Else
            MessageBox.Show("The ending PVRS frequency is invalid.", "PVRS Frequency", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Damping is parsed as a whole number, so a fractional entry such as '2.5' shows the
        ' warning. A positive value overwrites the AnalysisPVRSDamping setting that the waveform
        ' tab also uses.
        If Integer.TryParse(ntbPVRSDamping.Text, value) Then
            If value > 0 Then My.Settings.AnalysisPVRSDamping = Math.Abs(CInt(ntbPVRSDamping.Text))
        Else
            MessageBox.Show("The PVRS damping is invalid.", "PVRS Damping", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Response Spectra Waveform inputs
    '
    '=========================================================================================
    Private Function testPVRSWaveform() As Boolean

        Dim value As Integer = 0
        Dim scale As Single = 0

        ' Frequency and damping follow the whole-number rule. Damping writes the setting shared
        ' with the Response Spectra tab.
        If Integer.TryParse(ntbPVRSWaveformFrequency.Text, value) Then
            If value > 0 Then My.Settings.AnalysisPVRSFrequency = Math.Abs(CInt(ntbPVRSWaveformFrequency.Text))
        Else
            MessageBox.Show("The PVRS waveform frequency is invalid.", "PVRS Waveform Frequency", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Integer.TryParse(ntbPVRSWaveformDamping.Text, value) Then
            If value > 0 Then My.Settings.AnalysisPVRSDamping = Math.Abs(CInt(ntbPVRSWaveformDamping.Text))
        Else
            MessageBox.Show("The PVRS waveform damping is invalid.", "PVRS Waveform Damping", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The scale is parsed as a Single and writes the shared analysisScale, which the
        ' Displacement, Acceleration and Ponderation tabs also use.
        If Single.TryParse(ntbPVRSScale.Text, scale) Then
            If scale > 0 Then analysisScale = Math.Abs(CSng(ntbPVRSScale.Text))
        Else
            MessageBox.Show("The PVRS waveform scale is invalid.", "PVRS Waveform Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Ponderation inputs
    '
    '=========================================================================================
    Private Function testPonderation() As Boolean

        Dim value As Single = 0

        ' value is a Single here, so decimal scales are accepted; zero or negative leaves
        ' analysisScale unchanged.
        If Single.TryParse(ntbPonderationScale.Text, value) Then
            If value > 0 Then analysisScale = Math.Abs(CSng(ntbPonderationScale.Text))
        Else
            MessageBox.Show("The Ponderation scale is invalid.", "Ponderation Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     Test Histogram inputs
    '
    '=========================================================================================
    Private Function testHistogram() As Boolean

        Dim value As Single = 0

        ' The time-marks choice and the peak count are stored without checks. The list box's
        ' selected item is saved as it is, and the up-down Value, a Decimal, is converted to the
        ' setting's type.
        My.Settings.ManualHstTimeMarks = lbHITimeMarks.SelectedItem
        My.Settings.HstShowPeaks = nudHstPeaks.Value

        ' Both minimum-peak thresholds must parse as Single. A positive value replaces the
        ' setting; zero or negative keeps the old threshold.
        If Single.TryParse(ntbHstMinPeakSeis.Text, value) Then
            If value > 0 Then My.Settings.HstMinPeakSeis = Math.Abs(CSng(ntbHstMinPeakSeis.Text))
        Else
            MessageBox.Show("The Show Amplitudes at or Above seismic value is invalid.", "Show Amplitudes", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Single.TryParse(ntbHstMinPeakAir.Text, value) Then
            If value > 0 Then My.Settings.HstMinPeakAir = Math.Abs(CSng(ntbHstMinPeakAir.Text))
        Else
            MessageBox.Show("The Show Amplitudes at or Above acoustic value is invalid.", "Show Amplitudes", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True

    End Function
    '=========================================================================================
    '
    '     This routine chooses the color
    '
    '=========================================================================================
    Private Sub CompareColor_Click(sender As System.Object, e As System.EventArgs) Handles pbVSColor.Click, pbVerticalColor.Click, pbTransverseColor.Click, pbRadialColor.Click, pbAcousticColor.Click
        ' One handler serves all five swatches. sender identifies which picture box was clicked,
        ' and the Using block disposes the dialog after each pick.
        Using oColorDialog As New ColorDialog
            ' Starting the dialog at the current swatch color means OK without a change keeps the
            ' same color, and Cancel leaves the swatch untouched.
            oColorDialog.Color = CType(sender, PictureBox).BackColor
            If oColorDialog.ShowDialog() = DialogResult.OK Then
                ' Only the swatch changes here; the setting is written when OK runs testCompare.
                ' Cancelling the main dialog therefore discards color picks.
                CType(sender, PictureBox).BackColor = oColorDialog.Color
            End If
        End Using
    End Sub

End Class
