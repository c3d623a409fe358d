Public Class AdvancedFilter
    ''' <summary>
    ''' Fills the controls from the shared channel settings, so reopening the dialog shows the last
    ''' accepted values.
    ''' </summary>
    Private Sub AdvancedFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        'The filter values are always the default value for filter type and from value.
        'this code load some of the panel with values that have been set previously or with
        'default values.
        '

        'enable some of the controls which need to have their values set.
        cbUseChannel1.Enabled = True
        cbUseChannel2.Enabled = True
        cbUseChannel3.Enabled = True
        cbUseChannel4.Enabled = True
        cbUseChannel5.Enabled = True
        cbUseChannel6.Enabled = True
        cbUseChannel7.Enabled = True
        cbUseChannel8.Enabled = True
        'set the UseFilter button??
        cbUseChannel1.Checked = channel1UseFilter
        cbUseChannel2.Checked = channel2UseFilter
        cbUseChannel3.Checked = channel3UseFilter
        cbUseChannel4.Checked = channel4UseFilter
        cbUseChannel5.Checked = channel5UseFilter
        cbUseChannel6.Checked = channel6UseFilter
        cbUseChannel7.Checked = channel7UseFilter
        cbUseChannel8.Checked = channel8UseFilter
        'set the listbox values??
        lbChannel1.SelectedItem = channel1FilterType
        lbChannel2.SelectedItem = channel2FilterType
        lbChannel3.SelectedItem = channel3FilterType
        lbChannel4.SelectedItem = channel4FilterType
        lbChannel5.SelectedItem = channel5FilterType
        lbChannel6.SelectedItem = channel6FilterType
        lbChannel7.SelectedItem = channel7FilterType
        lbChannel8.SelectedItem = channel8FilterType
        'set the textbox filter values
        ntbFromChannel1.Text = channel1FilterLow
        ntbFromChannel2.Text = channel2FilterLow
        ntbFromChannel3.Text = channel3FilterLow
        ntbFromChannel4.Text = channel4FilterLow
        ntbFromChannel5.Text = channel5FilterLow
        ntbFromChannel6.Text = channel6FilterLow
        ntbFromChannel7.Text = channel7FilterLow
        ntbFromChannel8.Text = channel8FilterLow
        'set the textbox filter high values
        ntbToChannel1.Text = channel1FilterHigh
        ntbToChannel2.Text = channel2FilterHigh
        ntbToChannel3.Text = channel3FilterHigh
        ntbToChannel4.Text = channel4FilterHigh
        ntbToChannel5.Text = channel5FilterHigh
        ntbToChannel6.Text = channel6FilterHigh
        ntbToChannel7.Text = channel7FilterHigh
        ntbToChannel8.Text = channel8FilterHigh
        'code to determine number of channels in file.
        'disable all the other channel filter checkboxes
        If summary("Channels") = 1 Then
            'file is a 1 channel file so disable
            'user from attempting to filter channels
            'not in the file.
            cbUseChannel1.Enabled = False
            ' Disabled boxes keep the Checked value loaded above. Accept reads Checked, so a
            ' channel that was switched on earlier is still tested and saved.
            cbUseChannel2.Enabled = False
            cbUseChannel3.Enabled = False
            cbUseChannel5.Enabled = False
            cbUseChannel6.Enabled = False
            cbUseChannel7.Enabled = False
            cbUseChannel8.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Channels are tested in order 1 to 8, and the first failure exits, so the user sees one
    ''' message at a time. The shared values stay unchanged until every checked channel passes.
    ''' Unchecked channels are not tested but are still saved.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        '
        'Test for the value being set for each channel and display an
        'error if it is not set
        '
        'Filter type has to be chosen
        'Filter values (From to work can be empty for low and high pass filters.)
        'Band pass cannot have and empty value the entity "band" needs the upper and 
        'lower values set.
        '
        'if using filter has been set (it should be, it is default value) then test 
        'for the values being set. If not set and use filter it should be default value 
        'selected, then throw up a message about all values need to be set. Don't care
        'about the enabled value of the box nor whether there is a value in the box.
        '
        If cbUseChannel1.Checked = True Then
            If testChannel(lbChannel1, "Channel 1", ntbFromChannel1, ntbToChannel1) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel2.Checked = True Then
            If testChannel(lbChannel2, "Channel 2", ntbFromChannel2, ntbToChannel2) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel3.Checked = True Then
            If testChannel(lbChannel3, "Channel 3", ntbFromChannel3, ntbToChannel3) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel4.Checked = True Then
            If testChannel(lbChannel4, "Channel 4", ntbFromChannel4, ntbToChannel4) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel5.Checked = True Then
            If testChannel(lbChannel5, "Channel 5", ntbFromChannel5, ntbToChannel5) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel6.Checked = True Then
            If testChannel(lbChannel6, "Channel 6", ntbFromChannel6, ntbToChannel6) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel7.Checked = True Then
            If testChannel(lbChannel7, "Channel 7", ntbFromChannel7, ntbToChannel7) = False Then
                Exit Sub
            End If
        End If
        If cbUseChannel8.Checked = True Then
            If testChannel(lbChannel8, "Channel 8", ntbFromChannel8, ntbToChannel8) = False Then
                Exit Sub
            End If
        End If
        
        'there has been a lot of testing on this form, hernce the allocation of values needs to
        'be a routine here.
        assignValues()
        ' Set only after the values are saved, so a dialog closed with OK always has its settings
        ' stored.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shows one message naming the first missing item for this channel and returns False. Returns
    ''' True with no message when the channel is complete.
    ''' </summary>
    Private Function testChannel(ByVal lb As ListBox, ByVal channelName As String, ByVal ntbFrom As NumericTextBox, ByVal ntbTo As NumericTextBox) As Boolean


        ' SelectedIndex is -1 when no type is picked. Testing it first leaves only 0 and 1 for the
        ' next branch.
        If lb.SelectedIndex < 0 Then
            MessageBox.Show("Please select a filter type for " & channelName, "Filter Type", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf lb.SelectedIndex < 2 And Val(ntbFrom.Text) = 0 Then
            MessageBox.Show("Please enter a From filter value for " & channelName, "From Filter Value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf lb.SelectedIndex = 2 And (Val(ntbFrom.Text) = 0 Or Val(ntbTo.Text) = 0) Then
            MessageBox.Show("Please enter a band pass filter from and to value for " & channelName, "Filter Values", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Copies every channel to the shared settings, checked or not. A list with no selection gives
    ''' Nothing for the type. The To text is saved even when its box is disabled for low or high
    ''' pass.
    ''' </summary>
    Private Sub assignValues()
        '
        'there is a lot of testing on this form, hernce the allocation of values needs to
        'be in a routine.
        'Assigning goes directly to the filter values held in sharedValues and therefore
        'to the listbox in sErrosMain. Where they are displayed.
        '
        'set the UseFilter button??
        'this should pass the settings to the listbox sub so that the values assigned 
        'here are the ones displayed in sErrorsMain
        channel1UseFilter = cbUseChannel1.Checked
        channel2UseFilter = cbUseChannel2.Checked
        channel3UseFilter = cbUseChannel3.Checked
        channel4UseFilter = cbUseChannel4.Checked
        channel5UseFilter = cbUseChannel5.Checked
        channel6UseFilter = cbUseChannel6.Checked
        channel7UseFilter = cbUseChannel7.Checked
        channel8UseFilter = cbUseChannel8.Checked
        'set the listbox values??
        channel1FilterType = lbChannel1.SelectedItem
        channel2FilterType = lbChannel2.SelectedItem
        channel3FilterType = lbChannel3.SelectedItem
        channel4FilterType = lbChannel4.SelectedItem
        channel5FilterType = lbChannel5.SelectedItem
        channel6FilterType = lbChannel6.SelectedItem
        channel7FilterType = lbChannel7.SelectedItem
        channel8FilterType = lbChannel8.SelectedItem

        'set the public sh shared values to the filter values (Low and high)
        channel1FilterLow = ntbFromChannel1.Text
        channel2FilterLow = ntbFromChannel2.Text
        channel3FilterLow = ntbFromChannel3.Text
        channel4FilterLow = ntbFromChannel4.Text
        channel5FilterLow = ntbFromChannel5.Text
        channel6FilterLow = ntbFromChannel6.Text
        channel7FilterLow = ntbFromChannel7.Text
        channel8FilterLow = ntbFromChannel8.Text
        channel1FilterHigh = ntbToChannel1.Text
        channel2FilterHigh = ntbToChannel2.Text
        channel3FilterHigh = ntbToChannel3.Text
        channel4FilterHigh = ntbToChannel4.Text
        channel5FilterHigh = ntbToChannel5.Text
        channel6FilterHigh = ntbToChannel6.Text
        channel7FilterHigh = ntbToChannel7.Text
        channel8FilterHigh = ntbToChannel8.Text

    End Sub

    ''' <summary>
    ''' Index -1 is also below 2, so clearing the selection disables To as well. Disabling keeps the
    ''' text, which assignValues still saves. The same rule holds for channels 2 to 8.
    ''' </summary>
    Private Sub lbChannel1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel1.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel1.SelectedIndex < 2 Then
            ntbToChannel1.Enabled = False
        Else
            ntbToChannel1.Enabled = True
        End If
    End Sub

    Private Sub lbChannel2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel2.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel2.SelectedIndex < 2 Then
            ntbToChannel2.Enabled = False
        Else
            ntbToChannel2.Enabled = True
        End If
    End Sub

    Private Sub lbChannel3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel3.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel3.SelectedIndex < 2 Then
            ntbToChannel3.Enabled = False
        Else
            ntbToChannel3.Enabled = True
        End If
    End Sub

    Private Sub lbChannel4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel4.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel4.SelectedIndex < 2 Then
            ntbToChannel4.Enabled = False
        Else
            ntbToChannel4.Enabled = True
        End If
    End Sub

    Private Sub lbChannel5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel5.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel5.SelectedIndex < 2 Then
            ntbToChannel5.Enabled = False
        Else
            ntbToChannel5.Enabled = True
        End If
    End Sub

    Private Sub lbChannel6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel6.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel6.SelectedIndex < 2 Then
            ntbToChannel6.Enabled = False
        Else
            ntbToChannel6.Enabled = True
        End If
    End Sub

    Private Sub lbChannel7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel7.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel7.SelectedIndex < 2 Then
            ntbToChannel7.Enabled = False
        Else
            ntbToChannel7.Enabled = True
        End If
    End Sub

    Private Sub lbChannel8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbChannel8.SelectedIndexChanged
        'if a low-pass or high pass filter is selected then disable the upper filter value.
        If lbChannel8.SelectedIndex < 2 Then
            ntbToChannel8.Enabled = False
        Else
            ntbToChannel8.Enabled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves the shared settings as they were, since only Accept calls assignValues.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub



End Class
