''' <summary>
''' A dialog for choosing whether to load every record or only those matching date, event-number,
''' peak seismic or peak acoustic ranges. On load it resets the choices. On OK it validates the
''' checked filters and writes their flags and bounds into shared ReviewAnalyze fields for the
''' caller to read. useFilter is the master switch, and Cancel clears it.
''' </summary>
Public Class ShowRecords

    ''' <summary>
    ''' Every time the form loads, all filter boxes are unchecked and Load All is selected. When
    ''' useAdvanced is true, the seismic and acoustic range controls are disabled, so those two
    ''' filters cannot be chosen.
    ''' </summary>
    Private Sub ShowRecords_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = "There are " & Seismograph_Data_Analysis_V13.ReviewAnalyze.fileList.Count & " records to load and display."
        rbLoadAll.Checked = True
        cbEventRange.Checked = False
        cbAcousticRange.Checked = False
        cbSeismicRange.Checked = False
        cbDateRange.Checked = False
        cbSeismicRange.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced
        ntbSeismicFrom.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced
        ntbSeismicTo.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced
        ntbAcousticFrom.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced
        ntbAcousticTo.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced
        cbAcousticRange.Enabled = Not Seismograph_Data_Analysis_V13.ReviewAnalyze.useAdvanced

    End Sub
    ''' <summary>
    ''' Each Exit Sub leaves DialogResult unset, so the dialog stays open for correction. Filters
    ''' are written in order, so values for an earlier filter stay stored in ReviewAnalyze when a
    ''' later check exits.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rbLoadAll.Checked Then
            ReviewAnalyze.useFilter = False
        Else
            'In this case, there should be at least one filter selected.
            'Check to see which ones are selected.
            If cbDateRange.Checked = False And _
                cbEventRange.Checked = False And _
                cbSeismicRange.Checked = False And _
                cbAcousticRange.Checked = False Then
                MessageBox.Show("At least one of the filter criteria must be selected.", "Filter Criteria", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                If cbDateRange.Checked Then
                    ReviewAnalyze.useDateRange = True
                    ' Formatting to the short date and parsing back with CDate drops the time of
                    ' day. For example, a picker value of 3:45 PM becomes midnight of the same
                    ' date. Index 0 holds the start and index 1 the end.
                    ReviewAnalyze.dateRange(0) = CDate(dtpFrom.Value.ToString("d"))
                    ReviewAnalyze.dateRange(1) = CDate(dtpTo.Value.ToString("d"))
                Else
                    ReviewAnalyze.useDateRange = False
                End If

                If cbEventRange.Checked Then
                    ' Only emptiness is checked here, and the two values are passed on in the
                    ' order entered.
                    If ntbEventFrom.TextLength = 0 Or ntbEventTo.TextLength = 0 Then
                        MessageBox.Show("If Event Range is checked, both values must be specified.", "Event Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ReviewAnalyze.useEventRange = True
                        ' CInt rounds rather than truncates; for example, "7.5" becomes 8 under
                        ' banker's rounding.
                        ReviewAnalyze.eventRange(0) = CInt(ntbEventFrom.Text)
                        ReviewAnalyze.eventRange(1) = CInt(ntbEventTo.Text)
                    End If
                Else
                    ReviewAnalyze.useEventRange = False
                End If

                If cbSeismicRange.Checked Then
                    If ntbSeismicFrom.TextLength = 0 Or ntbSeismicTo.TextLength = 0 Then
                        MessageBox.Show("If Peak Seismic Range is checked, both values must be specified.", "Peak Seismic Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ReviewAnalyze.useSeismicRange = True
                        ' Index 0 is taken from the From box and index 1 from the To box, matching
                        ' the layout of the other range arrays.
                        ReviewAnalyze.seismicRange(0) = CSng(ntbSeismicFrom.Text)
                        ReviewAnalyze.seismicRange(1) = CSng(ntbSeismicTo.Text)
                    End If
                Else
                    ReviewAnalyze.useSeismicRange = False
                End If
                If cbAcousticRange.Checked Then
                    If ntbAcousticFrom.TextLength = 0 Or ntbAcousticTo.TextLength = 0 Then
                        MessageBox.Show("If Peak Acoustic Range is checked, both values must be specified.", "Peak Acoustic Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ReviewAnalyze.useAcousticRange = True
                        ReviewAnalyze.acousticRange(0) = CSng(ntbAcousticFrom.Text)
                        ReviewAnalyze.acousticRange(1) = CSng(ntbAcousticTo.Text)
                    End If
                Else
                    ReviewAnalyze.useAcousticRange = False
                End If
                ' useFilter is set only after every checked filter has passed its check.
                ReviewAnalyze.useFilter = True
            End If

        End If
        ' Assigning DialogResult closes the modal dialog and returns OK to whoever showed it.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Only the master switch is cleared; the individual range flags keep whatever they held
        ' before.
        ReviewAnalyze.useFilter = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
