''' <summary>
''' Dialog for choosing a signal filter (none, low pass, high pass or band pass) and its acoustic
''' and seismic cutoff values. The choice lives in filterType and the filter value fields, which are
''' held outside this class. Load copies those fields into the radio buttons and text boxes. OK
''' passes the entries through getFilters, which checks them and writes them back; the dialog closes
''' only if the check passes. Cancel closes it without writing anything.
''' </summary>
Public Class Filter
    Private Sub Filter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The radio button for the stored filterType is checked here. A value other than these
        ' four strings checks none of them.
        If filterType = "None" Then
            rbNoFilter.Checked = True
        ElseIf filterType = "Low Pass" Then
            rbLowPass.Checked = True
        ElseIf filterType = "High Pass" Then
            rbHighPass.Checked = True
        ElseIf filterType = "Band Pass" Then
            rbBandPass.Checked = True
        End If
        ' Zeros written for blank boxes are left blank, so a reopened dialog does not
        ' count those boxes as filled in getFilters.
        If filterAcousticLowPass <> 0 Then ntbAcousticLowPass.Text = filterAcousticLowPass
        If filterSeismicLowPass <> 0 Then ntbSeismicLowPass.Text = filterSeismicLowPass
        If filterAcousticHighPass <> 0 Then ntbAcousticHighPass.Text = filterAcousticHighPass
        If filterSeismicHighPass <> 0 Then ntbSeismicHighPass.Text = filterSeismicHighPass
        If filterAcousticBandPassLow <> 0 Then ntbAcousticBandPassLow.Text = filterAcousticBandPassLow
        If filterAcousticBandPassHigh <> 0 Then ntbAcousticBandPassHigh.Text = filterAcousticBandPassHigh
        If filterSeismicBandPassLow <> 0 Then ntbSeismicBandPassLow.Text = filterSeismicBandPassLow
        If filterSeismicBandPassHigh <> 0 Then ntbSeismicBandPassHigh.Text = filterSeismicBandPassHigh
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If getFilters returns False, it has already shown a message, and DialogResult stays
        ' unset so the dialog remains open for the user to correct the entries.
        If getFilters() Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The stored filter fields change only inside getFilters, so cancelling keeps every
        ' earlier value.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks the boxes for the selected filter and, if they pass, stores that filter's values and
    ''' returns True. Fields that belong to the other filter types keep their earlier values, except
    ''' when None is chosen.
    ''' </summary>
    Private Function getFilters() As Boolean
        If rbLowPass.Checked Then
            If ntbAcousticLowPass.TextLength = 0 And ntbSeismicLowPass.TextLength = 0 Then
                MessageBox.Show("When electing to use a low pass filter, you must supply a filter value for either the " & _
                                "acoustic or seismic or both.", "Low Pass Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            filterType = "Low Pass"
            ' Both values are reset before copying, so a box the user cleared is stored as 0
            ' rather than keeping its previous number. Load then shows that box blank.
            filterAcousticLowPass = 0
            filterSeismicLowPass = 0
            ' Math.Abs stores a negative entry as positive, so "-500" is saved as 500.
            If ntbAcousticLowPass.TextLength > 0 Then filterAcousticLowPass = Math.Abs(CInt(ntbAcousticLowPass.Text))
            If ntbSeismicLowPass.TextLength > 0 Then filterSeismicLowPass = Math.Abs(CInt(ntbSeismicLowPass.Text))
        ElseIf rbHighPass.Checked Then
            If ntbAcousticHighPass.TextLength = 0 And ntbSeismicHighPass.TextLength = 0 Then
                MessageBox.Show("When electing to use a high pass filter, you must supply a filter value for either the " & _
                                "acoustic or seismic or both.", "High Pass Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            filterType = "High Pass"
            filterAcousticHighPass = 0
            filterSeismicHighPass = 0
            If ntbAcousticHighPass.TextLength > 0 Then filterAcousticHighPass = Math.Abs(CInt(ntbAcousticHighPass.Text))
            If ntbSeismicHighPass.TextLength > 0 Then filterSeismicHighPass = Math.Abs(CInt(ntbSeismicHighPass.Text))
        ElseIf rbBandPass.Checked Then
            ' This rejects the entry only when all four band pass boxes are blank. The next two
            ' checks then require each band to be filled completely or left empty.
            If ntbAcousticBandPassLow.TextLength = 0 And ntbSeismicBandPassLow.TextLength = 0 And ntbAcousticBandPassHigh.TextLength = 0 And ntbSeismicBandPassHigh.TextLength = 0 Then
                MessageBox.Show("When electing to use a band pass filter, you must supply filter values for either the " & _
                                "acoustic or seismic or both.", "Band Pass Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' For example, an acoustic low value of 100 with a blank acoustic high value is
            ' rejected, while both boxes blank passes and leaves acoustic unfiltered.
            If (ntbAcousticBandPassLow.TextLength > 0 And ntbAcousticBandPassHigh.TextLength = 0) Or _
               (ntbAcousticBandPassLow.TextLength = 0 And ntbAcousticBandPassHigh.TextLength > 0) Then
                MessageBox.Show("When electing to use an acoustic band pass filter, you must supply both filter values.", "Acoustic Band Pass Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If (ntbSeismicBandPassLow.TextLength > 0 And ntbSeismicBandPassHigh.TextLength = 0) Or _
               (ntbSeismicBandPassLow.TextLength = 0 And ntbSeismicBandPassHigh.TextLength > 0) Then
                MessageBox.Show("When electing to use a seismic band pass filter, you must supply both filter values.", "Seismic Band Pass Filter", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            filterType = "Band Pass"
            filterAcousticBandPassLow = 0
            filterAcousticBandPassHigh = 0
            filterSeismicBandPassLow = 0
            filterSeismicBandPassHigh = 0
            ' Testing only the low box is enough, because the pair check above guarantees the high
            ' box is filled whenever the low one is.
            If ntbAcousticBandPassLow.TextLength > 0 Then
                filterAcousticBandPassLow = Math.Abs(CInt(ntbAcousticBandPassLow.Text))
                filterAcousticBandPassHigh = Math.Abs(CInt(ntbAcousticBandPassHigh.Text))
            End If
            If ntbSeismicBandPassLow.TextLength > 0 Then
                filterSeismicBandPassLow = Math.Abs(CInt(ntbSeismicBandPassLow.Text))
                filterSeismicBandPassHigh = Math.Abs(CInt(ntbSeismicBandPassHigh.Text))
            End If
        ElseIf rbNoFilter.Checked Then
            ' Every value is cleared so that a later Load shows all the boxes blank.
            filterType = "None"
            filterAcousticLowPass = 0
            filterSeismicLowPass = 0
            filterAcousticHighPass = 0
            filterSeismicHighPass = 0
            filterAcousticBandPassLow = 0
            filterAcousticBandPassHigh = 0
            filterSeismicBandPassLow = 0
            filterSeismicBandPassHigh = 0
        End If
        ' This is also reached when no radio button is checked, in which case nothing is written
        ' and the dialog still closes with OK.
        Return True
    End Function
End Class
