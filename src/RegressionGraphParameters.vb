''' <summary>
''' Lets the user edit the regression graph's axis options and keeps them in My.Settings. On load
''' the checkboxes are filled from the saved settings, and enableScaling fills the four bound boxes,
''' turning stored log bounds back into plain values with 10^x; each auto-scale or log checkbox
''' change runs it again. On OK, testSettings checks the manual bounds first, and only if they pass
''' are the values written back, with log-mode bounds stored as base-10 logarithms, then saved, and
''' the dialog result set to OK. Cancel only sets the dialog result, so nothing is written.
''' </summary>
Public Class RegressionGraphParameters

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Validation runs before any setting is touched, so a rejected entry leaves every saved
        ' value unchanged and the form stays open because DialogResult is not set.
        If testSettings() = False Then
            Exit Sub
        Else
            My.Settings.RegressionAxisLog = cbAxisLog.Checked

            My.Settings.RegressionXAxisAutoScale = cbXaxisAutoScale.Checked

            ' Bounds are written only when auto-scale is off, so with auto-scale on the earlier
            ' saved bounds are kept. In log mode the base-10 logarithm is stored: entering 100
            ' stores 2, and enableScaling later shows 10^2 = 100 again. The text is converted to
            ' Double implicitly, and testSettings has already rejected values of 0 or less.
            If My.Settings.RegressionAxisLog = True And Not cbXaxisAutoScale.Checked Then 'Setup log scale
                My.Settings.RegressionXAxisLogMinimum = Math.Log10(ntbXaxisMinimum.Text)
                My.Settings.RegressionXAxisLogMaximum = Math.Log10(ntbXaxisMaximum.Text)
            ElseIf My.Settings.RegressionAxisLog = False And Not cbXaxisAutoScale.Checked Then  'Setup Linear Scale
                My.Settings.RegressionXAxisMinimum = ntbXaxisMinimum.Text
                My.Settings.RegressionXAxisMaximum = ntbXaxisMaximum.Text
            End If


            My.Settings.RegressionXAxisShowMajorGrid = cbXaxisShowMajorGrid.Checked

            My.Settings.RegressionXAxisShowMajorTick = cbXaxisShowMajorTicks.Checked

            My.Settings.RegressionXAxisShowMinorGrid = cbXaxisShowMinorGrid.Checked

            My.Settings.RegressionXAxisShowMinorTick = cbXAxisShowMinorTicks.Checked

            My.Settings.RegressionYAxisAutoScale = cbYaxisAutoScale.Checked

            ' Same scheme as the X axis: log mode stores log10 of each bound, so 0.01 becomes -2,
            ' while linear mode stores the values as typed.
            If My.Settings.RegressionAxisLog = True And Not cbYaxisAutoScale.Checked Then 'Setup log scale
                My.Settings.RegressionYAxisLogMinimum = Math.Log10(ntbYAxisMinimum.Text)
                My.Settings.RegressionYAxisLogMaximum = Math.Log10(ntbYAxisMaximum.Text)
            ElseIf My.Settings.RegressionAxisLog = False And Not cbYaxisAutoScale.Checked Then  'Setup Linear Scale
                My.Settings.RegressionYAxisMinimum = ntbYAxisMinimum.Text
                My.Settings.RegressionYAxisMaximum = ntbYAxisMaximum.Text
            End If


            My.Settings.RegressionYAxisShowMajorGrid = cbYAxisShowMajorGrid.Checked

            My.Settings.RegressionYAxisShowMajorTick = cbYAxisShowMajorTicks.Checked

            My.Settings.RegressionYAxisShowMinorGrid = cbYAxisShowMinorGrid.Checked

            My.Settings.RegressionYAxisShowMinorTick = cbYAxisShowMinorTicks.Checked

            ' Persists every value assigned above in one call; without it the changes would last
            ' only for the running session.
            My.Settings.Save()

            ' Setting DialogResult closes the form when it is shown modally and reports OK to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' No setting is assigned here, so all saved values stay as they were.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub RegressionGraphParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigning Checked raises CheckedChanged when the value changes, so enableScaling may run
        ' more than once during load. The explicit call below covers the case where no event
        ' fires.
        cbAxisLog.Checked = My.Settings.RegressionAxisLog

        cbXaxisAutoScale.Checked = My.Settings.RegressionXAxisAutoScale

        enableScaling()

        cbXaxisShowMajorGrid.Checked = My.Settings.RegressionXAxisShowMajorGrid

        cbXaxisShowMajorTicks.Checked = My.Settings.RegressionXAxisShowMajorTick

        cbXaxisShowMinorGrid.Checked = My.Settings.RegressionXAxisShowMinorGrid

        cbXAxisShowMinorTicks.Checked = My.Settings.RegressionXAxisShowMinorTick

        ' The Y auto-scale box is set after enableScaling has run. Its handler runs enableScaling
        ' again when the value actually changes, which updates whether the Y bound boxes are
        ' enabled.
        cbYaxisAutoScale.Checked = My.Settings.RegressionYAxisAutoScale

        cbYAxisShowMajorGrid.Checked = My.Settings.RegressionYAxisShowMajorGrid

        cbYAxisShowMajorTicks.Checked = My.Settings.RegressionYAxisShowMajorTick

        cbYAxisShowMinorGrid.Checked = My.Settings.RegressionYAxisShowMinorGrid

        cbYAxisShowMinorTicks.Checked = My.Settings.RegressionYAxisShowMinorTick

    End Sub

    Private Sub cbXaxisAutoScale_CheckedChanged(sender As Object, e As EventArgs) Handles cbXaxisAutoScale.CheckedChanged
        enableScaling()
    End Sub

    Private Sub cbYaxisAutoScale_CheckedChanged(sender As Object, e As EventArgs) Handles cbYaxisAutoScale.CheckedChanged
        enableScaling()
    End Sub

    ''' <summary>
    ''' Enables each pair of bound boxes only when its axis is not auto-scaled, then reloads all
    ''' four boxes from the saved settings, replacing anything typed. The mode comes from the saved
    ''' RegressionAxisLog, not from cbAxisLog, so until OK is pressed the shown values follow the
    ''' last saved mode.
    ''' </summary>
    Private Sub enableScaling()
        ntbXaxisMinimum.Enabled = Not cbXaxisAutoScale.Checked

        ntbXaxisMaximum.Enabled = Not cbXaxisAutoScale.Checked

        ntbYAxisMinimum.Enabled = Not cbYaxisAutoScale.Checked

        ntbYAxisMaximum.Enabled = Not cbYaxisAutoScale.Checked

        If My.Settings.RegressionAxisLog Then
            ' Log bounds are stored as exponents, and 10 ^ turns them back: a stored -1 shows as
            ' 0.1.
            ntbXaxisMinimum.Text = 10 ^ My.Settings.RegressionXAxisLogMinimum
            ntbXaxisMaximum.Text = 10 ^ My.Settings.RegressionXAxisLogMaximum
            ntbYAxisMinimum.Text = 10 ^ My.Settings.RegressionYAxisLogMinimum
            ntbYAxisMaximum.Text = 10 ^ My.Settings.RegressionYAxisLogMaximum
        Else
            ntbXaxisMinimum.Text = My.Settings.RegressionXAxisMinimum
            ntbXaxisMaximum.Text = My.Settings.RegressionXAxisMaximum
            ntbYAxisMinimum.Text = My.Settings.RegressionYAxisMinimum
            ntbYAxisMaximum.Text = My.Settings.RegressionYAxisMaximum
        End If

    End Sub

    ''' <summary>
    ''' Returns True when each manually scaled axis has both bounds filled, positive bounds in log
    ''' mode, and a maximum strictly above its minimum. On the first failure it shows a message and
    ''' returns False. An axis with auto-scale checked is skipped entirely.
    ''' </summary>
    Private Function testSettings() As Boolean
        If Not cbXaxisAutoScale.Checked Then
            If Me.ntbXaxisMinimum.TextLength = 0 Then
                MessageBox.Show("The minimum X axis value must be specified if Auto Scale is not checked.", "Value Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If Me.ntbXaxisMaximum.TextLength = 0 Then
                MessageBox.Show("The maximum X axis value must be specified if Auto Scale is not checked.", "Value Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If cbAxisLog.Checked = True Then
                ' The Text string is converted to a number for this comparison. Positive values
                ' are needed because OK_Button_Click takes their base-10 logarithm, which is
                ' undefined at 0 or below.
                If ntbXaxisMinimum.Text <= 0 Then
                    MessageBox.Show("The minimum X axis value must be greater than 0.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                If ntbXaxisMaximum.Text <= 0 Then
                    MessageBox.Show("The maximum X axis value must be greater than 0.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If

            ' Equal bounds fail too: minimum 5 and maximum 5 gives Not (5 > 5), which is True, so
            ' the entry is rejected.
            If Not CDbl(ntbXaxisMaximum.Text) > CDbl(ntbXaxisMinimum.Text) Then
                MessageBox.Show("The maximum X axis value must be greater than the minimum X axis value.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        If Not cbYaxisAutoScale.Checked Then
            If Me.ntbYAxisMinimum.TextLength = 0 Then
                MessageBox.Show("The minimum Y axis value must be specified if Auto Scale is not checked.", "Value Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If Me.ntbYAxisMaximum.TextLength = 0 Then
                MessageBox.Show("The maximum Y axis value must be specified if Auto Scale is not checked.", "Value Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Log mode is read from the checkbox, the same value OK_Button_Click copies to the
            ' setting before choosing its log branch.
            If cbAxisLog.Checked = True Then
                If ntbYAxisMinimum.Text <= 0 Then
                    MessageBox.Show("The minimum Y axis value must be greater than 0.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                If ntbYAxisMaximum.Text <= 0 Then
                    MessageBox.Show("The maximum Y axis value must be greater than 0.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If

            If Not CDbl(ntbYAxisMaximum.Text) > CDbl(ntbYAxisMinimum.Text) Then
                MessageBox.Show("The maximum Y axis value must be greater than the minimum X axis value.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub cbAxisLog_CheckedChanged(sender As Object, e As EventArgs) Handles cbAxisLog.CheckedChanged
        ' Refills the bound boxes using the saved mode, since the new checkbox value is saved only
        ' on OK.
        enableScaling()
    End Sub
End Class
