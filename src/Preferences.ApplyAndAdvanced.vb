' Copies the Preferences form's logo, color and curve controls into My.Settings, and keeps
' per-serial-number channel records in the Advanced table of dsPreferences. The three apply
' routines only read controls and write settings (plus Curves.xml), so their order among
' themselves does not matter. The Advanced tab works in a cycle: Validate loads the SN's row, or a
' default template, into the channel controls and enables the tab. Upload or Delete then writes
' through daAdvanced and locks the tab again with setAdvancedControls(False), so Validate has to
' run before the next edit. The Up and Down buttons reorder lbChannelOrder in place.
Imports System.IO

Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

#Region "Add Color - Logo tab"
    ''' <summary>
    ''' Writes the Logo tab controls into My.Settings. A value whose box fails its check keeps its
    ''' previously stored setting.
    ''' </summary>
    Private Sub applyLogoSettings()
        My.Settings.UseLogo = cbUseLogo.Checked
        ' Units are a two-way choice: anything other than the inches button, including neither
        ' button checked, is stored as "cm".
        If rbLogoUnitsIn.Checked Then
            My.Settings.LogoUnits = "in"
        Else
            My.Settings.LogoUnits = "cm"
        End If
        ' IsNumeric only guards the store. Empty or non-numeric text, such as "2x", skips the
        ' assignment, and the old width or height stays in effect.
        If IsNumeric(ntbLogoWidth.Text) Then My.Settings.LogoWidth = ntbLogoWidth.Text
        If IsNumeric(ntbLogoHeight.Text) Then My.Settings.LogoHeight = ntbLogoHeight.Text
        ' The first checked button in this chain wins. If none is checked, LogoPosition keeps its
        ' old value.
        If rbLogoTopLeft.Checked Then
            My.Settings.LogoPosition = "Top Left"
        ElseIf rbLogoTopCenter.Checked Then
            My.Settings.LogoPosition = "Top Center"
        ElseIf rbLogoTopRight.Checked Then
            My.Settings.LogoPosition = "Top Right"
        ElseIf rbLogoBottomLeft.Checked Then
            My.Settings.LogoPosition = "Bottom Left"
        ElseIf rbLogoBottomCenter.Checked Then
            My.Settings.LogoPosition = "Bottom Center"
        ElseIf rbLogoBottomRight.Checked Then
            My.Settings.LogoPosition = "Bottom Right"
        ElseIf rbLogoCustom.Checked Then
            My.Settings.LogoPosition = "Custom"
            ' Custom X and Y are stored only while Custom is selected. Choosing a preset position
            ' leaves the last custom coordinates saved for later.
            If IsNumeric(ntbLogoCustomX.Text) Then My.Settings.LogoPositionX = ntbLogoCustomX.Text
            If IsNumeric(ntbLogoCustomY.Text) Then My.Settings.LogoPositionY = ntbLogoCustomY.Text
        End If
    End Sub
#End Region

#Region "Change Color Scheme - Colors tab"
    ''' <summary>
    ''' Each swatch box's BackColor is where the tab holds the chosen color, so saving is a straight
    ''' copy. There are ten waveform colors (five kinds in two sets), ten HI colors, three
    ''' background colors and three RR colors.
    ''' </summary>
    Private Sub applyColorSettings()
        'Purpose Save colors to setting variables
        My.Settings.WFColorAcoustic = tbWFColorAcoustic.BackColor
        My.Settings.WFColorRadial = tbWFColorRadial.BackColor
        My.Settings.WFColorVertical = tbWFColorVertical.BackColor
        My.Settings.WFColorTransverse = tbWFColorTransverse.BackColor
        My.Settings.WFColorVS = tbWFColorVS.BackColor
        My.Settings.WFColorAcoustic2 = tbWFColorAcoustic2.BackColor
        My.Settings.WFColorRadial2 = tbWFColorRadial2.BackColor
        My.Settings.WFColorVertical2 = tbWFColorVertical2.BackColor
        My.Settings.WFColorTransverse2 = tbWFColorTransverse2.BackColor
        My.Settings.WFColorVS2 = tbWFColorVS2.BackColor

        My.Settings.HIColorAcoustic = tbHIColorAcoustic.BackColor
        My.Settings.HIColorRadial = tbHIColorRadial.BackColor
        My.Settings.HIColorVertical = tbHIColorVertical.BackColor
        My.Settings.HIColorTransverse = tbHIColorTransverse.BackColor
        My.Settings.HIColorVS = tbHIColorVS.BackColor
        My.Settings.HIColorAcoustic2 = tbHIColorAcoustic2.BackColor
        My.Settings.HIColorRadial2 = tbHIColorRadial2.BackColor
        My.Settings.HIColorVertical2 = tbHIColorVertical2.BackColor
        My.Settings.HIColorTransverse2 = tbHIColorTransverse2.BackColor
        My.Settings.HIColorVS2 = tbHIColorVS2.BackColor

        My.Settings.BGColorAcoustic = tbBGColorAcoustic.BackColor
        ' The seismic background setting takes its value from the PPV swatch box.
        My.Settings.BGColorSeismic = tbBGColorPPV.BackColor
        My.Settings.BGColorVS = tbBGColorVS.BackColor

        My.Settings.RRColorNormal = tbRRColorNormal.BackColor
        My.Settings.RRColorTests = tbRRColorTests.BackColor
        My.Settings.RRColorBad = tbRRColorBad.BackColor
    End Sub
#End Region

#Region "Curves tab - Apply"
    'Purpose Save curves parameters
    Private Sub applyCurvesSettings()
        ' A non-numeric minimum is ignored and the stored one kept.
        If IsNumeric(ntbCurvesMinimum.Text) Then My.Settings.CurvesMinimum = ntbCurvesMinimum.Text

        ' The curve selection and the one-chart flag are saved only when the grid has a current
        ' row and a preferences database path is set. Otherwise both keep their old settings.
        If dgvCurves.CurrentRow IsNot Nothing And My.Settings.PreferencesDatabase.Length > 0 Then
            ' The Criteria cell value of the current row is stored, not its index, so the
            ' selection still holds if rows are reordered.
            My.Settings.WFCurvesSelectedItem = dgvCurves.CurrentRow.Cells("Criteria").Value
            My.Settings.CurvesOnOneChart = cbCurvesOnOneChart.Checked
            ' Curves.xml sits in the same folder as the preferences database. It is overwritten
            ' only when it already exists and is never created here. WriteSchema embeds the schema
            ' so the column types survive a reload.
            If File.Exists(Path.GetDirectoryName(My.Settings.PreferencesDatabase) & "\Curves.xml") Then dsCurves.WriteXml(Path.GetDirectoryName(My.Settings.PreferencesDatabase) & "\Curves.xml", XmlWriteMode.WriteSchema)
        End If
    End Sub
#End Region

#Region "Advanced"
    ''' <summary>
    ''' Looks up the typed SN and fills the eight channel groups, either from its row or from a
    ''' default template. Nothing happens when the SN box is empty.
    ''' </summary>
    Private Sub btnAdvancedValidate_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvancedValidate.Click
        'Purpose Validate the unit's existence in the database
        If ntbAdvancedSN.Text.Length > 0 Then
            Dim dt As DataTable = dsPreferences.Tables("Advanced")
            ' The SN text goes into the Select filter unquoted. Only the first matching row,
            ' dr(0), is used.
            Dim dr() As DataRow = dt.Select("SN=" & ntbAdvancedSN.Text)
            If dr.Length > 0 Then
                'Unit exists
                tbChannel1Name.Text = dr(0)("Channel1Name")
                tbChannel1Label.Text = dr(0)("Channel1Label")
                tbChannel1Description.Text = dr(0)("Channel1Description")
                ' Range, Units and Precision go through ToString, so a null column shows as an
                ' empty box rather than failing.
                ntbChannel1Range.Text = dr(0)("Channel1Range").ToString
                tbChannel1Units.Text = dr(0)("Channel1Units").ToString
                ntbChannel1Precision.Text = dr(0)("Channel1Precision").ToString
                ' Colors are stored as ARGB integers, written by ToArgb in Upload. A null color
                ' leaves the swatch showing whatever color it had before.
                If Not IsDBNull(dr(0)("Channel1Color")) Then pbChannel1Color.BackColor = Color.FromArgb(dr(0)("Channel1Color"))
                tbChannel2Name.Text = dr(0)("Channel2Name")
                tbChannel2Label.Text = dr(0)("Channel2Label")
                tbChannel2Description.Text = dr(0)("Channel2Description")
                ntbChannel2Range.Text = dr(0)("Channel2Range").ToString
                tbChannel2Units.Text = dr(0)("Channel2Units").ToString
                ntbChannel2Precision.Text = dr(0)("Channel2Precision").ToString
                If Not IsDBNull(dr(0)("Channel2Color")) Then pbChannel2Color.BackColor = Color.FromArgb(dr(0)("Channel2Color"))
                tbChannel3Name.Text = dr(0)("Channel3Name")
                tbChannel3Label.Text = dr(0)("Channel3Label")
                tbChannel3Description.Text = dr(0)("Channel3Description")
                ntbChannel3Range.Text = dr(0)("Channel3Range").ToString
                tbChannel3Units.Text = dr(0)("Channel3Units").ToString
                ntbChannel3Precision.Text = dr(0)("Channel3Precision").ToString
                If Not IsDBNull(dr(0)("Channel3Color")) Then pbChannel3Color.BackColor = Color.FromArgb(dr(0)("Channel3Color"))
                tbChannel4Name.Text = dr(0)("Channel4Name")
                tbChannel4Label.Text = dr(0)("Channel4Label")
                tbChannel4Description.Text = dr(0)("Channel4Description")
                ntbChannel4Range.Text = dr(0)("Channel4Range").ToString
                tbChannel4Units.Text = dr(0)("Channel4Units").ToString
                ntbChannel4Precision.Text = dr(0)("Channel4Precision").ToString
                If Not IsDBNull(dr(0)("Channel4Color")) Then pbChannel4Color.BackColor = Color.FromArgb(dr(0)("Channel4Color"))
                tbChannel5Name.Text = dr(0)("Channel5Name")
                tbChannel5Label.Text = dr(0)("Channel5Label")
                tbChannel5Description.Text = dr(0)("Channel5Description")
                ntbChannel5Range.Text = dr(0)("Channel5Range").ToString
                tbChannel5Units.Text = dr(0)("Channel5Units").ToString
                ntbChannel5Precision.Text = dr(0)("Channel5Precision").ToString
                If Not IsDBNull(dr(0)("Channel5Color")) Then pbChannel5Color.BackColor = Color.FromArgb(dr(0)("Channel5Color"))
                tbChannel6Name.Text = dr(0)("Channel6Name")
                tbChannel6Label.Text = dr(0)("Channel6Label")
                tbChannel6Description.Text = dr(0)("Channel6Description")
                ntbChannel6Range.Text = dr(0)("Channel6Range").ToString
                tbChannel6Units.Text = dr(0)("Channel6Units").ToString
                ntbChannel6Precision.Text = dr(0)("Channel6Precision").ToString
                If Not IsDBNull(dr(0)("Channel6Color")) Then pbChannel6Color.BackColor = Color.FromArgb(dr(0)("Channel6Color"))
                tbChannel7Name.Text = dr(0)("Channel7Name")
                tbChannel7Label.Text = dr(0)("Channel7Label")
                tbChannel7Description.Text = dr(0)("Channel7Description")
                ntbChannel7Range.Text = dr(0)("Channel7Range").ToString
                tbChannel7Units.Text = dr(0)("Channel7Units").ToString
                ntbChannel7Precision.Text = dr(0)("Channel7Precision").ToString
                If Not IsDBNull(dr(0)("Channel7Color")) Then pbChannel7Color.BackColor = Color.FromArgb(dr(0)("Channel7Color"))
                tbChannel8Name.Text = dr(0)("Channel8Name")
                tbChannel8Label.Text = dr(0)("Channel8Label")
                tbChannel8Description.Text = dr(0)("Channel8Description")
                ntbChannel8Range.Text = dr(0)("Channel8Range").ToString
                tbChannel8Units.Text = dr(0)("Channel8Units").ToString
                ntbChannel8Precision.Text = dr(0)("Channel8Precision").ToString
                If Not IsDBNull(dr(0)("Channel8Color")) Then pbChannel8Color.BackColor = Color.FromArgb(dr(0)("Channel8Color"))

                ' An existing unit can be edited, uploaded or deleted.
                setAdvancedControls(True)
                btnAdvancedDelete.Enabled = True
            Else
                'Unit does not exist
                If MessageBox.Show("This SN does not exist in the database. Do you want to populate it with default data?", "Populate Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The template is two sets of four channels in the same order, vertical,
                    ' radial, transverse and acoustic. Channels 1–4 are set 1 and 5–8 are set 2.
                    ' Acoustic channels get range 5.12 in Mb and the others 10.24 in in/s.
                    tbChannel1Name.Text = "Vertical"
                    tbChannel1Label.Text = "V #1"
                    tbChannel1Description.Text = "Standard set 1 vertical channel"
                    ' The range is a numeric literal, converted to text when assigned to Text.
                    ntbChannel1Range.Text = 10.24
                    tbChannel1Units.Text = "in/s"
                    ntbChannel1Precision.Text = "3"
                    tbChannel2Name.Text = "Radial"
                    tbChannel2Label.Text = "R #1"
                    tbChannel2Description.Text = "Standard set 1 radial channel"
                    ntbChannel2Range.Text = 10.24
                    tbChannel2Units.Text = "in/s"
                    ntbChannel2Precision.Text = "3"
                    tbChannel3Name.Text = "Transverse"
                    tbChannel3Label.Text = "T #1"
                    tbChannel3Description.Text = "Standard set 1 transverse channel"
                    ntbChannel3Range.Text = 10.24
                    tbChannel3Units.Text = "in/s"
                    ntbChannel3Precision.Text = "3"
                    tbChannel4Name.Text = "Acoustic"
                    tbChannel4Label.Text = "A #1"
                    tbChannel4Description.Text = "Standard set 1 acoustic channel"
                    ntbChannel4Range.Text = 5.12
                    tbChannel4Units.Text = "Mb"
                    ntbChannel4Precision.Text = "3"
                    tbChannel5Name.Text = "Vertical"
                    tbChannel5Label.Text = "V #2"
                    tbChannel5Description.Text = "Standard set 2 vertical channel"
                    ntbChannel5Range.Text = 10.24
                    tbChannel5Units.Text = "in/s"
                    ntbChannel5Precision.Text = "3"
                    tbChannel6Name.Text = "Radial"
                    tbChannel6Label.Text = "R #2"
                    tbChannel6Description.Text = "Standard set 2 radial channel"
                    ntbChannel6Range.Text = 10.24
                    tbChannel6Units.Text = "in/s"
                    ntbChannel6Precision.Text = "3"
                    tbChannel7Name.Text = "Transverse"
                    tbChannel7Label.Text = "T #2"
                    tbChannel7Description.Text = "Standard set 2 transverse channel"
                    ntbChannel7Range.Text = 10.24
                    tbChannel7Units.Text = "in/s"
                    ntbChannel7Precision.Text = "3"
                    tbChannel8Name.Text = "Acoustic"
                    tbChannel8Label.Text = "A #2"
                    tbChannel8Description.Text = "Standard set 2 acoustic channel"
                    ntbChannel8Range.Text = 5.12
                    tbChannel8Units.Text = "Mb"
                    ntbChannel8Precision.Text = "3"

                    setAdvancedControls(True)
                    ' Delete stays off because the template has no row in the table yet. Upload is
                    ' what creates it.
                    btnAdvancedDelete.Enabled = False
                Else
                    btnAdvancedUpload.Enabled = False
                    btnAdvancedDelete.Enabled = False
                    tlpAdvanced.Enabled = False
                End If
            End If
            ' Each branch above sets the controls and then the delete button; declining the
            ' defaults locks the Advanced tab as setupAdvanced leaves it.
        End If
    End Sub

    ''' <summary>
    ''' Saves the channel controls as the row for the typed SN, inserting or replacing, and pushes
    ''' the change to the database. It aborts without touching the table when testAdvanced returns
    ''' False.
    ''' </summary>
    Private Sub btnAdvancedUpload_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvancedUpload.Click
        'Purpose Upload current data into the database
        If testAdvanced() = False Then Exit Sub

        Dim dt As DataTable = dsPreferences.Tables("Advanced")
        ' Setting SN as the primary key makes the table reject a second row with the same SN when
        ' the new row is added.
        Dim pk(0) As DataColumn
        pk(0) = dt.Columns("SN")
        dt.PrimaryKey = pk
        ' An empty result means a new unit; otherwise dr(0) is edited in place and becomes a
        ' modified row.
        Dim dr() As DataRow = dt.Select("SN=" & ntbAdvancedSN.Text)
        Dim add As Boolean = False
        If dr.Length > 0 Then
            'SN exists
            If MessageBox.Show("Replace existing data for this serial number?", "Replace Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            'SN's not in the database
            add = True
            ' ReDim turns the empty Select result into a one-slot array, so the same dr(0) code
            ' below fills both the new and the existing case. NewRow is detached until the Add at
            ' the end.
            ReDim dr(0)
            dr(0) = dt.NewRow
        End If

        ' SN and Inactive are rewritten even for an existing row. SN gets the same value it was
        ' found by.
        dr(0)("SN") = ntbAdvancedSN.Text
        dr(0)("Inactive") = cbAdvancedInactive.Checked
        dr(0)("Channel1Name") = tbChannel1Name.Text
        dr(0)("Channel1Label") = tbChannel1Label.Text
        dr(0)("Channel1Description") = tbChannel1Description.Text
        ' An empty range or precision is stored as DBNull instead of an empty string, which could
        ' not be held as a number. Validate shows it as an empty box again.
        If ntbChannel1Range.TextLength > 0 Then
            dr(0)("Channel1Range") = ntbChannel1Range.Text
        Else
            dr(0)("Channel1Range") = DBNull.Value
        End If
        dr(0)("Channel1Units") = tbChannel1Units.Text
        If ntbChannel1Precision.TextLength > 0 Then
            dr(0)("Channel1Precision") = ntbChannel1Precision.Text
        Else
            dr(0)("Channel1Precision") = DBNull.Value
        End If
        ' Written as an ARGB integer so Validate can rebuild it with Color.FromArgb.
        dr(0)("Channel1Color") = pbChannel1Color.BackColor.ToArgb
        dr(0)("Channel2Name") = tbChannel2Name.Text
        dr(0)("Channel2Label") = tbChannel2Label.Text
        dr(0)("Channel2Description") = tbChannel2Description.Text
        If ntbChannel2Range.TextLength > 0 Then
            dr(0)("Channel2Range") = ntbChannel2Range.Text
        Else
            dr(0)("Channel2Range") = DBNull.Value
        End If
        dr(0)("Channel2Units") = tbChannel2Units.Text
        If ntbChannel2Precision.TextLength > 0 Then
            dr(0)("Channel2Precision") = ntbChannel2Precision.Text
        Else
            dr(0)("Channel2Precision") = DBNull.Value
        End If
        dr(0)("Channel2Color") = pbChannel2Color.BackColor.ToArgb
        dr(0)("Channel3Name") = tbChannel3Name.Text
        dr(0)("Channel3Label") = tbChannel3Label.Text
        dr(0)("Channel3Description") = tbChannel3Description.Text
        If ntbChannel3Range.TextLength > 0 Then
            dr(0)("Channel3Range") = ntbChannel3Range.Text
        Else
            dr(0)("Channel3Range") = DBNull.Value
        End If
        dr(0)("Channel3Units") = tbChannel3Units.Text
        If ntbChannel3Precision.TextLength > 0 Then
            dr(0)("Channel3Precision") = ntbChannel3Precision.Text
        Else
            dr(0)("Channel3Precision") = DBNull.Value
        End If
        dr(0)("Channel3Color") = pbChannel3Color.BackColor.ToArgb
        dr(0)("Channel4Name") = tbChannel4Name.Text
        dr(0)("Channel4Label") = tbChannel4Label.Text
        dr(0)("Channel4Description") = tbChannel4Description.Text
        If ntbChannel4Range.TextLength > 0 Then
            dr(0)("Channel4Range") = ntbChannel4Range.Text
        Else
            dr(0)("Channel4Range") = DBNull.Value
        End If
        dr(0)("Channel4Units") = tbChannel4Units.Text
        If ntbChannel4Precision.TextLength > 0 Then
            dr(0)("Channel4Precision") = ntbChannel4Precision.Text
        Else
            dr(0)("Channel4Precision") = DBNull.Value
        End If
        dr(0)("Channel4Color") = pbChannel4Color.BackColor.ToArgb
        dr(0)("Channel5Name") = tbChannel5Name.Text
        dr(0)("Channel5Label") = tbChannel5Label.Text
        dr(0)("Channel5Description") = tbChannel5Description.Text
        If ntbChannel5Range.TextLength > 0 Then
            dr(0)("Channel5Range") = ntbChannel5Range.Text
        Else
            dr(0)("Channel5Range") = DBNull.Value
        End If
        dr(0)("Channel5Units") = tbChannel5Units.Text
        If ntbChannel5Precision.TextLength > 0 Then
            dr(0)("Channel5Precision") = ntbChannel5Precision.Text
        Else
            dr(0)("Channel5Precision") = DBNull.Value
        End If
        dr(0)("Channel5Color") = pbChannel5Color.BackColor.ToArgb
        dr(0)("Channel6Name") = tbChannel6Name.Text
        dr(0)("Channel6Label") = tbChannel6Label.Text
        dr(0)("Channel6Description") = tbChannel6Description.Text
        If ntbChannel6Range.TextLength > 0 Then
            dr(0)("Channel6Range") = ntbChannel6Range.Text
        Else
            dr(0)("Channel6Range") = DBNull.Value
        End If
        dr(0)("Channel6Units") = tbChannel6Units.Text
        If ntbChannel6Precision.TextLength > 0 Then
            dr(0)("Channel6Precision") = ntbChannel6Precision.Text
        Else
            dr(0)("Channel6Precision") = DBNull.Value
        End If
        dr(0)("Channel6Color") = pbChannel6Color.BackColor.ToArgb
        dr(0)("Channel7Name") = tbChannel7Name.Text
        dr(0)("Channel7Label") = tbChannel7Label.Text
        dr(0)("Channel7Description") = tbChannel7Description.Text
        If ntbChannel7Range.TextLength > 0 Then
            dr(0)("Channel7Range") = ntbChannel7Range.Text
        Else
            dr(0)("Channel7Range") = DBNull.Value
        End If
        dr(0)("Channel7Units") = tbChannel7Units.Text
        If ntbChannel7Precision.TextLength > 0 Then
            dr(0)("Channel7Precision") = ntbChannel7Precision.Text
        Else
            dr(0)("Channel7Precision") = DBNull.Value
        End If
        dr(0)("Channel7Color") = pbChannel7Color.BackColor.ToArgb
        dr(0)("Channel8Name") = tbChannel8Name.Text
        dr(0)("Channel8Label") = tbChannel8Label.Text
        dr(0)("Channel8Description") = tbChannel8Description.Text
        If ntbChannel8Range.TextLength > 0 Then
            dr(0)("Channel8Range") = ntbChannel8Range.Text
        Else
            dr(0)("Channel8Range") = DBNull.Value
        End If
        dr(0)("Channel8Units") = tbChannel8Units.Text
        If ntbChannel8Precision.TextLength > 0 Then
            dr(0)("Channel8Precision") = ntbChannel8Precision.Text
        Else
            dr(0)("Channel8Precision") = DBNull.Value
        End If
        dr(0)("Channel8Color") = pbChannel8Color.BackColor.ToArgb

        ' The new row joins the table only after every column is set, so the key check on Add sees
        ' the final SN.
        If add = True Then dt.Rows.Add(dr(0))
        ' Update sends the added or modified row of the Advanced table to the database through
        ' daAdvanced.
        daAdvanced.Update(dsPreferences, "Advanced")
        ' Locks the tab so the next edit needs a fresh Validate.
        setAdvancedControls(False)
    End Sub

    ''' <summary>
    ''' Removes the typed SN's record after confirmation. The tab is locked afterwards whether or
    ''' not a record was found.
    ''' </summary>
    Private Sub btnAdvancedDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvancedDelete.Click
        'Purpose Delete the serial number from the advanced database table
        If ntbAdvancedSN.Text.Length > 0 Then
            Dim pos As Integer

            'Delete unit from the database
            pos = bsAdvanced.Find("SN", ntbAdvancedSN.Text)
            ' bsAdvanced.Find returns -1 when no row has this SN, so nothing is deleted.
            If pos >= 0 Then
                ' Answering No exits before the lock below, so the tab stays enabled for further
                ' edits.
                If MessageBox.Show("Delete existing data for this serial number?", "Delete Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The row is removed through the binding source, and Update then sends that change
                ' for the Advanced table to the database.
                bsAdvanced.RemoveAt(pos)
                daAdvanced.Update(dsPreferences, "Advanced")
            End If
            setAdvancedControls(False)
        End If
    End Sub

    ''' <summary>
    ''' Switches the six Advanced-tab controls together, so upload, delete, the channel grid and the
    ''' order list with its arrows are always all on or all off.
    ''' </summary>
    Private Sub setAdvancedControls(ByVal value As Boolean)
        'Purpose Disable or enable all the controls in the Advanced tab.
        btnAdvancedUpload.Enabled = value
        btnAdvancedDelete.Enabled = value
        tlpAdvanced.Enabled = value
        lbChannelOrder.Enabled = value
        btnUp.Enabled = value
        btnDown.Enabled = value
    End Sub
#End Region

    ''' <summary>
    ''' Moves the selected channel one place down by inserting a copy below it and removing the
    ''' original.
    ''' </summary>
    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        Dim pos As Integer = lbChannelOrder.SelectedIndex
        ' With no selection, SelectedIndex is -1 and nothing moves. Items at index 9 and above are
        ' not moved.
        If lbChannelOrder.SelectedIndex < 9 And lbChannelOrder.SelectedIndex >= 0 Then
            ' The copy goes in at index+2 because it must land after the next item. For example,
            ' with index 3 selected the copy goes to 5, removing the original at 3 shifts it to 4,
            ' and pos+1 = 4 reselects it.
            lbChannelOrder.Items.Insert(lbChannelOrder.SelectedIndex + 2, lbChannelOrder.SelectedItem)
            lbChannelOrder.Items.RemoveAt(lbChannelOrder.SelectedIndex)
            ' pos was read before the list changed, because removing the selected item changes
            ' SelectedIndex.
            lbChannelOrder.SelectedIndex = pos + 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected channel one place up. The first item (index 0) and no selection (-1) are
    ''' left alone.
    ''' </summary>
    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Dim pos As Integer = lbChannelOrder.SelectedIndex
        If lbChannelOrder.SelectedIndex > 0 Then
            ' Inserting at index-1 pushes the original one place down. For example, with index 3
            ' selected the copy goes to 2 and the original moves to 4.
            lbChannelOrder.Items.Insert(lbChannelOrder.SelectedIndex - 1, lbChannelOrder.SelectedItem)
            ' This relies on SelectedIndex still pointing at the original, now at its shifted
            ' position, so that the original is removed and the copy at pos-1 is then selected.
            lbChannelOrder.Items.RemoveAt(lbChannelOrder.SelectedIndex)
            lbChannelOrder.SelectedIndex = pos - 1
        End If
    End Sub

End Class
