Partial Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReviewAnalyze))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSelectHighlighted = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClearAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiClearHighlighted = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiProcesses = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrintRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAnalyzeRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiGraphPeaks = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCombineCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSummaryReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiStoreHeadings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAddRegression = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShowThumbnails = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRecordProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopyRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDeleteRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDRARONIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDataExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslRecordsInFolder = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslFiltered = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRecordsDisplayed = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRecordsSelected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSelectHighlighted = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearHighlighted = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintRecords = New System.Windows.Forms.ToolStripButton()
        Me.tsbAnalyzeRecords = New System.Windows.Forms.ToolStripButton()
        Me.tsbGraphPeaks = New System.Windows.Forms.ToolStripButton()
        Me.tsbCombineCurves = New System.Windows.Forms.ToolStripButton()
        Me.tsbSummaryReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddHeadings = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAsText = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddRegression = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowThumbnails = New System.Windows.Forms.ToolStripButton()
        Me.tsbRecordProperties = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopyRecords = New System.Windows.Forms.ToolStripButton()
        Me.tsbMoveRecords = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteRecords = New System.Windows.Forms.ToolStripButton()
        Me.pbReview = New System.Windows.Forms.PictureBox()
        Me.dgvRecords = New System.Windows.Forms.DataGridView()
        Me.panelFolder = New System.Windows.Forms.Panel()
        Me.rbAdvancedRecords = New System.Windows.Forms.RadioButton()
        Me.rbStandardRecords = New System.Windows.Forms.RadioButton()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.btnLoadRecords = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.tbDataPath = New System.Windows.Forms.TextBox()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pbReview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelFolder.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiProcesses, Me.tsmiView, Me.tsmiManage, Me.tsmiDRARONIA})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1255, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelectAll, Me.tsmiSelectHighlighted, Me.ToolStripSeparator1, Me.tsmiClearAll, Me.tsmiClearHighlighted, Me.ToolStripSeparator2, Me.tsmiClose})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiSelectAll
        '
        Me.tsmiSelectAll.Name = "tsmiSelectAll"
        Me.tsmiSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiSelectAll.Size = New System.Drawing.Size(214, 22)
        Me.tsmiSelectAll.Text = "Select All"
        '
        'tsmiSelectHighlighted
        '
        Me.tsmiSelectHighlighted.Name = "tsmiSelectHighlighted"
        Me.tsmiSelectHighlighted.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmiSelectHighlighted.Size = New System.Drawing.Size(214, 22)
        Me.tsmiSelectHighlighted.Text = "Select Highlighted"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(211, 6)
        '
        'tsmiClearAll
        '
        Me.tsmiClearAll.Name = "tsmiClearAll"
        Me.tsmiClearAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiClearAll.Size = New System.Drawing.Size(214, 22)
        Me.tsmiClearAll.Text = "Clear All"
        '
        'tsmiClearHighlighted
        '
        Me.tsmiClearHighlighted.Name = "tsmiClearHighlighted"
        Me.tsmiClearHighlighted.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmiClearHighlighted.Size = New System.Drawing.Size(214, 22)
        Me.tsmiClearHighlighted.Text = "Clear Highlighted"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(211, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.tsmiClose.Size = New System.Drawing.Size(214, 22)
        Me.tsmiClose.Text = "Close"
        '
        'tsmiProcesses
        '
        Me.tsmiProcesses.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintRecords, Me.tsmiAnalyzeRecords, Me.ToolStripSeparator3, Me.tsmiGraphPeaks, Me.tsmiCombineCurves, Me.tsmiSummaryReport, Me.ToolStripSeparator4, Me.tsmiStoreHeadings, Me.tsmiSaveAsText, Me.tsmiAddRegression, Me.ToolStripSeparator5, Me.tsmiCDC})
        Me.tsmiProcesses.Name = "tsmiProcesses"
        Me.tsmiProcesses.Size = New System.Drawing.Size(70, 20)
        Me.tsmiProcesses.Text = "&Processes"
        '
        'tsmiPrintRecords
        '
        Me.tsmiPrintRecords.Name = "tsmiPrintRecords"
        Me.tsmiPrintRecords.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmiPrintRecords.Size = New System.Drawing.Size(211, 22)
        Me.tsmiPrintRecords.Text = "Print Records"
        '
        'tsmiAnalyzeRecords
        '
        Me.tsmiAnalyzeRecords.Name = "tsmiAnalyzeRecords"
        Me.tsmiAnalyzeRecords.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiAnalyzeRecords.Size = New System.Drawing.Size(211, 22)
        Me.tsmiAnalyzeRecords.Text = "Analyze Records"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'tsmiGraphPeaks
        '
        Me.tsmiGraphPeaks.Name = "tsmiGraphPeaks"
        Me.tsmiGraphPeaks.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmiGraphPeaks.Size = New System.Drawing.Size(211, 22)
        Me.tsmiGraphPeaks.Text = "Graph Peaks"
        '
        'tsmiCombineCurves
        '
        Me.tsmiCombineCurves.Name = "tsmiCombineCurves"
        Me.tsmiCombineCurves.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCombineCurves.Size = New System.Drawing.Size(211, 22)
        Me.tsmiCombineCurves.Text = "Combine Curves"
        '
        'tsmiSummaryReport
        '
        Me.tsmiSummaryReport.Name = "tsmiSummaryReport"
        Me.tsmiSummaryReport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSummaryReport.Size = New System.Drawing.Size(211, 22)
        Me.tsmiSummaryReport.Text = "Summarize"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(208, 6)
        '
        'tsmiStoreHeadings
        '
        Me.tsmiStoreHeadings.Name = "tsmiStoreHeadings"
        Me.tsmiStoreHeadings.Size = New System.Drawing.Size(211, 22)
        Me.tsmiStoreHeadings.Text = "Save Headings"
        '
        'tsmiSaveAsText
        '
        Me.tsmiSaveAsText.Name = "tsmiSaveAsText"
        Me.tsmiSaveAsText.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSaveAsText.Size = New System.Drawing.Size(211, 22)
        Me.tsmiSaveAsText.Text = "Save As"
        '
        'tsmiAddRegression
        '
        Me.tsmiAddRegression.Name = "tsmiAddRegression"
        Me.tsmiAddRegression.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmiAddRegression.Size = New System.Drawing.Size(211, 22)
        Me.tsmiAddRegression.Text = "Add to Regression"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(208, 6)
        '
        'tsmiCDC
        '
        Me.tsmiCDC.Name = "tsmiCDC"
        Me.tsmiCDC.Size = New System.Drawing.Size(211, 22)
        Me.tsmiCDC.Text = "Add to CDC"
        '
        'tsmiView
        '
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShowThumbnails, Me.tsmiRecordProperties})
        Me.tsmiView.Name = "tsmiView"
        Me.tsmiView.Size = New System.Drawing.Size(44, 20)
        Me.tsmiView.Text = "&View"
        '
        'tsmiShowThumbnails
        '
        Me.tsmiShowThumbnails.Checked = True
        Me.tsmiShowThumbnails.CheckOnClick = True
        Me.tsmiShowThumbnails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiShowThumbnails.Name = "tsmiShowThumbnails"
        Me.tsmiShowThumbnails.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.tsmiShowThumbnails.Size = New System.Drawing.Size(210, 22)
        Me.tsmiShowThumbnails.Text = "Thumbnails Visible"
        '
        'tsmiRecordProperties
        '
        Me.tsmiRecordProperties.Name = "tsmiRecordProperties"
        Me.tsmiRecordProperties.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmiRecordProperties.Size = New System.Drawing.Size(210, 22)
        Me.tsmiRecordProperties.Text = "Record Properties"
        '
        'tsmiManage
        '
        Me.tsmiManage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopyRecords, Me.tsmiMoveRecords, Me.tsmiDeleteRecords})
        Me.tsmiManage.Name = "tsmiManage"
        Me.tsmiManage.Size = New System.Drawing.Size(62, 20)
        Me.tsmiManage.Text = "&Manage"
        '
        'tsmiCopyRecords
        '
        Me.tsmiCopyRecords.Name = "tsmiCopyRecords"
        Me.tsmiCopyRecords.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCopyRecords.Size = New System.Drawing.Size(273, 22)
        Me.tsmiCopyRecords.Text = "Copy Selected Records"
        '
        'tsmiMoveRecords
        '
        Me.tsmiMoveRecords.Name = "tsmiMoveRecords"
        Me.tsmiMoveRecords.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmiMoveRecords.Size = New System.Drawing.Size(273, 22)
        Me.tsmiMoveRecords.Text = "Move Selected Records"
        '
        'tsmiDeleteRecords
        '
        Me.tsmiDeleteRecords.Name = "tsmiDeleteRecords"
        Me.tsmiDeleteRecords.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiDeleteRecords.Size = New System.Drawing.Size(273, 22)
        Me.tsmiDeleteRecords.Text = "Delete Selected Records"
        '
        'tsmiDRARONIA
        '
        Me.tsmiDRARONIA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiDataExport})
        Me.tsmiDRARONIA.Name = "tsmiDRARONIA"
        Me.tsmiDRARONIA.Size = New System.Drawing.Size(39, 20)
        Me.tsmiDRARONIA.Text = "DRARONIA"
        '
        'tsmiDataExport
        '
        Me.tsmiDataExport.Name = "tsmiDataExport"
        Me.tsmiDataExport.Size = New System.Drawing.Size(135, 22)
        Me.tsmiDataExport.Text = "Data Export"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslRecordsInFolder, Me.tsslFiltered, Me.tsslRecordsDisplayed, Me.tsslRecordsSelected})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 541)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1255, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslRecordsInFolder
        '
        Me.tsslRecordsInFolder.Name = "tsslRecordsInFolder"
        Me.tsslRecordsInFolder.Size = New System.Drawing.Size(110, 17)
        Me.tsslRecordsInFolder.Text = "Records In Folder: 0"
        '
        'tsslFiltered
        '
        Me.tsslFiltered.Name = "tsslFiltered"
        Me.tsslFiltered.Size = New System.Drawing.Size(68, 17)
        Me.tsslFiltered.Text = "Filtered: No"
        '
        'tsslRecordsDisplayed
        '
        Me.tsslRecordsDisplayed.Name = "tsslRecordsDisplayed"
        Me.tsslRecordsDisplayed.Size = New System.Drawing.Size(115, 17)
        Me.tsslRecordsDisplayed.Text = "Records Displayed: 0"
        '
        'tsslRecordsSelected
        '
        Me.tsslRecordsSelected.Name = "tsslRecordsSelected"
        Me.tsslRecordsSelected.Size = New System.Drawing.Size(108, 17)
        Me.tsslRecordsSelected.Text = "Records Selected: 0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectAll, Me.tsbClearAll, Me.ToolStripSeparator8, Me.tsbSelectHighlighted, Me.tsbClearHighlighted, Me.ToolStripSeparator9, Me.tsbPrintRecords, Me.tsbAnalyzeRecords, Me.tsbGraphPeaks, Me.tsbCombineCurves, Me.tsbSummaryReport, Me.ToolStripSeparator10, Me.tsbAddHeadings, Me.tsbSaveAsText, Me.tsbAddRegression, Me.ToolStripSeparator11, Me.tsbShowThumbnails, Me.tsbRecordProperties, Me.ToolStripButton1, Me.tsbCopyRecords, Me.tsbMoveRecords, Me.tsbDeleteRecords})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1255, 54)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.Image = CType(resources.GetObject("tsbSelectAll.Image"), System.Drawing.Image)
        Me.tsbSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectAll.Name = "tsbSelectAll"
        Me.tsbSelectAll.Size = New System.Drawing.Size(59, 51)
        Me.tsbSelectAll.Text = "Select All"
        Me.tsbSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSelectAll.ToolTipText = "Select All Records"
        '
        'tsbClearAll
        '
        Me.tsbClearAll.Image = CType(resources.GetObject("tsbClearAll.Image"), System.Drawing.Image)
        Me.tsbClearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearAll.Name = "tsbClearAll"
        Me.tsbClearAll.Size = New System.Drawing.Size(55, 51)
        Me.tsbClearAll.Text = "Clear All"
        Me.tsbClearAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbClearAll.ToolTipText = "Clear All Selections"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 54)
        '
        'tsbSelectHighlighted
        '
        Me.tsbSelectHighlighted.Image = CType(resources.GetObject("tsbSelectHighlighted.Image"), System.Drawing.Image)
        Me.tsbSelectHighlighted.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectHighlighted.Name = "tsbSelectHighlighted"
        Me.tsbSelectHighlighted.Size = New System.Drawing.Size(108, 51)
        Me.tsbSelectHighlighted.Text = "Select Highlighted"
        Me.tsbSelectHighlighted.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSelectHighlighted.ToolTipText = "Select Highlighted Records"
        '
        'tsbClearHighlighted
        '
        Me.tsbClearHighlighted.Image = CType(resources.GetObject("tsbClearHighlighted.Image"), System.Drawing.Image)
        Me.tsbClearHighlighted.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearHighlighted.Name = "tsbClearHighlighted"
        Me.tsbClearHighlighted.Size = New System.Drawing.Size(104, 51)
        Me.tsbClearHighlighted.Text = "Clear Highlighted"
        Me.tsbClearHighlighted.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbClearHighlighted.ToolTipText = "Clear Highlighted Selections"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 54)
        '
        'tsbPrintRecords
        '
        Me.tsbPrintRecords.Image = CType(resources.GetObject("tsbPrintRecords.Image"), System.Drawing.Image)
        Me.tsbPrintRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintRecords.Name = "tsbPrintRecords"
        Me.tsbPrintRecords.Size = New System.Drawing.Size(36, 51)
        Me.tsbPrintRecords.Text = "Print"
        Me.tsbPrintRecords.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPrintRecords.ToolTipText = "Print or Preview Records and Create Images"
        '
        'tsbAnalyzeRecords
        '
        Me.tsbAnalyzeRecords.Image = CType(resources.GetObject("tsbAnalyzeRecords.Image"), System.Drawing.Image)
        Me.tsbAnalyzeRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAnalyzeRecords.Name = "tsbAnalyzeRecords"
        Me.tsbAnalyzeRecords.Size = New System.Drawing.Size(52, 51)
        Me.tsbAnalyzeRecords.Text = "Analyze"
        Me.tsbAnalyzeRecords.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbAnalyzeRecords.ToolTipText = "Analyze Selected Records"
        '
        'tsbGraphPeaks
        '
        Me.tsbGraphPeaks.Image = CType(resources.GetObject("tsbGraphPeaks.Image"), System.Drawing.Image)
        Me.tsbGraphPeaks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGraphPeaks.Name = "tsbGraphPeaks"
        Me.tsbGraphPeaks.Size = New System.Drawing.Size(76, 51)
        Me.tsbGraphPeaks.Text = "Graph Peaks"
        Me.tsbGraphPeaks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbGraphPeaks.ToolTipText = "Graph Selected Record Peaks"
        '
        'tsbCombineCurves
        '
        Me.tsbCombineCurves.Image = CType(resources.GetObject("tsbCombineCurves.Image"), System.Drawing.Image)
        Me.tsbCombineCurves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCombineCurves.Name = "tsbCombineCurves"
        Me.tsbCombineCurves.Size = New System.Drawing.Size(99, 51)
        Me.tsbCombineCurves.Text = "Combine Curves"
        Me.tsbCombineCurves.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCombineCurves.ToolTipText = "Combine Data From Selected Records Into One Curves Plot"
        '
        'tsbSummaryReport
        '
        Me.tsbSummaryReport.Image = CType(resources.GetObject("tsbSummaryReport.Image"), System.Drawing.Image)
        Me.tsbSummaryReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSummaryReport.Name = "tsbSummaryReport"
        Me.tsbSummaryReport.Size = New System.Drawing.Size(70, 51)
        Me.tsbSummaryReport.Text = "Summarize"
        Me.tsbSummaryReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSummaryReport.ToolTipText = "Summarize Selected Records"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 54)
        '
        'tsbAddHeadings
        '
        Me.tsbAddHeadings.Image = CType(resources.GetObject("tsbAddHeadings.Image"), System.Drawing.Image)
        Me.tsbAddHeadings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddHeadings.Name = "tsbAddHeadings"
        Me.tsbAddHeadings.Size = New System.Drawing.Size(88, 51)
        Me.tsbAddHeadings.Text = "Save Headings"
        Me.tsbAddHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbAddHeadings.ToolTipText = "Add Headings to Selected Records"
        '
        'tsbSaveAsText
        '
        Me.tsbSaveAsText.Image = CType(resources.GetObject("tsbSaveAsText.Image"), System.Drawing.Image)
        Me.tsbSaveAsText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAsText.Name = "tsbSaveAsText"
        Me.tsbSaveAsText.Size = New System.Drawing.Size(51, 51)
        Me.tsbSaveAsText.Text = "Save As"
        Me.tsbSaveAsText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSaveAsText.ToolTipText = "Save Selected Records as Text or XML"
        '
        'tsbAddRegression
        '
        Me.tsbAddRegression.Image = CType(resources.GetObject("tsbAddRegression.Image"), System.Drawing.Image)
        Me.tsbAddRegression.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddRegression.Name = "tsbAddRegression"
        Me.tsbAddRegression.Size = New System.Drawing.Size(107, 51)
        Me.tsbAddRegression.Text = "Add to Regression"
        Me.tsbAddRegression.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbAddRegression.ToolTipText = "Add Data From Selected Records to Regression XML File"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 54)
        '
        'tsbShowThumbnails
        '
        Me.tsbShowThumbnails.BackColor = System.Drawing.SystemColors.Control
        Me.tsbShowThumbnails.Checked = True
        Me.tsbShowThumbnails.CheckOnClick = True
        Me.tsbShowThumbnails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbShowThumbnails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbShowThumbnails.Image = CType(resources.GetObject("tsbShowThumbnails.Image"), System.Drawing.Image)
        Me.tsbShowThumbnails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowThumbnails.Name = "tsbShowThumbnails"
        Me.tsbShowThumbnails.Size = New System.Drawing.Size(110, 51)
        Me.tsbShowThumbnails.Text = "Thumbnails Visible"
        Me.tsbShowThumbnails.ToolTipText = "Make Thumbnails Visible or Invisible"
        '
        'tsbRecordProperties
        '
        Me.tsbRecordProperties.Image = CType(resources.GetObject("tsbRecordProperties.Image"), System.Drawing.Image)
        Me.tsbRecordProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecordProperties.Name = "tsbRecordProperties"
        Me.tsbRecordProperties.Size = New System.Drawing.Size(64, 51)
        Me.tsbRecordProperties.Text = "Properties"
        Me.tsbRecordProperties.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbRecordProperties.ToolTipText = "Display Current Record Properties"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbCopyRecords
        '
        Me.tsbCopyRecords.Image = CType(resources.GetObject("tsbCopyRecords.Image"), System.Drawing.Image)
        Me.tsbCopyRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopyRecords.Name = "tsbCopyRecords"
        Me.tsbCopyRecords.Size = New System.Drawing.Size(39, 51)
        Me.tsbCopyRecords.Text = "Copy"
        Me.tsbCopyRecords.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCopyRecords.ToolTipText = "Copy Selected Records to Another Folder"
        '
        'tsbMoveRecords
        '
        Me.tsbMoveRecords.Image = CType(resources.GetObject("tsbMoveRecords.Image"), System.Drawing.Image)
        Me.tsbMoveRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoveRecords.Name = "tsbMoveRecords"
        Me.tsbMoveRecords.Size = New System.Drawing.Size(41, 51)
        Me.tsbMoveRecords.Text = "Move"
        Me.tsbMoveRecords.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMoveRecords.ToolTipText = "Move Selected Records to Another Folder"
        '
        'tsbDeleteRecords
        '
        Me.tsbDeleteRecords.Image = CType(resources.GetObject("tsbDeleteRecords.Image"), System.Drawing.Image)
        Me.tsbDeleteRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRecords.Name = "tsbDeleteRecords"
        Me.tsbDeleteRecords.Size = New System.Drawing.Size(44, 51)
        Me.tsbDeleteRecords.Text = "Delete"
        Me.tsbDeleteRecords.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbDeleteRecords.ToolTipText = "Delete Selected Records"
        '
        'pbReview
        '
        Me.pbReview.BackColor = System.Drawing.Color.White
        Me.pbReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbReview.Location = New System.Drawing.Point(3, 316)
        Me.pbReview.Name = "pbReview"
        Me.pbReview.Size = New System.Drawing.Size(1249, 144)
        Me.pbReview.TabIndex = 2
        Me.pbReview.TabStop = False
        '
        'dgvRecords
        '
        Me.dgvRecords.AllowUserToAddRows = False
        Me.dgvRecords.AllowUserToDeleteRows = False
        Me.dgvRecords.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRecords.Location = New System.Drawing.Point(3, 90)
        Me.dgvRecords.Name = "dgvRecords"
        Me.dgvRecords.ReadOnly = True
        Me.dgvRecords.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecords.Size = New System.Drawing.Size(1249, 220)
        Me.dgvRecords.TabIndex = 1
        '
        'panelFolder
        '
        Me.panelFolder.Controls.Add(Me.rbAdvancedRecords)
        Me.panelFolder.Controls.Add(Me.rbStandardRecords)
        Me.panelFolder.Controls.Add(Me.btnClose)
        Me.panelFolder.Controls.Add(Me.btnCancel)
        Me.panelFolder.Controls.Add(Me.lblStatus)
        Me.panelFolder.Controls.Add(Me.pbProgress)
        Me.panelFolder.Controls.Add(Me.btnLoadRecords)
        Me.panelFolder.Controls.Add(Me.btnBrowse)
        Me.panelFolder.Controls.Add(Me.tbDataPath)
        Me.panelFolder.Controls.Add(Me.lblFolder)
        Me.panelFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFolder.Location = New System.Drawing.Point(3, 3)
        Me.panelFolder.Name = "panelFolder"
        Me.panelFolder.Size = New System.Drawing.Size(1249, 81)
        Me.panelFolder.TabIndex = 0
        '
        'rbAdvancedRecords
        '
        Me.rbAdvancedRecords.AutoSize = True
        Me.rbAdvancedRecords.Location = New System.Drawing.Point(863, 11)
        Me.rbAdvancedRecords.Name = "rbAdvancedRecords"
        Me.rbAdvancedRecords.Size = New System.Drawing.Size(117, 17)
        Me.rbAdvancedRecords.TabIndex = 8
        Me.rbAdvancedRecords.Text = "Advanced Records"
        Me.rbAdvancedRecords.UseVisualStyleBackColor = True
        '
        'rbStandardRecords
        '
        Me.rbStandardRecords.AutoSize = True
        Me.rbStandardRecords.Checked = True
        Me.rbStandardRecords.Location = New System.Drawing.Point(746, 11)
        Me.rbStandardRecords.Name = "rbStandardRecords"
        Me.rbStandardRecords.Size = New System.Drawing.Size(111, 17)
        Me.rbStandardRecords.TabIndex = 7
        Me.rbStandardRecords.TabStop = True
        Me.rbStandardRecords.Text = "Standard Records"
        Me.rbStandardRecords.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(1165, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(379, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(471, 53)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(74, 13)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "Status: Ready"
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(12, 48)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(361, 23)
        Me.pbProgress.TabIndex = 4
        '
        'btnLoadRecords
        '
        Me.btnLoadRecords.AutoSize = True
        Me.btnLoadRecords.Location = New System.Drawing.Point(641, 10)
        Me.btnLoadRecords.Name = "btnLoadRecords"
        Me.btnLoadRecords.Size = New System.Drawing.Size(84, 23)
        Me.btnLoadRecords.TabIndex = 3
        Me.btnLoadRecords.Text = "Load Records"
        Me.btnLoadRecords.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(560, 10)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'tbDataPath
        '
        Me.tbDataPath.Location = New System.Drawing.Point(51, 12)
        Me.tbDataPath.Name = "tbDataPath"
        Me.tbDataPath.Size = New System.Drawing.Size(494, 20)
        Me.tbDataPath.TabIndex = 1
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.Location = New System.Drawing.Point(9, 15)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(36, 13)
        Me.lblFolder.TabIndex = 0
        Me.lblFolder.Text = "Folder"
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.panelFolder, 0, 0)
        Me.tlpMain.Controls.Add(Me.dgvRecords, 0, 1)
        Me.tlpMain.Controls.Add(Me.pbReview, 0, 2)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 78)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1255, 463)
        Me.tlpMain.TabIndex = 2
        '
        'ReviewAnalyze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1255, 563)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "ReviewAnalyze"
        Me.ShowIcon = False
        Me.Text = "Review and Analyze"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pbReview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelFolder.ResumeLayout(False)
        Me.panelFolder.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
