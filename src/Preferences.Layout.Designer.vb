Partial Class Preferences
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.tlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.ntbTimePrecision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.ntbAcousticPrecision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblSeismicUnits = New System.Windows.Forms.Label()
        Me.lblAcousticUnits = New System.Windows.Forms.Label()
        Me.panelAcousticUnits = New System.Windows.Forms.Panel()
        Me.rbLinear = New System.Windows.Forms.RadioButton()
        Me.rbdB = New System.Windows.Forms.RadioButton()
        Me.panelSeismic = New System.Windows.Forms.Panel()
        Me.rbMMPS = New System.Windows.Forms.RadioButton()
        Me.rbIPS = New System.Windows.Forms.RadioButton()
        Me.lblImageResolution = New System.Windows.Forms.Label()
        Me.lblFFTRange = New System.Windows.Forms.Label()
        Me.panelFFTRange = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ntbSeismicFFTTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ntbSeismicFFTFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ntbAcousticFFTTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblFFTTo = New System.Windows.Forms.Label()
        Me.ntbAcousticFFTFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblCurvesRange = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ntbCurvesTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblCurvesTo = New System.Windows.Forms.Label()
        Me.ntbCurvesFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblCalDate = New System.Windows.Forms.Label()
        Me.cbLastCalDate = New System.Windows.Forms.CheckBox()
        Me.ntbResolution = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblDisplacement = New System.Windows.Forms.Label()
        Me.panelDisplacement = New System.Windows.Forms.Panel()
        Me.cbIncludePretrigger = New System.Windows.Forms.CheckBox()
        Me.cbIncludeDisplacement = New System.Windows.Forms.CheckBox()
        Me.lblTimeFormat = New System.Windows.Forms.Label()
        Me.panelTime = New System.Windows.Forms.Panel()
        Me.rbAMPM = New System.Windows.Forms.RadioButton()
        Me.rb24Hour = New System.Windows.Forms.RadioButton()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.ntbSeismicPrecision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lbChannelOrder = New System.Windows.Forms.ListBox()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbDDMMSS = New System.Windows.Forms.RadioButton()
        Me.rbDDMM = New System.Windows.Forms.RadioButton()
        Me.rbDD = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbG = New System.Windows.Forms.CheckBox()
        Me.tpGraphing = New System.Windows.Forms.TabPage()
        Me.tlpGraphing = New System.Windows.Forms.TableLayoutPanel()
        Me.cbShowCalValue = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ntbManualSeismicScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbAutoSeismicScaling = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ntbMinSeismicScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cbAutoAcousticScaling = New System.Windows.Forms.CheckBox()
        Me.ntbManualAcousticScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.ntbMinAcousticScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cbShowGridLines = New System.Windows.Forms.CheckBox()
        Me.cbShowGridLabels = New System.Windows.Forms.CheckBox()
        Me.cbShowTimeMarks = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ntbNumTimeMarks = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cbShowHstTimeMarks = New System.Windows.Forms.CheckBox()
        Me.cbAutoHstTimeMarks = New System.Windows.Forms.CheckBox()
        Me.lbHITimeMarks = New System.Windows.Forms.ListBox()
        Me.tpHeadings = New System.Windows.Forms.TabPage()
        Me.btnAddUpdateHeading = New System.Windows.Forms.Button()
        Me.tlpHeadings = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbHeadingCode = New System.Windows.Forms.TextBox()
        Me.tbHeading = New System.Windows.Forms.TextBox()
        Me.btnModifyHeading = New System.Windows.Forms.Button()
        Me.btnAddHeading = New System.Windows.Forms.Button()
        Me.dgvHeadings = New System.Windows.Forms.DataGridView()
        Me.tsHeadings = New System.Windows.Forms.ToolStrip()
        Me.tsbImportHeadings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslHeadingsPath = New System.Windows.Forms.ToolStripLabel()
        Me.tstbHeadingsPath = New System.Windows.Forms.ToolStripTextBox()
        Me.tpCurves = New System.Windows.Forms.TabPage()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnCurveReset = New System.Windows.Forms.Button()
        Me.btnCurveAdd = New System.Windows.Forms.Button()
        Me.btnCurveModify = New System.Windows.Forms.Button()
        Me.btnCurveDelete = New System.Windows.Forms.Button()
        Me.cbCurvesOnOneChart = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pbCurve = New System.Windows.Forms.PictureBox()
        Me.dgvCurves = New System.Windows.Forms.DataGridView()
        Me.ntbCurvesMinimum = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpRemote = New System.Windows.Forms.TabPage()
        Me.btnAddUpdateRemote = New System.Windows.Forms.Button()
        Me.tlpRemote = New System.Windows.Forms.TableLayoutPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tbRemoteCode = New System.Windows.Forms.TextBox()
        Me.tbIP_DNS = New System.Windows.Forms.TextBox()
        Me.ntbPort = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.btnModifyRemote = New System.Windows.Forms.Button()
        Me.btnAddRemote = New System.Windows.Forms.Button()
        Me.dgvRemote = New System.Windows.Forms.DataGridView()
        Me.tsRemote = New System.Windows.Forms.ToolStrip()
        Me.tsbImportRemote = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslRemotePath = New System.Windows.Forms.ToolStripLabel()
        Me.tstbRemotePath = New System.Windows.Forms.ToolStripTextBox()
        Me.tpColors = New System.Windows.Forms.TabPage()
        Me.tlpHIColor = New System.Windows.Forms.TableLayoutPanel()
        Me.tbHIColorVS = New System.Windows.Forms.TextBox()
        Me.tbHIColorAcoustic2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tbHIColorTransverse = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.tbHIColorVertical = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tbHIColorRadial = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.tbHIColorAcoustic = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.tbHIColorRadial2 = New System.Windows.Forms.TextBox()
        Me.tbHIColorVertical2 = New System.Windows.Forms.TextBox()
        Me.tbHIColorTransverse2 = New System.Windows.Forms.TextBox()
        Me.tbHIColorVS2 = New System.Windows.Forms.TextBox()
        Me.tlpWFColor = New System.Windows.Forms.TableLayoutPanel()
        Me.tbWFColorAcoustic2 = New System.Windows.Forms.TextBox()
        Me.tbWFColorVS = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbWFVS = New System.Windows.Forms.Label()
        Me.lblWFA = New System.Windows.Forms.Label()
        Me.tbWFColorTransverse = New System.Windows.Forms.TextBox()
        Me.tbWFColorAcoustic = New System.Windows.Forms.TextBox()
        Me.lbWFT = New System.Windows.Forms.Label()
        Me.lblWFR = New System.Windows.Forms.Label()
        Me.tbWFColorVertical = New System.Windows.Forms.TextBox()
        Me.tbWFColorRadial = New System.Windows.Forms.TextBox()
        Me.lbWFV = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.tbWFColorRadial2 = New System.Windows.Forms.TextBox()
        Me.tbWFColorVertical2 = New System.Windows.Forms.TextBox()
        Me.tbWFColorTransverse2 = New System.Windows.Forms.TextBox()
        Me.tbWFColorVS2 = New System.Windows.Forms.TextBox()
        Me.gbReview = New System.Windows.Forms.GroupBox()
        Me.tbRRColorBad = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbRRColorTests = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbRRColorNormal = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gbBargraph = New System.Windows.Forms.GroupBox()
        Me.tbBGColorVS = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbBGColorPPV = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbBGColorAcoustic = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tpLogo = New System.Windows.Forms.TabPage()
        Me.rbLogoUnitsCm = New System.Windows.Forms.RadioButton()
        Me.rbLogoUnitsIn = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnLogoPreview = New System.Windows.Forms.Button()
        Me.gbLogoPosition = New System.Windows.Forms.GroupBox()
        Me.ntbLogoCustomY = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbLogoCustomX = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblLogoPositionY = New System.Windows.Forms.Label()
        Me.lblLogoPositionX = New System.Windows.Forms.Label()
        Me.rbLogoCustom = New System.Windows.Forms.RadioButton()
        Me.rbLogoBottomRight = New System.Windows.Forms.RadioButton()
        Me.rbLogoBottomCenter = New System.Windows.Forms.RadioButton()
        Me.rbLogoBottomLeft = New System.Windows.Forms.RadioButton()
        Me.rbLogoTopRight = New System.Windows.Forms.RadioButton()
        Me.rbLogoTopCenter = New System.Windows.Forms.RadioButton()
        Me.rbLogoTopLeft = New System.Windows.Forms.RadioButton()
        Me.btnLogoSizeApply = New System.Windows.Forms.Button()
        Me.lblLogoHeight = New System.Windows.Forms.Label()
        Me.lblLogoWidth = New System.Windows.Forms.Label()
        Me.cbUseLogo = New System.Windows.Forms.CheckBox()
        Me.btnBrowseLogo = New System.Windows.Forms.Button()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.ntbLogoHeight = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbLogoWidth = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpAdvanced = New System.Windows.Forms.TabPage()
        Me.cbAdvancedInactive = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.btnAdvancedDelete = New System.Windows.Forms.Button()
        Me.btnAdvancedUpload = New System.Windows.Forms.Button()
        Me.btnAdvancedValidate = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tlpAdvanced = New System.Windows.Forms.TableLayoutPanel()
        Me.pbChannel8Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel7Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel6Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel5Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel4Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel3Color = New System.Windows.Forms.PictureBox()
        Me.pbChannel2Color = New System.Windows.Forms.PictureBox()
        Me.ntbChannel8Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel3Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel2Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tbChannel8Units = New System.Windows.Forms.TextBox()
        Me.tbChannel7Units = New System.Windows.Forms.TextBox()
        Me.tbChannel6Units = New System.Windows.Forms.TextBox()
        Me.tbChannel5Units = New System.Windows.Forms.TextBox()
        Me.tbChannel4Units = New System.Windows.Forms.TextBox()
        Me.tbChannel3Units = New System.Windows.Forms.TextBox()
        Me.tbChannel2Units = New System.Windows.Forms.TextBox()
        Me.ntbChannel2Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tbChannel8Description = New System.Windows.Forms.TextBox()
        Me.tbChannel8Label = New System.Windows.Forms.TextBox()
        Me.tbChannel8Name = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tbChannel7Description = New System.Windows.Forms.TextBox()
        Me.tbChannel7Label = New System.Windows.Forms.TextBox()
        Me.tbChannel7Name = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.tbChannel6Description = New System.Windows.Forms.TextBox()
        Me.tbChannel6Label = New System.Windows.Forms.TextBox()
        Me.tbChannel6Name = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tbChannel5Description = New System.Windows.Forms.TextBox()
        Me.tbChannel5Label = New System.Windows.Forms.TextBox()
        Me.tbChannel5Name = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tbChannel4Description = New System.Windows.Forms.TextBox()
        Me.tbChannel4Label = New System.Windows.Forms.TextBox()
        Me.tbChannel4Name = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbChannel3Description = New System.Windows.Forms.TextBox()
        Me.tbChannel3Label = New System.Windows.Forms.TextBox()
        Me.tbChannel3Name = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tbChannel2Description = New System.Windows.Forms.TextBox()
        Me.tbChannel2Label = New System.Windows.Forms.TextBox()
        Me.tbChannel2Name = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbChannel1Name = New System.Windows.Forms.TextBox()
        Me.tbChannel1Label = New System.Windows.Forms.TextBox()
        Me.tbChannel1Description = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.ntbChannel1Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.tbChannel1Units = New System.Windows.Forms.TextBox()
        Me.ntbChannel3Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel4Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel5Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel6Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel7Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbChannel8Range = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.ntbChannel1Precision = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.pbChannel1Color = New System.Windows.Forms.PictureBox()
        Me.ntbAdvancedSN = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpCDC = New System.Windows.Forms.TabPage()
        Me.tlpCDC = New System.Windows.Forms.TableLayoutPanel()
        Me.tbCDCPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCDCUserName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbCDCDatabaseName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.tbCDCServerURL = New System.Windows.Forms.TextBox()
        Me.btnCDCTest = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tlpGeneral.SuspendLayout()
        Me.panelAcousticUnits.SuspendLayout()
        Me.panelSeismic.SuspendLayout()
        Me.panelFFTRange.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelDisplacement.SuspendLayout()
        Me.panelTime.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tpGraphing.SuspendLayout()
        Me.tlpGraphing.SuspendLayout()
        Me.tpHeadings.SuspendLayout()
        Me.tlpHeadings.SuspendLayout()
        CType(Me.dgvHeadings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsHeadings.SuspendLayout()
        Me.tpCurves.SuspendLayout()
        CType(Me.pbCurve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCurves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRemote.SuspendLayout()
        Me.tlpRemote.SuspendLayout()
        CType(Me.dgvRemote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsRemote.SuspendLayout()
        Me.tpColors.SuspendLayout()
        Me.tlpHIColor.SuspendLayout()
        Me.tlpWFColor.SuspendLayout()
        Me.gbReview.SuspendLayout()
        Me.gbBargraph.SuspendLayout()
        Me.tpLogo.SuspendLayout()
        Me.gbLogoPosition.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAdvanced.SuspendLayout()
        Me.tlpAdvanced.SuspendLayout()
        CType(Me.pbChannel8Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel7Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel6Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel5Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel4Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel3Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel2Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChannel1Color, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCDC.SuspendLayout()
        Me.tlpCDC.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(727, 515)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(807, 515)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpGeneral)
        Me.TabControl1.Controls.Add(Me.tpGraphing)
        Me.TabControl1.Controls.Add(Me.tpHeadings)
        Me.TabControl1.Controls.Add(Me.tpCurves)
        Me.TabControl1.Controls.Add(Me.tpRemote)
        Me.TabControl1.Controls.Add(Me.tpColors)
        Me.TabControl1.Controls.Add(Me.tpLogo)
        Me.TabControl1.Controls.Add(Me.tpAdvanced)
        Me.TabControl1.Controls.Add(Me.tpCDC)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(896, 496)
        Me.TabControl1.TabIndex = 1
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.tlpGeneral)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(888, 470)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'tlpGeneral
        '
        Me.tlpGeneral.ColumnCount = 4
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 340.0!))
        Me.tlpGeneral.Controls.Add(Me.ntbTimePrecision, 3, 2)
        Me.tlpGeneral.Controls.Add(Me.Label65, 2, 2)
        Me.tlpGeneral.Controls.Add(Me.ntbAcousticPrecision, 3, 1)
        Me.tlpGeneral.Controls.Add(Me.lblSeismicUnits, 0, 0)
        Me.tlpGeneral.Controls.Add(Me.lblAcousticUnits, 0, 1)
        Me.tlpGeneral.Controls.Add(Me.panelAcousticUnits, 1, 1)
        Me.tlpGeneral.Controls.Add(Me.panelSeismic, 1, 0)
        Me.tlpGeneral.Controls.Add(Me.lblImageResolution, 0, 2)
        Me.tlpGeneral.Controls.Add(Me.lblFFTRange, 0, 3)
        Me.tlpGeneral.Controls.Add(Me.panelFFTRange, 1, 3)
        Me.tlpGeneral.Controls.Add(Me.lblCurvesRange, 0, 4)
        Me.tlpGeneral.Controls.Add(Me.Panel1, 1, 4)
        Me.tlpGeneral.Controls.Add(Me.lblCalDate, 0, 5)
        Me.tlpGeneral.Controls.Add(Me.cbLastCalDate, 1, 5)
        Me.tlpGeneral.Controls.Add(Me.ntbResolution, 1, 2)
        Me.tlpGeneral.Controls.Add(Me.lblDisplacement, 0, 6)
        Me.tlpGeneral.Controls.Add(Me.panelDisplacement, 1, 6)
        Me.tlpGeneral.Controls.Add(Me.lblTimeFormat, 0, 7)
        Me.tlpGeneral.Controls.Add(Me.panelTime, 1, 7)
        Me.tlpGeneral.Controls.Add(Me.Label63, 2, 0)
        Me.tlpGeneral.Controls.Add(Me.ntbSeismicPrecision, 3, 0)
        Me.tlpGeneral.Controls.Add(Me.Label64, 2, 1)
        Me.tlpGeneral.Controls.Add(Me.Label69, 2, 3)
        Me.tlpGeneral.Controls.Add(Me.lbChannelOrder, 2, 4)
        Me.tlpGeneral.Controls.Add(Me.btnUp, 3, 5)
        Me.tlpGeneral.Controls.Add(Me.btnDown, 3, 6)
        Me.tlpGeneral.Controls.Add(Me.Label4, 2, 7)
        Me.tlpGeneral.Controls.Add(Me.Panel2, 3, 7)
        Me.tlpGeneral.Controls.Add(Me.Label5, 0, 8)
        Me.tlpGeneral.Controls.Add(Me.cbG, 1, 8)
        Me.tlpGeneral.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpGeneral.Location = New System.Drawing.Point(3, 3)
        Me.tlpGeneral.Name = "tlpGeneral"
        Me.tlpGeneral.RowCount = 10
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpGeneral.Size = New System.Drawing.Size(882, 461)
        Me.tlpGeneral.TabIndex = 0
        '
        'ntbTimePrecision
        '
        Me.ntbTimePrecision.AllowSpace = False
        Me.ntbTimePrecision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbTimePrecision.Location = New System.Drawing.Point(545, 90)
        Me.ntbTimePrecision.MaxLength = 1
        Me.ntbTimePrecision.Name = "ntbTimePrecision"
        Me.ntbTimePrecision.Size = New System.Drawing.Size(19, 20)
        Me.ntbTimePrecision.TabIndex = 25
        '
        'Label65
        '
        Me.Label65.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(380, 93)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(109, 13)
        Me.Label65.TabIndex = 24
        Me.Label65.Text = "Time Precision (digits)"
        '
        'ntbAcousticPrecision
        '
        Me.ntbAcousticPrecision.AllowSpace = False
        Me.ntbAcousticPrecision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbAcousticPrecision.Location = New System.Drawing.Point(545, 50)
        Me.ntbAcousticPrecision.MaxLength = 1
        Me.ntbAcousticPrecision.Name = "ntbAcousticPrecision"
        Me.ntbAcousticPrecision.Size = New System.Drawing.Size(19, 20)
        Me.ntbAcousticPrecision.TabIndex = 23
        '
        'lblSeismicUnits
        '
        Me.lblSeismicUnits.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSeismicUnits.AutoSize = True
        Me.lblSeismicUnits.Location = New System.Drawing.Point(3, 13)
        Me.lblSeismicUnits.Name = "lblSeismicUnits"
        Me.lblSeismicUnits.Size = New System.Drawing.Size(70, 13)
        Me.lblSeismicUnits.TabIndex = 3
        Me.lblSeismicUnits.Text = "Seismic Units"
        '
        'lblAcousticUnits
        '
        Me.lblAcousticUnits.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAcousticUnits.AutoSize = True
        Me.lblAcousticUnits.Location = New System.Drawing.Point(3, 53)
        Me.lblAcousticUnits.Name = "lblAcousticUnits"
        Me.lblAcousticUnits.Size = New System.Drawing.Size(75, 13)
        Me.lblAcousticUnits.TabIndex = 5
        Me.lblAcousticUnits.Text = "Acoustic Units"
        '
        'panelAcousticUnits
        '
        Me.panelAcousticUnits.Controls.Add(Me.rbLinear)
        Me.panelAcousticUnits.Controls.Add(Me.rbdB)
        Me.panelAcousticUnits.Location = New System.Drawing.Point(174, 43)
        Me.panelAcousticUnits.Name = "panelAcousticUnits"
        Me.panelAcousticUnits.Size = New System.Drawing.Size(200, 34)
        Me.panelAcousticUnits.TabIndex = 6
        '
        'rbLinear
        '
        Me.rbLinear.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbLinear.AutoSize = True
        Me.rbLinear.Location = New System.Drawing.Point(114, 8)
        Me.rbLinear.Name = "rbLinear"
        Me.rbLinear.Size = New System.Drawing.Size(54, 17)
        Me.rbLinear.TabIndex = 1
        Me.rbLinear.Text = "Linear"
        Me.rbLinear.UseVisualStyleBackColor = True
        '
        'rbdB
        '
        Me.rbdB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbdB.AutoSize = True
        Me.rbdB.Checked = True
        Me.rbdB.Location = New System.Drawing.Point(0, 8)
        Me.rbdB.Name = "rbdB"
        Me.rbdB.Size = New System.Drawing.Size(88, 17)
        Me.rbdB.TabIndex = 0
        Me.rbdB.TabStop = True
        Me.rbdB.Text = "Decibels (dB)"
        Me.rbdB.UseVisualStyleBackColor = True
        '
        'panelSeismic
        '
        Me.panelSeismic.Controls.Add(Me.rbMMPS)
        Me.panelSeismic.Controls.Add(Me.rbIPS)
        Me.panelSeismic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSeismic.Location = New System.Drawing.Point(174, 3)
        Me.panelSeismic.Name = "panelSeismic"
        Me.panelSeismic.Size = New System.Drawing.Size(200, 34)
        Me.panelSeismic.TabIndex = 4
        '
        'rbMMPS
        '
        Me.rbMMPS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbMMPS.AutoSize = True
        Me.rbMMPS.Location = New System.Drawing.Point(59, 8)
        Me.rbMMPS.Name = "rbMMPS"
        Me.rbMMPS.Size = New System.Drawing.Size(51, 17)
        Me.rbMMPS.TabIndex = 1
        Me.rbMMPS.Text = "mm/s"
        Me.rbMMPS.UseVisualStyleBackColor = True
        '
        'rbIPS
        '
        Me.rbIPS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbIPS.AutoSize = True
        Me.rbIPS.Checked = True
        Me.rbIPS.Location = New System.Drawing.Point(0, 8)
        Me.rbIPS.Name = "rbIPS"
        Me.rbIPS.Size = New System.Drawing.Size(43, 17)
        Me.rbIPS.TabIndex = 0
        Me.rbIPS.TabStop = True
        Me.rbIPS.Text = "in/s"
        Me.rbIPS.UseVisualStyleBackColor = True
        '
        'lblImageResolution
        '
        Me.lblImageResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblImageResolution.AutoSize = True
        Me.lblImageResolution.Location = New System.Drawing.Point(3, 93)
        Me.lblImageResolution.Name = "lblImageResolution"
        Me.lblImageResolution.Size = New System.Drawing.Size(89, 13)
        Me.lblImageResolution.TabIndex = 7
        Me.lblImageResolution.Text = "Image Resolution"
        '
        'lblFFTRange
        '
        Me.lblFFTRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFFTRange.AutoSize = True
        Me.lblFFTRange.Location = New System.Drawing.Point(3, 148)
        Me.lblFFTRange.Name = "lblFFTRange"
        Me.lblFFTRange.Size = New System.Drawing.Size(151, 13)
        Me.lblFFTRange.TabIndex = 9
        Me.lblFFTRange.Text = "Default FFT Frequency Range"
        '
        'panelFFTRange
        '
        Me.panelFFTRange.Controls.Add(Me.Label22)
        Me.panelFFTRange.Controls.Add(Me.Label23)
        Me.panelFFTRange.Controls.Add(Me.ntbSeismicFFTTo)
        Me.panelFFTRange.Controls.Add(Me.Label24)
        Me.panelFFTRange.Controls.Add(Me.ntbSeismicFFTFrom)
        Me.panelFFTRange.Controls.Add(Me.Label16)
        Me.panelFFTRange.Controls.Add(Me.Label1)
        Me.panelFFTRange.Controls.Add(Me.ntbAcousticFFTTo)
        Me.panelFFTRange.Controls.Add(Me.lblFFTTo)
        Me.panelFFTRange.Controls.Add(Me.ntbAcousticFFTFrom)
        Me.panelFFTRange.Location = New System.Drawing.Point(174, 123)
        Me.panelFFTRange.Name = "panelFFTRange"
        Me.panelFFTRange.Size = New System.Drawing.Size(200, 63)
        Me.panelFFTRange.TabIndex = 11
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Seismic"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(169, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "Hz"
        '
        'ntbSeismicFFTTo
        '
        Me.ntbSeismicFFTTo.AllowSpace = False
        Me.ntbSeismicFFTTo.Location = New System.Drawing.Point(130, 33)
        Me.ntbSeismicFFTTo.MaxLength = 5
        Me.ntbSeismicFFTTo.Name = "ntbSeismicFFTTo"
        Me.ntbSeismicFFTTo.Size = New System.Drawing.Size(38, 20)
        Me.ntbSeismicFFTTo.TabIndex = 7
        Me.ntbSeismicFFTTo.Text = "100"
        Me.ntbSeismicFFTTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(104, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "To"
        '
        'ntbSeismicFFTFrom
        '
        Me.ntbSeismicFFTFrom.AllowSpace = False
        Me.ntbSeismicFFTFrom.Location = New System.Drawing.Point(65, 33)
        Me.ntbSeismicFFTFrom.MaxLength = 3
        Me.ntbSeismicFFTFrom.Name = "ntbSeismicFFTFrom"
        Me.ntbSeismicFFTFrom.Size = New System.Drawing.Size(31, 20)
        Me.ntbSeismicFFTFrom.TabIndex = 5
        Me.ntbSeismicFFTFrom.Text = "1"
        Me.ntbSeismicFFTFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Acoustic"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(169, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Hz"
        '
        'ntbAcousticFFTTo
        '
        Me.ntbAcousticFFTTo.AllowSpace = False
        Me.ntbAcousticFFTTo.Location = New System.Drawing.Point(130, 7)
        Me.ntbAcousticFFTTo.MaxLength = 5
        Me.ntbAcousticFFTTo.Name = "ntbAcousticFFTTo"
        Me.ntbAcousticFFTTo.Size = New System.Drawing.Size(38, 20)
        Me.ntbAcousticFFTTo.TabIndex = 2
        Me.ntbAcousticFFTTo.Text = "100"
        Me.ntbAcousticFFTTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFFTTo
        '
        Me.lblFFTTo.AutoSize = True
        Me.lblFFTTo.Location = New System.Drawing.Point(104, 10)
        Me.lblFFTTo.Name = "lblFFTTo"
        Me.lblFFTTo.Size = New System.Drawing.Size(20, 13)
        Me.lblFFTTo.TabIndex = 1
        Me.lblFFTTo.Text = "To"
        '
        'ntbAcousticFFTFrom
        '
        Me.ntbAcousticFFTFrom.AllowSpace = False
        Me.ntbAcousticFFTFrom.Location = New System.Drawing.Point(65, 7)
        Me.ntbAcousticFFTFrom.MaxLength = 3
        Me.ntbAcousticFFTFrom.Name = "ntbAcousticFFTFrom"
        Me.ntbAcousticFFTFrom.Size = New System.Drawing.Size(31, 20)
        Me.ntbAcousticFFTFrom.TabIndex = 0
        Me.ntbAcousticFFTFrom.Text = "1"
        Me.ntbAcousticFFTFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurvesRange
        '
        Me.lblCurvesRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCurvesRange.AutoSize = True
        Me.lblCurvesRange.Location = New System.Drawing.Point(3, 202)
        Me.lblCurvesRange.Name = "lblCurvesRange"
        Me.lblCurvesRange.Size = New System.Drawing.Size(165, 13)
        Me.lblCurvesRange.TabIndex = 12
        Me.lblCurvesRange.Text = "Default Curves Frequency Range"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ntbCurvesTo)
        Me.Panel1.Controls.Add(Me.lblCurvesTo)
        Me.Panel1.Controls.Add(Me.ntbCurvesFrom)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(174, 192)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 34)
        Me.Panel1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hz"
        '
        'ntbCurvesTo
        '
        Me.ntbCurvesTo.AllowSpace = False
        Me.ntbCurvesTo.Location = New System.Drawing.Point(65, 7)
        Me.ntbCurvesTo.MaxLength = 5
        Me.ntbCurvesTo.Name = "ntbCurvesTo"
        Me.ntbCurvesTo.Size = New System.Drawing.Size(38, 20)
        Me.ntbCurvesTo.TabIndex = 2
        Me.ntbCurvesTo.Text = "100"
        Me.ntbCurvesTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurvesTo
        '
        Me.lblCurvesTo.AutoSize = True
        Me.lblCurvesTo.Location = New System.Drawing.Point(39, 10)
        Me.lblCurvesTo.Name = "lblCurvesTo"
        Me.lblCurvesTo.Size = New System.Drawing.Size(20, 13)
        Me.lblCurvesTo.TabIndex = 1
        Me.lblCurvesTo.Text = "To"
        '
        'ntbCurvesFrom
        '
        Me.ntbCurvesFrom.AllowSpace = False
        Me.ntbCurvesFrom.Location = New System.Drawing.Point(0, 7)
        Me.ntbCurvesFrom.MaxLength = 3
        Me.ntbCurvesFrom.Name = "ntbCurvesFrom"
        Me.ntbCurvesFrom.Size = New System.Drawing.Size(31, 20)
        Me.ntbCurvesFrom.TabIndex = 0
        Me.ntbCurvesFrom.Text = "1"
        Me.ntbCurvesFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCalDate
        '
        Me.lblCalDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCalDate.AutoSize = True
        Me.lblCalDate.Location = New System.Drawing.Point(3, 242)
        Me.lblCalDate.Name = "lblCalDate"
        Me.lblCalDate.Size = New System.Drawing.Size(105, 13)
        Me.lblCalDate.TabIndex = 14
        Me.lblCalDate.Text = "Last Calibration Date"
        '
        'cbLastCalDate
        '
        Me.cbLastCalDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbLastCalDate.AutoSize = True
        Me.cbLastCalDate.Checked = True
        Me.cbLastCalDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLastCalDate.Location = New System.Drawing.Point(174, 240)
        Me.cbLastCalDate.Name = "cbLastCalDate"
        Me.cbLastCalDate.Size = New System.Drawing.Size(159, 17)
        Me.cbLastCalDate.TabIndex = 15
        Me.cbLastCalDate.Text = "Use on Reports (if available)"
        Me.cbLastCalDate.UseVisualStyleBackColor = True
        '
        'ntbResolution
        '
        Me.ntbResolution.AllowSpace = False
        Me.ntbResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbResolution.Location = New System.Drawing.Point(174, 90)
        Me.ntbResolution.MaxLength = 3
        Me.ntbResolution.Name = "ntbResolution"
        Me.ntbResolution.Size = New System.Drawing.Size(31, 20)
        Me.ntbResolution.TabIndex = 8
        Me.ntbResolution.Text = "96"
        Me.ntbResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDisplacement
        '
        Me.lblDisplacement.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDisplacement.AutoSize = True
        Me.lblDisplacement.Location = New System.Drawing.Point(3, 286)
        Me.lblDisplacement.Name = "lblDisplacement"
        Me.lblDisplacement.Size = New System.Drawing.Size(99, 26)
        Me.lblDisplacement.TabIndex = 16
        Me.lblDisplacement.Text = "Peak Displacement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Acceleration"
        '
        'panelDisplacement
        '
        Me.panelDisplacement.Controls.Add(Me.cbIncludePretrigger)
        Me.panelDisplacement.Controls.Add(Me.cbIncludeDisplacement)
        Me.panelDisplacement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelDisplacement.Location = New System.Drawing.Point(174, 272)
        Me.panelDisplacement.Name = "panelDisplacement"
        Me.panelDisplacement.Size = New System.Drawing.Size(200, 54)
        Me.panelDisplacement.TabIndex = 17
        '
        'cbIncludePretrigger
        '
        Me.cbIncludePretrigger.AutoSize = True
        Me.cbIncludePretrigger.Location = New System.Drawing.Point(0, 27)
        Me.cbIncludePretrigger.Name = "cbIncludePretrigger"
        Me.cbIncludePretrigger.Size = New System.Drawing.Size(116, 17)
        Me.cbIncludePretrigger.TabIndex = 1
        Me.cbIncludePretrigger.Text = "Include Pre-Trigger"
        Me.cbIncludePretrigger.UseVisualStyleBackColor = True
        '
        'cbIncludeDisplacement
        '
        Me.cbIncludeDisplacement.AutoSize = True
        Me.cbIncludeDisplacement.Location = New System.Drawing.Point(0, 4)
        Me.cbIncludeDisplacement.Name = "cbIncludeDisplacement"
        Me.cbIncludeDisplacement.Size = New System.Drawing.Size(168, 17)
        Me.cbIncludeDisplacement.TabIndex = 0
        Me.cbIncludeDisplacement.Text = "Include on Waveform Reports"
        Me.cbIncludeDisplacement.UseVisualStyleBackColor = True
        '
        'lblTimeFormat
        '
        Me.lblTimeFormat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTimeFormat.AutoSize = True
        Me.lblTimeFormat.Location = New System.Drawing.Point(3, 342)
        Me.lblTimeFormat.Name = "lblTimeFormat"
        Me.lblTimeFormat.Size = New System.Drawing.Size(65, 13)
        Me.lblTimeFormat.TabIndex = 18
        Me.lblTimeFormat.Text = "Time Format"
        '
        'panelTime
        '
        Me.panelTime.Controls.Add(Me.rbAMPM)
        Me.panelTime.Controls.Add(Me.rb24Hour)
        Me.panelTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTime.Location = New System.Drawing.Point(174, 332)
        Me.panelTime.Name = "panelTime"
        Me.panelTime.Size = New System.Drawing.Size(200, 34)
        Me.panelTime.TabIndex = 19
        '
        'rbAMPM
        '
        Me.rbAMPM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbAMPM.AutoSize = True
        Me.rbAMPM.Checked = True
        Me.rbAMPM.Location = New System.Drawing.Point(80, 8)
        Me.rbAMPM.Name = "rbAMPM"
        Me.rbAMPM.Size = New System.Drawing.Size(62, 17)
        Me.rbAMPM.TabIndex = 1
        Me.rbAMPM.TabStop = True
        Me.rbAMPM.Text = "AM/PM"
        Me.rbAMPM.UseVisualStyleBackColor = True
        '
        'rb24Hour
        '
        Me.rb24Hour.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rb24Hour.AutoSize = True
        Me.rb24Hour.Location = New System.Drawing.Point(0, 8)
        Me.rb24Hour.Name = "rb24Hour"
        Me.rb24Hour.Size = New System.Drawing.Size(63, 17)
        Me.rb24Hour.TabIndex = 0
        Me.rb24Hour.Text = "24 Hour"
        Me.rb24Hour.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(380, 13)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(122, 13)
        Me.Label63.TabIndex = 20
        Me.Label63.Text = "Seismic Precision (digits)"
        '
        'ntbSeismicPrecision
        '
        Me.ntbSeismicPrecision.AllowSpace = False
        Me.ntbSeismicPrecision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbSeismicPrecision.Location = New System.Drawing.Point(545, 10)
        Me.ntbSeismicPrecision.MaxLength = 1
        Me.ntbSeismicPrecision.Name = "ntbSeismicPrecision"
        Me.ntbSeismicPrecision.Size = New System.Drawing.Size(19, 20)
        Me.ntbSeismicPrecision.TabIndex = 21
        '
        'Label64
        '
        Me.Label64.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(380, 53)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(159, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Text = "Linear Acoustic Precision (digits)"
        '
        'Label69
        '
        Me.Label69.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(469, 176)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 13)
        Me.Label69.TabIndex = 26
        Me.Label69.Text = "Display Order"
        '
        'lbChannelOrder
        '
        Me.lbChannelOrder.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbChannelOrder.FormattingEnabled = True
        Me.lbChannelOrder.Items.AddRange(New Object() {"Acoustic #1", "Radial #1", "Vertical #1", "Transverse #1", "VS #1", "Acoustic #2", "Radial #2", "Vertical #2", "Transverse #2", "VS #2"})
        Me.lbChannelOrder.Location = New System.Drawing.Point(450, 192)
        Me.lbChannelOrder.Name = "lbChannelOrder"
        Me.tlpGeneral.SetRowSpan(Me.lbChannelOrder, 3)
        Me.lbChannelOrder.Size = New System.Drawing.Size(89, 134)
        Me.lbChannelOrder.TabIndex = 27
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(545, 232)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(44, 23)
        Me.btnUp.TabIndex = 48
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.AutoSize = True
        Me.btnDown.Location = New System.Drawing.Point(545, 272)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(45, 23)
        Me.btnDown.TabIndex = 49
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(416, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "GPS Format (if available)"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbDDMMSS)
        Me.Panel2.Controls.Add(Me.rbDDMM)
        Me.Panel2.Controls.Add(Me.rbDD)
        Me.Panel2.Location = New System.Drawing.Point(545, 332)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(334, 34)
        Me.Panel2.TabIndex = 51
        '
        'rbDDMMSS
        '
        Me.rbDDMMSS.AutoSize = True
        Me.rbDDMMSS.Location = New System.Drawing.Point(203, 8)
        Me.rbDDMMSS.Name = "rbDDMMSS"
        Me.rbDDMMSS.Size = New System.Drawing.Size(73, 17)
        Me.rbDDMMSS.TabIndex = 2
        Me.rbDDMMSS.Text = "DDMMSS"
        Me.rbDDMMSS.UseVisualStyleBackColor = True
        '
        'rbDDMM
        '
        Me.rbDDMM.AutoSize = True
        Me.rbDDMM.Location = New System.Drawing.Point(103, 8)
        Me.rbDDMM.Name = "rbDDMM"
        Me.rbDDMM.Size = New System.Drawing.Size(59, 17)
        Me.rbDDMM.TabIndex = 1
        Me.rbDDMM.Text = "DDMM"
        Me.rbDDMM.UseVisualStyleBackColor = True
        '
        'rbDD
        '
        Me.rbDD.AutoSize = True
        Me.rbDD.Checked = True
        Me.rbDD.Location = New System.Drawing.Point(3, 8)
        Me.rbDD.Name = "rbDD"
        Me.rbDD.Size = New System.Drawing.Size(41, 17)
        Me.rbDD.TabIndex = 0
        Me.rbDD.TabStop = True
        Me.rbDD.Text = "DD"
        Me.rbDD.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 382)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Acceleration Units"
        '
        'cbG
        '
        Me.cbG.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbG.AutoSize = True
        Me.cbG.Checked = True
        Me.cbG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbG.Location = New System.Drawing.Point(174, 380)
        Me.cbG.Name = "cbG"
        Me.cbG.Size = New System.Drawing.Size(39, 17)
        Me.cbG.TabIndex = 53
        Me.cbG.Text = "g's"
        Me.cbG.UseVisualStyleBackColor = True
        '
        'tpGraphing
        '
        Me.tpGraphing.Controls.Add(Me.tlpGraphing)
        Me.tpGraphing.Location = New System.Drawing.Point(4, 22)
        Me.tpGraphing.Name = "tpGraphing"
        Me.tpGraphing.Size = New System.Drawing.Size(888, 470)
        Me.tpGraphing.TabIndex = 9
        Me.tpGraphing.Text = "Graphing"
        Me.tpGraphing.UseVisualStyleBackColor = True
        '
        'tlpGraphing
        '
        Me.tlpGraphing.ColumnCount = 4
        Me.tlpGraphing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGraphing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGraphing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGraphing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGraphing.Controls.Add(Me.cbShowCalValue, 0, 10)
        Me.tlpGraphing.Controls.Add(Me.Label9, 0, 0)
        Me.tlpGraphing.Controls.Add(Me.ntbManualSeismicScale, 2, 0)
        Me.tlpGraphing.Controls.Add(Me.Label10, 3, 0)
        Me.tlpGraphing.Controls.Add(Me.cbAutoSeismicScaling, 1, 0)
        Me.tlpGraphing.Controls.Add(Me.Label11, 0, 1)
        Me.tlpGraphing.Controls.Add(Me.ntbMinSeismicScale, 2, 1)
        Me.tlpGraphing.Controls.Add(Me.Label55, 3, 1)
        Me.tlpGraphing.Controls.Add(Me.Label56, 0, 2)
        Me.tlpGraphing.Controls.Add(Me.cbAutoAcousticScaling, 1, 2)
        Me.tlpGraphing.Controls.Add(Me.ntbManualAcousticScale, 2, 2)
        Me.tlpGraphing.Controls.Add(Me.Label57, 3, 2)
        Me.tlpGraphing.Controls.Add(Me.Label58, 0, 3)
        Me.tlpGraphing.Controls.Add(Me.ntbMinAcousticScale, 2, 3)
        Me.tlpGraphing.Controls.Add(Me.Label59, 3, 3)
        Me.tlpGraphing.Controls.Add(Me.cbShowGridLines, 0, 4)
        Me.tlpGraphing.Controls.Add(Me.cbShowGridLabels, 1, 4)
        Me.tlpGraphing.Controls.Add(Me.cbShowTimeMarks, 0, 6)
        Me.tlpGraphing.Controls.Add(Me.Label60, 1, 6)
        Me.tlpGraphing.Controls.Add(Me.ntbNumTimeMarks, 3, 6)
        Me.tlpGraphing.Controls.Add(Me.Label61, 0, 5)
        Me.tlpGraphing.Controls.Add(Me.Label62, 0, 7)
        Me.tlpGraphing.Controls.Add(Me.cbShowHstTimeMarks, 0, 8)
        Me.tlpGraphing.Controls.Add(Me.cbAutoHstTimeMarks, 1, 8)
        Me.tlpGraphing.Controls.Add(Me.lbHITimeMarks, 2, 8)
        Me.tlpGraphing.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpGraphing.Location = New System.Drawing.Point(0, 0)
        Me.tlpGraphing.Name = "tlpGraphing"
        Me.tlpGraphing.RowCount = 11
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.09091!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.09091!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpGraphing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.09091!))
        Me.tlpGraphing.Size = New System.Drawing.Size(888, 447)
        Me.tlpGraphing.TabIndex = 0
        '
        'cbShowCalValue
        '
        Me.cbShowCalValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShowCalValue.AutoSize = True
        Me.cbShowCalValue.Location = New System.Drawing.Point(3, 415)
        Me.cbShowCalValue.Name = "cbShowCalValue"
        Me.cbShowCalValue.Size = New System.Drawing.Size(125, 17)
        Me.cbShowCalValue.TabIndex = 33
        Me.cbShowCalValue.Text = "Show Cal Test Value"
        Me.cbShowCalValue.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Seismic Scaling"
        '
        'ntbManualSeismicScale
        '
        Me.ntbManualSeismicScale.AllowSpace = False
        Me.ntbManualSeismicScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbManualSeismicScale.Location = New System.Drawing.Point(213, 10)
        Me.ntbManualSeismicScale.Name = "ntbManualSeismicScale"
        Me.ntbManualSeismicScale.Size = New System.Drawing.Size(35, 20)
        Me.ntbManualSeismicScale.TabIndex = 3
        Me.ntbManualSeismicScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(254, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(318, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "If automatic is not checked, all records will be scaled to this value."
        '
        'cbAutoSeismicScaling
        '
        Me.cbAutoSeismicScaling.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAutoSeismicScaling.AutoSize = True
        Me.cbAutoSeismicScaling.Checked = True
        Me.cbAutoSeismicScaling.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoSeismicScaling.Location = New System.Drawing.Point(134, 11)
        Me.cbAutoSeismicScaling.Name = "cbAutoSeismicScaling"
        Me.cbAutoSeismicScaling.Size = New System.Drawing.Size(73, 17)
        Me.cbAutoSeismicScaling.TabIndex = 5
        Me.cbAutoSeismicScaling.Text = "Automatic"
        Me.cbAutoSeismicScaling.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Min. Seismic Scale"
        '
        'ntbMinSeismicScale
        '
        Me.ntbMinSeismicScale.AllowSpace = False
        Me.ntbMinSeismicScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbMinSeismicScale.Location = New System.Drawing.Point(213, 50)
        Me.ntbMinSeismicScale.Name = "ntbMinSeismicScale"
        Me.ntbMinSeismicScale.Size = New System.Drawing.Size(35, 20)
        Me.ntbMinSeismicScale.TabIndex = 7
        Me.ntbMinSeismicScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(254, 53)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(195, 13)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "The lowest seismic scale value allowed."
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 93)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(86, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Acoustic Scaling"
        '
        'cbAutoAcousticScaling
        '
        Me.cbAutoAcousticScaling.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAutoAcousticScaling.AutoSize = True
        Me.cbAutoAcousticScaling.Checked = True
        Me.cbAutoAcousticScaling.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoAcousticScaling.Location = New System.Drawing.Point(134, 91)
        Me.cbAutoAcousticScaling.Name = "cbAutoAcousticScaling"
        Me.cbAutoAcousticScaling.Size = New System.Drawing.Size(73, 17)
        Me.cbAutoAcousticScaling.TabIndex = 10
        Me.cbAutoAcousticScaling.Text = "Automatic"
        Me.cbAutoAcousticScaling.UseVisualStyleBackColor = True
        '
        'ntbManualAcousticScale
        '
        Me.ntbManualAcousticScale.AllowSpace = False
        Me.ntbManualAcousticScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbManualAcousticScale.Location = New System.Drawing.Point(213, 90)
        Me.ntbManualAcousticScale.Name = "ntbManualAcousticScale"
        Me.ntbManualAcousticScale.Size = New System.Drawing.Size(35, 20)
        Me.ntbManualAcousticScale.TabIndex = 11
        Me.ntbManualAcousticScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(254, 93)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(318, 13)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "If automatic is not checked, all records will be scaled to this value."
        '
        'Label58
        '
        Me.Label58.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 133)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(101, 13)
        Me.Label58.TabIndex = 13
        Me.Label58.Text = "Min. Acoustic Scale"
        '
        'ntbMinAcousticScale
        '
        Me.ntbMinAcousticScale.AllowSpace = False
        Me.ntbMinAcousticScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbMinAcousticScale.Location = New System.Drawing.Point(213, 130)
        Me.ntbMinAcousticScale.Name = "ntbMinAcousticScale"
        Me.ntbMinAcousticScale.Size = New System.Drawing.Size(35, 20)
        Me.ntbMinAcousticScale.TabIndex = 14
        Me.ntbMinAcousticScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(254, 133)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(201, 13)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "The lowest acoustic scale value allowed."
        '
        'cbShowGridLines
        '
        Me.cbShowGridLines.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShowGridLines.AutoSize = True
        Me.cbShowGridLines.Checked = True
        Me.cbShowGridLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowGridLines.Location = New System.Drawing.Point(3, 171)
        Me.cbShowGridLines.Name = "cbShowGridLines"
        Me.cbShowGridLines.Size = New System.Drawing.Size(103, 17)
        Me.cbShowGridLines.TabIndex = 16
        Me.cbShowGridLines.Text = "Show Grid Lines"
        Me.cbShowGridLines.UseVisualStyleBackColor = True
        '
        'cbShowGridLabels
        '
        Me.cbShowGridLabels.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShowGridLabels.AutoSize = True
        Me.cbShowGridLabels.Checked = True
        Me.cbShowGridLabels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tlpGraphing.SetColumnSpan(Me.cbShowGridLabels, 2)
        Me.cbShowGridLabels.Location = New System.Drawing.Point(134, 171)
        Me.cbShowGridLabels.Name = "cbShowGridLabels"
        Me.cbShowGridLabels.Size = New System.Drawing.Size(109, 17)
        Me.cbShowGridLabels.TabIndex = 17
        Me.cbShowGridLabels.Text = "Show Grid Labels"
        Me.cbShowGridLabels.UseVisualStyleBackColor = True
        '
        'cbShowTimeMarks
        '
        Me.cbShowTimeMarks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShowTimeMarks.AutoSize = True
        Me.cbShowTimeMarks.Checked = True
        Me.cbShowTimeMarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowTimeMarks.Location = New System.Drawing.Point(3, 251)
        Me.cbShowTimeMarks.Name = "cbShowTimeMarks"
        Me.cbShowTimeMarks.Size = New System.Drawing.Size(111, 17)
        Me.cbShowTimeMarks.TabIndex = 18
        Me.cbShowTimeMarks.Text = "Show Time Marks"
        Me.cbShowTimeMarks.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label60.AutoSize = True
        Me.tlpGraphing.SetColumnSpan(Me.Label60, 2)
        Me.Label60.Location = New System.Drawing.Point(134, 253)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(114, 13)
        Me.Label60.TabIndex = 19
        Me.Label60.Text = "Number of Time Marks"
        '
        'ntbNumTimeMarks
        '
        Me.ntbNumTimeMarks.AllowSpace = False
        Me.ntbNumTimeMarks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbNumTimeMarks.Location = New System.Drawing.Point(254, 250)
        Me.ntbNumTimeMarks.MaxLength = 2
        Me.ntbNumTimeMarks.Name = "ntbNumTimeMarks"
        Me.ntbNumTimeMarks.Size = New System.Drawing.Size(26, 20)
        Me.ntbNumTimeMarks.TabIndex = 20
        Me.ntbNumTimeMarks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 227)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(56, 13)
        Me.Label61.TabIndex = 21
        Me.Label61.Text = "Waveform"
        '
        'Label62
        '
        Me.Label62.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 307)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(54, 13)
        Me.Label62.TabIndex = 22
        Me.Label62.Text = "Histogram"
        '
        'cbShowHstTimeMarks
        '
        Me.cbShowHstTimeMarks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbShowHstTimeMarks.AutoSize = True
        Me.cbShowHstTimeMarks.Checked = True
        Me.cbShowHstTimeMarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowHstTimeMarks.Location = New System.Drawing.Point(3, 331)
        Me.cbShowHstTimeMarks.Name = "cbShowHstTimeMarks"
        Me.cbShowHstTimeMarks.Size = New System.Drawing.Size(111, 17)
        Me.cbShowHstTimeMarks.TabIndex = 23
        Me.cbShowHstTimeMarks.Text = "Show Time Marks"
        Me.cbShowHstTimeMarks.UseVisualStyleBackColor = True
        '
        'cbAutoHstTimeMarks
        '
        Me.cbAutoHstTimeMarks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAutoHstTimeMarks.AutoSize = True
        Me.cbAutoHstTimeMarks.Checked = True
        Me.cbAutoHstTimeMarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoHstTimeMarks.Location = New System.Drawing.Point(134, 331)
        Me.cbAutoHstTimeMarks.Name = "cbAutoHstTimeMarks"
        Me.cbAutoHstTimeMarks.Size = New System.Drawing.Size(73, 17)
        Me.cbAutoHstTimeMarks.TabIndex = 24
        Me.cbAutoHstTimeMarks.Text = "Automatic"
        Me.cbAutoHstTimeMarks.UseVisualStyleBackColor = True
        '
        'lbHITimeMarks
        '
        Me.tlpGraphing.SetColumnSpan(Me.lbHITimeMarks, 2)
        Me.lbHITimeMarks.FormattingEnabled = True
        Me.lbHITimeMarks.Items.AddRange(New Object() {"1 Minute", "15 Minutes", "30 Minutes", "45 Minutes", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "12 Hours"})
        Me.lbHITimeMarks.Location = New System.Drawing.Point(213, 323)
        Me.lbHITimeMarks.Name = "lbHITimeMarks"
        Me.tlpGraphing.SetRowSpan(Me.lbHITimeMarks, 2)
        Me.lbHITimeMarks.Size = New System.Drawing.Size(92, 69)
        Me.lbHITimeMarks.TabIndex = 32
        '
        'tpHeadings
        '
        Me.tpHeadings.Controls.Add(Me.btnAddUpdateHeading)
        Me.tpHeadings.Controls.Add(Me.tlpHeadings)
        Me.tpHeadings.Controls.Add(Me.btnModifyHeading)
        Me.tpHeadings.Controls.Add(Me.btnAddHeading)
        Me.tpHeadings.Controls.Add(Me.dgvHeadings)
        Me.tpHeadings.Controls.Add(Me.tsHeadings)
        Me.tpHeadings.Location = New System.Drawing.Point(4, 22)
        Me.tpHeadings.Name = "tpHeadings"
        Me.tpHeadings.Size = New System.Drawing.Size(888, 470)
        Me.tpHeadings.TabIndex = 2
        Me.tpHeadings.Text = "Headings"
        Me.tpHeadings.UseVisualStyleBackColor = True
        '
        'btnAddUpdateHeading
        '
        Me.btnAddUpdateHeading.Location = New System.Drawing.Point(542, 278)
        Me.btnAddUpdateHeading.Name = "btnAddUpdateHeading"
        Me.btnAddUpdateHeading.Size = New System.Drawing.Size(75, 23)
        Me.btnAddUpdateHeading.TabIndex = 8
        Me.btnAddUpdateHeading.Text = "Update"
        Me.btnAddUpdateHeading.UseVisualStyleBackColor = True
        '
        'tlpHeadings
        '
        Me.tlpHeadings.ColumnCount = 2
        Me.tlpHeadings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHeadings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHeadings.Controls.Add(Me.Label26, 0, 1)
        Me.tlpHeadings.Controls.Add(Me.Label25, 0, 0)
        Me.tlpHeadings.Controls.Add(Me.tbHeadingCode, 1, 0)
        Me.tlpHeadings.Controls.Add(Me.tbHeading, 1, 1)
        Me.tlpHeadings.Location = New System.Drawing.Point(542, 88)
        Me.tlpHeadings.Name = "tlpHeadings"
        Me.tlpHeadings.RowCount = 2
        Me.tlpHeadings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHeadings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpHeadings.Size = New System.Drawing.Size(251, 184)
        Me.tlpHeadings.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 98)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Heading"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Code"
        '
        'tbHeadingCode
        '
        Me.tbHeadingCode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbHeadingCode.Location = New System.Drawing.Point(56, 3)
        Me.tbHeadingCode.Name = "tbHeadingCode"
        Me.tbHeadingCode.Size = New System.Drawing.Size(192, 20)
        Me.tbHeadingCode.TabIndex = 1
        '
        'tbHeading
        '
        Me.tbHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbHeading.Location = New System.Drawing.Point(56, 29)
        Me.tbHeading.Multiline = True
        Me.tbHeading.Name = "tbHeading"
        Me.tbHeading.Size = New System.Drawing.Size(192, 152)
        Me.tbHeading.TabIndex = 3
        '
        'btnModifyHeading
        '
        Me.btnModifyHeading.Location = New System.Drawing.Point(638, 42)
        Me.btnModifyHeading.Name = "btnModifyHeading"
        Me.btnModifyHeading.Size = New System.Drawing.Size(75, 23)
        Me.btnModifyHeading.TabIndex = 6
        Me.btnModifyHeading.Text = "Modify"
        Me.btnModifyHeading.UseVisualStyleBackColor = True
        '
        'btnAddHeading
        '
        Me.btnAddHeading.Location = New System.Drawing.Point(542, 42)
        Me.btnAddHeading.Name = "btnAddHeading"
        Me.btnAddHeading.Size = New System.Drawing.Size(75, 23)
        Me.btnAddHeading.TabIndex = 5
        Me.btnAddHeading.Text = "Add New"
        Me.btnAddHeading.UseVisualStyleBackColor = True
        '
        'dgvHeadings
        '
        Me.dgvHeadings.AllowUserToAddRows = False
        Me.dgvHeadings.AllowUserToDeleteRows = False
        Me.dgvHeadings.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHeadings.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadings.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHeadings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadings.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHeadings.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvHeadings.Location = New System.Drawing.Point(0, 39)
        Me.dgvHeadings.Name = "dgvHeadings"
        Me.dgvHeadings.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHeadings.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHeadings.RowHeadersVisible = False
        Me.dgvHeadings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHeadings.Size = New System.Drawing.Size(528, 431)
        Me.dgvHeadings.TabIndex = 1
        '
        'tsHeadings
        '
        Me.tsHeadings.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsHeadings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImportHeadings, Me.ToolStripSeparator3, Me.tslHeadingsPath, Me.tstbHeadingsPath})
        Me.tsHeadings.Location = New System.Drawing.Point(0, 0)
        Me.tsHeadings.Name = "tsHeadings"
        Me.tsHeadings.Size = New System.Drawing.Size(888, 39)
        Me.tsHeadings.TabIndex = 0
        Me.tsHeadings.Text = "ToolStrip1"
        '
        'tsbImportHeadings
        '
        Me.tsbImportHeadings.Image = CType(resources.GetObject("tsbImportHeadings.Image"), System.Drawing.Image)
        Me.tsbImportHeadings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImportHeadings.Name = "tsbImportHeadings"
        Me.tsbImportHeadings.Size = New System.Drawing.Size(240, 36)
        Me.tsbImportHeadings.Text = "Import headings from a V12 database"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tslHeadingsPath
        '
        Me.tslHeadingsPath.Name = "tslHeadingsPath"
        Me.tslHeadingsPath.Size = New System.Drawing.Size(74, 36)
        Me.tslHeadingsPath.Text = "File Location"
        '
        'tstbHeadingsPath
        '
        Me.tstbHeadingsPath.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstbHeadingsPath.Name = "tstbHeadingsPath"
        Me.tstbHeadingsPath.ReadOnly = True
        Me.tstbHeadingsPath.Size = New System.Drawing.Size(300, 39)
        '
        'tpCurves
        '
        Me.tpCurves.Controls.Add(Me.btnCopy)
        Me.tpCurves.Controls.Add(Me.btnCurveReset)
        Me.tpCurves.Controls.Add(Me.btnCurveAdd)
        Me.tpCurves.Controls.Add(Me.btnCurveModify)
        Me.tpCurves.Controls.Add(Me.btnCurveDelete)
        Me.tpCurves.Controls.Add(Me.cbCurvesOnOneChart)
        Me.tpCurves.Controls.Add(Me.Label15)
        Me.tpCurves.Controls.Add(Me.pbCurve)
        Me.tpCurves.Controls.Add(Me.dgvCurves)
        Me.tpCurves.Controls.Add(Me.ntbCurvesMinimum)
        Me.tpCurves.Location = New System.Drawing.Point(4, 22)
        Me.tpCurves.Name = "tpCurves"
        Me.tpCurves.Size = New System.Drawing.Size(888, 470)
        Me.tpCurves.TabIndex = 3
        Me.tpCurves.Text = "Velocity/Frequency Curves"
        Me.tpCurves.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(304, 25)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(75, 23)
        Me.btnCopy.TabIndex = 11
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnCurveReset
        '
        Me.btnCurveReset.AutoSize = True
        Me.btnCurveReset.Location = New System.Drawing.Point(402, 25)
        Me.btnCurveReset.Name = "btnCurveReset"
        Me.btnCurveReset.Size = New System.Drawing.Size(129, 23)
        Me.btnCurveReset.TabIndex = 10
        Me.btnCurveReset.Text = "Reset to Default Criteria"
        Me.btnCurveReset.UseVisualStyleBackColor = True
        '
        'btnCurveAdd
        '
        Me.btnCurveAdd.Location = New System.Drawing.Point(205, 25)
        Me.btnCurveAdd.Name = "btnCurveAdd"
        Me.btnCurveAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnCurveAdd.TabIndex = 9
        Me.btnCurveAdd.Text = "Add"
        Me.btnCurveAdd.UseVisualStyleBackColor = True
        '
        'btnCurveModify
        '
        Me.btnCurveModify.Location = New System.Drawing.Point(104, 25)
        Me.btnCurveModify.Name = "btnCurveModify"
        Me.btnCurveModify.Size = New System.Drawing.Size(75, 23)
        Me.btnCurveModify.TabIndex = 8
        Me.btnCurveModify.Text = "Modify"
        Me.btnCurveModify.UseVisualStyleBackColor = True
        '
        'btnCurveDelete
        '
        Me.btnCurveDelete.Location = New System.Drawing.Point(8, 25)
        Me.btnCurveDelete.Name = "btnCurveDelete"
        Me.btnCurveDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnCurveDelete.TabIndex = 7
        Me.btnCurveDelete.Text = "Delete"
        Me.btnCurveDelete.UseVisualStyleBackColor = True
        '
        'cbCurvesOnOneChart
        '
        Me.cbCurvesOnOneChart.AutoSize = True
        Me.cbCurvesOnOneChart.Location = New System.Drawing.Point(634, 292)
        Me.cbCurvesOnOneChart.Name = "cbCurvesOnOneChart"
        Me.cbCurvesOnOneChart.Size = New System.Drawing.Size(190, 17)
        Me.cbCurvesOnOneChart.TabIndex = 6
        Me.cbCurvesOnOneChart.Text = "Show Curves Data on Single Chart"
        Me.cbCurvesOnOneChart.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(631, 251)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Minimum velocity to consider"
        '
        'pbCurve
        '
        Me.pbCurve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbCurve.Location = New System.Drawing.Point(634, 54)
        Me.pbCurve.Name = "pbCurve"
        Me.pbCurve.Size = New System.Drawing.Size(233, 180)
        Me.pbCurve.TabIndex = 3
        Me.pbCurve.TabStop = False
        '
        'dgvCurves
        '
        Me.dgvCurves.AllowUserToAddRows = False
        Me.dgvCurves.AllowUserToDeleteRows = False
        Me.dgvCurves.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCurves.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCurves.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCurves.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCurves.Location = New System.Drawing.Point(9, 54)
        Me.dgvCurves.MultiSelect = False
        Me.dgvCurves.Name = "dgvCurves"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCurves.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCurves.Size = New System.Drawing.Size(597, 389)
        Me.dgvCurves.TabIndex = 2
        '
        'ntbCurvesMinimum
        '
        Me.ntbCurvesMinimum.AllowSpace = False
        Me.ntbCurvesMinimum.Location = New System.Drawing.Point(779, 248)
        Me.ntbCurvesMinimum.Name = "ntbCurvesMinimum"
        Me.ntbCurvesMinimum.Size = New System.Drawing.Size(47, 20)
        Me.ntbCurvesMinimum.TabIndex = 5
        Me.ntbCurvesMinimum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpRemote
        '
        Me.tpRemote.Controls.Add(Me.btnAddUpdateRemote)
        Me.tpRemote.Controls.Add(Me.tlpRemote)
        Me.tpRemote.Controls.Add(Me.btnModifyRemote)
        Me.tpRemote.Controls.Add(Me.btnAddRemote)
        Me.tpRemote.Controls.Add(Me.dgvRemote)
        Me.tpRemote.Controls.Add(Me.tsRemote)
        Me.tpRemote.Location = New System.Drawing.Point(4, 22)
        Me.tpRemote.Name = "tpRemote"
        Me.tpRemote.Size = New System.Drawing.Size(888, 470)
        Me.tpRemote.TabIndex = 4
        Me.tpRemote.Text = "IP/DNS"
        Me.tpRemote.UseVisualStyleBackColor = True
        '
        'btnAddUpdateRemote
        '
        Me.btnAddUpdateRemote.Location = New System.Drawing.Point(470, 291)
        Me.btnAddUpdateRemote.Name = "btnAddUpdateRemote"
        Me.btnAddUpdateRemote.Size = New System.Drawing.Size(75, 23)
        Me.btnAddUpdateRemote.TabIndex = 13
        Me.btnAddUpdateRemote.Text = "Update"
        Me.btnAddUpdateRemote.UseVisualStyleBackColor = True
        '
        'tlpRemote
        '
        Me.tlpRemote.ColumnCount = 2
        Me.tlpRemote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpRemote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRemote.Controls.Add(Me.Label34, 0, 2)
        Me.tlpRemote.Controls.Add(Me.Label32, 0, 1)
        Me.tlpRemote.Controls.Add(Me.Label33, 0, 0)
        Me.tlpRemote.Controls.Add(Me.tbRemoteCode, 1, 0)
        Me.tlpRemote.Controls.Add(Me.tbIP_DNS, 1, 1)
        Me.tlpRemote.Controls.Add(Me.ntbPort, 1, 2)
        Me.tlpRemote.Location = New System.Drawing.Point(470, 88)
        Me.tlpRemote.Name = "tlpRemote"
        Me.tlpRemote.RowCount = 3
        Me.tlpRemote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.tlpRemote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.tlpRemote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.tlpRemote.Size = New System.Drawing.Size(251, 197)
        Me.tlpRemote.TabIndex = 12
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 157)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(26, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Port"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "IP/DNS"
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Code"
        '
        'tbRemoteCode
        '
        Me.tbRemoteCode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbRemoteCode.Location = New System.Drawing.Point(54, 22)
        Me.tbRemoteCode.Name = "tbRemoteCode"
        Me.tbRemoteCode.Size = New System.Drawing.Size(192, 20)
        Me.tbRemoteCode.TabIndex = 1
        '
        'tbIP_DNS
        '
        Me.tbIP_DNS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbIP_DNS.Location = New System.Drawing.Point(54, 87)
        Me.tbIP_DNS.Name = "tbIP_DNS"
        Me.tbIP_DNS.Size = New System.Drawing.Size(192, 20)
        Me.tbIP_DNS.TabIndex = 3
        '
        'ntbPort
        '
        Me.ntbPort.AllowSpace = False
        Me.ntbPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPort.Location = New System.Drawing.Point(54, 153)
        Me.ntbPort.Name = "ntbPort"
        Me.ntbPort.Size = New System.Drawing.Size(54, 20)
        Me.ntbPort.TabIndex = 5
        Me.ntbPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnModifyRemote
        '
        Me.btnModifyRemote.Location = New System.Drawing.Point(566, 42)
        Me.btnModifyRemote.Name = "btnModifyRemote"
        Me.btnModifyRemote.Size = New System.Drawing.Size(75, 23)
        Me.btnModifyRemote.TabIndex = 11
        Me.btnModifyRemote.Text = "Modify"
        Me.btnModifyRemote.UseVisualStyleBackColor = True
        '
        'btnAddRemote
        '
        Me.btnAddRemote.Location = New System.Drawing.Point(470, 42)
        Me.btnAddRemote.Name = "btnAddRemote"
        Me.btnAddRemote.Size = New System.Drawing.Size(75, 23)
        Me.btnAddRemote.TabIndex = 10
        Me.btnAddRemote.Text = "Add New"
        Me.btnAddRemote.UseVisualStyleBackColor = True
        '
        'dgvRemote
        '
        Me.dgvRemote.AllowUserToAddRows = False
        Me.dgvRemote.AllowUserToDeleteRows = False
        Me.dgvRemote.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRemote.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRemote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRemote.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvRemote.Location = New System.Drawing.Point(0, 39)
        Me.dgvRemote.Name = "dgvRemote"
        Me.dgvRemote.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRemote.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvRemote.RowHeadersVisible = False
        Me.dgvRemote.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRemote.Size = New System.Drawing.Size(459, 431)
        Me.dgvRemote.TabIndex = 9
        '
        'tsRemote
        '
        Me.tsRemote.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsRemote.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImportRemote, Me.ToolStripSeparator1, Me.tslRemotePath, Me.tstbRemotePath})
        Me.tsRemote.Location = New System.Drawing.Point(0, 0)
        Me.tsRemote.Name = "tsRemote"
        Me.tsRemote.Size = New System.Drawing.Size(888, 39)
        Me.tsRemote.TabIndex = 0
        Me.tsRemote.Text = "ToolStrip1"
        '
        'tsbImportRemote
        '
        Me.tsbImportRemote.Image = CType(resources.GetObject("tsbImportRemote.Image"), System.Drawing.Image)
        Me.tsbImportRemote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImportRemote.Name = "tsbImportRemote"
        Me.tsbImportRemote.Size = New System.Drawing.Size(256, 36)
        Me.tsbImportRemote.Text = "Import remote data from a V12 database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tslRemotePath
        '
        Me.tslRemotePath.Name = "tslRemotePath"
        Me.tslRemotePath.Size = New System.Drawing.Size(74, 36)
        Me.tslRemotePath.Text = "File Location"
        '
        'tstbRemotePath
        '
        Me.tstbRemotePath.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstbRemotePath.Name = "tstbRemotePath"
        Me.tstbRemotePath.ReadOnly = True
        Me.tstbRemotePath.Size = New System.Drawing.Size(300, 39)
        '
        'tpColors
        '
        Me.tpColors.Controls.Add(Me.tlpHIColor)
        Me.tpColors.Controls.Add(Me.tlpWFColor)
        Me.tpColors.Controls.Add(Me.gbReview)
        Me.tpColors.Controls.Add(Me.gbBargraph)
        Me.tpColors.Controls.Add(Me.Label3)
        Me.tpColors.Location = New System.Drawing.Point(4, 22)
        Me.tpColors.Name = "tpColors"
        Me.tpColors.Size = New System.Drawing.Size(888, 470)
        Me.tpColors.TabIndex = 5
        Me.tpColors.Text = "Colors"
        Me.tpColors.UseVisualStyleBackColor = True
        '
        'tlpHIColor
        '
        Me.tlpHIColor.ColumnCount = 3
        Me.tlpHIColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHIColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHIColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpHIColor.Controls.Add(Me.tbHIColorVS, 1, 6)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorAcoustic2, 2, 2)
        Me.tlpHIColor.Controls.Add(Me.Label43, 0, 0)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorTransverse, 1, 5)
        Me.tlpHIColor.Controls.Add(Me.Label44, 0, 6)
        Me.tlpHIColor.Controls.Add(Me.Label45, 0, 2)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorVertical, 1, 4)
        Me.tlpHIColor.Controls.Add(Me.Label46, 0, 5)
        Me.tlpHIColor.Controls.Add(Me.Label47, 0, 3)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorRadial, 1, 3)
        Me.tlpHIColor.Controls.Add(Me.Label48, 0, 4)
        Me.tlpHIColor.Controls.Add(Me.Label49, 1, 1)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorAcoustic, 1, 2)
        Me.tlpHIColor.Controls.Add(Me.Label50, 2, 1)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorRadial2, 2, 3)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorVertical2, 2, 4)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorTransverse2, 2, 5)
        Me.tlpHIColor.Controls.Add(Me.tbHIColorVS2, 2, 6)
        Me.tlpHIColor.Location = New System.Drawing.Point(12, 235)
        Me.tlpHIColor.Name = "tlpHIColor"
        Me.tlpHIColor.RowCount = 7
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpHIColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpHIColor.Size = New System.Drawing.Size(246, 177)
        Me.tlpHIColor.TabIndex = 6
        '
        'tbHIColorVS
        '
        Me.tbHIColorVS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorVS.Location = New System.Drawing.Point(85, 150)
        Me.tbHIColorVS.Name = "tbHIColorVS"
        Me.tbHIColorVS.ReadOnly = True
        Me.tbHIColorVS.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorVS.TabIndex = 9
        '
        'tbHIColorAcoustic2
        '
        Me.tbHIColorAcoustic2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorAcoustic2.Location = New System.Drawing.Point(174, 46)
        Me.tbHIColorAcoustic2.Name = "tbHIColorAcoustic2"
        Me.tbHIColorAcoustic2.ReadOnly = True
        Me.tbHIColorAcoustic2.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorAcoustic2.TabIndex = 10
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label43.AutoSize = True
        Me.tlpHIColor.SetColumnSpan(Me.Label43, 3)
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(91, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Label43.Size = New System.Drawing.Size(63, 23)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Histogram"
        '
        'tbHIColorTransverse
        '
        Me.tbHIColorTransverse.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorTransverse.Location = New System.Drawing.Point(85, 124)
        Me.tbHIColorTransverse.Name = "tbHIColorTransverse"
        Me.tbHIColorTransverse.ReadOnly = True
        Me.tbHIColorTransverse.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorTransverse.TabIndex = 7
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 155)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(62, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "Vector Sum"
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(48, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Acoustic"
        '
        'tbHIColorVertical
        '
        Me.tbHIColorVertical.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorVertical.Location = New System.Drawing.Point(85, 98)
        Me.tbHIColorVertical.Name = "tbHIColorVertical"
        Me.tbHIColorVertical.ReadOnly = True
        Me.tbHIColorVertical.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorVertical.TabIndex = 5
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 127)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Transverse"
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 75)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(37, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Radial"
        '
        'tbHIColorRadial
        '
        Me.tbHIColorRadial.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorRadial.Location = New System.Drawing.Point(85, 72)
        Me.tbHIColorRadial.Name = "tbHIColorRadial"
        Me.tbHIColorRadial.ReadOnly = True
        Me.tbHIColorRadial.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorRadial.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 101)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(42, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Vertical"
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(71, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(81, 13)
        Me.Label49.TabIndex = 11
        Me.Label49.Text = "Channel Set #1"
        '
        'tbHIColorAcoustic
        '
        Me.tbHIColorAcoustic.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorAcoustic.Location = New System.Drawing.Point(85, 46)
        Me.tbHIColorAcoustic.Name = "tbHIColorAcoustic"
        Me.tbHIColorAcoustic.ReadOnly = True
        Me.tbHIColorAcoustic.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorAcoustic.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(158, 26)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(81, 13)
        Me.Label50.TabIndex = 12
        Me.Label50.Text = "Channel Set #2"
        '
        'tbHIColorRadial2
        '
        Me.tbHIColorRadial2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorRadial2.Location = New System.Drawing.Point(174, 72)
        Me.tbHIColorRadial2.Name = "tbHIColorRadial2"
        Me.tbHIColorRadial2.ReadOnly = True
        Me.tbHIColorRadial2.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorRadial2.TabIndex = 13
        '
        'tbHIColorVertical2
        '
        Me.tbHIColorVertical2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorVertical2.Location = New System.Drawing.Point(174, 98)
        Me.tbHIColorVertical2.Name = "tbHIColorVertical2"
        Me.tbHIColorVertical2.ReadOnly = True
        Me.tbHIColorVertical2.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorVertical2.TabIndex = 14
        '
        'tbHIColorTransverse2
        '
        Me.tbHIColorTransverse2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorTransverse2.Location = New System.Drawing.Point(174, 124)
        Me.tbHIColorTransverse2.Name = "tbHIColorTransverse2"
        Me.tbHIColorTransverse2.ReadOnly = True
        Me.tbHIColorTransverse2.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorTransverse2.TabIndex = 15
        '
        'tbHIColorVS2
        '
        Me.tbHIColorVS2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbHIColorVS2.Location = New System.Drawing.Point(174, 150)
        Me.tbHIColorVS2.Name = "tbHIColorVS2"
        Me.tbHIColorVS2.ReadOnly = True
        Me.tbHIColorVS2.Size = New System.Drawing.Size(52, 20)
        Me.tbHIColorVS2.TabIndex = 16
        '
        'tlpWFColor
        '
        Me.tlpWFColor.ColumnCount = 3
        Me.tlpWFColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpWFColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpWFColor.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpWFColor.Controls.Add(Me.tbWFColorAcoustic2, 2, 2)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorVS, 1, 6)
        Me.tlpWFColor.Controls.Add(Me.Label40, 0, 0)
        Me.tlpWFColor.Controls.Add(Me.lbWFVS, 0, 6)
        Me.tlpWFColor.Controls.Add(Me.lblWFA, 0, 2)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorTransverse, 1, 5)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorAcoustic, 1, 2)
        Me.tlpWFColor.Controls.Add(Me.lbWFT, 0, 5)
        Me.tlpWFColor.Controls.Add(Me.lblWFR, 0, 3)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorVertical, 1, 4)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorRadial, 1, 3)
        Me.tlpWFColor.Controls.Add(Me.lbWFV, 0, 4)
        Me.tlpWFColor.Controls.Add(Me.Label41, 1, 1)
        Me.tlpWFColor.Controls.Add(Me.Label42, 2, 1)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorRadial2, 2, 3)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorVertical2, 2, 4)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorTransverse2, 2, 5)
        Me.tlpWFColor.Controls.Add(Me.tbWFColorVS2, 2, 6)
        Me.tlpWFColor.Location = New System.Drawing.Point(12, 43)
        Me.tlpWFColor.Name = "tlpWFColor"
        Me.tlpWFColor.RowCount = 7
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpWFColor.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpWFColor.Size = New System.Drawing.Size(246, 177)
        Me.tlpWFColor.TabIndex = 5
        '
        'tbWFColorAcoustic2
        '
        Me.tbWFColorAcoustic2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorAcoustic2.Location = New System.Drawing.Point(174, 46)
        Me.tbWFColorAcoustic2.Name = "tbWFColorAcoustic2"
        Me.tbWFColorAcoustic2.ReadOnly = True
        Me.tbWFColorAcoustic2.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorAcoustic2.TabIndex = 10
        '
        'tbWFColorVS
        '
        Me.tbWFColorVS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorVS.Location = New System.Drawing.Point(85, 152)
        Me.tbWFColorVS.Name = "tbWFColorVS"
        Me.tbWFColorVS.ReadOnly = True
        Me.tbWFColorVS.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorVS.TabIndex = 9
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label40.AutoSize = True
        Me.tlpWFColor.SetColumnSpan(Me.Label40, 3)
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(91, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Label40.Size = New System.Drawing.Size(64, 23)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Waveform"
        '
        'lbWFVS
        '
        Me.lbWFVS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbWFVS.AutoSize = True
        Me.lbWFVS.Location = New System.Drawing.Point(3, 155)
        Me.lbWFVS.Name = "lbWFVS"
        Me.lbWFVS.Size = New System.Drawing.Size(62, 13)
        Me.lbWFVS.TabIndex = 8
        Me.lbWFVS.Text = "Vector Sum"
        '
        'lblWFA
        '
        Me.lblWFA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWFA.AutoSize = True
        Me.lblWFA.Location = New System.Drawing.Point(3, 49)
        Me.lblWFA.Name = "lblWFA"
        Me.lblWFA.Size = New System.Drawing.Size(48, 13)
        Me.lblWFA.TabIndex = 0
        Me.lblWFA.Text = "Acoustic"
        '
        'tbWFColorTransverse
        '
        Me.tbWFColorTransverse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorTransverse.Location = New System.Drawing.Point(85, 124)
        Me.tbWFColorTransverse.Name = "tbWFColorTransverse"
        Me.tbWFColorTransverse.ReadOnly = True
        Me.tbWFColorTransverse.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorTransverse.TabIndex = 7
        '
        'tbWFColorAcoustic
        '
        Me.tbWFColorAcoustic.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorAcoustic.Location = New System.Drawing.Point(85, 46)
        Me.tbWFColorAcoustic.Name = "tbWFColorAcoustic"
        Me.tbWFColorAcoustic.ReadOnly = True
        Me.tbWFColorAcoustic.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorAcoustic.TabIndex = 1
        '
        'lbWFT
        '
        Me.lbWFT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbWFT.AutoSize = True
        Me.lbWFT.Location = New System.Drawing.Point(3, 127)
        Me.lbWFT.Name = "lbWFT"
        Me.lbWFT.Size = New System.Drawing.Size(60, 13)
        Me.lbWFT.TabIndex = 6
        Me.lbWFT.Text = "Transverse"
        '
        'lblWFR
        '
        Me.lblWFR.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWFR.AutoSize = True
        Me.lblWFR.Location = New System.Drawing.Point(3, 75)
        Me.lblWFR.Name = "lblWFR"
        Me.lblWFR.Size = New System.Drawing.Size(37, 13)
        Me.lblWFR.TabIndex = 2
        Me.lblWFR.Text = "Radial"
        '
        'tbWFColorVertical
        '
        Me.tbWFColorVertical.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorVertical.Location = New System.Drawing.Point(85, 98)
        Me.tbWFColorVertical.Name = "tbWFColorVertical"
        Me.tbWFColorVertical.ReadOnly = True
        Me.tbWFColorVertical.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorVertical.TabIndex = 5
        '
        'tbWFColorRadial
        '
        Me.tbWFColorRadial.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorRadial.Location = New System.Drawing.Point(85, 72)
        Me.tbWFColorRadial.Name = "tbWFColorRadial"
        Me.tbWFColorRadial.ReadOnly = True
        Me.tbWFColorRadial.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorRadial.TabIndex = 3
        '
        'lbWFV
        '
        Me.lbWFV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbWFV.AutoSize = True
        Me.lbWFV.Location = New System.Drawing.Point(3, 101)
        Me.lbWFV.Name = "lbWFV"
        Me.lbWFV.Size = New System.Drawing.Size(42, 13)
        Me.lbWFV.TabIndex = 4
        Me.lbWFV.Text = "Vertical"
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(71, 26)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(81, 13)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "Channel Set #1"
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(158, 26)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(81, 13)
        Me.Label42.TabIndex = 12
        Me.Label42.Text = "Channel Set #2"
        '
        'tbWFColorRadial2
        '
        Me.tbWFColorRadial2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorRadial2.Location = New System.Drawing.Point(174, 72)
        Me.tbWFColorRadial2.Name = "tbWFColorRadial2"
        Me.tbWFColorRadial2.ReadOnly = True
        Me.tbWFColorRadial2.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorRadial2.TabIndex = 13
        '
        'tbWFColorVertical2
        '
        Me.tbWFColorVertical2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorVertical2.Location = New System.Drawing.Point(174, 98)
        Me.tbWFColorVertical2.Name = "tbWFColorVertical2"
        Me.tbWFColorVertical2.ReadOnly = True
        Me.tbWFColorVertical2.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorVertical2.TabIndex = 14
        '
        'tbWFColorTransverse2
        '
        Me.tbWFColorTransverse2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorTransverse2.Location = New System.Drawing.Point(174, 124)
        Me.tbWFColorTransverse2.Name = "tbWFColorTransverse2"
        Me.tbWFColorTransverse2.ReadOnly = True
        Me.tbWFColorTransverse2.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorTransverse2.TabIndex = 15
        '
        'tbWFColorVS2
        '
        Me.tbWFColorVS2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbWFColorVS2.Location = New System.Drawing.Point(174, 152)
        Me.tbWFColorVS2.Name = "tbWFColorVS2"
        Me.tbWFColorVS2.ReadOnly = True
        Me.tbWFColorVS2.Size = New System.Drawing.Size(52, 20)
        Me.tbWFColorVS2.TabIndex = 16
        '
        'gbReview
        '
        Me.gbReview.Controls.Add(Me.tbRRColorBad)
        Me.gbReview.Controls.Add(Me.Label19)
        Me.gbReview.Controls.Add(Me.tbRRColorTests)
        Me.gbReview.Controls.Add(Me.Label20)
        Me.gbReview.Controls.Add(Me.tbRRColorNormal)
        Me.gbReview.Controls.Add(Me.Label21)
        Me.gbReview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbReview.Location = New System.Drawing.Point(304, 241)
        Me.gbReview.Name = "gbReview"
        Me.gbReview.Size = New System.Drawing.Size(186, 112)
        Me.gbReview.TabIndex = 4
        Me.gbReview.TabStop = False
        Me.gbReview.Text = "Review Records"
        '
        'tbRRColorBad
        '
        Me.tbRRColorBad.Location = New System.Drawing.Point(112, 76)
        Me.tbRRColorBad.Name = "tbRRColorBad"
        Me.tbRRColorBad.ReadOnly = True
        Me.tbRRColorBad.Size = New System.Drawing.Size(52, 20)
        Me.tbRRColorBad.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(20, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 26)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Overwritten or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bad Records"
        '
        'tbRRColorTests
        '
        Me.tbRRColorTests.Location = New System.Drawing.Point(112, 50)
        Me.tbRRColorTests.Name = "tbRRColorTests"
        Me.tbRRColorTests.ReadOnly = True
        Me.tbRRColorTests.Size = New System.Drawing.Size(52, 20)
        Me.tbRRColorTests.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Self-Tests"
        '
        'tbRRColorNormal
        '
        Me.tbRRColorNormal.Location = New System.Drawing.Point(112, 24)
        Me.tbRRColorNormal.Name = "tbRRColorNormal"
        Me.tbRRColorNormal.ReadOnly = True
        Me.tbRRColorNormal.Size = New System.Drawing.Size(52, 20)
        Me.tbRRColorNormal.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Normal Events"
        '
        'gbBargraph
        '
        Me.gbBargraph.Controls.Add(Me.tbBGColorVS)
        Me.gbBargraph.Controls.Add(Me.Label14)
        Me.gbBargraph.Controls.Add(Me.tbBGColorPPV)
        Me.gbBargraph.Controls.Add(Me.Label17)
        Me.gbBargraph.Controls.Add(Me.tbBGColorAcoustic)
        Me.gbBargraph.Controls.Add(Me.Label18)
        Me.gbBargraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBargraph.Location = New System.Drawing.Point(304, 62)
        Me.gbBargraph.Name = "gbBargraph"
        Me.gbBargraph.Size = New System.Drawing.Size(186, 109)
        Me.gbBargraph.TabIndex = 3
        Me.gbBargraph.TabStop = False
        Me.gbBargraph.Text = "Bargraph"
        '
        'tbBGColorVS
        '
        Me.tbBGColorVS.Location = New System.Drawing.Point(112, 75)
        Me.tbBGColorVS.Name = "tbBGColorVS"
        Me.tbBGColorVS.ReadOnly = True
        Me.tbBGColorVS.Size = New System.Drawing.Size(52, 20)
        Me.tbBGColorVS.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Vector Sum"
        '
        'tbBGColorPPV
        '
        Me.tbBGColorPPV.Location = New System.Drawing.Point(112, 50)
        Me.tbBGColorPPV.Name = "tbBGColorPPV"
        Me.tbBGColorPPV.ReadOnly = True
        Me.tbBGColorPPV.Size = New System.Drawing.Size(52, 20)
        Me.tbBGColorPPV.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(20, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Peak Seismic"
        '
        'tbBGColorAcoustic
        '
        Me.tbBGColorAcoustic.Location = New System.Drawing.Point(112, 24)
        Me.tbBGColorAcoustic.Name = "tbBGColorAcoustic"
        Me.tbBGColorAcoustic.ReadOnly = True
        Me.tbBGColorAcoustic.Size = New System.Drawing.Size(52, 20)
        Me.tbBGColorAcoustic.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Acoustic"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Click the color box to change the color"
        '
        'tpLogo
        '
        Me.tpLogo.Controls.Add(Me.rbLogoUnitsCm)
        Me.tpLogo.Controls.Add(Me.rbLogoUnitsIn)
        Me.tpLogo.Controls.Add(Me.Label12)
        Me.tpLogo.Controls.Add(Me.btnClear)
        Me.tpLogo.Controls.Add(Me.btnLogoPreview)
        Me.tpLogo.Controls.Add(Me.gbLogoPosition)
        Me.tpLogo.Controls.Add(Me.btnLogoSizeApply)
        Me.tpLogo.Controls.Add(Me.lblLogoHeight)
        Me.tpLogo.Controls.Add(Me.lblLogoWidth)
        Me.tpLogo.Controls.Add(Me.cbUseLogo)
        Me.tpLogo.Controls.Add(Me.btnBrowseLogo)
        Me.tpLogo.Controls.Add(Me.pbLogo)
        Me.tpLogo.Controls.Add(Me.ntbLogoHeight)
        Me.tpLogo.Controls.Add(Me.ntbLogoWidth)
        Me.tpLogo.Location = New System.Drawing.Point(4, 22)
        Me.tpLogo.Name = "tpLogo"
        Me.tpLogo.Size = New System.Drawing.Size(888, 470)
        Me.tpLogo.TabIndex = 6
        Me.tpLogo.Text = "Logo"
        Me.tpLogo.UseVisualStyleBackColor = True
        '
        'rbLogoUnitsCm
        '
        Me.rbLogoUnitsCm.AutoSize = True
        Me.rbLogoUnitsCm.Location = New System.Drawing.Point(45, 351)
        Me.rbLogoUnitsCm.Name = "rbLogoUnitsCm"
        Me.rbLogoUnitsCm.Size = New System.Drawing.Size(80, 17)
        Me.rbLogoUnitsCm.TabIndex = 13
        Me.rbLogoUnitsCm.Text = "Centimeters"
        Me.rbLogoUnitsCm.UseVisualStyleBackColor = True
        '
        'rbLogoUnitsIn
        '
        Me.rbLogoUnitsIn.AutoSize = True
        Me.rbLogoUnitsIn.Checked = True
        Me.rbLogoUnitsIn.Location = New System.Drawing.Point(45, 328)
        Me.rbLogoUnitsIn.Name = "rbLogoUnitsIn"
        Me.rbLogoUnitsIn.Size = New System.Drawing.Size(57, 17)
        Me.rbLogoUnitsIn.TabIndex = 12
        Me.rbLogoUnitsIn.TabStop = True
        Me.rbLogoUnitsIn.Text = "Inches"
        Me.rbLogoUnitsIn.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 308)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Units are:"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(536, 47)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnLogoPreview
        '
        Me.btnLogoPreview.Location = New System.Drawing.Point(454, 247)
        Me.btnLogoPreview.Name = "btnLogoPreview"
        Me.btnLogoPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnLogoPreview.TabIndex = 9
        Me.btnLogoPreview.Text = "Preview"
        Me.btnLogoPreview.UseVisualStyleBackColor = True
        '
        'gbLogoPosition
        '
        Me.gbLogoPosition.Controls.Add(Me.ntbLogoCustomY)
        Me.gbLogoPosition.Controls.Add(Me.ntbLogoCustomX)
        Me.gbLogoPosition.Controls.Add(Me.lblLogoPositionY)
        Me.gbLogoPosition.Controls.Add(Me.lblLogoPositionX)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoCustom)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoBottomRight)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoBottomCenter)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoBottomLeft)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoTopRight)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoTopCenter)
        Me.gbLogoPosition.Controls.Add(Me.rbLogoTopLeft)
        Me.gbLogoPosition.Location = New System.Drawing.Point(170, 208)
        Me.gbLogoPosition.Name = "gbLogoPosition"
        Me.gbLogoPosition.Size = New System.Drawing.Size(174, 240)
        Me.gbLogoPosition.TabIndex = 8
        Me.gbLogoPosition.TabStop = False
        Me.gbLogoPosition.Text = "Position"
        '
        'ntbLogoCustomY
        '
        Me.ntbLogoCustomY.AllowSpace = False
        Me.ntbLogoCustomY.Location = New System.Drawing.Point(90, 207)
        Me.ntbLogoCustomY.Name = "ntbLogoCustomY"
        Me.ntbLogoCustomY.Size = New System.Drawing.Size(46, 20)
        Me.ntbLogoCustomY.TabIndex = 10
        Me.ntbLogoCustomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbLogoCustomX
        '
        Me.ntbLogoCustomX.AllowSpace = False
        Me.ntbLogoCustomX.Location = New System.Drawing.Point(90, 181)
        Me.ntbLogoCustomX.Name = "ntbLogoCustomX"
        Me.ntbLogoCustomX.Size = New System.Drawing.Size(46, 20)
        Me.ntbLogoCustomX.TabIndex = 9
        Me.ntbLogoCustomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLogoPositionY
        '
        Me.lblLogoPositionY.AutoSize = True
        Me.lblLogoPositionY.Location = New System.Drawing.Point(27, 210)
        Me.lblLogoPositionY.Name = "lblLogoPositionY"
        Me.lblLogoPositionY.Size = New System.Drawing.Size(42, 13)
        Me.lblLogoPositionY.TabIndex = 8
        Me.lblLogoPositionY.Text = "Vertical"
        '
        'lblLogoPositionX
        '
        Me.lblLogoPositionX.AutoSize = True
        Me.lblLogoPositionX.Location = New System.Drawing.Point(29, 184)
        Me.lblLogoPositionX.Name = "lblLogoPositionX"
        Me.lblLogoPositionX.Size = New System.Drawing.Size(54, 13)
        Me.lblLogoPositionX.TabIndex = 7
        Me.lblLogoPositionX.Text = "Horizontal"
        '
        'rbLogoCustom
        '
        Me.rbLogoCustom.AutoSize = True
        Me.rbLogoCustom.Location = New System.Drawing.Point(9, 160)
        Me.rbLogoCustom.Name = "rbLogoCustom"
        Me.rbLogoCustom.Size = New System.Drawing.Size(60, 17)
        Me.rbLogoCustom.TabIndex = 6
        Me.rbLogoCustom.Text = "Custom"
        Me.rbLogoCustom.UseVisualStyleBackColor = True
        '
        'rbLogoBottomRight
        '
        Me.rbLogoBottomRight.AutoSize = True
        Me.rbLogoBottomRight.Location = New System.Drawing.Point(9, 136)
        Me.rbLogoBottomRight.Name = "rbLogoBottomRight"
        Me.rbLogoBottomRight.Size = New System.Drawing.Size(86, 17)
        Me.rbLogoBottomRight.TabIndex = 5
        Me.rbLogoBottomRight.Text = "Bottom Right"
        Me.rbLogoBottomRight.UseVisualStyleBackColor = True
        '
        'rbLogoBottomCenter
        '
        Me.rbLogoBottomCenter.AutoSize = True
        Me.rbLogoBottomCenter.Location = New System.Drawing.Point(8, 112)
        Me.rbLogoBottomCenter.Name = "rbLogoBottomCenter"
        Me.rbLogoBottomCenter.Size = New System.Drawing.Size(92, 17)
        Me.rbLogoBottomCenter.TabIndex = 4
        Me.rbLogoBottomCenter.Text = "Bottom Center"
        Me.rbLogoBottomCenter.UseVisualStyleBackColor = True
        '
        'rbLogoBottomLeft
        '
        Me.rbLogoBottomLeft.AutoSize = True
        Me.rbLogoBottomLeft.Location = New System.Drawing.Point(7, 89)
        Me.rbLogoBottomLeft.Name = "rbLogoBottomLeft"
        Me.rbLogoBottomLeft.Size = New System.Drawing.Size(79, 17)
        Me.rbLogoBottomLeft.TabIndex = 3
        Me.rbLogoBottomLeft.Text = "Bottom Left"
        Me.rbLogoBottomLeft.UseVisualStyleBackColor = True
        '
        'rbLogoTopRight
        '
        Me.rbLogoTopRight.AutoSize = True
        Me.rbLogoTopRight.Location = New System.Drawing.Point(7, 66)
        Me.rbLogoTopRight.Name = "rbLogoTopRight"
        Me.rbLogoTopRight.Size = New System.Drawing.Size(72, 17)
        Me.rbLogoTopRight.TabIndex = 2
        Me.rbLogoTopRight.Text = "Top Right"
        Me.rbLogoTopRight.UseVisualStyleBackColor = True
        '
        'rbLogoTopCenter
        '
        Me.rbLogoTopCenter.AutoSize = True
        Me.rbLogoTopCenter.Location = New System.Drawing.Point(6, 42)
        Me.rbLogoTopCenter.Name = "rbLogoTopCenter"
        Me.rbLogoTopCenter.Size = New System.Drawing.Size(78, 17)
        Me.rbLogoTopCenter.TabIndex = 1
        Me.rbLogoTopCenter.Text = "Top Center"
        Me.rbLogoTopCenter.UseVisualStyleBackColor = True
        '
        'rbLogoTopLeft
        '
        Me.rbLogoTopLeft.AutoSize = True
        Me.rbLogoTopLeft.Checked = True
        Me.rbLogoTopLeft.Location = New System.Drawing.Point(6, 19)
        Me.rbLogoTopLeft.Name = "rbLogoTopLeft"
        Me.rbLogoTopLeft.Size = New System.Drawing.Size(65, 17)
        Me.rbLogoTopLeft.TabIndex = 0
        Me.rbLogoTopLeft.TabStop = True
        Me.rbLogoTopLeft.Text = "Top Left"
        Me.rbLogoTopLeft.UseVisualStyleBackColor = True
        '
        'btnLogoSizeApply
        '
        Me.btnLogoSizeApply.Location = New System.Drawing.Point(454, 208)
        Me.btnLogoSizeApply.Name = "btnLogoSizeApply"
        Me.btnLogoSizeApply.Size = New System.Drawing.Size(75, 23)
        Me.btnLogoSizeApply.TabIndex = 7
        Me.btnLogoSizeApply.Text = "Apply"
        Me.btnLogoSizeApply.UseVisualStyleBackColor = True
        '
        'lblLogoHeight
        '
        Me.lblLogoHeight.AutoSize = True
        Me.lblLogoHeight.Location = New System.Drawing.Point(20, 272)
        Me.lblLogoHeight.Name = "lblLogoHeight"
        Me.lblLogoHeight.Size = New System.Drawing.Size(38, 13)
        Me.lblLogoHeight.TabIndex = 6
        Me.lblLogoHeight.Text = "Height"
        '
        'lblLogoWidth
        '
        Me.lblLogoWidth.AutoSize = True
        Me.lblLogoWidth.Location = New System.Drawing.Point(20, 245)
        Me.lblLogoWidth.Name = "lblLogoWidth"
        Me.lblLogoWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblLogoWidth.TabIndex = 3
        Me.lblLogoWidth.Text = "Width"
        '
        'cbUseLogo
        '
        Me.cbUseLogo.AutoSize = True
        Me.cbUseLogo.Location = New System.Drawing.Point(20, 208)
        Me.cbUseLogo.Name = "cbUseLogo"
        Me.cbUseLogo.Size = New System.Drawing.Size(127, 17)
        Me.cbUseLogo.TabIndex = 2
        Me.cbUseLogo.Text = "Use Logo on Reports"
        Me.cbUseLogo.UseVisualStyleBackColor = True
        '
        'btnBrowseLogo
        '
        Me.btnBrowseLogo.Location = New System.Drawing.Point(536, 18)
        Me.btnBrowseLogo.Name = "btnBrowseLogo"
        Me.btnBrowseLogo.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseLogo.TabIndex = 1
        Me.btnBrowseLogo.Text = "Browse"
        Me.btnBrowseLogo.UseVisualStyleBackColor = True
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(20, 18)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(509, 183)
        Me.pbLogo.TabIndex = 0
        Me.pbLogo.TabStop = False
        '
        'ntbLogoHeight
        '
        Me.ntbLogoHeight.AllowSpace = False
        Me.ntbLogoHeight.Location = New System.Drawing.Point(62, 269)
        Me.ntbLogoHeight.Name = "ntbLogoHeight"
        Me.ntbLogoHeight.Size = New System.Drawing.Size(46, 20)
        Me.ntbLogoHeight.TabIndex = 5
        Me.ntbLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbLogoWidth
        '
        Me.ntbLogoWidth.AllowSpace = False
        Me.ntbLogoWidth.Location = New System.Drawing.Point(62, 242)
        Me.ntbLogoWidth.Name = "ntbLogoWidth"
        Me.ntbLogoWidth.Size = New System.Drawing.Size(46, 20)
        Me.ntbLogoWidth.TabIndex = 4
        Me.ntbLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpAdvanced
        '
        Me.tpAdvanced.Controls.Add(Me.cbAdvancedInactive)
        Me.tpAdvanced.Controls.Add(Me.Label54)
        Me.tpAdvanced.Controls.Add(Me.btnAdvancedDelete)
        Me.tpAdvanced.Controls.Add(Me.btnAdvancedUpload)
        Me.tpAdvanced.Controls.Add(Me.btnAdvancedValidate)
        Me.tpAdvanced.Controls.Add(Me.Label13)
        Me.tpAdvanced.Controls.Add(Me.tlpAdvanced)
        Me.tpAdvanced.Controls.Add(Me.ntbAdvancedSN)
        Me.tpAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tpAdvanced.Name = "tpAdvanced"
        Me.tpAdvanced.Size = New System.Drawing.Size(888, 470)
        Me.tpAdvanced.TabIndex = 8
        Me.tpAdvanced.Text = "Advanced"
        Me.tpAdvanced.UseVisualStyleBackColor = True
        '
        'cbAdvancedInactive
        '
        Me.cbAdvancedInactive.AutoSize = True
        Me.cbAdvancedInactive.Location = New System.Drawing.Point(266, 19)
        Me.cbAdvancedInactive.Name = "cbAdvancedInactive"
        Me.cbAdvancedInactive.Size = New System.Drawing.Size(126, 17)
        Me.cbAdvancedInactive.TabIndex = 49
        Me.cbAdvancedInactive.Text = "Make record inactive"
        Me.cbAdvancedInactive.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(23, 417)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(231, 13)
        Me.Label54.TabIndex = 10
        Me.Label54.Text = "* Channel 4 is used for the single channel mode"
        '
        'btnAdvancedDelete
        '
        Me.btnAdvancedDelete.Location = New System.Drawing.Point(779, 88)
        Me.btnAdvancedDelete.Name = "btnAdvancedDelete"
        Me.btnAdvancedDelete.Size = New System.Drawing.Size(72, 43)
        Me.btnAdvancedDelete.TabIndex = 46
        Me.btnAdvancedDelete.Text = "Delete from Database"
        Me.btnAdvancedDelete.UseVisualStyleBackColor = True
        '
        'btnAdvancedUpload
        '
        Me.btnAdvancedUpload.Location = New System.Drawing.Point(779, 43)
        Me.btnAdvancedUpload.Name = "btnAdvancedUpload"
        Me.btnAdvancedUpload.Size = New System.Drawing.Size(75, 39)
        Me.btnAdvancedUpload.TabIndex = 45
        Me.btnAdvancedUpload.Text = "Upload to Database"
        Me.btnAdvancedUpload.UseVisualStyleBackColor = True
        '
        'btnAdvancedValidate
        '
        Me.btnAdvancedValidate.Location = New System.Drawing.Point(138, 15)
        Me.btnAdvancedValidate.Name = "btnAdvancedValidate"
        Me.btnAdvancedValidate.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvancedValidate.TabIndex = 3
        Me.btnAdvancedValidate.Text = "Validate"
        Me.btnAdvancedValidate.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Serial Number"
        '
        'tlpAdvanced
        '
        Me.tlpAdvanced.ColumnCount = 8
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAdvanced.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.tlpAdvanced.Controls.Add(Me.pbChannel8Color, 7, 8)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel7Color, 7, 7)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel6Color, 7, 6)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel5Color, 7, 5)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel4Color, 7, 4)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel3Color, 7, 3)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel2Color, 7, 2)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel8Precision, 6, 8)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel7Precision, 6, 7)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel6Precision, 6, 6)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel5Precision, 6, 5)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel4Precision, 6, 4)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel3Precision, 6, 3)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel2Precision, 6, 2)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel8Units, 5, 8)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel7Units, 5, 7)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel6Units, 5, 6)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel5Units, 5, 5)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel4Units, 5, 4)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel3Units, 5, 3)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel2Units, 5, 2)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel2Range, 4, 2)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel8Description, 3, 8)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel8Label, 2, 8)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel8Name, 1, 8)
        Me.tlpAdvanced.Controls.Add(Me.Label52, 0, 8)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel7Description, 3, 7)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel7Label, 2, 7)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel7Name, 1, 7)
        Me.tlpAdvanced.Controls.Add(Me.Label51, 0, 7)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel6Description, 3, 6)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel6Label, 2, 6)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel6Name, 1, 6)
        Me.tlpAdvanced.Controls.Add(Me.Label39, 0, 6)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel5Description, 3, 5)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel5Label, 2, 5)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel5Name, 1, 5)
        Me.tlpAdvanced.Controls.Add(Me.Label38, 0, 5)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel4Description, 3, 4)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel4Label, 2, 4)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel4Name, 1, 4)
        Me.tlpAdvanced.Controls.Add(Me.Label37, 0, 4)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel3Description, 3, 3)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel3Label, 2, 3)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel3Name, 1, 3)
        Me.tlpAdvanced.Controls.Add(Me.Label36, 0, 3)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel2Description, 3, 2)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel2Label, 2, 2)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel2Name, 1, 2)
        Me.tlpAdvanced.Controls.Add(Me.Label35, 0, 2)
        Me.tlpAdvanced.Controls.Add(Me.Label27, 0, 0)
        Me.tlpAdvanced.Controls.Add(Me.Label28, 1, 0)
        Me.tlpAdvanced.Controls.Add(Me.Label29, 2, 0)
        Me.tlpAdvanced.Controls.Add(Me.Label30, 3, 0)
        Me.tlpAdvanced.Controls.Add(Me.Label31, 0, 1)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel1Name, 1, 1)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel1Label, 2, 1)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel1Description, 3, 1)
        Me.tlpAdvanced.Controls.Add(Me.Label67, 4, 0)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel1Range, 4, 1)
        Me.tlpAdvanced.Controls.Add(Me.Label68, 5, 0)
        Me.tlpAdvanced.Controls.Add(Me.tbChannel1Units, 5, 1)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel3Range, 4, 3)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel4Range, 4, 4)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel5Range, 4, 5)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel6Range, 4, 6)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel7Range, 4, 7)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel8Range, 4, 8)
        Me.tlpAdvanced.Controls.Add(Me.Label66, 6, 0)
        Me.tlpAdvanced.Controls.Add(Me.ntbChannel1Precision, 6, 1)
        Me.tlpAdvanced.Controls.Add(Me.Label53, 7, 0)
        Me.tlpAdvanced.Controls.Add(Me.pbChannel1Color, 7, 1)
        Me.tlpAdvanced.Location = New System.Drawing.Point(17, 43)
        Me.tlpAdvanced.Name = "tlpAdvanced"
        Me.tlpAdvanced.RowCount = 9
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpAdvanced.Size = New System.Drawing.Size(740, 346)
        Me.tlpAdvanced.TabIndex = 0
        '
        'pbChannel8Color
        '
        Me.pbChannel8Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel8Color.Location = New System.Drawing.Point(701, 303)
        Me.pbChannel8Color.Name = "pbChannel8Color"
        Me.pbChannel8Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel8Color.TabIndex = 62
        Me.pbChannel8Color.TabStop = False
        '
        'pbChannel7Color
        '
        Me.pbChannel7Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel7Color.Location = New System.Drawing.Point(701, 262)
        Me.pbChannel7Color.Name = "pbChannel7Color"
        Me.pbChannel7Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel7Color.TabIndex = 61
        Me.pbChannel7Color.TabStop = False
        '
        'pbChannel6Color
        '
        Me.pbChannel6Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel6Color.Location = New System.Drawing.Point(701, 221)
        Me.pbChannel6Color.Name = "pbChannel6Color"
        Me.pbChannel6Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel6Color.TabIndex = 60
        Me.pbChannel6Color.TabStop = False
        '
        'pbChannel5Color
        '
        Me.pbChannel5Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel5Color.Location = New System.Drawing.Point(701, 180)
        Me.pbChannel5Color.Name = "pbChannel5Color"
        Me.pbChannel5Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel5Color.TabIndex = 59
        Me.pbChannel5Color.TabStop = False
        '
        'pbChannel4Color
        '
        Me.pbChannel4Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel4Color.Location = New System.Drawing.Point(701, 139)
        Me.pbChannel4Color.Name = "pbChannel4Color"
        Me.pbChannel4Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel4Color.TabIndex = 58
        Me.pbChannel4Color.TabStop = False
        '
        'pbChannel3Color
        '
        Me.pbChannel3Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel3Color.Location = New System.Drawing.Point(701, 98)
        Me.pbChannel3Color.Name = "pbChannel3Color"
        Me.pbChannel3Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel3Color.TabIndex = 57
        Me.pbChannel3Color.TabStop = False
        '
        'pbChannel2Color
        '
        Me.pbChannel2Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel2Color.Location = New System.Drawing.Point(701, 57)
        Me.pbChannel2Color.Name = "pbChannel2Color"
        Me.pbChannel2Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel2Color.TabIndex = 56
        Me.pbChannel2Color.TabStop = False
        '
        'ntbChannel8Precision
        '
        Me.ntbChannel8Precision.AllowSpace = False
        Me.ntbChannel8Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8Precision.Location = New System.Drawing.Point(645, 313)
        Me.ntbChannel8Precision.MaxLength = 1
        Me.ntbChannel8Precision.Name = "ntbChannel8Precision"
        Me.ntbChannel8Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel8Precision.TabIndex = 53
        Me.ntbChannel8Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7Precision
        '
        Me.ntbChannel7Precision.AllowSpace = False
        Me.ntbChannel7Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7Precision.Location = New System.Drawing.Point(645, 269)
        Me.ntbChannel7Precision.MaxLength = 1
        Me.ntbChannel7Precision.Name = "ntbChannel7Precision"
        Me.ntbChannel7Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel7Precision.TabIndex = 52
        Me.ntbChannel7Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6Precision
        '
        Me.ntbChannel6Precision.AllowSpace = False
        Me.ntbChannel6Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6Precision.Location = New System.Drawing.Point(645, 228)
        Me.ntbChannel6Precision.MaxLength = 1
        Me.ntbChannel6Precision.Name = "ntbChannel6Precision"
        Me.ntbChannel6Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel6Precision.TabIndex = 51
        Me.ntbChannel6Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5Precision
        '
        Me.ntbChannel5Precision.AllowSpace = False
        Me.ntbChannel5Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5Precision.Location = New System.Drawing.Point(645, 187)
        Me.ntbChannel5Precision.MaxLength = 1
        Me.ntbChannel5Precision.Name = "ntbChannel5Precision"
        Me.ntbChannel5Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel5Precision.TabIndex = 50
        Me.ntbChannel5Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4Precision
        '
        Me.ntbChannel4Precision.AllowSpace = False
        Me.ntbChannel4Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4Precision.Location = New System.Drawing.Point(645, 146)
        Me.ntbChannel4Precision.MaxLength = 1
        Me.ntbChannel4Precision.Name = "ntbChannel4Precision"
        Me.ntbChannel4Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel4Precision.TabIndex = 49
        Me.ntbChannel4Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel3Precision
        '
        Me.ntbChannel3Precision.AllowSpace = False
        Me.ntbChannel3Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3Precision.Location = New System.Drawing.Point(645, 105)
        Me.ntbChannel3Precision.MaxLength = 1
        Me.ntbChannel3Precision.Name = "ntbChannel3Precision"
        Me.ntbChannel3Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel3Precision.TabIndex = 48
        Me.ntbChannel3Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel2Precision
        '
        Me.ntbChannel2Precision.AllowSpace = False
        Me.ntbChannel2Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2Precision.Location = New System.Drawing.Point(645, 64)
        Me.ntbChannel2Precision.MaxLength = 1
        Me.ntbChannel2Precision.Name = "ntbChannel2Precision"
        Me.ntbChannel2Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel2Precision.TabIndex = 47
        Me.ntbChannel2Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbChannel8Units
        '
        Me.tbChannel8Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel8Units.Location = New System.Drawing.Point(589, 313)
        Me.tbChannel8Units.Name = "tbChannel8Units"
        Me.tbChannel8Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel8Units.TabIndex = 44
        '
        'tbChannel7Units
        '
        Me.tbChannel7Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel7Units.Location = New System.Drawing.Point(589, 269)
        Me.tbChannel7Units.Name = "tbChannel7Units"
        Me.tbChannel7Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel7Units.TabIndex = 39
        '
        'tbChannel6Units
        '
        Me.tbChannel6Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel6Units.Location = New System.Drawing.Point(589, 228)
        Me.tbChannel6Units.Name = "tbChannel6Units"
        Me.tbChannel6Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel6Units.TabIndex = 34
        '
        'tbChannel5Units
        '
        Me.tbChannel5Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel5Units.Location = New System.Drawing.Point(589, 187)
        Me.tbChannel5Units.Name = "tbChannel5Units"
        Me.tbChannel5Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel5Units.TabIndex = 29
        '
        'tbChannel4Units
        '
        Me.tbChannel4Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel4Units.Location = New System.Drawing.Point(589, 146)
        Me.tbChannel4Units.Name = "tbChannel4Units"
        Me.tbChannel4Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel4Units.TabIndex = 24
        '
        'tbChannel3Units
        '
        Me.tbChannel3Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel3Units.Location = New System.Drawing.Point(589, 105)
        Me.tbChannel3Units.Name = "tbChannel3Units"
        Me.tbChannel3Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel3Units.TabIndex = 19
        '
        'tbChannel2Units
        '
        Me.tbChannel2Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel2Units.Location = New System.Drawing.Point(589, 64)
        Me.tbChannel2Units.Name = "tbChannel2Units"
        Me.tbChannel2Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel2Units.TabIndex = 14
        '
        'ntbChannel2Range
        '
        Me.ntbChannel2Range.AllowSpace = False
        Me.ntbChannel2Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel2Range.Location = New System.Drawing.Point(533, 64)
        Me.ntbChannel2Range.Name = "ntbChannel2Range"
        Me.ntbChannel2Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel2Range.TabIndex = 13
        Me.ntbChannel2Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbChannel8Description
        '
        Me.tbChannel8Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel8Description.Location = New System.Drawing.Point(227, 313)
        Me.tbChannel8Description.MaxLength = 50
        Me.tbChannel8Description.Name = "tbChannel8Description"
        Me.tbChannel8Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel8Description.TabIndex = 42
        '
        'tbChannel8Label
        '
        Me.tbChannel8Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel8Label.Location = New System.Drawing.Point(171, 313)
        Me.tbChannel8Label.MaxLength = 10
        Me.tbChannel8Label.Name = "tbChannel8Label"
        Me.tbChannel8Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel8Label.TabIndex = 41
        '
        'tbChannel8Name
        '
        Me.tbChannel8Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel8Name.Location = New System.Drawing.Point(65, 313)
        Me.tbChannel8Name.MaxLength = 20
        Me.tbChannel8Name.Name = "tbChannel8Name"
        Me.tbChannel8Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel8Name.TabIndex = 40
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(46, 316)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 32
        Me.Label52.Text = "8"
        '
        'tbChannel7Description
        '
        Me.tbChannel7Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel7Description.Location = New System.Drawing.Point(227, 269)
        Me.tbChannel7Description.MaxLength = 50
        Me.tbChannel7Description.Name = "tbChannel7Description"
        Me.tbChannel7Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel7Description.TabIndex = 37
        '
        'tbChannel7Label
        '
        Me.tbChannel7Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel7Label.Location = New System.Drawing.Point(171, 269)
        Me.tbChannel7Label.MaxLength = 10
        Me.tbChannel7Label.Name = "tbChannel7Label"
        Me.tbChannel7Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel7Label.TabIndex = 36
        '
        'tbChannel7Name
        '
        Me.tbChannel7Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel7Name.Location = New System.Drawing.Point(65, 269)
        Me.tbChannel7Name.MaxLength = 20
        Me.tbChannel7Name.Name = "tbChannel7Name"
        Me.tbChannel7Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel7Name.TabIndex = 35
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(46, 273)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 13)
        Me.Label51.TabIndex = 28
        Me.Label51.Text = "7"
        '
        'tbChannel6Description
        '
        Me.tbChannel6Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel6Description.Location = New System.Drawing.Point(227, 228)
        Me.tbChannel6Description.MaxLength = 50
        Me.tbChannel6Description.Name = "tbChannel6Description"
        Me.tbChannel6Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel6Description.TabIndex = 32
        '
        'tbChannel6Label
        '
        Me.tbChannel6Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel6Label.Location = New System.Drawing.Point(171, 228)
        Me.tbChannel6Label.MaxLength = 10
        Me.tbChannel6Label.Name = "tbChannel6Label"
        Me.tbChannel6Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel6Label.TabIndex = 31
        '
        'tbChannel6Name
        '
        Me.tbChannel6Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel6Name.Location = New System.Drawing.Point(65, 228)
        Me.tbChannel6Name.MaxLength = 20
        Me.tbChannel6Name.Name = "tbChannel6Name"
        Me.tbChannel6Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel6Name.TabIndex = 30
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(46, 232)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "6"
        '
        'tbChannel5Description
        '
        Me.tbChannel5Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel5Description.Location = New System.Drawing.Point(227, 187)
        Me.tbChannel5Description.MaxLength = 50
        Me.tbChannel5Description.Name = "tbChannel5Description"
        Me.tbChannel5Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel5Description.TabIndex = 27
        '
        'tbChannel5Label
        '
        Me.tbChannel5Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel5Label.Location = New System.Drawing.Point(171, 187)
        Me.tbChannel5Label.MaxLength = 10
        Me.tbChannel5Label.Name = "tbChannel5Label"
        Me.tbChannel5Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel5Label.TabIndex = 26
        '
        'tbChannel5Name
        '
        Me.tbChannel5Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel5Name.Location = New System.Drawing.Point(65, 187)
        Me.tbChannel5Name.MaxLength = 20
        Me.tbChannel5Name.Name = "tbChannel5Name"
        Me.tbChannel5Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel5Name.TabIndex = 25
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(46, 191)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "5"
        '
        'tbChannel4Description
        '
        Me.tbChannel4Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel4Description.Location = New System.Drawing.Point(227, 146)
        Me.tbChannel4Description.MaxLength = 50
        Me.tbChannel4Description.Name = "tbChannel4Description"
        Me.tbChannel4Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel4Description.TabIndex = 22
        '
        'tbChannel4Label
        '
        Me.tbChannel4Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel4Label.Location = New System.Drawing.Point(171, 146)
        Me.tbChannel4Label.MaxLength = 10
        Me.tbChannel4Label.Name = "tbChannel4Label"
        Me.tbChannel4Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel4Label.TabIndex = 21
        '
        'tbChannel4Name
        '
        Me.tbChannel4Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel4Name.Location = New System.Drawing.Point(65, 146)
        Me.tbChannel4Name.MaxLength = 20
        Me.tbChannel4Name.Name = "tbChannel4Name"
        Me.tbChannel4Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel4Name.TabIndex = 20
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(42, 150)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 13)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "4*"
        '
        'tbChannel3Description
        '
        Me.tbChannel3Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel3Description.Location = New System.Drawing.Point(227, 105)
        Me.tbChannel3Description.MaxLength = 50
        Me.tbChannel3Description.Name = "tbChannel3Description"
        Me.tbChannel3Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel3Description.TabIndex = 17
        '
        'tbChannel3Label
        '
        Me.tbChannel3Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel3Label.Location = New System.Drawing.Point(171, 105)
        Me.tbChannel3Label.MaxLength = 10
        Me.tbChannel3Label.Name = "tbChannel3Label"
        Me.tbChannel3Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel3Label.TabIndex = 16
        '
        'tbChannel3Name
        '
        Me.tbChannel3Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel3Name.Location = New System.Drawing.Point(65, 105)
        Me.tbChannel3Name.MaxLength = 20
        Me.tbChannel3Name.Name = "tbChannel3Name"
        Me.tbChannel3Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel3Name.TabIndex = 15
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(46, 109)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 13)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "3"
        '
        'tbChannel2Description
        '
        Me.tbChannel2Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel2Description.Location = New System.Drawing.Point(227, 64)
        Me.tbChannel2Description.MaxLength = 50
        Me.tbChannel2Description.Name = "tbChannel2Description"
        Me.tbChannel2Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel2Description.TabIndex = 12
        '
        'tbChannel2Label
        '
        Me.tbChannel2Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel2Label.Location = New System.Drawing.Point(171, 64)
        Me.tbChannel2Label.MaxLength = 10
        Me.tbChannel2Label.Name = "tbChannel2Label"
        Me.tbChannel2Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel2Label.TabIndex = 11
        '
        'tbChannel2Name
        '
        Me.tbChannel2Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel2Name.Location = New System.Drawing.Point(65, 64)
        Me.tbChannel2Name.MaxLength = 20
        Me.tbChannel2Name.Name = "tbChannel2Name"
        Me.tbChannel2Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel2Name.TabIndex = 10
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(46, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(56, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Channel #"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(65, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Name"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(171, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Label"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(227, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Description"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(46, 27)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "1"
        '
        'tbChannel1Name
        '
        Me.tbChannel1Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel1Name.Location = New System.Drawing.Point(65, 23)
        Me.tbChannel1Name.MaxLength = 20
        Me.tbChannel1Name.Name = "tbChannel1Name"
        Me.tbChannel1Name.Size = New System.Drawing.Size(100, 20)
        Me.tbChannel1Name.TabIndex = 5
        '
        'tbChannel1Label
        '
        Me.tbChannel1Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel1Label.Location = New System.Drawing.Point(171, 23)
        Me.tbChannel1Label.MaxLength = 10
        Me.tbChannel1Label.Name = "tbChannel1Label"
        Me.tbChannel1Label.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel1Label.TabIndex = 6
        '
        'tbChannel1Description
        '
        Me.tbChannel1Description.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel1Description.Location = New System.Drawing.Point(227, 23)
        Me.tbChannel1Description.MaxLength = 50
        Me.tbChannel1Description.Name = "tbChannel1Description"
        Me.tbChannel1Description.Size = New System.Drawing.Size(300, 20)
        Me.tbChannel1Description.TabIndex = 7
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(533, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(39, 13)
        Me.Label67.TabIndex = 36
        Me.Label67.Text = "Range"
        '
        'ntbChannel1Range
        '
        Me.ntbChannel1Range.AllowSpace = False
        Me.ntbChannel1Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1Range.Location = New System.Drawing.Point(533, 23)
        Me.ntbChannel1Range.Name = "ntbChannel1Range"
        Me.ntbChannel1Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel1Range.TabIndex = 8
        Me.ntbChannel1Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(589, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(31, 13)
        Me.Label68.TabIndex = 38
        Me.Label68.Text = "Units"
        '
        'tbChannel1Units
        '
        Me.tbChannel1Units.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbChannel1Units.Location = New System.Drawing.Point(589, 23)
        Me.tbChannel1Units.Name = "tbChannel1Units"
        Me.tbChannel1Units.Size = New System.Drawing.Size(50, 20)
        Me.tbChannel1Units.TabIndex = 9
        '
        'ntbChannel3Range
        '
        Me.ntbChannel3Range.AllowSpace = False
        Me.ntbChannel3Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel3Range.Location = New System.Drawing.Point(533, 105)
        Me.ntbChannel3Range.Name = "ntbChannel3Range"
        Me.ntbChannel3Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel3Range.TabIndex = 18
        Me.ntbChannel3Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel4Range
        '
        Me.ntbChannel4Range.AllowSpace = False
        Me.ntbChannel4Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel4Range.Location = New System.Drawing.Point(533, 146)
        Me.ntbChannel4Range.Name = "ntbChannel4Range"
        Me.ntbChannel4Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel4Range.TabIndex = 23
        Me.ntbChannel4Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel5Range
        '
        Me.ntbChannel5Range.AllowSpace = False
        Me.ntbChannel5Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel5Range.Location = New System.Drawing.Point(533, 187)
        Me.ntbChannel5Range.Name = "ntbChannel5Range"
        Me.ntbChannel5Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel5Range.TabIndex = 28
        Me.ntbChannel5Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel6Range
        '
        Me.ntbChannel6Range.AllowSpace = False
        Me.ntbChannel6Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel6Range.Location = New System.Drawing.Point(533, 228)
        Me.ntbChannel6Range.Name = "ntbChannel6Range"
        Me.ntbChannel6Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel6Range.TabIndex = 33
        Me.ntbChannel6Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel7Range
        '
        Me.ntbChannel7Range.AllowSpace = False
        Me.ntbChannel7Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel7Range.Location = New System.Drawing.Point(533, 269)
        Me.ntbChannel7Range.Name = "ntbChannel7Range"
        Me.ntbChannel7Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel7Range.TabIndex = 38
        Me.ntbChannel7Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbChannel8Range
        '
        Me.ntbChannel8Range.AllowSpace = False
        Me.ntbChannel8Range.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel8Range.Location = New System.Drawing.Point(533, 313)
        Me.ntbChannel8Range.Name = "ntbChannel8Range"
        Me.ntbChannel8Range.Size = New System.Drawing.Size(50, 20)
        Me.ntbChannel8Range.TabIndex = 43
        Me.ntbChannel8Range.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(645, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 13)
        Me.Label66.TabIndex = 45
        Me.Label66.Text = "Precision"
        '
        'ntbChannel1Precision
        '
        Me.ntbChannel1Precision.AllowSpace = False
        Me.ntbChannel1Precision.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChannel1Precision.Location = New System.Drawing.Point(645, 23)
        Me.ntbChannel1Precision.MaxLength = 1
        Me.ntbChannel1Precision.Name = "ntbChannel1Precision"
        Me.ntbChannel1Precision.Size = New System.Drawing.Size(20, 20)
        Me.ntbChannel1Precision.TabIndex = 46
        Me.ntbChannel1Precision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(701, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(31, 13)
        Me.Label53.TabIndex = 54
        Me.Label53.Text = "Color"
        '
        'pbChannel1Color
        '
        Me.pbChannel1Color.BackColor = System.Drawing.Color.Black
        Me.pbChannel1Color.Location = New System.Drawing.Point(701, 16)
        Me.pbChannel1Color.Name = "pbChannel1Color"
        Me.pbChannel1Color.Size = New System.Drawing.Size(36, 35)
        Me.pbChannel1Color.TabIndex = 55
        Me.pbChannel1Color.TabStop = False
        '
        'ntbAdvancedSN
        '
        Me.ntbAdvancedSN.AllowSpace = False
        Me.ntbAdvancedSN.Location = New System.Drawing.Point(93, 17)
        Me.ntbAdvancedSN.MaxLength = 5
        Me.ntbAdvancedSN.Name = "ntbAdvancedSN"
        Me.ntbAdvancedSN.Size = New System.Drawing.Size(39, 20)
        Me.ntbAdvancedSN.TabIndex = 2
        Me.ntbAdvancedSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpCDC
        '
        Me.tpCDC.Controls.Add(Me.tlpCDC)
        Me.tpCDC.Location = New System.Drawing.Point(4, 22)
        Me.tpCDC.Name = "tpCDC"
        Me.tpCDC.Size = New System.Drawing.Size(888, 470)
        Me.tpCDC.TabIndex = 10
        Me.tpCDC.Text = "Client Data Center"
        Me.tpCDC.UseVisualStyleBackColor = True
        '
        'tlpCDC
        '
        Me.tlpCDC.ColumnCount = 2
        Me.tlpCDC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCDC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCDC.Controls.Add(Me.tbCDCPassword, 1, 3)
        Me.tlpCDC.Controls.Add(Me.Label6, 0, 3)
        Me.tlpCDC.Controls.Add(Me.tbCDCUserName, 1, 2)
        Me.tlpCDC.Controls.Add(Me.Label7, 0, 2)
        Me.tlpCDC.Controls.Add(Me.tbCDCDatabaseName, 1, 1)
        Me.tlpCDC.Controls.Add(Me.Label8, 0, 1)
        Me.tlpCDC.Controls.Add(Me.Label70, 0, 0)
        Me.tlpCDC.Controls.Add(Me.tbCDCServerURL, 1, 0)
        Me.tlpCDC.Controls.Add(Me.btnCDCTest, 1, 4)
        Me.tlpCDC.Location = New System.Drawing.Point(228, 123)
        Me.tlpCDC.Name = "tlpCDC"
        Me.tlpCDC.RowCount = 5
        Me.tlpCDC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpCDC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpCDC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpCDC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpCDC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpCDC.Size = New System.Drawing.Size(433, 225)
        Me.tlpCDC.TabIndex = 1
        '
        'tbCDCPassword
        '
        Me.tbCDCPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbCDCPassword.Location = New System.Drawing.Point(93, 147)
        Me.tbCDCPassword.Name = "tbCDCPassword"
        Me.tbCDCPassword.Size = New System.Drawing.Size(158, 20)
        Me.tbCDCPassword.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Password"
        '
        'tbCDCUserName
        '
        Me.tbCDCUserName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbCDCUserName.Location = New System.Drawing.Point(93, 102)
        Me.tbCDCUserName.Name = "tbCDCUserName"
        Me.tbCDCUserName.Size = New System.Drawing.Size(158, 20)
        Me.tbCDCUserName.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "User Name"
        '
        'tbCDCDatabaseName
        '
        Me.tbCDCDatabaseName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbCDCDatabaseName.Location = New System.Drawing.Point(93, 57)
        Me.tbCDCDatabaseName.Name = "tbCDCDatabaseName"
        Me.tbCDCDatabaseName.Size = New System.Drawing.Size(158, 20)
        Me.tbCDCDatabaseName.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Database Name"
        '
        'Label70
        '
        Me.Label70.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 16)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(63, 13)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "Server URL"
        '
        'tbCDCServerURL
        '
        Me.tbCDCServerURL.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbCDCServerURL.Location = New System.Drawing.Point(93, 12)
        Me.tbCDCServerURL.Name = "tbCDCServerURL"
        Me.tbCDCServerURL.Size = New System.Drawing.Size(329, 20)
        Me.tbCDCServerURL.TabIndex = 1
        '
        'btnCDCTest
        '
        Me.btnCDCTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCDCTest.Location = New System.Drawing.Point(224, 191)
        Me.btnCDCTest.Name = "btnCDCTest"
        Me.btnCDCTest.Size = New System.Drawing.Size(75, 23)
        Me.btnCDCTest.TabIndex = 8
        Me.btnCDCTest.Text = "Test"
        Me.btnCDCTest.UseVisualStyleBackColor = True
        '
        'Preferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(896, 550)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preferences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.TabControl1.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tlpGeneral.ResumeLayout(False)
        Me.tlpGeneral.PerformLayout()
        Me.panelAcousticUnits.ResumeLayout(False)
        Me.panelAcousticUnits.PerformLayout()
        Me.panelSeismic.ResumeLayout(False)
        Me.panelSeismic.PerformLayout()
        Me.panelFFTRange.ResumeLayout(False)
        Me.panelFFTRange.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelDisplacement.ResumeLayout(False)
        Me.panelDisplacement.PerformLayout()
        Me.panelTime.ResumeLayout(False)
        Me.panelTime.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tpGraphing.ResumeLayout(False)
        Me.tlpGraphing.ResumeLayout(False)
        Me.tlpGraphing.PerformLayout()
        Me.tpHeadings.ResumeLayout(False)
        Me.tpHeadings.PerformLayout()
        Me.tlpHeadings.ResumeLayout(False)
        Me.tlpHeadings.PerformLayout()
        CType(Me.dgvHeadings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsHeadings.ResumeLayout(False)
        Me.tsHeadings.PerformLayout()
        Me.tpCurves.ResumeLayout(False)
        Me.tpCurves.PerformLayout()
        CType(Me.pbCurve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCurves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRemote.ResumeLayout(False)
        Me.tpRemote.PerformLayout()
        Me.tlpRemote.ResumeLayout(False)
        Me.tlpRemote.PerformLayout()
        CType(Me.dgvRemote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsRemote.ResumeLayout(False)
        Me.tsRemote.PerformLayout()
        Me.tpColors.ResumeLayout(False)
        Me.tpColors.PerformLayout()
        Me.tlpHIColor.ResumeLayout(False)
        Me.tlpHIColor.PerformLayout()
        Me.tlpWFColor.ResumeLayout(False)
        Me.tlpWFColor.PerformLayout()
        Me.gbReview.ResumeLayout(False)
        Me.gbReview.PerformLayout()
        Me.gbBargraph.ResumeLayout(False)
        Me.gbBargraph.PerformLayout()
        Me.tpLogo.ResumeLayout(False)
        Me.tpLogo.PerformLayout()
        Me.gbLogoPosition.ResumeLayout(False)
        Me.gbLogoPosition.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAdvanced.ResumeLayout(False)
        Me.tpAdvanced.PerformLayout()
        Me.tlpAdvanced.ResumeLayout(False)
        Me.tlpAdvanced.PerformLayout()
        CType(Me.pbChannel8Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel7Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel6Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel5Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel4Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel3Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel2Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChannel1Color, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCDC.ResumeLayout(False)
        Me.tlpCDC.ResumeLayout(False)
        Me.tlpCDC.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
