''' <summary>
''' A settings dialog that loads a group of Boolean user settings into matching checkboxes when it
''' opens, and writes them back and saves them only when OK is pressed. Load calls setCheckBoxes,
''' the OK handler calls getCheckBoxes and then sets DialogResult, and Cancel only sets
''' DialogResult. The checkboxes and My.Settings are the only shared state, and the two helper
''' methods must cover the same pairs of checkbox and setting, or a value will not round-trip.
''' </summary>
Public Class SummarySetup


    ''' <summary>
    ''' Runs each time the form loads, so the boxes always start from the stored settings; toggles
    ''' from an earlier cancelled session are not kept.
    ''' </summary>
    Private Sub SummarySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set checkboxes
        setCheckBoxes()

    End Sub

    ''' <summary>
    ''' Settings are copied and saved before DialogResult is set, so the caller already sees the new
    ''' values once ShowDialog returns OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'gather selections
        getCheckBoxes()

        'return ok result
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Leaves My.Settings untouched, so any boxes changed in this session are dropped; the next
    ''' load shows the stored values again.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        'return cancel result
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' One assignment per setting, copying the stored Boolean into the Checked state of its box; it
    ''' writes no settings, so calling it repeatedly has no side effects.
    ''' </summary>
    Private Sub setCheckBoxes()
        'set the checkboxes

        cbAcoustic.Checked = My.Settings.SummaryAcoustic
        cbAcousticHz.Checked = My.Settings.SummaryAcousticHz
        cbAcousticRange.Checked = My.Settings.SummaryAcousticRange
        cbAcousticTrigger.Checked = My.Settings.SummaryAcousticTrigger
        cbBattery.Checked = My.Settings.SummaryBattery
        cbCalDate.Checked = My.Settings.SummaryCalDate
        cbComments.Checked = My.Settings.SummaryComments
        ' The checkbox and setting names differ here: cbDateTime maps to SummaryDate, not to a
        ' setting with DateTime in its name.
        cbDateTime.Checked = My.Settings.SummaryDate
        cbDuration.Checked = My.Settings.SummaryDuration
        cbEndBattery.Checked = My.Settings.SummaryEndBattery
        cbEndDate.Checked = My.Settings.SummaryEndDate
        ' cbFileName maps to SummaryName, and further down cbRecordNumber and cbRecordType map to
        ' SummaryNumber and SummaryType; getCheckBoxes uses the same pairings in reverse.
        cbFileName.Checked = My.Settings.SummaryName
        cbHeadings.Checked = My.Settings.SummaryHeadings
        cbImage.Checked = My.Settings.SummaryImage
        cbGPS.Checked = My.Settings.SummaryGPS
        cbInterval.Checked = My.Settings.SummaryInterval
        cbRadial.Checked = My.Settings.SummaryRadial
        cbRadialHz.Checked = My.Settings.SummaryRadialHz
        cbRecordNumber.Checked = My.Settings.SummaryNumber
        cbRecordType.Checked = My.Settings.SummaryType
        cbSampleRate.Checked = My.Settings.SummarySampleRate
        cbSeismic.Checked = My.Settings.SummarySeismic
        cbSeismicHz.Checked = My.Settings.SummarySeismicHz
        cbSeismicRange.Checked = My.Settings.SummarySeismicRange
        cbSeismicTrigger.Checked = My.Settings.SummarySeismicTrigger
        cbSN.Checked = My.Settings.SummarySN
        cbTransverse.Checked = My.Settings.SummaryTransverse
        cbTransverseHz.Checked = My.Settings.SummaryTransverseHz
        cbVertical.Checked = My.Settings.SummaryVertical
        cbVerticalHz.Checked = My.Settings.SummaryVerticalHz
        cbVS.Checked = My.Settings.SummaryVS
        cbWeighting.Checked = My.Settings.SummaryWeighting

        ' This group pairs boxes that end in 2 with settings that end in 2; each must stay
        ' distinct from the unsuffixed pair above it.
        cbAcoustic2.Checked = My.Settings.SummaryAcoustic2
        cbAcousticHz2.Checked = My.Settings.SummaryAcousticHz2
        cbRadial2.Checked = My.Settings.SummaryRadial2
        cbRadialHz2.Checked = My.Settings.SummaryRadialHz2
        cbSeismic2.Checked = My.Settings.SummarySeismic2
        cbSeismicHz2.Checked = My.Settings.SummarySeismicHz2
        cbTransverse2.Checked = My.Settings.SummaryTransverse2
        cbTransverseHz2.Checked = My.Settings.SummaryTransverseHz2
        cbVertical2.Checked = My.Settings.SummaryVertical2
        cbVerticalHz2.Checked = My.Settings.SummaryVerticalHz2
        cbVS2.Checked = My.Settings.SummaryVS2

        ' The displacement and acceleration group follows; each base box has R, V and T variants,
        ' each with its own Hz box.
        cbDisplacement.Checked = My.Settings.SummaryDisplacement
        cbAcceleration.Checked = My.Settings.SummaryAcceleration
        cbRDisplacement.Checked = My.Settings.SummaryRDisplacement
        cbRDisplacementHz.Checked = My.Settings.SummaryRDisplacementHz
        cbVDisplacement.Checked = My.Settings.SummaryVDisplacement
        cbVDisplacementHz.Checked = My.Settings.SummaryVDisplacementHz
        cbTDisplacement.Checked = My.Settings.SummaryTDisplacement
        cbTDisplacementHz.Checked = My.Settings.SummaryTDisplacementHz
        cbRAcceleration.Checked = My.Settings.SummaryRAcceleration
        ' The control name uses a lowercase a (cbRaccelerationHz) while the setting is
        ' SummaryRAccelerationHz; any rename must keep the designer name and both helper methods
        ' in step.
        cbRaccelerationHz.Checked = My.Settings.SummaryRAccelerationHz
        cbVAcceleration.Checked = My.Settings.SummaryVAcceleration
        cbVAccelerationHz.Checked = My.Settings.SummaryVAccelerationHz
        cbTAcceleration.Checked = My.Settings.SummaryTAcceleration
        cbTAccelerationHz.Checked = My.Settings.SummaryTAccelerationHz

    End Sub
    ''' <summary>
    ''' Mirror of setCheckBoxes, copying each Checked state into its setting and then saving. A new
    ''' option needs a setting, a checkbox and a line in both methods.
    ''' </summary>
    Private Sub getCheckBoxes()
        'get values from screen

        My.Settings.SummaryAcoustic = cbAcoustic.Checked
        My.Settings.SummaryAcousticHz = cbAcousticHz.Checked
        My.Settings.SummaryAcousticRange = cbAcousticRange.Checked
        My.Settings.SummaryAcousticTrigger = cbAcousticTrigger.Checked
        My.Settings.SummaryBattery = cbBattery.Checked
        My.Settings.SummaryCalDate = cbCalDate.Checked
        My.Settings.SummaryComments = cbComments.Checked
        ' Same pairing as in setCheckBoxes: cbDateTime writes to SummaryDate.
        My.Settings.SummaryDate = cbDateTime.Checked
        My.Settings.SummaryDuration = cbDuration.Checked
        My.Settings.SummaryEndBattery = cbEndBattery.Checked
        My.Settings.SummaryEndDate = cbEndDate.Checked
        My.Settings.SummaryName = cbFileName.Checked
        My.Settings.SummaryHeadings = cbHeadings.Checked
        My.Settings.SummaryImage = cbImage.Checked
        My.Settings.SummaryGPS = cbGPS.Checked
        My.Settings.SummaryInterval = cbInterval.Checked
        My.Settings.SummaryRadial = cbRadial.Checked
        My.Settings.SummaryRadialHz = cbRadialHz.Checked
        My.Settings.SummaryNumber = cbRecordNumber.Checked
        My.Settings.SummaryType = cbRecordType.Checked
        My.Settings.SummarySampleRate = cbSampleRate.Checked
        My.Settings.SummarySeismic = cbSeismic.Checked
        My.Settings.SummarySeismicHz = cbSeismicHz.Checked
        My.Settings.SummarySeismicRange = cbSeismicRange.Checked
        My.Settings.SummarySeismicTrigger = cbSeismicTrigger.Checked
        My.Settings.SummarySN = cbSN.Checked
        My.Settings.SummaryTransverse = cbTransverse.Checked
        My.Settings.SummaryTransverseHz = cbTransverseHz.Checked
        My.Settings.SummaryVertical = cbVertical.Checked
        My.Settings.SummaryVerticalHz = cbVerticalHz.Checked
        My.Settings.SummaryVS = cbVS.Checked
        My.Settings.SummaryWeighting = cbWeighting.Checked

        ' The suffixed settings are written separately from their base counterparts, so ticking
        ' cbAcoustic2 has no effect on SummaryAcoustic.
        My.Settings.SummaryAcoustic2 = cbAcoustic2.Checked
        My.Settings.SummaryAcousticHz2 = cbAcousticHz2.Checked
        My.Settings.SummaryRadial2 = cbRadial2.Checked
        My.Settings.SummaryRadialHz2 = cbRadialHz2.Checked
        My.Settings.SummarySeismic2 = cbSeismic2.Checked
        My.Settings.SummarySeismicHz2 = cbSeismicHz2.Checked
        My.Settings.SummaryTransverse2 = cbTransverse2.Checked
        My.Settings.SummaryTransverseHz2 = cbTransverseHz2.Checked
        My.Settings.SummaryVertical2 = cbVertical2.Checked
        My.Settings.SummaryVerticalHz2 = cbVerticalHz2.Checked
        My.Settings.SummaryVS2 = cbVS2.Checked

        ' Acceleration is written before Displacement here, the reverse of setCheckBoxes; each
        ' assignment is independent, so the order does not change the result.
        My.Settings.SummaryAcceleration = cbAcceleration.Checked
        My.Settings.SummaryDisplacement = cbDisplacement.Checked
        My.Settings.SummaryRDisplacement = cbRDisplacement.Checked
        My.Settings.SummaryRDisplacementHz = cbRDisplacementHz.Checked
        My.Settings.SummaryVDisplacement = cbVDisplacement.Checked
        My.Settings.SummaryVDisplacementHz = cbVDisplacementHz.Checked
        My.Settings.SummaryTDisplacement = cbTDisplacement.Checked
        My.Settings.SummaryTDisplacementHz = cbTDisplacementHz.Checked
        My.Settings.SummaryRAcceleration = cbRAcceleration.Checked
        ' The lowercase-a control cbRaccelerationHz feeds SummaryRAccelerationHz, matching the
        ' read in setCheckBoxes.
        My.Settings.SummaryRAccelerationHz = cbRaccelerationHz.Checked
        My.Settings.SummaryVAcceleration = cbVAcceleration.Checked
        My.Settings.SummaryVAccelerationHz = cbVAccelerationHz.Checked
        My.Settings.SummaryTAcceleration = cbTAcceleration.Checked
        ' My.Settings.Save, called after this last assignment, writes all the assigned values to
        ' the user settings store at once; without it they would exist only in memory.
        My.Settings.SummaryTAccelerationHz = cbTAccelerationHz.Checked

        'save it
        My.Settings.Save()

    End Sub

End Class
