Partial Class AdvancedAnalysisParameters
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpStandard = New System.Windows.Forms.TabPage()
        Me.tlpStandard = New System.Windows.Forms.TableLayoutPanel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ntbChannel1Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ntbChannel2Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8Scale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpFFT = New System.Windows.Forms.TabPage()
        Me.tlpFFT = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ntbChannel6FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ntbChannel6FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ntbChannel5FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ntbChannel5FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ntbChannel4FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ntbChannel3FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ntbChannel2FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ntbChannel1FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbPowerSpectrum = New System.Windows.Forms.CheckBox()
        Me.ntbChannel1FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel2FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbChannel7FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ntbChannel7FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ntbChannel8FFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ntbChannel8FFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.ntbChannel1FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel2FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8FFTScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpIntegration = New System.Windows.Forms.TabPage()
        Me.tlpIntegration = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ntbChannel1IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel1IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ntbChannel2IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8IntFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ntbChannel2IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8IntScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpDifferentiation = New System.Windows.Forms.TabPage()
        Me.tlpDifferentiation = New System.Windows.Forms.TableLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ntbChannel1DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ntbChannel2DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8DifScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpHistogram = New System.Windows.Forms.TabPage()
        Me.tlpHistogram = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ntbChannel1HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ntbChannel2HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8HstScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.TabControl1.SuspendLayout()
        Me.tpStandard.SuspendLayout()
        Me.tlpStandard.SuspendLayout()
        Me.tpFFT.SuspendLayout()
        Me.tlpFFT.SuspendLayout()
        Me.tpIntegration.SuspendLayout()
        Me.tlpIntegration.SuspendLayout()
        Me.tpDifferentiation.SuspendLayout()
        Me.tlpDifferentiation.SuspendLayout()
        Me.tpHistogram.SuspendLayout()
        Me.tlpHistogram.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(192, 505)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(267, 505)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpStandard)
        Me.TabControl1.Controls.Add(Me.tpFFT)
        Me.TabControl1.Controls.Add(Me.tpIntegration)
        Me.TabControl1.Controls.Add(Me.tpDifferentiation)
        Me.TabControl1.Controls.Add(Me.tpHistogram)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(349, 496)
        Me.TabControl1.TabIndex = 2
        '
        'tpStandard
        '
        Me.tpStandard.Controls.Add(Me.tlpStandard)
        Me.tpStandard.Location = New System.Drawing.Point(4, 22)
        Me.tpStandard.Name = "tpStandard"
        Me.tpStandard.Size = New System.Drawing.Size(341, 470)
        Me.tpStandard.TabIndex = 11
        Me.tpStandard.Text = "Standard"
        Me.tpStandard.UseVisualStyleBackColor = True
        '
        'tlpStandard
        '
        Me.tlpStandard.ColumnCount = 2
        Me.tlpStandard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpStandard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpStandard.Controls.Add(Me.Label45, 0, 7)
        Me.tlpStandard.Controls.Add(Me.Label44, 0, 6)
        Me.tlpStandard.Controls.Add(Me.Label38, 0, 0)
        Me.tlpStandard.Controls.Add(Me.ntbChannel1Scale, 1, 0)
        Me.tlpStandard.Controls.Add(Me.Label39, 0, 1)
        Me.tlpStandard.Controls.Add(Me.Label40, 0, 2)
        Me.tlpStandard.Controls.Add(Me.Label41, 0, 3)
        Me.tlpStandard.Controls.Add(Me.Label42, 0, 4)
        Me.tlpStandard.Controls.Add(Me.Label43, 0, 5)
        Me.tlpStandard.Controls.Add(Me.ntbChannel2Scale, 1, 1)
        Me.tlpStandard.Controls.Add(Me.ntbChannel3Scale, 1, 2)
        Me.tlpStandard.Controls.Add(Me.ntbChannel4Scale, 1, 3)
        Me.tlpStandard.Controls.Add(Me.ntbChannel5Scale, 1, 4)
        Me.tlpStandard.Controls.Add(Me.ntbChannel6Scale, 1, 5)
        Me.tlpStandard.Controls.Add(Me.ntbChannel7Scale, 1, 6)
        Me.tlpStandard.Controls.Add(Me.ntbChannel8Scale, 1, 7)
        Me.tlpStandard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpStandard.Location = New System.Drawing.Point(0, 0)
        Me.tlpStandard.Name = "tlpStandard"
        Me.tlpStandard.RowCount = 8
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpStandard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpStandard.Size = New System.Drawing.Size(341, 470)
        Me.tlpStandard.TabIndex = 9
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 431)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(85, 13)
        Me.Label45.TabIndex = 10
        Me.Label45.Text = "Channel 8 Scale"
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 370)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(85, 13)
        Me.Label44.TabIndex = 9
        Me.Label44.Text = "Channel 7 Scale"
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(85, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Channel 1 Scale"
        '
        'ntbChannel1Scale
        '
        Me.ntbChannel1Scale.AllowSpace = False
        Me.ntbChannel1Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1Scale.Location = New System.Drawing.Point(94, 19)
        Me.ntbChannel1Scale.Name = "ntbChannel1Scale"
        Me.ntbChannel1Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel1Scale.TabIndex = 1
        Me.ntbChannel1Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 80)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(85, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Channel 2 Scale"
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 138)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(85, 13)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Channel 3 Scale"
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 196)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(85, 13)
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "Channel 4 Scale"
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 254)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 13)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = "Channel 5 Scale"
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 312)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(85, 13)
        Me.Label43.TabIndex = 8
        Me.Label43.Text = "Channel 6 Scale"
        '
        'ntbChannel2Scale
        '
        Me.ntbChannel2Scale.AllowSpace = False
        Me.ntbChannel2Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2Scale.Location = New System.Drawing.Point(94, 77)
        Me.ntbChannel2Scale.Name = "ntbChannel2Scale"
        Me.ntbChannel2Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel2Scale.TabIndex = 2
        Me.ntbChannel2Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3Scale
        '
        Me.ntbChannel3Scale.AllowSpace = False
        Me.ntbChannel3Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3Scale.Location = New System.Drawing.Point(94, 135)
        Me.ntbChannel3Scale.Name = "ntbChannel3Scale"
        Me.ntbChannel3Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel3Scale.TabIndex = 3
        Me.ntbChannel3Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4Scale
        '
        Me.ntbChannel4Scale.AllowSpace = False
        Me.ntbChannel4Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4Scale.Location = New System.Drawing.Point(94, 193)
        Me.ntbChannel4Scale.Name = "ntbChannel4Scale"
        Me.ntbChannel4Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel4Scale.TabIndex = 4
        Me.ntbChannel4Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5Scale
        '
        Me.ntbChannel5Scale.AllowSpace = False
        Me.ntbChannel5Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5Scale.Location = New System.Drawing.Point(94, 251)
        Me.ntbChannel5Scale.Name = "ntbChannel5Scale"
        Me.ntbChannel5Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel5Scale.TabIndex = 5
        Me.ntbChannel5Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6Scale
        '
        Me.ntbChannel6Scale.AllowSpace = False
        Me.ntbChannel6Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6Scale.Location = New System.Drawing.Point(94, 309)
        Me.ntbChannel6Scale.Name = "ntbChannel6Scale"
        Me.ntbChannel6Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel6Scale.TabIndex = 6
        Me.ntbChannel6Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7Scale
        '
        Me.ntbChannel7Scale.AllowSpace = False
        Me.ntbChannel7Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7Scale.Location = New System.Drawing.Point(94, 367)
        Me.ntbChannel7Scale.Name = "ntbChannel7Scale"
        Me.ntbChannel7Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel7Scale.TabIndex = 7
        Me.ntbChannel7Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8Scale
        '
        Me.ntbChannel8Scale.AllowSpace = False
        Me.ntbChannel8Scale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8Scale.Location = New System.Drawing.Point(94, 428)
        Me.ntbChannel8Scale.Name = "ntbChannel8Scale"
        Me.ntbChannel8Scale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel8Scale.TabIndex = 8
        Me.ntbChannel8Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpFFT
        '
        Me.tpFFT.Controls.Add(Me.tlpFFT)
        Me.tpFFT.Location = New System.Drawing.Point(4, 22)
        Me.tpFFT.Name = "tpFFT"
        Me.tpFFT.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFFT.Size = New System.Drawing.Size(341, 470)
        Me.tpFFT.TabIndex = 0
        Me.tpFFT.Text = "FFT"
        Me.tpFFT.UseVisualStyleBackColor = True
        '
        'tlpFFT
        '
        Me.tlpFFT.ColumnCount = 6
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.tlpFFT.Controls.Add(Me.Label18, 0, 6)
        Me.tlpFFT.Controls.Add(Me.ntbChannel6FFTEnd, 3, 5)
        Me.tlpFFT.Controls.Add(Me.Label17, 2, 5)
        Me.tlpFFT.Controls.Add(Me.ntbChannel6FFTStart, 1, 5)
        Me.tlpFFT.Controls.Add(Me.Label16, 0, 5)
        Me.tlpFFT.Controls.Add(Me.ntbChannel5FFTEnd, 3, 4)
        Me.tlpFFT.Controls.Add(Me.Label15, 2, 4)
        Me.tlpFFT.Controls.Add(Me.ntbChannel5FFTStart, 1, 4)
        Me.tlpFFT.Controls.Add(Me.Label14, 0, 4)
        Me.tlpFFT.Controls.Add(Me.ntbChannel4FFTEnd, 3, 3)
        Me.tlpFFT.Controls.Add(Me.Label13, 2, 3)
        Me.tlpFFT.Controls.Add(Me.ntbChannel3FFTEnd, 3, 2)
        Me.tlpFFT.Controls.Add(Me.Label11, 2, 2)
        Me.tlpFFT.Controls.Add(Me.ntbChannel2FFTEnd, 3, 1)
        Me.tlpFFT.Controls.Add(Me.Label6, 2, 1)
        Me.tlpFFT.Controls.Add(Me.ntbChannel1FFTEnd, 3, 0)
        Me.tlpFFT.Controls.Add(Me.ntbChannel4FFTStart, 1, 3)
        Me.tlpFFT.Controls.Add(Me.ntbChannel3FFTStart, 1, 2)
        Me.tlpFFT.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFFT.Controls.Add(Me.cbPowerSpectrum, 0, 8)
        Me.tlpFFT.Controls.Add(Me.ntbChannel1FFTStart, 1, 0)
        Me.tlpFFT.Controls.Add(Me.ntbChannel2FFTStart, 1, 1)
        Me.tlpFFT.Controls.Add(Me.Label2, 0, 1)
        Me.tlpFFT.Controls.Add(Me.Label7, 0, 2)
        Me.tlpFFT.Controls.Add(Me.Label8, 0, 3)
        Me.tlpFFT.Controls.Add(Me.Label5, 2, 0)
        Me.tlpFFT.Controls.Add(Me.ntbChannel7FFTStart, 1, 6)
        Me.tlpFFT.Controls.Add(Me.Label19, 2, 6)
        Me.tlpFFT.Controls.Add(Me.ntbChannel7FFTEnd, 3, 6)
        Me.tlpFFT.Controls.Add(Me.Label20, 0, 7)
        Me.tlpFFT.Controls.Add(Me.ntbChannel8FFTStart, 1, 7)
        Me.tlpFFT.Controls.Add(Me.Label21, 2, 7)
        Me.tlpFFT.Controls.Add(Me.ntbChannel8FFTEnd, 3, 7)
        Me.tlpFFT.Controls.Add(Me.Label57, 4, 0)
        Me.tlpFFT.Controls.Add(Me.Label58, 4, 1)
        Me.tlpFFT.Controls.Add(Me.Label59, 4, 2)
        Me.tlpFFT.Controls.Add(Me.Label60, 4, 3)
        Me.tlpFFT.Controls.Add(Me.Label61, 4, 4)
        Me.tlpFFT.Controls.Add(Me.Label62, 4, 5)
        Me.tlpFFT.Controls.Add(Me.Label63, 4, 6)
        Me.tlpFFT.Controls.Add(Me.Label64, 4, 7)
        Me.tlpFFT.Controls.Add(Me.ntbChannel1FFTScale, 5, 0)
        Me.tlpFFT.Controls.Add(Me.ntbChannel2FFTScale, 5, 1)
        Me.tlpFFT.Controls.Add(Me.ntbChannel3FFTScale, 5, 2)
        Me.tlpFFT.Controls.Add(Me.ntbChannel4FFTScale, 5, 3)
        Me.tlpFFT.Controls.Add(Me.ntbChannel5FFTScale, 5, 4)
        Me.tlpFFT.Controls.Add(Me.ntbChannel6FFTScale, 5, 5)
        Me.tlpFFT.Controls.Add(Me.ntbChannel7FFTScale, 5, 6)
        Me.tlpFFT.Controls.Add(Me.ntbChannel8FFTScale, 5, 7)
        Me.tlpFFT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFFT.Location = New System.Drawing.Point(3, 3)
        Me.tlpFFT.Name = "tlpFFT"
        Me.tlpFFT.RowCount = 9
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11119!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1112!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1112!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1112!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11162!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1105!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1115!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11039!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1112!))
        Me.tlpFFT.Size = New System.Drawing.Size(335, 464)
        Me.tlpFFT.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 325)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Ch. 7 Start Hz"
        '
        'ntbChannel6FFTEnd
        '
        Me.ntbChannel6FFTEnd.AllowSpace = False
        Me.ntbChannel6FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6FFTEnd.Location = New System.Drawing.Point(185, 270)
        Me.ntbChannel6FFTEnd.Name = "ntbChannel6FFTEnd"
        Me.ntbChannel6FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel6FFTEnd.TabIndex = 12
        Me.ntbChannel6FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(137, 274)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "End Hz"
        '
        'ntbChannel6FFTStart
        '
        Me.ntbChannel6FFTStart.AllowSpace = False
        Me.ntbChannel6FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6FFTStart.Location = New System.Drawing.Point(82, 270)
        Me.ntbChannel6FFTStart.Name = "ntbChannel6FFTStart"
        Me.ntbChannel6FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel6FFTStart.TabIndex = 11
        Me.ntbChannel6FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 274)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Ch. 6 Start Hz"
        '
        'ntbChannel5FFTEnd
        '
        Me.ntbChannel5FFTEnd.AllowSpace = False
        Me.ntbChannel5FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5FFTEnd.Location = New System.Drawing.Point(185, 219)
        Me.ntbChannel5FFTEnd.Name = "ntbChannel5FFTEnd"
        Me.ntbChannel5FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel5FFTEnd.TabIndex = 10
        Me.ntbChannel5FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(137, 223)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "End Hz"
        '
        'ntbChannel5FFTStart
        '
        Me.ntbChannel5FFTStart.AllowSpace = False
        Me.ntbChannel5FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5FFTStart.Location = New System.Drawing.Point(82, 219)
        Me.ntbChannel5FFTStart.Name = "ntbChannel5FFTStart"
        Me.ntbChannel5FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel5FFTStart.TabIndex = 9
        Me.ntbChannel5FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Ch. 5 Start Hz"
        '
        'ntbChannel4FFTEnd
        '
        Me.ntbChannel4FFTEnd.AllowSpace = False
        Me.ntbChannel4FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4FFTEnd.Location = New System.Drawing.Point(185, 168)
        Me.ntbChannel4FFTEnd.Name = "ntbChannel4FFTEnd"
        Me.ntbChannel4FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel4FFTEnd.TabIndex = 8
        Me.ntbChannel4FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(137, 172)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "End Hz"
        '
        'ntbChannel3FFTEnd
        '
        Me.ntbChannel3FFTEnd.AllowSpace = False
        Me.ntbChannel3FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3FFTEnd.Location = New System.Drawing.Point(185, 117)
        Me.ntbChannel3FFTEnd.Name = "ntbChannel3FFTEnd"
        Me.ntbChannel3FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel3FFTEnd.TabIndex = 6
        Me.ntbChannel3FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(137, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "End Hz"
        '
        'ntbChannel2FFTEnd
        '
        Me.ntbChannel2FFTEnd.AllowSpace = False
        Me.ntbChannel2FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2FFTEnd.Location = New System.Drawing.Point(185, 66)
        Me.ntbChannel2FFTEnd.Name = "ntbChannel2FFTEnd"
        Me.ntbChannel2FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel2FFTEnd.TabIndex = 4
        Me.ntbChannel2FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(137, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "End Hz"
        '
        'ntbChannel1FFTEnd
        '
        Me.ntbChannel1FFTEnd.AllowSpace = False
        Me.ntbChannel1FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1FFTEnd.Location = New System.Drawing.Point(185, 15)
        Me.ntbChannel1FFTEnd.Name = "ntbChannel1FFTEnd"
        Me.ntbChannel1FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel1FFTEnd.TabIndex = 2
        Me.ntbChannel1FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4FFTStart
        '
        Me.ntbChannel4FFTStart.AllowSpace = False
        Me.ntbChannel4FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4FFTStart.Location = New System.Drawing.Point(82, 168)
        Me.ntbChannel4FFTStart.Name = "ntbChannel4FFTStart"
        Me.ntbChannel4FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel4FFTStart.TabIndex = 7
        Me.ntbChannel4FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3FFTStart
        '
        Me.ntbChannel3FFTStart.AllowSpace = False
        Me.ntbChannel3FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3FFTStart.Location = New System.Drawing.Point(82, 117)
        Me.ntbChannel3FFTStart.Name = "ntbChannel3FFTStart"
        Me.ntbChannel3FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel3FFTStart.TabIndex = 5
        Me.ntbChannel3FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ch. 1 Start Hz"
        '
        'cbPowerSpectrum
        '
        Me.cbPowerSpectrum.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbPowerSpectrum.AutoSize = True
        Me.tlpFFT.SetColumnSpan(Me.cbPowerSpectrum, 2)
        Me.cbPowerSpectrum.Location = New System.Drawing.Point(3, 427)
        Me.cbPowerSpectrum.Name = "cbPowerSpectrum"
        Me.cbPowerSpectrum.Size = New System.Drawing.Size(104, 17)
        Me.cbPowerSpectrum.TabIndex = 17
        Me.cbPowerSpectrum.Text = "Power Spectrum"
        Me.cbPowerSpectrum.UseVisualStyleBackColor = True
        '
        'ntbChannel1FFTStart
        '
        Me.ntbChannel1FFTStart.AllowSpace = False
        Me.ntbChannel1FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1FFTStart.Location = New System.Drawing.Point(82, 15)
        Me.ntbChannel1FFTStart.Name = "ntbChannel1FFTStart"
        Me.ntbChannel1FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel1FFTStart.TabIndex = 1
        Me.ntbChannel1FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel2FFTStart
        '
        Me.ntbChannel2FFTStart.AllowSpace = False
        Me.ntbChannel2FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2FFTStart.Location = New System.Drawing.Point(82, 66)
        Me.ntbChannel2FFTStart.Name = "ntbChannel2FFTStart"
        Me.ntbChannel2FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel2FFTStart.TabIndex = 3
        Me.ntbChannel2FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ch. 2 Start Hz"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Ch. 3 Start Hz"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Ch. 4 Start Hz"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(137, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "End Hz"
        '
        'ntbChannel7FFTStart
        '
        Me.ntbChannel7FFTStart.AllowSpace = False
        Me.ntbChannel7FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7FFTStart.Location = New System.Drawing.Point(82, 321)
        Me.ntbChannel7FFTStart.Name = "ntbChannel7FFTStart"
        Me.ntbChannel7FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel7FFTStart.TabIndex = 13
        Me.ntbChannel7FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(137, 325)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "End Hz"
        '
        'ntbChannel7FFTEnd
        '
        Me.ntbChannel7FFTEnd.AllowSpace = False
        Me.ntbChannel7FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7FFTEnd.Location = New System.Drawing.Point(185, 321)
        Me.ntbChannel7FFTEnd.Name = "ntbChannel7FFTEnd"
        Me.ntbChannel7FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel7FFTEnd.TabIndex = 14
        Me.ntbChannel7FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 376)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Ch. 8 Start Hz"
        '
        'ntbChannel8FFTStart
        '
        Me.ntbChannel8FFTStart.AllowSpace = False
        Me.ntbChannel8FFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8FFTStart.Location = New System.Drawing.Point(82, 372)
        Me.ntbChannel8FFTStart.Name = "ntbChannel8FFTStart"
        Me.ntbChannel8FFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel8FFTStart.TabIndex = 15
        Me.ntbChannel8FFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(137, 376)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "End Hz"
        '
        'ntbChannel8FFTEnd
        '
        Me.ntbChannel8FFTEnd.AllowSpace = False
        Me.ntbChannel8FFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8FFTEnd.Location = New System.Drawing.Point(185, 372)
        Me.ntbChannel8FFTEnd.Name = "ntbChannel8FFTEnd"
        Me.ntbChannel8FFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel8FFTEnd.TabIndex = 16
        Me.ntbChannel8FFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(236, 19)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(34, 13)
        Me.Label57.TabIndex = 37
        Me.Label57.Text = "Scale"
        '
        'Label58
        '
        Me.Label58.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(236, 70)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 13)
        Me.Label58.TabIndex = 38
        Me.Label58.Text = "Scale"
        '
        'Label59
        '
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(236, 121)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(34, 13)
        Me.Label59.TabIndex = 39
        Me.Label59.Text = "Scale"
        '
        'Label60
        '
        Me.Label60.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(236, 172)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(34, 13)
        Me.Label60.TabIndex = 40
        Me.Label60.Text = "Scale"
        '
        'Label61
        '
        Me.Label61.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(236, 223)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(34, 13)
        Me.Label61.TabIndex = 41
        Me.Label61.Text = "Scale"
        '
        'Label62
        '
        Me.Label62.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(236, 274)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(34, 13)
        Me.Label62.TabIndex = 42
        Me.Label62.Text = "Scale"
        '
        'Label63
        '
        Me.Label63.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(236, 325)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(34, 13)
        Me.Label63.TabIndex = 43
        Me.Label63.Text = "Scale"
        '
        'Label64
        '
        Me.Label64.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(236, 376)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(34, 13)
        Me.Label64.TabIndex = 44
        Me.Label64.Text = "Scale"
        '
        'ntbChannel1FFTScale
        '
        Me.ntbChannel1FFTScale.AllowSpace = False
        Me.ntbChannel1FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1FFTScale.Location = New System.Drawing.Point(276, 15)
        Me.ntbChannel1FFTScale.Name = "ntbChannel1FFTScale"
        Me.ntbChannel1FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel1FFTScale.TabIndex = 3
        Me.ntbChannel1FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel2FFTScale
        '
        Me.ntbChannel2FFTScale.AllowSpace = False
        Me.ntbChannel2FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2FFTScale.Location = New System.Drawing.Point(276, 66)
        Me.ntbChannel2FFTScale.Name = "ntbChannel2FFTScale"
        Me.ntbChannel2FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel2FFTScale.TabIndex = 5
        Me.ntbChannel2FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3FFTScale
        '
        Me.ntbChannel3FFTScale.AllowSpace = False
        Me.ntbChannel3FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3FFTScale.Location = New System.Drawing.Point(276, 117)
        Me.ntbChannel3FFTScale.Name = "ntbChannel3FFTScale"
        Me.ntbChannel3FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel3FFTScale.TabIndex = 7
        Me.ntbChannel3FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4FFTScale
        '
        Me.ntbChannel4FFTScale.AllowSpace = False
        Me.ntbChannel4FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4FFTScale.Location = New System.Drawing.Point(276, 168)
        Me.ntbChannel4FFTScale.Name = "ntbChannel4FFTScale"
        Me.ntbChannel4FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel4FFTScale.TabIndex = 9
        Me.ntbChannel4FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5FFTScale
        '
        Me.ntbChannel5FFTScale.AllowSpace = False
        Me.ntbChannel5FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5FFTScale.Location = New System.Drawing.Point(276, 219)
        Me.ntbChannel5FFTScale.Name = "ntbChannel5FFTScale"
        Me.ntbChannel5FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel5FFTScale.TabIndex = 11
        Me.ntbChannel5FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6FFTScale
        '
        Me.ntbChannel6FFTScale.AllowSpace = False
        Me.ntbChannel6FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6FFTScale.Location = New System.Drawing.Point(276, 270)
        Me.ntbChannel6FFTScale.Name = "ntbChannel6FFTScale"
        Me.ntbChannel6FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel6FFTScale.TabIndex = 13
        Me.ntbChannel6FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7FFTScale
        '
        Me.ntbChannel7FFTScale.AllowSpace = False
        Me.ntbChannel7FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7FFTScale.Location = New System.Drawing.Point(276, 321)
        Me.ntbChannel7FFTScale.Name = "ntbChannel7FFTScale"
        Me.ntbChannel7FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel7FFTScale.TabIndex = 15
        Me.ntbChannel7FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8FFTScale
        '
        Me.ntbChannel8FFTScale.AllowSpace = False
        Me.ntbChannel8FFTScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8FFTScale.Location = New System.Drawing.Point(276, 372)
        Me.ntbChannel8FFTScale.Name = "ntbChannel8FFTScale"
        Me.ntbChannel8FFTScale.Size = New System.Drawing.Size(51, 20)
        Me.ntbChannel8FFTScale.TabIndex = 17
        Me.ntbChannel8FFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpIntegration
        '
        Me.tpIntegration.Controls.Add(Me.tlpIntegration)
        Me.tpIntegration.Location = New System.Drawing.Point(4, 22)
        Me.tpIntegration.Name = "tpIntegration"
        Me.tpIntegration.Size = New System.Drawing.Size(341, 470)
        Me.tpIntegration.TabIndex = 3
        Me.tpIntegration.Text = "Integration"
        Me.tpIntegration.UseVisualStyleBackColor = True
        '
        'tlpIntegration
        '
        Me.tlpIntegration.ColumnCount = 4
        Me.tlpIntegration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpIntegration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpIntegration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpIntegration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpIntegration.Controls.Add(Me.Label26, 0, 7)
        Me.tlpIntegration.Controls.Add(Me.Label9, 0, 0)
        Me.tlpIntegration.Controls.Add(Me.Label10, 2, 0)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel1IntFilter, 1, 0)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel1IntScale, 3, 0)
        Me.tlpIntegration.Controls.Add(Me.Label3, 0, 1)
        Me.tlpIntegration.Controls.Add(Me.Label4, 0, 2)
        Me.tlpIntegration.Controls.Add(Me.Label22, 0, 3)
        Me.tlpIntegration.Controls.Add(Me.Label23, 0, 4)
        Me.tlpIntegration.Controls.Add(Me.Label24, 0, 5)
        Me.tlpIntegration.Controls.Add(Me.Label25, 0, 6)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel2IntFilter, 1, 1)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel3IntFilter, 1, 2)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel4IntFilter, 1, 3)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel5IntFilter, 1, 4)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel6IntFilter, 1, 5)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel7IntFilter, 1, 6)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel8IntFilter, 1, 7)
        Me.tlpIntegration.Controls.Add(Me.Label27, 2, 1)
        Me.tlpIntegration.Controls.Add(Me.Label32, 2, 2)
        Me.tlpIntegration.Controls.Add(Me.Label33, 2, 3)
        Me.tlpIntegration.Controls.Add(Me.Label34, 2, 4)
        Me.tlpIntegration.Controls.Add(Me.Label35, 2, 5)
        Me.tlpIntegration.Controls.Add(Me.Label36, 2, 6)
        Me.tlpIntegration.Controls.Add(Me.Label37, 2, 7)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel2IntScale, 3, 1)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel3IntScale, 3, 2)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel4IntScale, 3, 3)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel5IntScale, 3, 4)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel6IntScale, 3, 5)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel7IntScale, 3, 6)
        Me.tlpIntegration.Controls.Add(Me.ntbChannel8IntScale, 3, 7)
        Me.tlpIntegration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpIntegration.Location = New System.Drawing.Point(0, 0)
        Me.tlpIntegration.Name = "tlpIntegration"
        Me.tlpIntegration.RowCount = 8
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpIntegration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpIntegration.Size = New System.Drawing.Size(341, 470)
        Me.tlpIntegration.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 431)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(122, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Channel 8 High Pass Hz"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Channel 1 High Pass Hz"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(206, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Scale"
        '
        'ntbChannel1IntFilter
        '
        Me.ntbChannel1IntFilter.AllowSpace = False
        Me.ntbChannel1IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1IntFilter.Location = New System.Drawing.Point(131, 19)
        Me.ntbChannel1IntFilter.Name = "ntbChannel1IntFilter"
        Me.ntbChannel1IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel1IntFilter.TabIndex = 1
        Me.ntbChannel1IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel1IntScale
        '
        Me.ntbChannel1IntScale.AllowSpace = False
        Me.ntbChannel1IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1IntScale.Location = New System.Drawing.Point(246, 19)
        Me.ntbChannel1IntScale.Name = "ntbChannel1IntScale"
        Me.ntbChannel1IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel1IntScale.TabIndex = 3
        Me.ntbChannel1IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Channel 2 High Pass Hz"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Channel 3 High Pass Hz"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 196)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(122, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Channel 4 High Pass Hz"
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 254)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(122, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Channel 5 High Pass Hz"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 312)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(122, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Channel 6 High Pass Hz"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 370)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(122, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Channel 7 High Pass Hz"
        '
        'ntbChannel2IntFilter
        '
        Me.ntbChannel2IntFilter.AllowSpace = False
        Me.ntbChannel2IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2IntFilter.Location = New System.Drawing.Point(131, 77)
        Me.ntbChannel2IntFilter.Name = "ntbChannel2IntFilter"
        Me.ntbChannel2IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel2IntFilter.TabIndex = 11
        Me.ntbChannel2IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3IntFilter
        '
        Me.ntbChannel3IntFilter.AllowSpace = False
        Me.ntbChannel3IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3IntFilter.Location = New System.Drawing.Point(131, 135)
        Me.ntbChannel3IntFilter.Name = "ntbChannel3IntFilter"
        Me.ntbChannel3IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel3IntFilter.TabIndex = 12
        Me.ntbChannel3IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4IntFilter
        '
        Me.ntbChannel4IntFilter.AllowSpace = False
        Me.ntbChannel4IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4IntFilter.Location = New System.Drawing.Point(131, 193)
        Me.ntbChannel4IntFilter.Name = "ntbChannel4IntFilter"
        Me.ntbChannel4IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel4IntFilter.TabIndex = 13
        Me.ntbChannel4IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5IntFilter
        '
        Me.ntbChannel5IntFilter.AllowSpace = False
        Me.ntbChannel5IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5IntFilter.Location = New System.Drawing.Point(131, 251)
        Me.ntbChannel5IntFilter.Name = "ntbChannel5IntFilter"
        Me.ntbChannel5IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel5IntFilter.TabIndex = 14
        Me.ntbChannel5IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6IntFilter
        '
        Me.ntbChannel6IntFilter.AllowSpace = False
        Me.ntbChannel6IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6IntFilter.Location = New System.Drawing.Point(131, 309)
        Me.ntbChannel6IntFilter.Name = "ntbChannel6IntFilter"
        Me.ntbChannel6IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel6IntFilter.TabIndex = 15
        Me.ntbChannel6IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7IntFilter
        '
        Me.ntbChannel7IntFilter.AllowSpace = False
        Me.ntbChannel7IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7IntFilter.Location = New System.Drawing.Point(131, 367)
        Me.ntbChannel7IntFilter.Name = "ntbChannel7IntFilter"
        Me.ntbChannel7IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel7IntFilter.TabIndex = 16
        Me.ntbChannel7IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8IntFilter
        '
        Me.ntbChannel8IntFilter.AllowSpace = False
        Me.ntbChannel8IntFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8IntFilter.Location = New System.Drawing.Point(131, 428)
        Me.ntbChannel8IntFilter.Name = "ntbChannel8IntFilter"
        Me.ntbChannel8IntFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbChannel8IntFilter.TabIndex = 17
        Me.ntbChannel8IntFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(206, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Scale"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(206, 138)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Scale"
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(206, 196)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(34, 13)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Scale"
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(206, 254)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(34, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Scale"
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(206, 312)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "Scale"
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(206, 370)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 13)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "Scale"
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(206, 431)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 13)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "Scale"
        '
        'ntbChannel2IntScale
        '
        Me.ntbChannel2IntScale.AllowSpace = False
        Me.ntbChannel2IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2IntScale.Location = New System.Drawing.Point(246, 77)
        Me.ntbChannel2IntScale.Name = "ntbChannel2IntScale"
        Me.ntbChannel2IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel2IntScale.TabIndex = 25
        Me.ntbChannel2IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3IntScale
        '
        Me.ntbChannel3IntScale.AllowSpace = False
        Me.ntbChannel3IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3IntScale.Location = New System.Drawing.Point(246, 135)
        Me.ntbChannel3IntScale.Name = "ntbChannel3IntScale"
        Me.ntbChannel3IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel3IntScale.TabIndex = 26
        Me.ntbChannel3IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4IntScale
        '
        Me.ntbChannel4IntScale.AllowSpace = False
        Me.ntbChannel4IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4IntScale.Location = New System.Drawing.Point(246, 193)
        Me.ntbChannel4IntScale.Name = "ntbChannel4IntScale"
        Me.ntbChannel4IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel4IntScale.TabIndex = 27
        Me.ntbChannel4IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5IntScale
        '
        Me.ntbChannel5IntScale.AllowSpace = False
        Me.ntbChannel5IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5IntScale.Location = New System.Drawing.Point(246, 251)
        Me.ntbChannel5IntScale.Name = "ntbChannel5IntScale"
        Me.ntbChannel5IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel5IntScale.TabIndex = 28
        Me.ntbChannel5IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6IntScale
        '
        Me.ntbChannel6IntScale.AllowSpace = False
        Me.ntbChannel6IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6IntScale.Location = New System.Drawing.Point(246, 309)
        Me.ntbChannel6IntScale.Name = "ntbChannel6IntScale"
        Me.ntbChannel6IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel6IntScale.TabIndex = 29
        Me.ntbChannel6IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7IntScale
        '
        Me.ntbChannel7IntScale.AllowSpace = False
        Me.ntbChannel7IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7IntScale.Location = New System.Drawing.Point(246, 367)
        Me.ntbChannel7IntScale.Name = "ntbChannel7IntScale"
        Me.ntbChannel7IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel7IntScale.TabIndex = 30
        Me.ntbChannel7IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8IntScale
        '
        Me.ntbChannel8IntScale.AllowSpace = False
        Me.ntbChannel8IntScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8IntScale.Location = New System.Drawing.Point(246, 428)
        Me.ntbChannel8IntScale.Name = "ntbChannel8IntScale"
        Me.ntbChannel8IntScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel8IntScale.TabIndex = 31
        Me.ntbChannel8IntScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpDifferentiation
        '
        Me.tpDifferentiation.Controls.Add(Me.tlpDifferentiation)
        Me.tpDifferentiation.Location = New System.Drawing.Point(4, 22)
        Me.tpDifferentiation.Name = "tpDifferentiation"
        Me.tpDifferentiation.Size = New System.Drawing.Size(341, 470)
        Me.tpDifferentiation.TabIndex = 4
        Me.tpDifferentiation.Text = "Differentiation"
        Me.tpDifferentiation.UseVisualStyleBackColor = True
        '
        'tlpDifferentiation
        '
        Me.tlpDifferentiation.ColumnCount = 2
        Me.tlpDifferentiation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDifferentiation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDifferentiation.Controls.Add(Me.Label52, 0, 7)
        Me.tlpDifferentiation.Controls.Add(Me.Label12, 0, 0)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel1DifScale, 1, 0)
        Me.tlpDifferentiation.Controls.Add(Me.Label46, 0, 1)
        Me.tlpDifferentiation.Controls.Add(Me.Label47, 0, 2)
        Me.tlpDifferentiation.Controls.Add(Me.Label48, 0, 3)
        Me.tlpDifferentiation.Controls.Add(Me.Label49, 0, 4)
        Me.tlpDifferentiation.Controls.Add(Me.Label50, 0, 5)
        Me.tlpDifferentiation.Controls.Add(Me.Label51, 0, 6)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel2DifScale, 1, 1)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel3DifScale, 1, 2)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel4DifScale, 1, 3)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel5DifScale, 1, 4)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel6DifScale, 1, 5)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel7DifScale, 1, 6)
        Me.tlpDifferentiation.Controls.Add(Me.ntbChannel8DifScale, 1, 7)
        Me.tlpDifferentiation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDifferentiation.Location = New System.Drawing.Point(0, 0)
        Me.tlpDifferentiation.Name = "tlpDifferentiation"
        Me.tlpDifferentiation.RowCount = 8
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpDifferentiation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpDifferentiation.Size = New System.Drawing.Size(341, 470)
        Me.tlpDifferentiation.TabIndex = 8
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 431)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(85, 13)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "Channel 8 Scale"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Channel 1 Scale"
        '
        'ntbChannel1DifScale
        '
        Me.ntbChannel1DifScale.AllowSpace = False
        Me.ntbChannel1DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1DifScale.Location = New System.Drawing.Point(94, 19)
        Me.ntbChannel1DifScale.Name = "ntbChannel1DifScale"
        Me.ntbChannel1DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel1DifScale.TabIndex = 3
        Me.ntbChannel1DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(85, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Channel 2 Scale"
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 138)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(85, 13)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "Channel 3 Scale"
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 196)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(85, 13)
        Me.Label48.TabIndex = 6
        Me.Label48.Text = "Channel 4 Scale"
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 254)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(85, 13)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Channel 5 Scale"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 312)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(85, 13)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Channel 6 Scale"
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 370)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(85, 13)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "Channel 7 Scale"
        '
        'ntbChannel2DifScale
        '
        Me.ntbChannel2DifScale.AllowSpace = False
        Me.ntbChannel2DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2DifScale.Location = New System.Drawing.Point(94, 77)
        Me.ntbChannel2DifScale.Name = "ntbChannel2DifScale"
        Me.ntbChannel2DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel2DifScale.TabIndex = 11
        Me.ntbChannel2DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3DifScale
        '
        Me.ntbChannel3DifScale.AllowSpace = False
        Me.ntbChannel3DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3DifScale.Location = New System.Drawing.Point(94, 135)
        Me.ntbChannel3DifScale.Name = "ntbChannel3DifScale"
        Me.ntbChannel3DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel3DifScale.TabIndex = 12
        Me.ntbChannel3DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4DifScale
        '
        Me.ntbChannel4DifScale.AllowSpace = False
        Me.ntbChannel4DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4DifScale.Location = New System.Drawing.Point(94, 193)
        Me.ntbChannel4DifScale.Name = "ntbChannel4DifScale"
        Me.ntbChannel4DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel4DifScale.TabIndex = 13
        Me.ntbChannel4DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5DifScale
        '
        Me.ntbChannel5DifScale.AllowSpace = False
        Me.ntbChannel5DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5DifScale.Location = New System.Drawing.Point(94, 251)
        Me.ntbChannel5DifScale.Name = "ntbChannel5DifScale"
        Me.ntbChannel5DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel5DifScale.TabIndex = 14
        Me.ntbChannel5DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6DifScale
        '
        Me.ntbChannel6DifScale.AllowSpace = False
        Me.ntbChannel6DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6DifScale.Location = New System.Drawing.Point(94, 309)
        Me.ntbChannel6DifScale.Name = "ntbChannel6DifScale"
        Me.ntbChannel6DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel6DifScale.TabIndex = 15
        Me.ntbChannel6DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7DifScale
        '
        Me.ntbChannel7DifScale.AllowSpace = False
        Me.ntbChannel7DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7DifScale.Location = New System.Drawing.Point(94, 367)
        Me.ntbChannel7DifScale.Name = "ntbChannel7DifScale"
        Me.ntbChannel7DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel7DifScale.TabIndex = 16
        Me.ntbChannel7DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8DifScale
        '
        Me.ntbChannel8DifScale.AllowSpace = False
        Me.ntbChannel8DifScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8DifScale.Location = New System.Drawing.Point(94, 428)
        Me.ntbChannel8DifScale.Name = "ntbChannel8DifScale"
        Me.ntbChannel8DifScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel8DifScale.TabIndex = 17
        Me.ntbChannel8DifScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpHistogram
        '
        Me.tpHistogram.Controls.Add(Me.tlpHistogram)
        Me.tpHistogram.Location = New System.Drawing.Point(4, 22)
        Me.tpHistogram.Name = "tpHistogram"
        Me.tpHistogram.Size = New System.Drawing.Size(341, 470)
        Me.tpHistogram.TabIndex = 10
        Me.tpHistogram.Text = "Histogram"
        Me.tpHistogram.UseVisualStyleBackColor = True
        '
        'tlpHistogram
        '
        Me.tlpHistogram.ColumnCount = 2
        Me.tlpHistogram.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHistogram.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHistogram.Controls.Add(Me.Label28, 0, 7)
        Me.tlpHistogram.Controls.Add(Me.Label29, 0, 0)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel1HstScale, 1, 0)
        Me.tlpHistogram.Controls.Add(Me.Label30, 0, 1)
        Me.tlpHistogram.Controls.Add(Me.Label31, 0, 2)
        Me.tlpHistogram.Controls.Add(Me.Label53, 0, 3)
        Me.tlpHistogram.Controls.Add(Me.Label54, 0, 4)
        Me.tlpHistogram.Controls.Add(Me.Label55, 0, 5)
        Me.tlpHistogram.Controls.Add(Me.Label56, 0, 6)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel2HstScale, 1, 1)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel3HstScale, 1, 2)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel4HstScale, 1, 3)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel5HstScale, 1, 4)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel6HstScale, 1, 5)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel7HstScale, 1, 6)
        Me.tlpHistogram.Controls.Add(Me.ntbChannel8HstScale, 1, 7)
        Me.tlpHistogram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHistogram.Location = New System.Drawing.Point(0, 0)
        Me.tlpHistogram.Name = "tlpHistogram"
        Me.tlpHistogram.RowCount = 8
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpHistogram.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpHistogram.Size = New System.Drawing.Size(341, 470)
        Me.tlpHistogram.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 431)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Channel 8 Scale"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Channel 1 Scale"
        '
        'ntbChannel1HstScale
        '
        Me.ntbChannel1HstScale.AllowSpace = False
        Me.ntbChannel1HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1HstScale.Location = New System.Drawing.Point(94, 19)
        Me.ntbChannel1HstScale.Name = "ntbChannel1HstScale"
        Me.ntbChannel1HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel1HstScale.TabIndex = 3
        Me.ntbChannel1HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(85, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Channel 2 Scale"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 138)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(85, 13)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Channel 3 Scale"
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 196)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(85, 13)
        Me.Label53.TabIndex = 6
        Me.Label53.Text = "Channel 4 Scale"
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 254)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(85, 13)
        Me.Label54.TabIndex = 7
        Me.Label54.Text = "Channel 5 Scale"
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(3, 312)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(85, 13)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "Channel 6 Scale"
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 370)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(85, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Channel 7 Scale"
        '
        'ntbChannel2HstScale
        '
        Me.ntbChannel2HstScale.AllowSpace = False
        Me.ntbChannel2HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2HstScale.Location = New System.Drawing.Point(94, 77)
        Me.ntbChannel2HstScale.Name = "ntbChannel2HstScale"
        Me.ntbChannel2HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel2HstScale.TabIndex = 11
        Me.ntbChannel2HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3HstScale
        '
        Me.ntbChannel3HstScale.AllowSpace = False
        Me.ntbChannel3HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3HstScale.Location = New System.Drawing.Point(94, 135)
        Me.ntbChannel3HstScale.Name = "ntbChannel3HstScale"
        Me.ntbChannel3HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel3HstScale.TabIndex = 12
        Me.ntbChannel3HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4HstScale
        '
        Me.ntbChannel4HstScale.AllowSpace = False
        Me.ntbChannel4HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4HstScale.Location = New System.Drawing.Point(94, 193)
        Me.ntbChannel4HstScale.Name = "ntbChannel4HstScale"
        Me.ntbChannel4HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel4HstScale.TabIndex = 13
        Me.ntbChannel4HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5HstScale
        '
        Me.ntbChannel5HstScale.AllowSpace = False
        Me.ntbChannel5HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5HstScale.Location = New System.Drawing.Point(94, 251)
        Me.ntbChannel5HstScale.Name = "ntbChannel5HstScale"
        Me.ntbChannel5HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel5HstScale.TabIndex = 14
        Me.ntbChannel5HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6HstScale
        '
        Me.ntbChannel6HstScale.AllowSpace = False
        Me.ntbChannel6HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6HstScale.Location = New System.Drawing.Point(94, 309)
        Me.ntbChannel6HstScale.Name = "ntbChannel6HstScale"
        Me.ntbChannel6HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel6HstScale.TabIndex = 15
        Me.ntbChannel6HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7HstScale
        '
        Me.ntbChannel7HstScale.AllowSpace = False
        Me.ntbChannel7HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7HstScale.Location = New System.Drawing.Point(94, 367)
        Me.ntbChannel7HstScale.Name = "ntbChannel7HstScale"
        Me.ntbChannel7HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel7HstScale.TabIndex = 16
        Me.ntbChannel7HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8HstScale
        '
        Me.ntbChannel8HstScale.AllowSpace = False
        Me.ntbChannel8HstScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8HstScale.Location = New System.Drawing.Point(94, 428)
        Me.ntbChannel8HstScale.Name = "ntbChannel8HstScale"
        Me.ntbChannel8HstScale.Size = New System.Drawing.Size(60, 20)
        Me.ntbChannel8HstScale.TabIndex = 17
        Me.ntbChannel8HstScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AdvancedAnalysisParameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(349, 540)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvancedAnalysisParameters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Analysis Parameters"
        Me.TabControl1.ResumeLayout(False)
        Me.tpStandard.ResumeLayout(False)
        Me.tlpStandard.ResumeLayout(False)
        Me.tlpStandard.PerformLayout()
        Me.tpFFT.ResumeLayout(False)
        Me.tlpFFT.ResumeLayout(False)
        Me.tlpFFT.PerformLayout()
        Me.tpIntegration.ResumeLayout(False)
        Me.tlpIntegration.ResumeLayout(False)
        Me.tlpIntegration.PerformLayout()
        Me.tpDifferentiation.ResumeLayout(False)
        Me.tlpDifferentiation.ResumeLayout(False)
        Me.tlpDifferentiation.PerformLayout()
        Me.tpHistogram.ResumeLayout(False)
        Me.tlpHistogram.ResumeLayout(False)
        Me.tlpHistogram.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
