<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SummarySetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.gbGeneral = New System.Windows.Forms.GroupBox()
        Me.tlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.cbAcousticHz = New System.Windows.Forms.CheckBox()
        Me.cbSeismicHz = New System.Windows.Forms.CheckBox()
        Me.cbSeismic = New System.Windows.Forms.CheckBox()
        Me.cbFileName = New System.Windows.Forms.CheckBox()
        Me.cbRecordNumber = New System.Windows.Forms.CheckBox()
        Me.cbDateTime = New System.Windows.Forms.CheckBox()
        Me.cbSN = New System.Windows.Forms.CheckBox()
        Me.cbRecordType = New System.Windows.Forms.CheckBox()
        Me.cbCalDate = New System.Windows.Forms.CheckBox()
        Me.cbSeismicRange = New System.Windows.Forms.CheckBox()
        Me.cbHeadings = New System.Windows.Forms.CheckBox()
        Me.cbAcoustic = New System.Windows.Forms.CheckBox()
        Me.cbRadial = New System.Windows.Forms.CheckBox()
        Me.cbVertical = New System.Windows.Forms.CheckBox()
        Me.cbTransverse = New System.Windows.Forms.CheckBox()
        Me.cbVS = New System.Windows.Forms.CheckBox()
        Me.cbAcousticRange = New System.Windows.Forms.CheckBox()
        Me.cbComments = New System.Windows.Forms.CheckBox()
        Me.cbRadialHz = New System.Windows.Forms.CheckBox()
        Me.cbVerticalHz = New System.Windows.Forms.CheckBox()
        Me.cbTransverseHz = New System.Windows.Forms.CheckBox()
        Me.cbBattery = New System.Windows.Forms.CheckBox()
        Me.cbImage = New System.Windows.Forms.CheckBox()
        Me.cbWeighting = New System.Windows.Forms.CheckBox()
        Me.cbSeismic2 = New System.Windows.Forms.CheckBox()
        Me.cbAcoustic2 = New System.Windows.Forms.CheckBox()
        Me.cbRadial2 = New System.Windows.Forms.CheckBox()
        Me.cbVertical2 = New System.Windows.Forms.CheckBox()
        Me.cbTransverse2 = New System.Windows.Forms.CheckBox()
        Me.cbVS2 = New System.Windows.Forms.CheckBox()
        Me.cbSeismicHz2 = New System.Windows.Forms.CheckBox()
        Me.cbAcousticHz2 = New System.Windows.Forms.CheckBox()
        Me.cbRadialHz2 = New System.Windows.Forms.CheckBox()
        Me.cbVerticalHz2 = New System.Windows.Forms.CheckBox()
        Me.cbTransverseHz2 = New System.Windows.Forms.CheckBox()
        Me.cbGPS = New System.Windows.Forms.CheckBox()
        Me.gbWaveform = New System.Windows.Forms.GroupBox()
        Me.tlpWaveform = New System.Windows.Forms.TableLayoutPanel()
        Me.cbTAccelerationHz = New System.Windows.Forms.CheckBox()
        Me.cbTAcceleration = New System.Windows.Forms.CheckBox()
        Me.cbVAcceleration = New System.Windows.Forms.CheckBox()
        Me.cbRAcceleration = New System.Windows.Forms.CheckBox()
        Me.cbTDisplacement = New System.Windows.Forms.CheckBox()
        Me.cbVDisplacement = New System.Windows.Forms.CheckBox()
        Me.cbSeismicTrigger = New System.Windows.Forms.CheckBox()
        Me.cbDuration = New System.Windows.Forms.CheckBox()
        Me.cbSampleRate = New System.Windows.Forms.CheckBox()
        Me.cbAcousticTrigger = New System.Windows.Forms.CheckBox()
        Me.cbDisplacement = New System.Windows.Forms.CheckBox()
        Me.cbAcceleration = New System.Windows.Forms.CheckBox()
        Me.cbRDisplacement = New System.Windows.Forms.CheckBox()
        Me.cbRDisplacementHz = New System.Windows.Forms.CheckBox()
        Me.cbVDisplacementHz = New System.Windows.Forms.CheckBox()
        Me.cbTDisplacementHz = New System.Windows.Forms.CheckBox()
        Me.cbRaccelerationHz = New System.Windows.Forms.CheckBox()
        Me.cbVAccelerationHz = New System.Windows.Forms.CheckBox()
        Me.gbHistogram = New System.Windows.Forms.GroupBox()
        Me.tlpHistogram = New System.Windows.Forms.TableLayoutPanel()
        Me.cbEndBattery = New System.Windows.Forms.CheckBox()
        Me.cbEndDate = New System.Windows.Forms.CheckBox()
        Me.cbInterval = New System.Windows.Forms.CheckBox()
        Me.gbGeneral.SuspendLayout()
        Me.tlpGeneral.SuspendLayout()
        Me.gbWaveform.SuspendLayout()
        Me.tlpWaveform.SuspendLayout()
        Me.gbHistogram.SuspendLayout()
        Me.tlpHistogram.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(859, 453)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(949, 453)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'gbGeneral
        '
        Me.gbGeneral.Controls.Add(Me.tlpGeneral)
        Me.gbGeneral.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbGeneral.Location = New System.Drawing.Point(0, 0)
        Me.gbGeneral.Name = "gbGeneral"
        Me.gbGeneral.Size = New System.Drawing.Size(1034, 267)
        Me.gbGeneral.TabIndex = 1
        Me.gbGeneral.TabStop = False
        Me.gbGeneral.Text = "General Data Fields to Include"
        '
        'tlpGeneral
        '
        Me.tlpGeneral.ColumnCount = 5
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0008!))
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0008!))
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0008!))
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9988!))
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9988!))
        Me.tlpGeneral.Controls.Add(Me.cbAcousticHz, 2, 1)
        Me.tlpGeneral.Controls.Add(Me.cbSeismicHz, 2, 0)
        Me.tlpGeneral.Controls.Add(Me.cbSeismic, 1, 0)
        Me.tlpGeneral.Controls.Add(Me.cbFileName, 0, 0)
        Me.tlpGeneral.Controls.Add(Me.cbRecordNumber, 0, 1)
        Me.tlpGeneral.Controls.Add(Me.cbDateTime, 0, 2)
        Me.tlpGeneral.Controls.Add(Me.cbSN, 0, 3)
        Me.tlpGeneral.Controls.Add(Me.cbRecordType, 0, 4)
        Me.tlpGeneral.Controls.Add(Me.cbCalDate, 0, 5)
        Me.tlpGeneral.Controls.Add(Me.cbSeismicRange, 0, 6)
        Me.tlpGeneral.Controls.Add(Me.cbHeadings, 0, 7)
        Me.tlpGeneral.Controls.Add(Me.cbAcoustic, 1, 1)
        Me.tlpGeneral.Controls.Add(Me.cbRadial, 1, 2)
        Me.tlpGeneral.Controls.Add(Me.cbVertical, 1, 3)
        Me.tlpGeneral.Controls.Add(Me.cbTransverse, 1, 4)
        Me.tlpGeneral.Controls.Add(Me.cbVS, 1, 5)
        Me.tlpGeneral.Controls.Add(Me.cbAcousticRange, 1, 6)
        Me.tlpGeneral.Controls.Add(Me.cbComments, 1, 7)
        Me.tlpGeneral.Controls.Add(Me.cbRadialHz, 2, 2)
        Me.tlpGeneral.Controls.Add(Me.cbVerticalHz, 2, 3)
        Me.tlpGeneral.Controls.Add(Me.cbTransverseHz, 2, 4)
        Me.tlpGeneral.Controls.Add(Me.cbBattery, 2, 5)
        Me.tlpGeneral.Controls.Add(Me.cbImage, 2, 6)
        Me.tlpGeneral.Controls.Add(Me.cbWeighting, 2, 7)
        Me.tlpGeneral.Controls.Add(Me.cbSeismic2, 3, 0)
        Me.tlpGeneral.Controls.Add(Me.cbAcoustic2, 3, 1)
        Me.tlpGeneral.Controls.Add(Me.cbRadial2, 3, 2)
        Me.tlpGeneral.Controls.Add(Me.cbVertical2, 3, 3)
        Me.tlpGeneral.Controls.Add(Me.cbTransverse2, 3, 4)
        Me.tlpGeneral.Controls.Add(Me.cbVS2, 3, 5)
        Me.tlpGeneral.Controls.Add(Me.cbSeismicHz2, 4, 0)
        Me.tlpGeneral.Controls.Add(Me.cbAcousticHz2, 4, 1)
        Me.tlpGeneral.Controls.Add(Me.cbRadialHz2, 4, 2)
        Me.tlpGeneral.Controls.Add(Me.cbVerticalHz2, 4, 3)
        Me.tlpGeneral.Controls.Add(Me.cbTransverseHz2, 4, 4)
        Me.tlpGeneral.Controls.Add(Me.cbGPS, 3, 6)
        Me.tlpGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGeneral.Location = New System.Drawing.Point(3, 16)
        Me.tlpGeneral.Name = "tlpGeneral"
        Me.tlpGeneral.RowCount = 8
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpGeneral.Size = New System.Drawing.Size(1028, 248)
        Me.tlpGeneral.TabIndex = 0
        '
        'cbAcousticHz
        '
        Me.cbAcousticHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcousticHz.AutoSize = True
        Me.cbAcousticHz.Checked = True
        Me.cbAcousticHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcousticHz.Location = New System.Drawing.Point(413, 38)
        Me.cbAcousticHz.Name = "cbAcousticHz"
        Me.cbAcousticHz.Size = New System.Drawing.Size(136, 17)
        Me.cbAcousticHz.TabIndex = 17
        Me.cbAcousticHz.Text = "#1 Acoustic Frequency"
        Me.cbAcousticHz.UseVisualStyleBackColor = True
        '
        'cbSeismicHz
        '
        Me.cbSeismicHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismicHz.AutoSize = True
        Me.cbSeismicHz.Checked = True
        Me.cbSeismicHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismicHz.Location = New System.Drawing.Point(413, 7)
        Me.cbSeismicHz.Name = "cbSeismicHz"
        Me.cbSeismicHz.Size = New System.Drawing.Size(131, 17)
        Me.cbSeismicHz.TabIndex = 16
        Me.cbSeismicHz.Text = "#1 Seismic Frequency"
        Me.cbSeismicHz.UseVisualStyleBackColor = True
        '
        'cbSeismic
        '
        Me.cbSeismic.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismic.AutoSize = True
        Me.cbSeismic.Checked = True
        Me.cbSeismic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismic.Location = New System.Drawing.Point(208, 7)
        Me.cbSeismic.Name = "cbSeismic"
        Me.cbSeismic.Size = New System.Drawing.Size(106, 17)
        Me.cbSeismic.TabIndex = 8
        Me.cbSeismic.Text = "#1 Peak Seismic"
        Me.cbSeismic.UseVisualStyleBackColor = True
        '
        'cbFileName
        '
        Me.cbFileName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbFileName.AutoSize = True
        Me.cbFileName.Checked = True
        Me.cbFileName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbFileName.Location = New System.Drawing.Point(3, 7)
        Me.cbFileName.Name = "cbFileName"
        Me.cbFileName.Size = New System.Drawing.Size(73, 17)
        Me.cbFileName.TabIndex = 0
        Me.cbFileName.Text = "File Name"
        Me.cbFileName.UseVisualStyleBackColor = True
        '
        'cbRecordNumber
        '
        Me.cbRecordNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRecordNumber.AutoSize = True
        Me.cbRecordNumber.Checked = True
        Me.cbRecordNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRecordNumber.Location = New System.Drawing.Point(3, 38)
        Me.cbRecordNumber.Name = "cbRecordNumber"
        Me.cbRecordNumber.Size = New System.Drawing.Size(101, 17)
        Me.cbRecordNumber.TabIndex = 1
        Me.cbRecordNumber.Text = "Record Number"
        Me.cbRecordNumber.UseVisualStyleBackColor = True
        '
        'cbDateTime
        '
        Me.cbDateTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDateTime.AutoSize = True
        Me.cbDateTime.Checked = True
        Me.cbDateTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDateTime.Location = New System.Drawing.Point(3, 69)
        Me.cbDateTime.Name = "cbDateTime"
        Me.cbDateTime.Size = New System.Drawing.Size(96, 17)
        Me.cbDateTime.TabIndex = 2
        Me.cbDateTime.Text = "Date and Time"
        Me.cbDateTime.UseVisualStyleBackColor = True
        '
        'cbSN
        '
        Me.cbSN.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSN.AutoSize = True
        Me.cbSN.Checked = True
        Me.cbSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSN.Location = New System.Drawing.Point(3, 100)
        Me.cbSN.Name = "cbSN"
        Me.cbSN.Size = New System.Drawing.Size(92, 17)
        Me.cbSN.TabIndex = 3
        Me.cbSN.Text = "Serial Number"
        Me.cbSN.UseVisualStyleBackColor = True
        '
        'cbRecordType
        '
        Me.cbRecordType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRecordType.AutoSize = True
        Me.cbRecordType.Checked = True
        Me.cbRecordType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRecordType.Location = New System.Drawing.Point(3, 131)
        Me.cbRecordType.Name = "cbRecordType"
        Me.cbRecordType.Size = New System.Drawing.Size(88, 17)
        Me.cbRecordType.TabIndex = 4
        Me.cbRecordType.Text = "Record Type"
        Me.cbRecordType.UseVisualStyleBackColor = True
        '
        'cbCalDate
        '
        Me.cbCalDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbCalDate.AutoSize = True
        Me.cbCalDate.Checked = True
        Me.cbCalDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCalDate.Location = New System.Drawing.Point(3, 162)
        Me.cbCalDate.Name = "cbCalDate"
        Me.cbCalDate.Size = New System.Drawing.Size(101, 17)
        Me.cbCalDate.TabIndex = 5
        Me.cbCalDate.Text = "Calibration Date"
        Me.cbCalDate.UseVisualStyleBackColor = True
        '
        'cbSeismicRange
        '
        Me.cbSeismicRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismicRange.AutoSize = True
        Me.cbSeismicRange.Checked = True
        Me.cbSeismicRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismicRange.Location = New System.Drawing.Point(3, 193)
        Me.cbSeismicRange.Name = "cbSeismicRange"
        Me.cbSeismicRange.Size = New System.Drawing.Size(97, 17)
        Me.cbSeismicRange.TabIndex = 6
        Me.cbSeismicRange.Text = "Seismic Range"
        Me.cbSeismicRange.UseVisualStyleBackColor = True
        '
        'cbHeadings
        '
        Me.cbHeadings.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbHeadings.AutoSize = True
        Me.cbHeadings.Checked = True
        Me.cbHeadings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHeadings.Location = New System.Drawing.Point(3, 224)
        Me.cbHeadings.Name = "cbHeadings"
        Me.cbHeadings.Size = New System.Drawing.Size(96, 17)
        Me.cbHeadings.TabIndex = 7
        Me.cbHeadings.Text = "User Headings"
        Me.cbHeadings.UseVisualStyleBackColor = True
        '
        'cbAcoustic
        '
        Me.cbAcoustic.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcoustic.AutoSize = True
        Me.cbAcoustic.Checked = True
        Me.cbAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcoustic.Location = New System.Drawing.Point(208, 38)
        Me.cbAcoustic.Name = "cbAcoustic"
        Me.cbAcoustic.Size = New System.Drawing.Size(111, 17)
        Me.cbAcoustic.TabIndex = 9
        Me.cbAcoustic.Text = "#1 Peak Acoustic"
        Me.cbAcoustic.UseVisualStyleBackColor = True
        '
        'cbRadial
        '
        Me.cbRadial.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRadial.AutoSize = True
        Me.cbRadial.Checked = True
        Me.cbRadial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRadial.Location = New System.Drawing.Point(208, 69)
        Me.cbRadial.Name = "cbRadial"
        Me.cbRadial.Size = New System.Drawing.Size(100, 17)
        Me.cbRadial.TabIndex = 10
        Me.cbRadial.Text = "#1 Peak Radial"
        Me.cbRadial.UseVisualStyleBackColor = True
        '
        'cbVertical
        '
        Me.cbVertical.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVertical.AutoSize = True
        Me.cbVertical.Checked = True
        Me.cbVertical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVertical.Location = New System.Drawing.Point(208, 100)
        Me.cbVertical.Name = "cbVertical"
        Me.cbVertical.Size = New System.Drawing.Size(105, 17)
        Me.cbVertical.TabIndex = 11
        Me.cbVertical.Text = "#1 Peak Vertical"
        Me.cbVertical.UseVisualStyleBackColor = True
        '
        'cbTransverse
        '
        Me.cbTransverse.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTransverse.AutoSize = True
        Me.cbTransverse.Checked = True
        Me.cbTransverse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTransverse.Location = New System.Drawing.Point(208, 131)
        Me.cbTransverse.Name = "cbTransverse"
        Me.cbTransverse.Size = New System.Drawing.Size(123, 17)
        Me.cbTransverse.TabIndex = 12
        Me.cbTransverse.Text = "#1 Peak Transverse"
        Me.cbTransverse.UseVisualStyleBackColor = True
        '
        'cbVS
        '
        Me.cbVS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVS.AutoSize = True
        Me.cbVS.Checked = True
        Me.cbVS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVS.Location = New System.Drawing.Point(208, 162)
        Me.cbVS.Name = "cbVS"
        Me.cbVS.Size = New System.Drawing.Size(97, 17)
        Me.cbVS.TabIndex = 13
        Me.cbVS.Text = "#1 Vector Sum"
        Me.cbVS.UseVisualStyleBackColor = True
        '
        'cbAcousticRange
        '
        Me.cbAcousticRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcousticRange.AutoSize = True
        Me.cbAcousticRange.Checked = True
        Me.cbAcousticRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcousticRange.Location = New System.Drawing.Point(208, 193)
        Me.cbAcousticRange.Name = "cbAcousticRange"
        Me.cbAcousticRange.Size = New System.Drawing.Size(102, 17)
        Me.cbAcousticRange.TabIndex = 14
        Me.cbAcousticRange.Text = "Acoustic Range"
        Me.cbAcousticRange.UseVisualStyleBackColor = True
        '
        'cbComments
        '
        Me.cbComments.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbComments.AutoSize = True
        Me.cbComments.Checked = True
        Me.cbComments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbComments.Location = New System.Drawing.Point(208, 224)
        Me.cbComments.Name = "cbComments"
        Me.cbComments.Size = New System.Drawing.Size(109, 17)
        Me.cbComments.TabIndex = 15
        Me.cbComments.Text = "Stored Comments"
        Me.cbComments.UseVisualStyleBackColor = True
        '
        'cbRadialHz
        '
        Me.cbRadialHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRadialHz.AutoSize = True
        Me.cbRadialHz.Checked = True
        Me.cbRadialHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRadialHz.Location = New System.Drawing.Point(413, 69)
        Me.cbRadialHz.Name = "cbRadialHz"
        Me.cbRadialHz.Size = New System.Drawing.Size(125, 17)
        Me.cbRadialHz.TabIndex = 18
        Me.cbRadialHz.Text = "#1 Radial Frequency"
        Me.cbRadialHz.UseVisualStyleBackColor = True
        '
        'cbVerticalHz
        '
        Me.cbVerticalHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVerticalHz.AutoSize = True
        Me.cbVerticalHz.Checked = True
        Me.cbVerticalHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVerticalHz.Location = New System.Drawing.Point(413, 100)
        Me.cbVerticalHz.Name = "cbVerticalHz"
        Me.cbVerticalHz.Size = New System.Drawing.Size(130, 17)
        Me.cbVerticalHz.TabIndex = 19
        Me.cbVerticalHz.Text = "#1 Vertical Frequency"
        Me.cbVerticalHz.UseVisualStyleBackColor = True
        '
        'cbTransverseHz
        '
        Me.cbTransverseHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTransverseHz.AutoSize = True
        Me.cbTransverseHz.Checked = True
        Me.cbTransverseHz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTransverseHz.Location = New System.Drawing.Point(413, 131)
        Me.cbTransverseHz.Name = "cbTransverseHz"
        Me.cbTransverseHz.Size = New System.Drawing.Size(148, 17)
        Me.cbTransverseHz.TabIndex = 20
        Me.cbTransverseHz.Text = "#1 Transverse Frequency"
        Me.cbTransverseHz.UseVisualStyleBackColor = True
        '
        'cbBattery
        '
        Me.cbBattery.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbBattery.AutoSize = True
        Me.cbBattery.Checked = True
        Me.cbBattery.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBattery.Location = New System.Drawing.Point(413, 162)
        Me.cbBattery.Name = "cbBattery"
        Me.cbBattery.Size = New System.Drawing.Size(98, 17)
        Me.cbBattery.TabIndex = 21
        Me.cbBattery.Text = "Battery Voltage"
        Me.cbBattery.UseVisualStyleBackColor = True
        '
        'cbImage
        '
        Me.cbImage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbImage.AutoSize = True
        Me.cbImage.Checked = True
        Me.cbImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbImage.Location = New System.Drawing.Point(413, 193)
        Me.cbImage.Name = "cbImage"
        Me.cbImage.Size = New System.Drawing.Size(93, 17)
        Me.cbImage.TabIndex = 22
        Me.cbImage.Text = "Record Image"
        Me.cbImage.UseVisualStyleBackColor = True
        '
        'cbWeighting
        '
        Me.cbWeighting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbWeighting.AutoSize = True
        Me.cbWeighting.Checked = True
        Me.cbWeighting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWeighting.Location = New System.Drawing.Point(413, 224)
        Me.cbWeighting.Name = "cbWeighting"
        Me.cbWeighting.Size = New System.Drawing.Size(118, 17)
        Me.cbWeighting.TabIndex = 23
        Me.cbWeighting.Text = "Acoustic Weighting"
        Me.cbWeighting.UseVisualStyleBackColor = True
        '
        'cbSeismic2
        '
        Me.cbSeismic2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismic2.AutoSize = True
        Me.cbSeismic2.Checked = True
        Me.cbSeismic2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismic2.Location = New System.Drawing.Point(618, 7)
        Me.cbSeismic2.Name = "cbSeismic2"
        Me.cbSeismic2.Size = New System.Drawing.Size(106, 17)
        Me.cbSeismic2.TabIndex = 24
        Me.cbSeismic2.Text = "#2 Peak Seismic"
        Me.cbSeismic2.UseVisualStyleBackColor = True
        '
        'cbAcoustic2
        '
        Me.cbAcoustic2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcoustic2.AutoSize = True
        Me.cbAcoustic2.Checked = True
        Me.cbAcoustic2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcoustic2.Location = New System.Drawing.Point(618, 38)
        Me.cbAcoustic2.Name = "cbAcoustic2"
        Me.cbAcoustic2.Size = New System.Drawing.Size(111, 17)
        Me.cbAcoustic2.TabIndex = 25
        Me.cbAcoustic2.Text = "#2 Peak Acoustic"
        Me.cbAcoustic2.UseVisualStyleBackColor = True
        '
        'cbRadial2
        '
        Me.cbRadial2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRadial2.AutoSize = True
        Me.cbRadial2.Checked = True
        Me.cbRadial2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRadial2.Location = New System.Drawing.Point(618, 69)
        Me.cbRadial2.Name = "cbRadial2"
        Me.cbRadial2.Size = New System.Drawing.Size(100, 17)
        Me.cbRadial2.TabIndex = 26
        Me.cbRadial2.Text = "#2 Peak Radial"
        Me.cbRadial2.UseVisualStyleBackColor = True
        '
        'cbVertical2
        '
        Me.cbVertical2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVertical2.AutoSize = True
        Me.cbVertical2.Checked = True
        Me.cbVertical2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVertical2.Location = New System.Drawing.Point(618, 100)
        Me.cbVertical2.Name = "cbVertical2"
        Me.cbVertical2.Size = New System.Drawing.Size(105, 17)
        Me.cbVertical2.TabIndex = 27
        Me.cbVertical2.Text = "#2 Peak Vertical"
        Me.cbVertical2.UseVisualStyleBackColor = True
        '
        'cbTransverse2
        '
        Me.cbTransverse2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTransverse2.AutoSize = True
        Me.cbTransverse2.Checked = True
        Me.cbTransverse2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTransverse2.Location = New System.Drawing.Point(618, 131)
        Me.cbTransverse2.Name = "cbTransverse2"
        Me.cbTransverse2.Size = New System.Drawing.Size(123, 17)
        Me.cbTransverse2.TabIndex = 28
        Me.cbTransverse2.Text = "#2 Peak Transverse"
        Me.cbTransverse2.UseVisualStyleBackColor = True
        '
        'cbVS2
        '
        Me.cbVS2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVS2.AutoSize = True
        Me.cbVS2.Checked = True
        Me.cbVS2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVS2.Location = New System.Drawing.Point(618, 162)
        Me.cbVS2.Name = "cbVS2"
        Me.cbVS2.Size = New System.Drawing.Size(97, 17)
        Me.cbVS2.TabIndex = 29
        Me.cbVS2.Text = "#2 Vector Sum"
        Me.cbVS2.UseVisualStyleBackColor = True
        '
        'cbSeismicHz2
        '
        Me.cbSeismicHz2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismicHz2.AutoSize = True
        Me.cbSeismicHz2.Checked = True
        Me.cbSeismicHz2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismicHz2.Location = New System.Drawing.Point(823, 7)
        Me.cbSeismicHz2.Name = "cbSeismicHz2"
        Me.cbSeismicHz2.Size = New System.Drawing.Size(131, 17)
        Me.cbSeismicHz2.TabIndex = 30
        Me.cbSeismicHz2.Text = "#2 Seismic Frequency"
        Me.cbSeismicHz2.UseVisualStyleBackColor = True
        '
        'cbAcousticHz2
        '
        Me.cbAcousticHz2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcousticHz2.AutoSize = True
        Me.cbAcousticHz2.Checked = True
        Me.cbAcousticHz2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcousticHz2.Location = New System.Drawing.Point(823, 38)
        Me.cbAcousticHz2.Name = "cbAcousticHz2"
        Me.cbAcousticHz2.Size = New System.Drawing.Size(136, 17)
        Me.cbAcousticHz2.TabIndex = 31
        Me.cbAcousticHz2.Text = "#2 Acoustic Frequency"
        Me.cbAcousticHz2.UseVisualStyleBackColor = True
        '
        'cbRadialHz2
        '
        Me.cbRadialHz2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRadialHz2.AutoSize = True
        Me.cbRadialHz2.Checked = True
        Me.cbRadialHz2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRadialHz2.Location = New System.Drawing.Point(823, 69)
        Me.cbRadialHz2.Name = "cbRadialHz2"
        Me.cbRadialHz2.Size = New System.Drawing.Size(125, 17)
        Me.cbRadialHz2.TabIndex = 32
        Me.cbRadialHz2.Text = "#2 Radial Frequency"
        Me.cbRadialHz2.UseVisualStyleBackColor = True
        '
        'cbVerticalHz2
        '
        Me.cbVerticalHz2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVerticalHz2.AutoSize = True
        Me.cbVerticalHz2.Checked = True
        Me.cbVerticalHz2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVerticalHz2.Location = New System.Drawing.Point(823, 100)
        Me.cbVerticalHz2.Name = "cbVerticalHz2"
        Me.cbVerticalHz2.Size = New System.Drawing.Size(130, 17)
        Me.cbVerticalHz2.TabIndex = 33
        Me.cbVerticalHz2.Text = "#2 Vertical Frequency"
        Me.cbVerticalHz2.UseVisualStyleBackColor = True
        '
        'cbTransverseHz2
        '
        Me.cbTransverseHz2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTransverseHz2.AutoSize = True
        Me.cbTransverseHz2.Checked = True
        Me.cbTransverseHz2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTransverseHz2.Location = New System.Drawing.Point(823, 131)
        Me.cbTransverseHz2.Name = "cbTransverseHz2"
        Me.cbTransverseHz2.Size = New System.Drawing.Size(148, 17)
        Me.cbTransverseHz2.TabIndex = 34
        Me.cbTransverseHz2.Text = "#2 Transverse Frequency"
        Me.cbTransverseHz2.UseVisualStyleBackColor = True
        '
        'cbGPS
        '
        Me.cbGPS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbGPS.AutoSize = True
        Me.cbGPS.Location = New System.Drawing.Point(618, 193)
        Me.cbGPS.Name = "cbGPS"
        Me.cbGPS.Size = New System.Drawing.Size(159, 17)
        Me.cbGPS.TabIndex = 35
        Me.cbGPS.Text = "GPS Coordinates Iif present)"
        Me.cbGPS.UseVisualStyleBackColor = True
        '
        'gbWaveform
        '
        Me.gbWaveform.Controls.Add(Me.tlpWaveform)
        Me.gbWaveform.Location = New System.Drawing.Point(3, 273)
        Me.gbWaveform.Name = "gbWaveform"
        Me.gbWaveform.Size = New System.Drawing.Size(1028, 121)
        Me.gbWaveform.TabIndex = 2
        Me.gbWaveform.TabStop = False
        Me.gbWaveform.Text = "Optional Waveform Data Fields"
        '
        'tlpWaveform
        '
        Me.tlpWaveform.ColumnCount = 6
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpWaveform.Controls.Add(Me.cbTAccelerationHz, 5, 2)
        Me.tlpWaveform.Controls.Add(Me.cbTAcceleration, 5, 1)
        Me.tlpWaveform.Controls.Add(Me.cbVAcceleration, 4, 1)
        Me.tlpWaveform.Controls.Add(Me.cbRAcceleration, 3, 1)
        Me.tlpWaveform.Controls.Add(Me.cbTDisplacement, 2, 1)
        Me.tlpWaveform.Controls.Add(Me.cbVDisplacement, 1, 1)
        Me.tlpWaveform.Controls.Add(Me.cbSeismicTrigger, 2, 0)
        Me.tlpWaveform.Controls.Add(Me.cbDuration, 1, 0)
        Me.tlpWaveform.Controls.Add(Me.cbSampleRate, 0, 0)
        Me.tlpWaveform.Controls.Add(Me.cbAcousticTrigger, 3, 0)
        Me.tlpWaveform.Controls.Add(Me.cbDisplacement, 4, 0)
        Me.tlpWaveform.Controls.Add(Me.cbAcceleration, 5, 0)
        Me.tlpWaveform.Controls.Add(Me.cbRDisplacement, 0, 1)
        Me.tlpWaveform.Controls.Add(Me.cbRDisplacementHz, 0, 2)
        Me.tlpWaveform.Controls.Add(Me.cbVDisplacementHz, 1, 2)
        Me.tlpWaveform.Controls.Add(Me.cbTDisplacementHz, 2, 2)
        Me.tlpWaveform.Controls.Add(Me.cbRaccelerationHz, 3, 2)
        Me.tlpWaveform.Controls.Add(Me.cbVAccelerationHz, 4, 2)
        Me.tlpWaveform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpWaveform.Location = New System.Drawing.Point(3, 16)
        Me.tlpWaveform.Name = "tlpWaveform"
        Me.tlpWaveform.RowCount = 3
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpWaveform.Size = New System.Drawing.Size(1022, 102)
        Me.tlpWaveform.TabIndex = 0
        '
        'cbTAccelerationHz
        '
        Me.cbTAccelerationHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTAccelerationHz.AutoSize = True
        Me.cbTAccelerationHz.Location = New System.Drawing.Point(853, 76)
        Me.cbTAccelerationHz.Name = "cbTAccelerationHz"
        Me.cbTAccelerationHz.Size = New System.Drawing.Size(157, 17)
        Me.cbTAccelerationHz.TabIndex = 17
        Me.cbTAccelerationHz.Text = "Transverse Acceleration Hz"
        Me.cbTAccelerationHz.UseVisualStyleBackColor = True
        '
        'cbTAcceleration
        '
        Me.cbTAcceleration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTAcceleration.AutoSize = True
        Me.cbTAcceleration.Location = New System.Drawing.Point(853, 42)
        Me.cbTAcceleration.Name = "cbTAcceleration"
        Me.cbTAcceleration.Size = New System.Drawing.Size(141, 17)
        Me.cbTAcceleration.TabIndex = 11
        Me.cbTAcceleration.Text = "Transverse Acceleration"
        Me.cbTAcceleration.UseVisualStyleBackColor = True
        '
        'cbVAcceleration
        '
        Me.cbVAcceleration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVAcceleration.AutoSize = True
        Me.cbVAcceleration.Location = New System.Drawing.Point(683, 42)
        Me.cbVAcceleration.Name = "cbVAcceleration"
        Me.cbVAcceleration.Size = New System.Drawing.Size(123, 17)
        Me.cbVAcceleration.TabIndex = 10
        Me.cbVAcceleration.Text = "Vertical Acceleration"
        Me.cbVAcceleration.UseVisualStyleBackColor = True
        '
        'cbRAcceleration
        '
        Me.cbRAcceleration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRAcceleration.AutoSize = True
        Me.cbRAcceleration.Location = New System.Drawing.Point(513, 42)
        Me.cbRAcceleration.Name = "cbRAcceleration"
        Me.cbRAcceleration.Size = New System.Drawing.Size(118, 17)
        Me.cbRAcceleration.TabIndex = 9
        Me.cbRAcceleration.Text = "Radial Acceleration"
        Me.cbRAcceleration.UseVisualStyleBackColor = True
        '
        'cbTDisplacement
        '
        Me.cbTDisplacement.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTDisplacement.AutoSize = True
        Me.cbTDisplacement.Location = New System.Drawing.Point(343, 42)
        Me.cbTDisplacement.Name = "cbTDisplacement"
        Me.cbTDisplacement.Size = New System.Drawing.Size(146, 17)
        Me.cbTDisplacement.TabIndex = 8
        Me.cbTDisplacement.Text = "Transverse Displacement"
        Me.cbTDisplacement.UseVisualStyleBackColor = True
        '
        'cbVDisplacement
        '
        Me.cbVDisplacement.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVDisplacement.AutoSize = True
        Me.cbVDisplacement.Location = New System.Drawing.Point(173, 42)
        Me.cbVDisplacement.Name = "cbVDisplacement"
        Me.cbVDisplacement.Size = New System.Drawing.Size(128, 17)
        Me.cbVDisplacement.TabIndex = 7
        Me.cbVDisplacement.Text = "Vertical Displacement"
        Me.cbVDisplacement.UseVisualStyleBackColor = True
        '
        'cbSeismicTrigger
        '
        Me.cbSeismicTrigger.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismicTrigger.AutoSize = True
        Me.cbSeismicTrigger.Checked = True
        Me.cbSeismicTrigger.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismicTrigger.Location = New System.Drawing.Point(343, 8)
        Me.cbSeismicTrigger.Name = "cbSeismicTrigger"
        Me.cbSeismicTrigger.Size = New System.Drawing.Size(98, 17)
        Me.cbSeismicTrigger.TabIndex = 3
        Me.cbSeismicTrigger.Text = "Seismic Trigger"
        Me.cbSeismicTrigger.UseVisualStyleBackColor = True
        '
        'cbDuration
        '
        Me.cbDuration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDuration.AutoSize = True
        Me.cbDuration.Checked = True
        Me.cbDuration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDuration.Location = New System.Drawing.Point(173, 8)
        Me.cbDuration.Name = "cbDuration"
        Me.cbDuration.Size = New System.Drawing.Size(66, 17)
        Me.cbDuration.TabIndex = 1
        Me.cbDuration.Text = "Duration"
        Me.cbDuration.UseVisualStyleBackColor = True
        '
        'cbSampleRate
        '
        Me.cbSampleRate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSampleRate.AutoSize = True
        Me.cbSampleRate.Checked = True
        Me.cbSampleRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSampleRate.Location = New System.Drawing.Point(3, 8)
        Me.cbSampleRate.Name = "cbSampleRate"
        Me.cbSampleRate.Size = New System.Drawing.Size(87, 17)
        Me.cbSampleRate.TabIndex = 0
        Me.cbSampleRate.Text = "Sample Rate"
        Me.cbSampleRate.UseVisualStyleBackColor = True
        '
        'cbAcousticTrigger
        '
        Me.cbAcousticTrigger.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcousticTrigger.AutoSize = True
        Me.cbAcousticTrigger.Checked = True
        Me.cbAcousticTrigger.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcousticTrigger.Location = New System.Drawing.Point(513, 8)
        Me.cbAcousticTrigger.Name = "cbAcousticTrigger"
        Me.cbAcousticTrigger.Size = New System.Drawing.Size(103, 17)
        Me.cbAcousticTrigger.TabIndex = 2
        Me.cbAcousticTrigger.Text = "Acoustic Trigger"
        Me.cbAcousticTrigger.UseVisualStyleBackColor = True
        '
        'cbDisplacement
        '
        Me.cbDisplacement.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDisplacement.AutoSize = True
        Me.cbDisplacement.Checked = True
        Me.cbDisplacement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDisplacement.Location = New System.Drawing.Point(683, 8)
        Me.cbDisplacement.Name = "cbDisplacement"
        Me.cbDisplacement.Size = New System.Drawing.Size(118, 17)
        Me.cbDisplacement.TabIndex = 4
        Me.cbDisplacement.Text = "Peak Displacement"
        Me.cbDisplacement.UseVisualStyleBackColor = True
        '
        'cbAcceleration
        '
        Me.cbAcceleration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcceleration.AutoSize = True
        Me.cbAcceleration.Checked = True
        Me.cbAcceleration.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcceleration.Location = New System.Drawing.Point(853, 8)
        Me.cbAcceleration.Name = "cbAcceleration"
        Me.cbAcceleration.Size = New System.Drawing.Size(113, 17)
        Me.cbAcceleration.TabIndex = 5
        Me.cbAcceleration.Text = "Peak Acceleration"
        Me.cbAcceleration.UseVisualStyleBackColor = True
        '
        'cbRDisplacement
        '
        Me.cbRDisplacement.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRDisplacement.AutoSize = True
        Me.cbRDisplacement.Location = New System.Drawing.Point(3, 42)
        Me.cbRDisplacement.Name = "cbRDisplacement"
        Me.cbRDisplacement.Size = New System.Drawing.Size(123, 17)
        Me.cbRDisplacement.TabIndex = 6
        Me.cbRDisplacement.Text = "Radial Displacement"
        Me.cbRDisplacement.UseVisualStyleBackColor = True
        '
        'cbRDisplacementHz
        '
        Me.cbRDisplacementHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRDisplacementHz.AutoSize = True
        Me.cbRDisplacementHz.Location = New System.Drawing.Point(3, 76)
        Me.cbRDisplacementHz.Name = "cbRDisplacementHz"
        Me.cbRDisplacementHz.Size = New System.Drawing.Size(139, 17)
        Me.cbRDisplacementHz.TabIndex = 12
        Me.cbRDisplacementHz.Text = "Radial Displacement Hz"
        Me.cbRDisplacementHz.UseVisualStyleBackColor = True
        '
        'cbVDisplacementHz
        '
        Me.cbVDisplacementHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVDisplacementHz.AutoSize = True
        Me.cbVDisplacementHz.Location = New System.Drawing.Point(173, 76)
        Me.cbVDisplacementHz.Name = "cbVDisplacementHz"
        Me.cbVDisplacementHz.Size = New System.Drawing.Size(144, 17)
        Me.cbVDisplacementHz.TabIndex = 13
        Me.cbVDisplacementHz.Text = "Vertical Displacement Hz"
        Me.cbVDisplacementHz.UseVisualStyleBackColor = True
        '
        'cbTDisplacementHz
        '
        Me.cbTDisplacementHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbTDisplacementHz.AutoSize = True
        Me.cbTDisplacementHz.Location = New System.Drawing.Point(343, 76)
        Me.cbTDisplacementHz.Name = "cbTDisplacementHz"
        Me.cbTDisplacementHz.Size = New System.Drawing.Size(162, 17)
        Me.cbTDisplacementHz.TabIndex = 14
        Me.cbTDisplacementHz.Text = "Transverse Displacement Hz"
        Me.cbTDisplacementHz.UseVisualStyleBackColor = True
        '
        'cbRaccelerationHz
        '
        Me.cbRaccelerationHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbRaccelerationHz.AutoSize = True
        Me.cbRaccelerationHz.Location = New System.Drawing.Point(513, 76)
        Me.cbRaccelerationHz.Name = "cbRaccelerationHz"
        Me.cbRaccelerationHz.Size = New System.Drawing.Size(134, 17)
        Me.cbRaccelerationHz.TabIndex = 15
        Me.cbRaccelerationHz.Text = "Radial Acceleration Hz"
        Me.cbRaccelerationHz.UseVisualStyleBackColor = True
        '
        'cbVAccelerationHz
        '
        Me.cbVAccelerationHz.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbVAccelerationHz.AutoSize = True
        Me.cbVAccelerationHz.Location = New System.Drawing.Point(683, 76)
        Me.cbVAccelerationHz.Name = "cbVAccelerationHz"
        Me.cbVAccelerationHz.Size = New System.Drawing.Size(139, 17)
        Me.cbVAccelerationHz.TabIndex = 16
        Me.cbVAccelerationHz.Text = "Vertical Acceleration Hz"
        Me.cbVAccelerationHz.UseVisualStyleBackColor = True
        '
        'gbHistogram
        '
        Me.gbHistogram.Controls.Add(Me.tlpHistogram)
        Me.gbHistogram.Location = New System.Drawing.Point(6, 400)
        Me.gbHistogram.Name = "gbHistogram"
        Me.gbHistogram.Size = New System.Drawing.Size(669, 54)
        Me.gbHistogram.TabIndex = 3
        Me.gbHistogram.TabStop = False
        Me.gbHistogram.Text = "Optional Histogram/Bargraph Data Fields"
        '
        'tlpHistogram
        '
        Me.tlpHistogram.ColumnCount = 3
        Me.tlpHistogram.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistogram.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistogram.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHistogram.Controls.Add(Me.cbEndBattery, 0, 0)
        Me.tlpHistogram.Controls.Add(Me.cbEndDate, 0, 0)
        Me.tlpHistogram.Controls.Add(Me.cbInterval, 0, 0)
        Me.tlpHistogram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHistogram.Location = New System.Drawing.Point(3, 16)
        Me.tlpHistogram.Name = "tlpHistogram"
        Me.tlpHistogram.RowCount = 1
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHistogram.Size = New System.Drawing.Size(663, 35)
        Me.tlpHistogram.TabIndex = 0
        '
        'cbEndBattery
        '
        Me.cbEndBattery.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbEndBattery.AutoSize = True
        Me.cbEndBattery.Checked = True
        Me.cbEndBattery.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEndBattery.Location = New System.Drawing.Point(445, 9)
        Me.cbEndBattery.Name = "cbEndBattery"
        Me.cbEndBattery.Size = New System.Drawing.Size(134, 17)
        Me.cbEndBattery.TabIndex = 3
        Me.cbEndBattery.Text = "Ending Battery Voltage"
        Me.cbEndBattery.UseVisualStyleBackColor = True
        '
        'cbEndDate
        '
        Me.cbEndDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbEndDate.AutoSize = True
        Me.cbEndDate.Checked = True
        Me.cbEndDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbEndDate.Location = New System.Drawing.Point(224, 9)
        Me.cbEndDate.Name = "cbEndDate"
        Me.cbEndDate.Size = New System.Drawing.Size(132, 17)
        Me.cbEndDate.TabIndex = 2
        Me.cbEndDate.Text = "Ending Date and Time"
        Me.cbEndDate.UseVisualStyleBackColor = True
        '
        'cbInterval
        '
        Me.cbInterval.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbInterval.AutoSize = True
        Me.cbInterval.Checked = True
        Me.cbInterval.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbInterval.Location = New System.Drawing.Point(3, 9)
        Me.cbInterval.Name = "cbInterval"
        Me.cbInterval.Size = New System.Drawing.Size(99, 17)
        Me.cbInterval.TabIndex = 1
        Me.cbInterval.Text = "Sample Interval"
        Me.cbInterval.UseVisualStyleBackColor = True
        '
        'SummarySetup
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1034, 485)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.gbHistogram)
        Me.Controls.Add(Me.gbWaveform)
        Me.Controls.Add(Me.gbGeneral)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SummarySetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Summary Setup"
        Me.gbGeneral.ResumeLayout(False)
        Me.tlpGeneral.ResumeLayout(False)
        Me.tlpGeneral.PerformLayout()
        Me.gbWaveform.ResumeLayout(False)
        Me.tlpWaveform.ResumeLayout(False)
        Me.tlpWaveform.PerformLayout()
        Me.gbHistogram.ResumeLayout(False)
        Me.tlpHistogram.ResumeLayout(False)
        Me.tlpHistogram.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents tlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbAcousticHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismicHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismic As System.Windows.Forms.CheckBox
    Friend WithEvents cbFileName As System.Windows.Forms.CheckBox
    Friend WithEvents cbRecordNumber As System.Windows.Forms.CheckBox
    Friend WithEvents cbDateTime As System.Windows.Forms.CheckBox
    Friend WithEvents cbSN As System.Windows.Forms.CheckBox
    Friend WithEvents cbRecordType As System.Windows.Forms.CheckBox
    Friend WithEvents cbCalDate As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismicRange As System.Windows.Forms.CheckBox
    Friend WithEvents cbHeadings As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents cbRadial As System.Windows.Forms.CheckBox
    Friend WithEvents cbVertical As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransverse As System.Windows.Forms.CheckBox
    Friend WithEvents cbVS As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcousticRange As System.Windows.Forms.CheckBox
    Friend WithEvents cbComments As System.Windows.Forms.CheckBox
    Friend WithEvents cbRadialHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbVerticalHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransverseHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbBattery As System.Windows.Forms.CheckBox
    Friend WithEvents cbImage As System.Windows.Forms.CheckBox
    Friend WithEvents cbWeighting As System.Windows.Forms.CheckBox
    Friend WithEvents gbWaveform As System.Windows.Forms.GroupBox
    Friend WithEvents tlpWaveform As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbSeismicTrigger As System.Windows.Forms.CheckBox
    Friend WithEvents cbDuration As System.Windows.Forms.CheckBox
    Friend WithEvents cbSampleRate As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcousticTrigger As System.Windows.Forms.CheckBox
    Friend WithEvents gbHistogram As System.Windows.Forms.GroupBox
    Friend WithEvents tlpHistogram As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbEndBattery As System.Windows.Forms.CheckBox
    Friend WithEvents cbEndDate As System.Windows.Forms.CheckBox
    Friend WithEvents cbInterval As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismic2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcoustic2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbRadial2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbVertical2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransverse2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismicHz2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcousticHz2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbRadialHz2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbVerticalHz2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransverseHz2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbDisplacement As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents cbGPS As System.Windows.Forms.CheckBox
    Friend WithEvents cbTDisplacement As System.Windows.Forms.CheckBox
    Friend WithEvents cbVDisplacement As System.Windows.Forms.CheckBox
    Friend WithEvents cbRDisplacement As System.Windows.Forms.CheckBox
    Friend WithEvents cbRDisplacementHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbVDisplacementHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbTAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents cbVAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents cbRAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents cbTDisplacementHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbRaccelerationHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbVAccelerationHz As System.Windows.Forms.CheckBox
    Friend WithEvents cbTAccelerationHz As System.Windows.Forms.CheckBox
End Class
