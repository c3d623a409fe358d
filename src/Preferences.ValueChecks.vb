Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each test function shows one warning and returns False at the first problem it finds, so
    ''' only one message appears per call. Most of them also put a default back into the field, so a
    ''' later check can pass without the user retyping it. This one accepts whole numbers from 0 to
    ''' 7 and resets to 3 on any failure.
    ''' </summary>
    Private Function testAcousticPrecision() As Boolean
        'this function tests the acoustic precision
        Dim value As Integer                                                                                                    'hold the integer value

        ' TryParse fails on empty text, decimals such as "2.5" and values outside the Integer
        ' range, so those inputs are caught here before Integer.Parse below can throw. The parsed
        ' result in value is not used.
        If (Integer.TryParse(ntbAcousticPrecision.Text, value) = False) Then                                                    'if the number is not able to be parsed
            MessageBox.Show("The linear acoustic precision is invalid. It will be reset to 3.",
                            "Linear Acoustic Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Assigning the number puts the text "3" into the box, so a repeat check of this field
            ' passes.
            ntbAcousticPrecision.Text = 3                                                                                       'set the precision
            Return False
        ElseIf (ntbAcousticPrecision.Text.Length = 0) Then                                                                      'if no value is present
            MessageBox.Show("The linear acoustic precision must be a number. It will be reset to 3.",
                            "Linear Acoustic Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticPrecision.Text = 3                                                                                       'set the precision
            Return False
        ElseIf (Integer.Parse(ntbAcousticPrecision.Text) < 0 Or Integer.Parse(ntbAcousticPrecision.Text) > 7) Then             'if the number is not in range
            MessageBox.Show("The acoustic precision cannot be less than zero or greater than 7. It will be reset to 3.",
                            "Seismic Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticPrecision.Text = 3                                                                                       'set the precision
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This accepts whole numbers from 0 to 10 and resets to 7 on any failure.
    ''' </summary>
    Private Function testTimePrecision() As Boolean
        'this function tests the time precision
        Dim value As Integer                                                                                                    'hold the integer value

        If (Integer.TryParse(ntbTimePrecision.Text, value) = False) Then                                                        'if the number is not able to be parsed
            MessageBox.Show("The time precision is invalid. It will be reset to 7.",
                            "Time Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbTimePrecision.Text = 7                                                                                           'set the precision
            Return False
        ElseIf (ntbTimePrecision.Text.Length = 0) Then                                                                          'if no value is present
            MessageBox.Show("The time precision must be a number. It will be reset to 7.",
                            "Time Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbTimePrecision.Text = 7                                                                                           'set the precision
            Return False
        ElseIf (Integer.Parse(ntbTimePrecision.Text) < 0 Or Integer.Parse(ntbTimePrecision.Text) > 10) Then                 'if the number is not in range
            MessageBox.Show("The time precision cannot be less than zero or greater than 10. It will be reset to 7.",
                            "Seismic Precision", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbTimePrecision.Text = 7                                                                                           'set the precision
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This accepts a resolution from 96 to 300 and resets to 150 on any failure. Those limits keep
    ''' the scale factor saved in applyGeneralSettings between 1.0 and 3.125.
    ''' </summary>
    Private Function testResolution() As Boolean
        'this function tests the image resolution
        Dim value As Integer                                                                                                    'hold the integer value

        If (Integer.TryParse(ntbResolution.Text, value) = False) Then                                                           'if the number is not able to be parsed
            MessageBox.Show("The resolution is invalid. It will be reset to 150.",
                            "Image Resolution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbResolution.Text = 150                                                                                            'set the resolution
            Return False
        ElseIf (ntbResolution.Text.Length = 0) Then                                                                             'if no value is present
            MessageBox.Show("The resolution must be a number. It will be reset to 150.",
                            "Image Resolution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbResolution.Text = 150                                                                                            'set the resolution
            Return False
        ElseIf (Integer.Parse(ntbResolution.Text) < 96 Or Integer.Parse(ntbResolution.Text) > 300) Then                         'if the number is not in range
            MessageBox.Show("The resolution cannot be less than 96 or greater than 300. It will be reset to 150.",
                            "Image Resolution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbResolution.Text = 150                                                                                            'set the resolution
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Both ends must be whole numbers of at least 1, and the start must be strictly below the end.
    ''' For example, 1 to 100 passes and 50 to 50 fails.
    ''' </summary>
    Private Function testAcousticFFT() As Boolean
        'this function tests the acoustic fft values
        Dim value As Integer                                                                                                    'hold the integer value

        ' If either side fails to parse, both sides are reset together, so the pair stays ordered.
        If (Integer.TryParse(ntbAcousticFFTFrom.Text, value) = False Or Integer.TryParse(ntbAcousticFFTTo.Text, value) = False) Then
            MessageBox.Show("The starting or ending acoustic FFT range is invalid. It has been reset to from 1 to 100.",
                            "Acoustic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticFFTFrom.Text = 1
            ntbAcousticFFTTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbAcousticFFTFrom.Text) < 1) Then                                                                'if the starting range is less than one
            MessageBox.Show("The starting acoustic FFT range is invalid. It has been reset to 1.",
                            "Acoustic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticFFTFrom.Text = 1
            Return False
        ElseIf (Integer.Parse(ntbAcousticFFTTo.Text) < 1) Then                                                                  'if the ending range is less than one
            MessageBox.Show("The ending acoustic FFT range is invalid. It has been reset to 100.",
                            "Acoustic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticFFTTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbAcousticFFTFrom.Text) >= Integer.Parse(ntbAcousticFFTTo.Text)) Then                            'if the starting range is more than the ending range
            MessageBox.Show("The starting acoustic FFT range value cannot be greater than or equal to the ending acoustic FFT range value. It has been reset to from 1 to 100.",
                            "Acoustic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbAcousticFFTFrom.Text = 1
            ntbAcousticFFTTo.Text = 100
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This uses the same rules as the acoustic range: whole numbers, each at least 1, and start
    ''' strictly below end. Failures reset the range to 1 to 100.
    ''' </summary>
    Private Function testSeismicFFT() As Boolean
        'this function tests the seismic fft values
        Dim value As Integer                                                                                                    'hold the integer value

        If (Integer.TryParse(ntbSeismicFFTFrom.Text, value) = False Or Integer.TryParse(ntbSeismicFFTTo.Text, value) = False) Then
            MessageBox.Show("The starting or ending seismic FFT range is invalid. It has been reset.",
                            "Seismic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbSeismicFFTFrom.Text = 1
            ntbSeismicFFTTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbSeismicFFTFrom.Text) < 1) Then                                                                 'if the starting range is less than one
            MessageBox.Show("The starting seismic FFT range is invalid. It has been reset to 1.",
                            "Seismic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbSeismicFFTFrom.Text = 1
            Return False
        ElseIf (Integer.Parse(ntbSeismicFFTTo.Text) < 1) Then                                                                   'if the ending range is less than one
            MessageBox.Show("The ending seismic FFT range is invalid. It has been reset to 100.",
                            "Seismic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbSeismicFFTTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbSeismicFFTFrom.Text) >= Integer.Parse(ntbSeismicFFTTo.Text)) Then                              'if the starting range is more than the ending range
            MessageBox.Show("The starting seismic FFT range value cannot be greater than or equal to the ending seismic FFT range value. It has been reset to from 1 to 100.",
                            "Seismic FFT Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbSeismicFFTFrom.Text = 1
            ntbSeismicFFTTo.Text = 100
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This uses the same rules as the FFT ranges: whole numbers, each at least 1, and start
    ''' strictly below end. Failures reset the range to 1 to 100.
    ''' </summary>
    Private Function testCurvesRange() As Boolean
        'this function tests the curves frequency range
        Dim value As Integer                                                                                                    'hold the integer value

        If (Integer.TryParse(ntbCurvesFrom.Text, value) = False Or Integer.TryParse(ntbCurvesTo.Text, value) = False) Then
            MessageBox.Show("The starting or ending curves frequency range is invalid. It has been reset.",
                            "Curves Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbCurvesFrom.Text = 1
            ntbCurvesTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbCurvesFrom.Text) < 1) Then                                                                     'if the starting range is less than one
            MessageBox.Show("The starting curves frequency range is invalid. It has been reset to 1.",
                            "Curves Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbCurvesFrom.Text = 1
            Return False
        ElseIf (Integer.Parse(ntbCurvesTo.Text) < 1) Then                                                                       'if the ending range is less than one
            MessageBox.Show("The ending curves frequency range is invalid. It has been reset to 100.",
                            "Curves Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbCurvesTo.Text = 100
            Return False
        ElseIf (Integer.Parse(ntbCurvesFrom.Text) >= Integer.Parse(ntbCurvesTo.Text)) Then                                      'if the starting range is more than the ending range
            MessageBox.Show("The starting curves frequency range value cannot be greater than or equal to the ending range value. It has been reset to from 1 to 100.",
                            "Curves Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbCurvesFrom.Text = 1
            ntbCurvesTo.Text = 100
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Logo values are checked only while the logo is in use. Unlike the numeric tests above,
    ''' nothing is reset here, so the user has to correct the entry before the check can pass.
    ''' </summary>
    Private Function testLogo() As Boolean
        'this function tests the logo settings
        If (cbUseLogo.Checked = True) Then
            Dim value As Single

            ' Single.TryParse follows the current culture, so the decimal separator the user types
            ' must match the Windows regional settings.
            If (Single.TryParse(ntbLogoWidth.Text, value) = False Or Single.TryParse(ntbLogoHeight.Text, value) = False) Then   'if the value is not able to be parsed
                MessageBox.Show("The logo height or width is invalid.",
                                "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            ElseIf (ntbLogoWidth.TextLength = 0 Or ntbLogoHeight.TextLength = 0) Then                                           'if no value is present
                MessageBox.Show("The logo height and width must be a number.",
                                "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            ElseIf (Single.Parse(ntbLogoWidth.Text) <= 0 Or Single.Parse(ntbLogoHeight.Text) <= 0) Then                         'if the number is not in range
                MessageBox.Show("The logo height and width must be greater than zero.",
                                "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' The custom position is checked only when the custom option is selected. It has no
            ' range limit, so negative or zero coordinates pass.
            If (rbLogoCustom.Checked = True And (Single.TryParse(ntbLogoCustomX.Text, value) = False Or Single.TryParse(ntbLogoCustomY.Text, value) = False)) Then                  'if the custom logo location values are not able to be parsed
                MessageBox.Show("When using a custom position, both the horizontal and vertical values must be valid.",
                                "Logo Position", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            ElseIf (rbLogoCustom.Checked = True And (ntbLogoCustomX.TextLength = 0 Or ntbLogoCustomY.TextLength = 0)) Then     'if no value is present
                MessageBox.Show("When using a custom position, both the horizontal and vertical values must be a number.",
                                "Logo Position", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The only rule is that the value is not negative, so 0 passes. Nothing is reset on failure.
    ''' </summary>
    Private Function testCurvesMinimum() As Boolean
        'this function tests the curves minimum value
        Dim value As Single

        If (Single.TryParse(ntbCurvesMinimum.Text, value) = False) Then                                                         'if the value is not able to be parsed
            MessageBox.Show("The minimum curves velocity is not a valid number.",
                            "Minimum Curves Velocity", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf (Single.Parse(ntbCurvesMinimum.Text) < 0) Then                                                                   'if the value is less than zero
            MessageBox.Show("The minimum curves velocity must be greater than zero.",
                            "Minimum Curves Velocity", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The manual scale text must be present whenever automatic scaling is off.
    ''' </summary>
    Private Function testSeismicScaling() As Boolean
        'this function tests the settings for seismic scaling
        Dim value As Single

        If (cbAutoSeismicScaling.Checked = False And ntbManualSeismicScale.TextLength = 0) Then                                 'if no value is present
            MessageBox.Show("If the seismic scale is not set to automatic, a manual scale must be supplied.",
                            "Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' This parse check runs even when automatic scaling is on. An unparseable manual scale is
        ' reset to 0 and still fails the test.
        If (Single.TryParse(ntbManualSeismicScale.Text, value) = False) Then                                                    'if the value is not able to be parsed
            MessageBox.Show("The manual seismic scale is invalid. It will be set to zero.",
                            "Manual Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualSeismicScale.Text = 0
            Return False
        ElseIf (ntbManualSeismicScale.TextLength = 0) Then                                                                      'if no value is present
            MessageBox.Show("The manual seismic scale must be a number. It will be set to zero.",
                            "Manual Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualSeismicScale.Text = 0
            Return False
        ElseIf (Single.Parse(ntbManualSeismicScale.Text) < 0) Then                                                              'if the number is negative
            MessageBox.Show("The manual seismic scale must be greater than zero. It will be set to zero.",
                            "Manual Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualSeismicScale.Text = 0                                                                                      'set the scale
            Return False
        End If

        ' The minimum scale is checked whatever the automatic setting is, and 0 is accepted.
        If (Single.TryParse(ntbMinSeismicScale.Text, value) = False) Then                                                       'if the value is not able to be parsed
            MessageBox.Show("The minimum seismic scale is invalid. It will be set to zero.",
                            "Minimum Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbMinSeismicScale.Text = 0
            Return False
        ElseIf (Single.Parse(ntbMinSeismicScale.Text) < 0) Then                                                                 'if the number is negative
            MessageBox.Show("The minimum seismic scale must be greater than zero. It will be set to zero.",
                            "Minimum Seismic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbMinSeismicScale.Text = 0                                                                                         'set the scale
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This uses the same rules as seismic scaling: manual text is required when automatic scaling
    ''' is off. Both values must parse as non-negative numbers whatever the automatic setting is,
    ''' and they reset to 0 on failure.
    ''' </summary>
    Private Function testAcousticScaling() As Boolean
        'this function tests the settings for acoustic scaling
        Dim value As Single

        If (cbAutoAcousticScaling.Checked = False And ntbManualAcousticScale.TextLength = 0) Then                              'if no value is present
            MessageBox.Show("If the acoustic scale is not set to automatic, a manual scale must be supplied.",
                            "Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If (Single.TryParse(ntbManualAcousticScale.Text, value) = False) Then                                                   'if the value is not able to be parsed
            MessageBox.Show("The manual acoustic scale is invalid. It will be set to zero.",
                            "Manual Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualAcousticScale.Text = 0
            Return False
        ElseIf (ntbManualAcousticScale.TextLength = 0) Then                                                                     'if no value is present
            MessageBox.Show("The manual acoustic scale must be a number. It will be set to zero.",
                            "Manual Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualAcousticScale.Text = 0
            Return False
        ElseIf (Single.Parse(ntbManualAcousticScale.Text) < 0) Then                                                             'if the number is negative
            MessageBox.Show("The manual acoustic scale must be greater than zero. It will be set to zero.",
                            "Manual Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbManualAcousticScale.Text = 0                                                                                     'set the scale
            Return False
        End If

        If (Single.TryParse(ntbMinAcousticScale.Text, value) = False) Then                                                      'if the value is not able to be parsed
            MessageBox.Show("The minimum acoustic scale is invalid. It will be set to zero.",
                            "Minimum Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbMinAcousticScale.Text = 0
            Return False
        ElseIf (Single.Parse(ntbMinAcousticScale.Text) < 0) Then                                                                'if the number is negative
            MessageBox.Show("The minimum acoustic scale must be greater than zero. It will be set to zero.",
                            "Minimum Acoustic Scale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbMinAcousticScale.Text = 0                                                                                        'set the scale
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' At least 5 time marks are required and there is no upper limit. Any failure resets the count
    ''' to 10.
    ''' </summary>
    Private Function testTimeMarks() As Boolean
        'this function tests the time mark number
        Dim value As Integer                                                                                                    'hold the integer value

        If (Integer.TryParse(ntbNumTimeMarks.Text, value) = False) Then                                                         'if the number is not able to be parsed
            MessageBox.Show("The number of waveform time marks must be at least 5. It will be set to 10.",
                            "Time Marks", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbNumTimeMarks.Text = 10                                                                                           'set the number of time marks
            Return False
        ElseIf (Integer.Parse(ntbNumTimeMarks.Text) < 5) Then                                                                   'if the value is less than 5
            MessageBox.Show("The number of waveform time marks must be at least 5. It will be set to 10.",
                            "Time Marks", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ntbNumTimeMarks.Text = 10                                                                                           'set the number of time marks
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A histogram time mark must be selected only when automatic marks are off. With automatic on,
    ''' having no selection passes.
    ''' </summary>
    Private Function testHstTimeMarks() As Boolean
        'this function tests the histogram time mark settings
        If (cbAutoHstTimeMarks.Checked = False) Then                                                                            'if the value is not checked
            If (lbHITimeMarks.SelectedIndex < 0) Then                                                                           'if no value is selected
                MessageBox.Show("When not using automatic histogram time marks a selection must be made.",
                                "Histogram Time Marks", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' This reads the text boxes without checking them. CInt and CDbl throw on text that is not
    ''' numeric, so the test functions need to have returned True before this runs.
    ''' </summary>
    Private Sub applyGeneralSettings()
        'this function applies the general settings
        If (rbIPS.Checked = True) Then                                                                                          'if in/s is selected
            My.Settings.SeismicUnits = "in/s"                                                                                   'set the seismic units
        Else                                                                                                                    'if mm/s is selected
            My.Settings.SeismicUnits = "mm/s"                                                                                   'set the seismic units
        End If
        ' The saved value is a .NET standard numeric format string, for example "G3" for a
        ' precision of 3. "G0" means the default precision of the type that is formatted.
        My.Settings.SeismicPrecision = "G" & ntbSeismicPrecision.Text                                                           'set the seismic precision

        If (rbdB.Checked = True) Then                                                                                           'if dB is selected
            My.Settings.AcousticUnits = "dB"                                                                                    'set the acoustic units
        Else                                                                                                                    'if Linear is selected
            My.Settings.AcousticUnits = "Linear"                                                                                'set the acoustic units
        End If
        My.Settings.AcousticPrecision = "G" & ntbAcousticPrecision.Text                                                         'set the acoustic precision

        ' Time precision is saved the same way, for example "G7".
        My.Settings.TimePrecision = "G" & ntbTimePrecision.Text                                                                 'set the time precision
        ' The resolution is saved as a scale factor relative to 96 dpi. For example, 96 gives 1.0,
        ' 150 gives 1.5625 and 300 gives 3.125.
        My.Settings.ImageResolution = (CDbl(ntbResolution.Text) / 96)                                                           'set the resolution
        My.Settings.AcousticFFTStart = CInt(ntbAcousticFFTFrom.Text)                                                            'set the FFT settings
        My.Settings.AcousticFFTEnd = CInt(ntbAcousticFFTTo.Text)
        My.Settings.SeismicFFTStart = CInt(ntbSeismicFFTFrom.Text)
        My.Settings.SeismicFFTEnd = CInt(ntbSeismicFFTTo.Text)
        My.Settings.CurvesStart = CInt(ntbCurvesFrom.Text)
        My.Settings.CurvesEnd = CInt(ntbCurvesTo.Text)

        My.Settings.UseLastCalDate = cbLastCalDate.Checked
        My.Settings.IncludeDisplacement = cbIncludeDisplacement.Checked
        My.Settings.IncludePreTrigger = cbIncludePretrigger.Checked

        ' Any state other than 24-hour being checked saves AM/PM.
        If (rb24Hour.Checked = True) Then                                                                                       'if 24 hour time is selected
            My.Settings.TimeFormat = "24 Hour"                                                                                  'set the time format
        Else                                                                                                                    'if AM/PM is selected
            My.Settings.TimeFormat = "AM/PM"                                                                                    'set the time format
        End If

        ' The list order decides which item becomes Channel1 through Channel10. The list must hold
        ' at least ten items, because Items(n) throws ArgumentOutOfRangeException for a missing
        ' index.
        My.Settings.Channel1 = lbChannelOrder.Items(0)                                                                          'set the channels
        My.Settings.Channel2 = lbChannelOrder.Items(1)
        My.Settings.Channel3 = lbChannelOrder.Items(2)
        My.Settings.Channel4 = lbChannelOrder.Items(3)
        My.Settings.Channel5 = lbChannelOrder.Items(4)
        My.Settings.Channel6 = lbChannelOrder.Items(5)
        My.Settings.Channel7 = lbChannelOrder.Items(6)
        My.Settings.Channel8 = lbChannelOrder.Items(7)
        My.Settings.Channel9 = lbChannelOrder.Items(8)
        My.Settings.Channel10 = lbChannelOrder.Items(9)

        ' If neither DD nor DDMM is checked, including when no option is selected at all, the
        ' format falls through to DDMMSS.
        If (rbDD.Checked = True) Then                                                                                           'if DD is selected
            My.Settings.GPSFormat = "DD"                                                                                        'set the GPS format to DD
        ElseIf (rbDDMM.Checked = True) Then                                                                                     'if DDMM is selected
            My.Settings.GPSFormat = "DDMM"                                                                                      'set the GPS format to DDMM
        Else                                                                                                                    'if DDMMSS is selected
            My.Settings.GPSFormat = "DDMMSS"                                                                                    'set the GPS format to DDMMSS
        End If

        My.Settings.UseG = cbG.Checked                                                                                          'set the G value
    End Sub

    ''' <summary>
    ''' The scale and time mark values are saved straight from the text boxes. They rely on
    ''' testSeismicScaling, testAcousticScaling and testTimeMarks having passed first.
    ''' </summary>
    Private Sub applyGraphicsSettings()
        'this function applies the graphics settings
        My.Settings.AutoSeismicScale = cbAutoSeismicScaling.Checked                                                             'set the seismic scaling
        My.Settings.ManualSeismicScale = ntbManualSeismicScale.Text
        My.Settings.MinSeismicScale = ntbMinSeismicScale.Text

        My.Settings.AutoAcousticScale = cbAutoAcousticScaling.Checked                                                           'set the acoustic scaling
        My.Settings.ManualAcousticScale = ntbManualAcousticScale.Text
        My.Settings.MinAcousticScale = ntbMinAcousticScale.Text

        My.Settings.ShowGridLines = cbShowGridLines.Checked                                                                     'set the grid settings
        My.Settings.ShowGridLabels = cbShowGridLabels.Checked                                                                   'set the grid settings

        My.Settings.ShowTimeMarks = cbShowTimeMarks.Checked                                                                     'set the time mark setting
        My.Settings.NumTimeMarks = ntbNumTimeMarks.Text                                                                         'set the number of time marks

        My.Settings.ShowHstTimeMarks = cbShowHstTimeMarks.Checked                                                               'set the histogram settings
        My.Settings.AutoHstTimeMarks = cbAutoHstTimeMarks.Checked
        ' SelectedItem is Nothing when no item is selected. testHstTimeMarks allows that state
        ' when automatic marks are on, so the saved value can be Nothing.
        My.Settings.ManualHstTimeMarks = lbHITimeMarks.SelectedItem

        My.Settings.ShowCalTestValue = cbShowCalValue.Checked                                                                   'set the cal test value display
    End Sub
End Class
