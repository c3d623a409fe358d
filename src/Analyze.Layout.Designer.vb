Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

#Region "Initialize Controls"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Analyze))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.bnRecords = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.bnMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.bnPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.bnSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.bnMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.bnSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstbRecord = New System.Windows.Forms.ToolStripTextBox()
        Me.pbAnalysis = New System.Windows.Forms.PictureBox()
        Me.cmsAnalyze = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsiStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiFFT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiDisplacement = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiAcceleration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsiPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsiRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelParameters = New System.Windows.Forms.Panel()
        Me.gbNotes = New System.Windows.Forms.GroupBox()
        Me.btnSaveNotes = New System.Windows.Forms.Button()
        Me.tbNotes = New System.Windows.Forms.TextBox()
        Me.btnChangeParameters = New System.Windows.Forms.Button()
        Me.gbLocator = New System.Windows.Forms.GroupBox()
        Me.tlpLocator = New System.Windows.Forms.TableLayoutPanel()
        Me.tbWindowData = New System.Windows.Forms.TextBox()
        Me.tbLocatorData = New System.Windows.Forms.TextBox()
        Me.gbParameters = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbWindowEnd = New System.Windows.Forms.TextBox()
        Me.tbWindowStart = New System.Windows.Forms.TextBox()
        Me.tbRecordData = New System.Windows.Forms.TextBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbAcousticScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ntbSeismicScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRefreshView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiResetView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUndoView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRedoView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreviewAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiListData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAsPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAsJPEG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAsPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAllAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAllAsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAllAsPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAllAsJPEG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAllAsPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiChangeHeading = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiDRARONIAExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCloseForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChannelstoShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChannelColors = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPolarity = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPolarityAcoustic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPolarityRadial = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPolarityVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPolarityTransverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOffsetCorrect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAnalyses = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFFT = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiListCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiApplyFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRemoveFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDisplacement = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAcceleration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCompare = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCompareFFT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiResponseSpectra = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiResponseWaveform = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPonderation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nudLocator = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbLocator = New System.Windows.Forms.TextBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblFilterStatus = New System.Windows.Forms.Label()
        Me.tlpMain.SuspendLayout()
        CType(Me.bnRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bnRecords.SuspendLayout()
        CType(Me.pbAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAnalyze.SuspendLayout()
        Me.panelParameters.SuspendLayout()
        Me.gbNotes.SuspendLayout()
        Me.gbLocator.SuspendLayout()
        Me.tlpLocator.SuspendLayout()
        Me.gbParameters.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudLocator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 5
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 325.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Controls.Add(Me.bnRecords, 1, 0)
        Me.tlpMain.Controls.Add(Me.pbAnalysis, 0, 2)
        Me.tlpMain.Controls.Add(Me.panelParameters, 3, 0)
        Me.tlpMain.Controls.Add(Me.MenuStrip2, 0, 0)
        Me.tlpMain.Controls.Add(Me.Panel1, 2, 0)
        Me.tlpMain.Controls.Add(Me.lblProgress, 0, 1)
        Me.tlpMain.Controls.Add(Me.ProgressBar1, 1, 1)
        Me.tlpMain.Controls.Add(Me.lblFilterStatus, 2, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1214, 761)
        Me.tlpMain.TabIndex = 0
        '
        'bnRecords
        '
        Me.bnRecords.AddNewItem = Nothing
        Me.bnRecords.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.bnRecords.CountItem = Me.bnCountItem
        Me.bnRecords.DeleteItem = Nothing
        Me.bnRecords.Dock = System.Windows.Forms.DockStyle.None
        Me.bnRecords.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnMoveFirstItem, Me.bnMovePreviousItem, Me.bnSeparator, Me.bnPositionItem, Me.bnSeparator1, Me.bnMoveNextItem, Me.bnMoveLastItem, Me.bnSeparator2, Me.bnCountItem, Me.tstbRecord})
        Me.bnRecords.Location = New System.Drawing.Point(202, 7)
        Me.bnRecords.MoveFirstItem = Me.bnMoveFirstItem
        Me.bnRecords.MoveLastItem = Me.bnMoveLastItem
        Me.bnRecords.MoveNextItem = Me.bnMoveNextItem
        Me.bnRecords.MovePreviousItem = Me.bnMovePreviousItem
        Me.bnRecords.Name = "bnRecords"
        Me.bnRecords.PositionItem = Me.bnPositionItem
        Me.bnRecords.Size = New System.Drawing.Size(381, 25)
        Me.bnRecords.TabIndex = 10
        Me.bnRecords.Text = "BindingNavigator1"
        '
        'bnCountItem
        '
        Me.bnCountItem.Name = "bnCountItem"
        Me.bnCountItem.Size = New System.Drawing.Size(35, 22)
        Me.bnCountItem.Text = "of {0}"
        Me.bnCountItem.ToolTipText = "Total number of items"
        '
        'bnMoveFirstItem
        '
        Me.bnMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveFirstItem.Image = CType(resources.GetObject("bnMoveFirstItem.Image"), System.Drawing.Image)
        Me.bnMoveFirstItem.Name = "bnMoveFirstItem"
        Me.bnMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.bnMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.bnMoveFirstItem.Text = "Move first"
        '
        'bnMovePreviousItem
        '
        Me.bnMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMovePreviousItem.Image = CType(resources.GetObject("bnMovePreviousItem.Image"), System.Drawing.Image)
        Me.bnMovePreviousItem.Name = "bnMovePreviousItem"
        Me.bnMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.bnMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.bnMovePreviousItem.Text = "Move previous"
        '
        'bnSeparator
        '
        Me.bnSeparator.Name = "bnSeparator"
        Me.bnSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'bnPositionItem
        '
        Me.bnPositionItem.AccessibleName = "Position"
        Me.bnPositionItem.AutoSize = False
        Me.bnPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.bnPositionItem.Name = "bnPositionItem"
        Me.bnPositionItem.ReadOnly = True
        Me.bnPositionItem.Size = New System.Drawing.Size(40, 23)
        Me.bnPositionItem.Text = "0"
        Me.bnPositionItem.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.bnPositionItem.ToolTipText = "Current position"
        '
        'bnSeparator1
        '
        Me.bnSeparator1.Name = "bnSeparator1"
        Me.bnSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'bnMoveNextItem
        '
        Me.bnMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveNextItem.Image = CType(resources.GetObject("bnMoveNextItem.Image"), System.Drawing.Image)
        Me.bnMoveNextItem.Name = "bnMoveNextItem"
        Me.bnMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.bnMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.bnMoveNextItem.Text = "Move next"
        '
        'bnMoveLastItem
        '
        Me.bnMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveLastItem.Image = CType(resources.GetObject("bnMoveLastItem.Image"), System.Drawing.Image)
        Me.bnMoveLastItem.Name = "bnMoveLastItem"
        Me.bnMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.bnMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.bnMoveLastItem.Text = "Move last"
        '
        'bnSeparator2
        '
        Me.bnSeparator2.Name = "bnSeparator2"
        Me.bnSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tstbRecord
        '
        Me.tstbRecord.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstbRecord.Name = "tstbRecord"
        Me.tstbRecord.Size = New System.Drawing.Size(180, 25)
        '
        'pbAnalysis
        '
        Me.pbAnalysis.BackColor = System.Drawing.Color.White
        Me.tlpMain.SetColumnSpan(Me.pbAnalysis, 3)
        Me.pbAnalysis.ContextMenuStrip = Me.cmsAnalyze
        Me.pbAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbAnalysis.Location = New System.Drawing.Point(8, 69)
        Me.pbAnalysis.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.pbAnalysis.Name = "pbAnalysis"
        Me.pbAnalysis.Size = New System.Drawing.Size(858, 689)
        Me.pbAnalysis.TabIndex = 5
        Me.pbAnalysis.TabStop = False
        '
        'cmsAnalyze
        '
        Me.cmsAnalyze.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiStandard, Me.cmsiFFT, Me.cmsiCurves, Me.cmsiDisplacement, Me.cmsiAcceleration, Me.ToolStripSeparator11, Me.cmsiPreview, Me.cmsiPrint, Me.ToolStripSeparator12, Me.cmsiRefresh, Me.cmsiReset})
        Me.cmsAnalyze.Name = "cmsAnalyze"
        Me.cmsAnalyze.Size = New System.Drawing.Size(147, 214)
        '
        'cmsiStandard
        '
        Me.cmsiStandard.Name = "cmsiStandard"
        Me.cmsiStandard.Size = New System.Drawing.Size(146, 22)
        Me.cmsiStandard.Text = "Standard"
        '
        'cmsiFFT
        '
        Me.cmsiFFT.Name = "cmsiFFT"
        Me.cmsiFFT.Size = New System.Drawing.Size(146, 22)
        Me.cmsiFFT.Text = "FFT"
        '
        'cmsiCurves
        '
        Me.cmsiCurves.Name = "cmsiCurves"
        Me.cmsiCurves.Size = New System.Drawing.Size(146, 22)
        Me.cmsiCurves.Text = "Curves"
        '
        'cmsiDisplacement
        '
        Me.cmsiDisplacement.Name = "cmsiDisplacement"
        Me.cmsiDisplacement.Size = New System.Drawing.Size(146, 22)
        Me.cmsiDisplacement.Text = "Displacement"
        '
        'cmsiAcceleration
        '
        Me.cmsiAcceleration.Name = "cmsiAcceleration"
        Me.cmsiAcceleration.Size = New System.Drawing.Size(146, 22)
        Me.cmsiAcceleration.Text = "Acceleration"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(143, 6)
        '
        'cmsiPreview
        '
        Me.cmsiPreview.Name = "cmsiPreview"
        Me.cmsiPreview.Size = New System.Drawing.Size(146, 22)
        Me.cmsiPreview.Text = "Preview"
        '
        'cmsiPrint
        '
        Me.cmsiPrint.Name = "cmsiPrint"
        Me.cmsiPrint.Size = New System.Drawing.Size(146, 22)
        Me.cmsiPrint.Text = "Print"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(143, 6)
        '
        'cmsiRefresh
        '
        Me.cmsiRefresh.Name = "cmsiRefresh"
        Me.cmsiRefresh.Size = New System.Drawing.Size(146, 22)
        Me.cmsiRefresh.Text = "Refresh View"
        '
        'cmsiReset
        '
        Me.cmsiReset.Name = "cmsiReset"
        Me.cmsiReset.Size = New System.Drawing.Size(146, 22)
        Me.cmsiReset.Text = "Reset View"
        '
        'panelParameters
        '
        Me.panelParameters.AutoScroll = True
        Me.panelParameters.Controls.Add(Me.gbNotes)
        Me.panelParameters.Controls.Add(Me.btnChangeParameters)
        Me.panelParameters.Controls.Add(Me.gbLocator)
        Me.panelParameters.Controls.Add(Me.gbParameters)
        Me.panelParameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelParameters.Location = New System.Drawing.Point(872, 3)
        Me.panelParameters.Name = "panelParameters"
        Me.tlpMain.SetRowSpan(Me.panelParameters, 3)
        Me.panelParameters.Size = New System.Drawing.Size(319, 755)
        Me.panelParameters.TabIndex = 8
        '
        'gbNotes
        '
        Me.gbNotes.Controls.Add(Me.btnSaveNotes)
        Me.gbNotes.Controls.Add(Me.tbNotes)
        Me.gbNotes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbNotes.Location = New System.Drawing.Point(0, 580)
        Me.gbNotes.Name = "gbNotes"
        Me.gbNotes.Size = New System.Drawing.Size(319, 175)
        Me.gbNotes.TabIndex = 3
        Me.gbNotes.TabStop = False
        Me.gbNotes.Text = "Notes"
        '
        'btnSaveNotes
        '
        Me.btnSaveNotes.Location = New System.Drawing.Point(160, 146)
        Me.btnSaveNotes.Name = "btnSaveNotes"
        Me.btnSaveNotes.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveNotes.TabIndex = 1
        Me.btnSaveNotes.Text = "Save Notes"
        Me.btnSaveNotes.UseVisualStyleBackColor = True
        '
        'tbNotes
        '
        Me.tbNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbNotes.Location = New System.Drawing.Point(3, 16)
        Me.tbNotes.Multiline = True
        Me.tbNotes.Name = "tbNotes"
        Me.tbNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbNotes.Size = New System.Drawing.Size(313, 117)
        Me.tbNotes.TabIndex = 0
        '
        'btnChangeParameters
        '
        Me.btnChangeParameters.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnChangeParameters.AutoSize = True
        Me.btnChangeParameters.Location = New System.Drawing.Point(91, 542)
        Me.btnChangeParameters.Name = "btnChangeParameters"
        Me.btnChangeParameters.Size = New System.Drawing.Size(151, 23)
        Me.btnChangeParameters.TabIndex = 2
        Me.btnChangeParameters.Text = "Analysis Parameters"
        Me.btnChangeParameters.UseVisualStyleBackColor = True
        '
        'gbLocator
        '
        Me.gbLocator.Controls.Add(Me.tlpLocator)
        Me.gbLocator.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbLocator.Location = New System.Drawing.Point(0, 313)
        Me.gbLocator.Name = "gbLocator"
        Me.gbLocator.Size = New System.Drawing.Size(319, 207)
        Me.gbLocator.TabIndex = 1
        Me.gbLocator.TabStop = False
        Me.gbLocator.Text = "Data Locator / Window Values"
        '
        'tlpLocator
        '
        Me.tlpLocator.ColumnCount = 2
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLocator.Controls.Add(Me.tbWindowData, 1, 0)
        Me.tlpLocator.Controls.Add(Me.tbLocatorData, 0, 0)
        Me.tlpLocator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLocator.Location = New System.Drawing.Point(3, 16)
        Me.tlpLocator.Name = "tlpLocator"
        Me.tlpLocator.RowCount = 1
        Me.tlpLocator.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLocator.Size = New System.Drawing.Size(313, 188)
        Me.tlpLocator.TabIndex = 1
        '
        'tbWindowData
        '
        Me.tbWindowData.BackColor = System.Drawing.Color.White
        Me.tbWindowData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbWindowData.Location = New System.Drawing.Point(190, 3)
        Me.tbWindowData.Multiline = True
        Me.tbWindowData.Name = "tbWindowData"
        Me.tbWindowData.ReadOnly = True
        Me.tbWindowData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbWindowData.Size = New System.Drawing.Size(120, 182)
        Me.tbWindowData.TabIndex = 1
        Me.tbWindowData.Text = " "
        Me.tbWindowData.WordWrap = False
        '
        'tbLocatorData
        '
        Me.tbLocatorData.BackColor = System.Drawing.Color.White
        Me.tbLocatorData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbLocatorData.Location = New System.Drawing.Point(3, 3)
        Me.tbLocatorData.Multiline = True
        Me.tbLocatorData.Name = "tbLocatorData"
        Me.tbLocatorData.ReadOnly = True
        Me.tbLocatorData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbLocatorData.Size = New System.Drawing.Size(181, 182)
        Me.tbLocatorData.TabIndex = 0
        Me.tbLocatorData.WordWrap = False
        '
        'gbParameters
        '
        Me.gbParameters.Controls.Add(Me.Label7)
        Me.gbParameters.Controls.Add(Me.Label6)
        Me.gbParameters.Controls.Add(Me.tbWindowEnd)
        Me.gbParameters.Controls.Add(Me.tbWindowStart)
        Me.gbParameters.Controls.Add(Me.tbRecordData)
        Me.gbParameters.Controls.Add(Me.btnApply)
        Me.gbParameters.Controls.Add(Me.Label5)
        Me.gbParameters.Controls.Add(Me.ntbAcousticScale)
        Me.gbParameters.Controls.Add(Me.Label4)
        Me.gbParameters.Controls.Add(Me.Label3)
        Me.gbParameters.Controls.Add(Me.ntbSeismicScale)
        Me.gbParameters.Controls.Add(Me.Label2)
        Me.gbParameters.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbParameters.Location = New System.Drawing.Point(0, 0)
        Me.gbParameters.Name = "gbParameters"
        Me.gbParameters.Size = New System.Drawing.Size(319, 313)
        Me.gbParameters.TabIndex = 0
        Me.gbParameters.TabStop = False
        Me.gbParameters.Text = "Parameters"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(164, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Acoustic"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(57, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Seismic"
        '
        'tbWindowEnd
        '
        Me.tbWindowEnd.Location = New System.Drawing.Point(193, 188)
        Me.tbWindowEnd.Name = "tbWindowEnd"
        Me.tbWindowEnd.Size = New System.Drawing.Size(120, 20)
        Me.tbWindowEnd.TabIndex = 15
        Me.tbWindowEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbWindowStart
        '
        Me.tbWindowStart.Location = New System.Drawing.Point(52, 188)
        Me.tbWindowStart.Name = "tbWindowStart"
        Me.tbWindowStart.Size = New System.Drawing.Size(120, 20)
        Me.tbWindowStart.TabIndex = 14
        Me.tbWindowStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbRecordData
        '
        Me.tbRecordData.BackColor = System.Drawing.Color.White
        Me.tbRecordData.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbRecordData.Location = New System.Drawing.Point(3, 16)
        Me.tbRecordData.Multiline = True
        Me.tbRecordData.Name = "tbRecordData"
        Me.tbRecordData.ReadOnly = True
        Me.tbRecordData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbRecordData.Size = New System.Drawing.Size(313, 166)
        Me.tbRecordData.TabIndex = 13
        Me.tbRecordData.WordWrap = False
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(216, 268)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 12
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(127, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Scale"
        '
        'ntbAcousticScale
        '
        Me.ntbAcousticScale.AllowSpace = False
        Me.ntbAcousticScale.Location = New System.Drawing.Point(167, 237)
        Me.ntbAcousticScale.Name = "ntbAcousticScale"
        Me.ntbAcousticScale.Size = New System.Drawing.Size(40, 20)
        Me.ntbAcousticScale.TabIndex = 10
        Me.ntbAcousticScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Scale"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(175, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "to"
        '
        'ntbSeismicScale
        '
        Me.ntbSeismicScale.AllowSpace = False
        Me.ntbSeismicScale.Location = New System.Drawing.Point(60, 237)
        Me.ntbSeismicScale.Name = "ntbSeismicScale"
        Me.ntbSeismicScale.Size = New System.Drawing.Size(40, 20)
        Me.ntbSeismicScale.TabIndex = 7
        Me.ntbSeismicScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Window"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOptions, Me.tsmiChannels, Me.tsmiAnalyses})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(202, 24)
        Me.MenuStrip2.TabIndex = 9
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'tsmiOptions
        '
        Me.tsmiOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tsmiRefreshView, Me.tsmiResetView, Me.tsmiUndoView, Me.tsmiRedoView, Me.ToolStripSeparator2, Me.tsmiPageSetup, Me.tsmiPreview, Me.tsmiPrint, Me.tsmiPrintAll, Me.tsmiPreviewAll, Me.ToolStripSeparator13, Me.tsmiListData, Me.ToolStripSeparator3, Me.tsmiSaveAs, Me.tsmiSaveAllAs, Me.ToolStripSeparator10, Me.tsmiChangeHeading, Me.ToolStripSeparator4, Me.tsmiDRARONIAExport, Me.ToolStripSeparator5, Me.tsmiCloseForm})
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmiOptions.Text = "&Options"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiRefreshView
        '
        Me.tsmiRefreshView.Name = "tsmiRefreshView"
        Me.tsmiRefreshView.Size = New System.Drawing.Size(231, 22)
        Me.tsmiRefreshView.Text = "Refresh View"
        '
        'tsmiResetView
        '
        Me.tsmiResetView.Name = "tsmiResetView"
        Me.tsmiResetView.Size = New System.Drawing.Size(231, 22)
        Me.tsmiResetView.Text = "Reset View"
        '
        'tsmiUndoView
        '
        Me.tsmiUndoView.Name = "tsmiUndoView"
        Me.tsmiUndoView.Size = New System.Drawing.Size(231, 22)
        Me.tsmiUndoView.Text = "Undo View"
        '
        'tsmiRedoView
        '
        Me.tsmiRedoView.Name = "tsmiRedoView"
        Me.tsmiRedoView.Size = New System.Drawing.Size(231, 22)
        Me.tsmiRedoView.Text = "Redo View"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiPageSetup
        '
        Me.tsmiPageSetup.Name = "tsmiPageSetup"
        Me.tsmiPageSetup.Size = New System.Drawing.Size(231, 22)
        Me.tsmiPageSetup.Text = "Page Setup"
        '
        'tsmiPreview
        '
        Me.tsmiPreview.Name = "tsmiPreview"
        Me.tsmiPreview.Size = New System.Drawing.Size(231, 22)
        Me.tsmiPreview.Text = "Preview Record"
        '
        'tsmiPrint
        '
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.Size = New System.Drawing.Size(231, 22)
        Me.tsmiPrint.Text = "Print Record"
        '
        'tsmiPrintAll
        '
        Me.tsmiPrintAll.Name = "tsmiPrintAll"
        Me.tsmiPrintAll.Size = New System.Drawing.Size(231, 22)
        Me.tsmiPrintAll.Text = "Print All Records"
        '
        'tsmiPreviewAll
        '
        Me.tsmiPreviewAll.Name = "tsmiPreviewAll"
        Me.tsmiPreviewAll.Size = New System.Drawing.Size(231, 22)
        Me.tsmiPreviewAll.Text = "Preview All Records"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiListData
        '
        Me.tsmiListData.Name = "tsmiListData"
        Me.tsmiListData.Size = New System.Drawing.Size(231, 22)
        Me.tsmiListData.Text = "List Histogram/Bargraph Data"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiSaveAs
        '
        Me.tsmiSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSaveAsText, Me.tsmiSaveAsPDF, Me.tsmiSaveAsJPEG, Me.tsmiSaveAsPNG})
        Me.tsmiSaveAs.Name = "tsmiSaveAs"
        Me.tsmiSaveAs.Size = New System.Drawing.Size(231, 22)
        Me.tsmiSaveAs.Text = "Save As"
        '
        'tsmiSaveAsText
        '
        Me.tsmiSaveAsText.Name = "tsmiSaveAsText"
        Me.tsmiSaveAsText.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAsText.Text = "Text/XML"
        '
        'tsmiSaveAsPDF
        '
        Me.tsmiSaveAsPDF.Name = "tsmiSaveAsPDF"
        Me.tsmiSaveAsPDF.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAsPDF.Text = "PDF"
        '
        'tsmiSaveAsJPEG
        '
        Me.tsmiSaveAsJPEG.Name = "tsmiSaveAsJPEG"
        Me.tsmiSaveAsJPEG.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAsJPEG.Text = "JPEG"
        '
        'tsmiSaveAsPNG
        '
        Me.tsmiSaveAsPNG.Name = "tsmiSaveAsPNG"
        Me.tsmiSaveAsPNG.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAsPNG.Text = "PNG"
        '
        'tsmiSaveAllAs
        '
        Me.tsmiSaveAllAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSaveAllAsText, Me.tsmiSaveAllAsPDF, Me.tsmiSaveAllAsJPEG, Me.tsmiSaveAllAsPNG})
        Me.tsmiSaveAllAs.Name = "tsmiSaveAllAs"
        Me.tsmiSaveAllAs.Size = New System.Drawing.Size(231, 22)
        Me.tsmiSaveAllAs.Text = "Save All As"
        '
        'tsmiSaveAllAsText
        '
        Me.tsmiSaveAllAsText.Name = "tsmiSaveAllAsText"
        Me.tsmiSaveAllAsText.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAllAsText.Text = "Text/XML"
        '
        'tsmiSaveAllAsPDF
        '
        Me.tsmiSaveAllAsPDF.Name = "tsmiSaveAllAsPDF"
        Me.tsmiSaveAllAsPDF.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAllAsPDF.Text = "PDF"
        '
        'tsmiSaveAllAsJPEG
        '
        Me.tsmiSaveAllAsJPEG.Name = "tsmiSaveAllAsJPEG"
        Me.tsmiSaveAllAsJPEG.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAllAsJPEG.Text = "JPEG"
        '
        'tsmiSaveAllAsPNG
        '
        Me.tsmiSaveAllAsPNG.Name = "tsmiSaveAllAsPNG"
        Me.tsmiSaveAllAsPNG.Size = New System.Drawing.Size(124, 22)
        Me.tsmiSaveAllAsPNG.Text = "PNG"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiChangeHeading
        '
        Me.tsmiChangeHeading.Name = "tsmiChangeHeading"
        Me.tsmiChangeHeading.Size = New System.Drawing.Size(231, 22)
        Me.tsmiChangeHeading.Text = "Change Heading"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiDRARONIAExport
        '
        Me.tsmiDRARONIAExport.Name = "tsmiDRARONIAExport"
        Me.tsmiDRARONIAExport.Size = New System.Drawing.Size(231, 22)
        Me.tsmiDRARONIAExport.Text = "DRARONIA Export"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(228, 6)
        '
        'tsmiCloseForm
        '
        Me.tsmiCloseForm.Name = "tsmiCloseForm"
        Me.tsmiCloseForm.Size = New System.Drawing.Size(231, 22)
        Me.tsmiCloseForm.Text = "Close Form"
        '
        'tsmiChannels
        '
        Me.tsmiChannels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiChannelstoShow, Me.tsmiChannelColors, Me.tsmiPolarity, Me.tsmiOffsetCorrect})
        Me.tsmiChannels.Name = "tsmiChannels"
        Me.tsmiChannels.Size = New System.Drawing.Size(68, 20)
        Me.tsmiChannels.Text = "Channels"
        '
        'tsmiChannelstoShow
        '
        Me.tsmiChannelstoShow.Name = "tsmiChannelstoShow"
        Me.tsmiChannelstoShow.Size = New System.Drawing.Size(224, 22)
        Me.tsmiChannelstoShow.Text = "Channels to Show"
        '
        'tsmiChannelColors
        '
        Me.tsmiChannelColors.Name = "tsmiChannelColors"
        Me.tsmiChannelColors.Size = New System.Drawing.Size(224, 22)
        Me.tsmiChannelColors.Text = "Channel Colors"
        '
        'tsmiPolarity
        '
        Me.tsmiPolarity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPolarityAcoustic, Me.tsmiPolarityRadial, Me.tsmiPolarityVertical, Me.tsmiPolarityTransverse})
        Me.tsmiPolarity.Name = "tsmiPolarity"
        Me.tsmiPolarity.Size = New System.Drawing.Size(224, 22)
        Me.tsmiPolarity.Text = "Waveform Channel Polarity"
        '
        'tsmiPolarityAcoustic
        '
        Me.tsmiPolarityAcoustic.Name = "tsmiPolarityAcoustic"
        Me.tsmiPolarityAcoustic.Size = New System.Drawing.Size(186, 22)
        Me.tsmiPolarityAcoustic.Text = "Acoustic (Standard)"
        '
        'tsmiPolarityRadial
        '
        Me.tsmiPolarityRadial.Name = "tsmiPolarityRadial"
        Me.tsmiPolarityRadial.Size = New System.Drawing.Size(186, 22)
        Me.tsmiPolarityRadial.Text = "Radial (Standard)"
        '
        'tsmiPolarityVertical
        '
        Me.tsmiPolarityVertical.Name = "tsmiPolarityVertical"
        Me.tsmiPolarityVertical.Size = New System.Drawing.Size(186, 22)
        Me.tsmiPolarityVertical.Text = "Vertical (Standard)"
        '
        'tsmiPolarityTransverse
        '
        Me.tsmiPolarityTransverse.Name = "tsmiPolarityTransverse"
        Me.tsmiPolarityTransverse.Size = New System.Drawing.Size(186, 22)
        Me.tsmiPolarityTransverse.Text = "Transverse (Standard)"
        '
        'tsmiOffsetCorrect
        '
        Me.tsmiOffsetCorrect.Name = "tsmiOffsetCorrect"
        Me.tsmiOffsetCorrect.Size = New System.Drawing.Size(224, 22)
        Me.tsmiOffsetCorrect.Text = "Correct for Horizontal Offset"
        '
        'tsmiAnalyses
        '
        Me.tsmiAnalyses.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStandard, Me.tsmiFFT, Me.tsmiCurves, Me.tsmiListCurves, Me.ToolStripSeparator6, Me.tsmiFilter, Me.tsmiDisplacement, Me.tsmiAcceleration, Me.ToolStripSeparator7, Me.tsmiCompare, Me.tsmiCompareFFT, Me.ToolStripSeparator8, Me.tsmiResponseSpectra, Me.tsmiResponseWaveform, Me.ToolStripSeparator9, Me.tsmiPonderation, Me.tsmiRMS, Me.tsmiDistribution})
        Me.tsmiAnalyses.Name = "tsmiAnalyses"
        Me.tsmiAnalyses.Size = New System.Drawing.Size(65, 20)
        Me.tsmiAnalyses.Text = "&Analyses"
        '
        'tsmiStandard
        '
        Me.tsmiStandard.Checked = True
        Me.tsmiStandard.CheckOnClick = True
        Me.tsmiStandard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiStandard.Name = "tsmiStandard"
        Me.tsmiStandard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiStandard.Size = New System.Drawing.Size(233, 22)
        Me.tsmiStandard.Text = "Standard"
        '
        'tsmiFFT
        '
        Me.tsmiFFT.CheckOnClick = True
        Me.tsmiFFT.Name = "tsmiFFT"
        Me.tsmiFFT.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiFFT.Size = New System.Drawing.Size(233, 22)
        Me.tsmiFFT.Text = "FFT"
        '
        'tsmiCurves
        '
        Me.tsmiCurves.CheckOnClick = True
        Me.tsmiCurves.Name = "tsmiCurves"
        Me.tsmiCurves.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCurves.Size = New System.Drawing.Size(233, 22)
        Me.tsmiCurves.Text = "Curves"
        '
        'tsmiListCurves
        '
        Me.tsmiListCurves.Enabled = False
        Me.tsmiListCurves.Name = "tsmiListCurves"
        Me.tsmiListCurves.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmiListCurves.Size = New System.Drawing.Size(233, 22)
        Me.tsmiListCurves.Text = "List Curves Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(230, 6)
        '
        'tsmiFilter
        '
        Me.tsmiFilter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiApplyFilter, Me.tsmiRemoveFilter})
        Me.tsmiFilter.Name = "tsmiFilter"
        Me.tsmiFilter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmiFilter.Size = New System.Drawing.Size(233, 22)
        Me.tsmiFilter.Text = "Filter"
        '
        'tsmiApplyFilter
        '
        Me.tsmiApplyFilter.Name = "tsmiApplyFilter"
        Me.tsmiApplyFilter.Size = New System.Drawing.Size(146, 22)
        Me.tsmiApplyFilter.Text = "Apply Filter"
        '
        'tsmiRemoveFilter
        '
        Me.tsmiRemoveFilter.Name = "tsmiRemoveFilter"
        Me.tsmiRemoveFilter.Size = New System.Drawing.Size(146, 22)
        Me.tsmiRemoveFilter.Text = "Remove Filter"
        '
        'tsmiDisplacement
        '
        Me.tsmiDisplacement.CheckOnClick = True
        Me.tsmiDisplacement.Name = "tsmiDisplacement"
        Me.tsmiDisplacement.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiDisplacement.Size = New System.Drawing.Size(233, 22)
        Me.tsmiDisplacement.Text = "Displacement"
        '
        'tsmiAcceleration
        '
        Me.tsmiAcceleration.CheckOnClick = True
        Me.tsmiAcceleration.Name = "tsmiAcceleration"
        Me.tsmiAcceleration.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiAcceleration.Size = New System.Drawing.Size(233, 22)
        Me.tsmiAcceleration.Text = "Acceleration"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(230, 6)
        '
        'tsmiCompare
        '
        Me.tsmiCompare.CheckOnClick = True
        Me.tsmiCompare.Name = "tsmiCompare"
        Me.tsmiCompare.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCompare.Size = New System.Drawing.Size(233, 22)
        Me.tsmiCompare.Text = "Compare"
        '
        'tsmiCompareFFT
        '
        Me.tsmiCompareFFT.CheckOnClick = True
        Me.tsmiCompareFFT.Name = "tsmiCompareFFT"
        Me.tsmiCompareFFT.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiCompareFFT.Size = New System.Drawing.Size(233, 22)
        Me.tsmiCompareFFT.Text = "Compare FFT"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(230, 6)
        '
        'tsmiResponseSpectra
        '
        Me.tsmiResponseSpectra.CheckOnClick = True
        Me.tsmiResponseSpectra.Name = "tsmiResponseSpectra"
        Me.tsmiResponseSpectra.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmiResponseSpectra.Size = New System.Drawing.Size(233, 22)
        Me.tsmiResponseSpectra.Text = "Response Spectra"
        '
        'tsmiResponseWaveform
        '
        Me.tsmiResponseWaveform.CheckOnClick = True
        Me.tsmiResponseWaveform.Name = "tsmiResponseWaveform"
        Me.tsmiResponseWaveform.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiResponseWaveform.Size = New System.Drawing.Size(233, 22)
        Me.tsmiResponseWaveform.Text = "Response Waveform"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(230, 6)
        '
        'tsmiPonderation
        '
        Me.tsmiPonderation.CheckOnClick = True
        Me.tsmiPonderation.Name = "tsmiPonderation"
        Me.tsmiPonderation.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmiPonderation.Size = New System.Drawing.Size(233, 22)
        Me.tsmiPonderation.Text = "Ponderation"
        '
        'tsmiRMS
        '
        Me.tsmiRMS.Name = "tsmiRMS"
        Me.tsmiRMS.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmiRMS.Size = New System.Drawing.Size(233, 22)
        Me.tsmiRMS.Text = "RMS"
        '
        'tsmiDistribution
        '
        Me.tsmiDistribution.Name = "tsmiDistribution"
        Me.tsmiDistribution.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiDistribution.Size = New System.Drawing.Size(233, 22)
        Me.tsmiDistribution.Text = "Amplitude Distribution"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.nudLocator)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbLocator)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(586, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 34)
        Me.Panel1.TabIndex = 11
        '
        'nudLocator
        '
        Me.nudLocator.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.nudLocator.Location = New System.Drawing.Point(185, 7)
        Me.nudLocator.Name = "nudLocator"
        Me.nudLocator.Size = New System.Drawing.Size(60, 20)
        Me.nudLocator.TabIndex = 3
        Me.nudLocator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Locator"
        '
        'tbLocator
        '
        Me.tbLocator.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbLocator.BackColor = System.Drawing.Color.White
        Me.tbLocator.Location = New System.Drawing.Point(62, 6)
        Me.tbLocator.Name = "tbLocator"
        Me.tbLocator.ReadOnly = True
        Me.tbLocator.Size = New System.Drawing.Size(117, 20)
        Me.tbLocator.TabIndex = 2
        Me.tbLocator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(151, 46)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(48, 13)
        Me.lblProgress.TabIndex = 13
        Me.lblProgress.Text = "Progress"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(205, 43)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(375, 20)
        Me.ProgressBar1.TabIndex = 12
        '
        'lblFilterStatus
        '
        Me.lblFilterStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFilterStatus.AutoSize = True
        Me.lblFilterStatus.Location = New System.Drawing.Point(586, 46)
        Me.lblFilterStatus.Name = "lblFilterStatus"
        Me.lblFilterStatus.Size = New System.Drawing.Size(165, 13)
        Me.lblFilterStatus.TabIndex = 14
        Me.lblFilterStatus.Text = "Filter Status: Record is not filtered"
        '
        'Analyze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 761)
        Me.Controls.Add(Me.tlpMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Analyze"
        Me.ShowIcon = False
        Me.Text = "Analyze"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        CType(Me.bnRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnRecords.ResumeLayout(False)
        Me.bnRecords.PerformLayout()
        CType(Me.pbAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAnalyze.ResumeLayout(False)
        Me.panelParameters.ResumeLayout(False)
        Me.panelParameters.PerformLayout()
        Me.gbNotes.ResumeLayout(False)
        Me.gbNotes.PerformLayout()
        Me.gbLocator.ResumeLayout(False)
        Me.tlpLocator.ResumeLayout(False)
        Me.tlpLocator.PerformLayout()
        Me.gbParameters.ResumeLayout(False)
        Me.gbParameters.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudLocator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


#End Region

End Class
