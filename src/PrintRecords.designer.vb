<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PrintRecords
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintRecords))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbHeadings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.tsbFontSizes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbHeadingFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSeismographDataFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGraphFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveAs = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbBMP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbJPEG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslFile = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSelectHeadings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFontSizes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHeadingFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSeismographDataFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGraphFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBMP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiJPEG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.rbUseStoredHeadings = New System.Windows.Forms.RadioButton()
        Me.rbUseCustomHeadings = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbHeading = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpWaveform = New System.Windows.Forms.TabPage()
        Me.tlpWaveform = New System.Windows.Forms.TableLayoutPanel()
        Me.cbWFIncludeStandard = New System.Windows.Forms.CheckBox()
        Me.cbWFIncludeFFT = New System.Windows.Forms.CheckBox()
        Me.cbWFIncludeCurves = New System.Windows.Forms.CheckBox()
        Me.lbWFCurves = New System.Windows.Forms.ListBox()
        Me.cbWFIncludeAcceleration = New System.Windows.Forms.CheckBox()
        Me.cbWFIncludeDisplacement = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbWFVS2 = New System.Windows.Forms.CheckBox()
        Me.cbWFTransverse2 = New System.Windows.Forms.CheckBox()
        Me.cbWFVertical2 = New System.Windows.Forms.CheckBox()
        Me.cbWFRadial2 = New System.Windows.Forms.CheckBox()
        Me.cbWFAcoustic2 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbWFVS = New System.Windows.Forms.CheckBox()
        Me.cbWFTransverse = New System.Windows.Forms.CheckBox()
        Me.cbWFVertical = New System.Windows.Forms.CheckBox()
        Me.cbWFRadial = New System.Windows.Forms.CheckBox()
        Me.cbWFAcoustic = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tpHistogram = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cbHIVS2 = New System.Windows.Forms.CheckBox()
        Me.cbHITransverse2 = New System.Windows.Forms.CheckBox()
        Me.cbHIVertical2 = New System.Windows.Forms.CheckBox()
        Me.cbHIRadial2 = New System.Windows.Forms.CheckBox()
        Me.cbHIAcoustic2 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbHIVS = New System.Windows.Forms.CheckBox()
        Me.cbHITransverse = New System.Windows.Forms.CheckBox()
        Me.cbHIVertical = New System.Windows.Forms.CheckBox()
        Me.cbHIRadial = New System.Windows.Forms.CheckBox()
        Me.cbHIAcoustic = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbHIIncludeCurves = New System.Windows.Forms.CheckBox()
        Me.lbHICurves = New System.Windows.Forms.ListBox()
        Me.tpBargraph = New System.Windows.Forms.TabPage()
        Me.cbBGVectorSum = New System.Windows.Forms.CheckBox()
        Me.cbBGSeismic = New System.Windows.Forms.CheckBox()
        Me.cbBGAcoustic = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpWaveform.SuspendLayout()
        Me.tlpWaveform.SuspendLayout()
        Me.tpHistogram.SuspendLayout()
        Me.tpBargraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(767, 27)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHeadings, Me.ToolStripSeparator5, Me.tsbPrint, Me.tsbPreview, Me.ToolStripSeparator6, Me.tsbPageSetup, Me.tsbFontSizes, Me.ToolStripSeparator7, Me.tsbSaveAs, Me.ToolStripSeparator8, Me.tsbCancel, Me.ToolStripProgressBar1, Me.tslFile})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(846, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbHeadings
        '
        Me.tsbHeadings.Image = CType(resources.GetObject("tsbHeadings.Image"), System.Drawing.Image)
        Me.tsbHeadings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHeadings.Name = "tsbHeadings"
        Me.tsbHeadings.Size = New System.Drawing.Size(61, 51)
        Me.tsbHeadings.Text = "Headings"
        Me.tsbHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 54)
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(36, 51)
        Me.tsbPrint.Text = "Print"
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbPreview
        '
        Me.tsbPreview.Image = CType(resources.GetObject("tsbPreview.Image"), System.Drawing.Image)
        Me.tsbPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreview.Name = "tsbPreview"
        Me.tsbPreview.Size = New System.Drawing.Size(52, 51)
        Me.tsbPreview.Text = "Preview"
        Me.tsbPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 54)
        '
        'tsbPageSetup
        '
        Me.tsbPageSetup.Image = CType(resources.GetObject("tsbPageSetup.Image"), System.Drawing.Image)
        Me.tsbPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPageSetup.Name = "tsbPageSetup"
        Me.tsbPageSetup.Size = New System.Drawing.Size(70, 51)
        Me.tsbPageSetup.Text = "Page Setup"
        Me.tsbPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbFontSizes
        '
        Me.tsbFontSizes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHeadingFont, Me.tsbSeismographDataFont, Me.tsbGraphFont})
        Me.tsbFontSizes.Image = CType(resources.GetObject("tsbFontSizes.Image"), System.Drawing.Image)
        Me.tsbFontSizes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFontSizes.Name = "tsbFontSizes"
        Me.tsbFontSizes.Size = New System.Drawing.Size(72, 51)
        Me.tsbFontSizes.Text = "Font Sizes"
        Me.tsbFontSizes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbHeadingFont
        '
        Me.tsbHeadingFont.Name = "tsbHeadingFont"
        Me.tsbHeadingFont.Size = New System.Drawing.Size(180, 22)
        Me.tsbHeadingFont.Text = "Heading"
        '
        'tsbSeismographDataFont
        '
        Me.tsbSeismographDataFont.Name = "tsbSeismographDataFont"
        Me.tsbSeismographDataFont.Size = New System.Drawing.Size(180, 22)
        Me.tsbSeismographDataFont.Text = "Seismograph Data"
        '
        'tsbGraphFont
        '
        Me.tsbGraphFont.Name = "tsbGraphFont"
        Me.tsbGraphFont.Size = New System.Drawing.Size(180, 22)
        Me.tsbGraphFont.Text = "Graph Information"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 54)
        '
        'tsbSaveAs
        '
        Me.tsbSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPDF, Me.tsbBMP, Me.tsbGIF, Me.tsbJPEG, Me.tsbPNG})
        Me.tsbSaveAs.Image = CType(resources.GetObject("tsbSaveAs.Image"), System.Drawing.Image)
        Me.tsbSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAs.Name = "tsbSaveAs"
        Me.tsbSaveAs.Size = New System.Drawing.Size(60, 51)
        Me.tsbSaveAs.Text = "Save As"
        Me.tsbSaveAs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbPDF
        '
        Me.tsbPDF.Name = "tsbPDF"
        Me.tsbPDF.Size = New System.Drawing.Size(180, 22)
        Me.tsbPDF.Text = "PDF"
        '
        'tsbBMP
        '
        Me.tsbBMP.Name = "tsbBMP"
        Me.tsbBMP.Size = New System.Drawing.Size(180, 22)
        Me.tsbBMP.Text = "BMP"
        '
        'tsbGIF
        '
        Me.tsbGIF.Name = "tsbGIF"
        Me.tsbGIF.Size = New System.Drawing.Size(180, 22)
        Me.tsbGIF.Text = "GIF"
        '
        'tsbJPEG
        '
        Me.tsbJPEG.Name = "tsbJPEG"
        Me.tsbJPEG.Size = New System.Drawing.Size(180, 22)
        Me.tsbJPEG.Text = "JPEG"
        '
        'tsbPNG
        '
        Me.tsbPNG.Name = "tsbPNG"
        Me.tsbPNG.Size = New System.Drawing.Size(180, 22)
        Me.tsbPNG.Text = "PNG"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 54)
        '
        'tsbCancel
        '
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCancel.Image = CType(resources.GetObject("tsbCancel.Image"), System.Drawing.Image)
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(47, 51)
        Me.tsbCancel.Text = "Cancel"
        Me.tsbCancel.ToolTipText = "Cancel Image Save"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(150, 51)
        Me.ToolStripProgressBar1.ToolTipText = "Image Save Progress"
        '
        'tslFile
        '
        Me.tslFile.Name = "tslFile"
        Me.tslFile.Size = New System.Drawing.Size(0, 51)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(846, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiOptions
        '
        Me.tsmiOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelectHeadings, Me.ToolStripSeparator1, Me.tsmiPrint, Me.tsmiPreview, Me.ToolStripSeparator2, Me.tsmiPageSetup, Me.tsmiFontSizes, Me.ToolStripSeparator3, Me.tsmiSaveAs, Me.ToolStripSeparator4, Me.tsmiClose})
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmiOptions.Text = "&Options"
        '
        'tsmiSelectHeadings
        '
        Me.tsmiSelectHeadings.Name = "tsmiSelectHeadings"
        Me.tsmiSelectHeadings.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmiSelectHeadings.Size = New System.Drawing.Size(201, 22)
        Me.tsmiSelectHeadings.Text = "Select Headings"
        Me.tsmiSelectHeadings.ToolTipText = "Select Headings From File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'tsmiPrint
        '
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmiPrint.Size = New System.Drawing.Size(201, 22)
        Me.tsmiPrint.Text = "Print"
        Me.tsmiPrint.ToolTipText = "Print Records"
        '
        'tsmiPreview
        '
        Me.tsmiPreview.Name = "tsmiPreview"
        Me.tsmiPreview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.tsmiPreview.Size = New System.Drawing.Size(201, 22)
        Me.tsmiPreview.Text = "Preview"
        Me.tsmiPreview.ToolTipText = "Preview Records"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'tsmiPageSetup
        '
        Me.tsmiPageSetup.Name = "tsmiPageSetup"
        Me.tsmiPageSetup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiPageSetup.Size = New System.Drawing.Size(201, 22)
        Me.tsmiPageSetup.Text = "Page Setup"
        Me.tsmiPageSetup.ToolTipText = "Page Setup"
        '
        'tsmiFontSizes
        '
        Me.tsmiFontSizes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHeadingFont, Me.tsmiSeismographDataFont, Me.tsmiGraphFont})
        Me.tsmiFontSizes.Name = "tsmiFontSizes"
        Me.tsmiFontSizes.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiFontSizes.Size = New System.Drawing.Size(201, 22)
        Me.tsmiFontSizes.Text = "Font Sizes"
        Me.tsmiFontSizes.ToolTipText = "Font Sizes"
        '
        'tsmiHeadingFont
        '
        Me.tsmiHeadingFont.Name = "tsmiHeadingFont"
        Me.tsmiHeadingFont.Size = New System.Drawing.Size(180, 22)
        Me.tsmiHeadingFont.Text = "Heading"
        '
        'tsmiSeismographDataFont
        '
        Me.tsmiSeismographDataFont.Name = "tsmiSeismographDataFont"
        Me.tsmiSeismographDataFont.Size = New System.Drawing.Size(180, 22)
        Me.tsmiSeismographDataFont.Text = "Seismograph Data"
        '
        'tsmiGraphFont
        '
        Me.tsmiGraphFont.Name = "tsmiGraphFont"
        Me.tsmiGraphFont.Size = New System.Drawing.Size(180, 22)
        Me.tsmiGraphFont.Text = "Graph Information"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(198, 6)
        '
        'tsmiSaveAs
        '
        Me.tsmiSaveAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPDF, Me.tsmiBMP, Me.tsmiGIF, Me.tsmiJPEG, Me.tsmiPNG})
        Me.tsmiSaveAs.Name = "tsmiSaveAs"
        Me.tsmiSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiSaveAs.Size = New System.Drawing.Size(201, 22)
        Me.tsmiSaveAs.Text = "Save as"
        Me.tsmiSaveAs.ToolTipText = "Save As Image"
        '
        'tsmiPDF
        '
        Me.tsmiPDF.Name = "tsmiPDF"
        Me.tsmiPDF.Size = New System.Drawing.Size(180, 22)
        Me.tsmiPDF.Text = "PDF"
        '
        'tsmiBMP
        '
        Me.tsmiBMP.Name = "tsmiBMP"
        Me.tsmiBMP.Size = New System.Drawing.Size(180, 22)
        Me.tsmiBMP.Text = "BMP"
        '
        'tsmiGIF
        '
        Me.tsmiGIF.Name = "tsmiGIF"
        Me.tsmiGIF.Size = New System.Drawing.Size(180, 22)
        Me.tsmiGIF.Text = "GIF"
        '
        'tsmiJPEG
        '
        Me.tsmiJPEG.Name = "tsmiJPEG"
        Me.tsmiJPEG.Size = New System.Drawing.Size(180, 22)
        Me.tsmiJPEG.Text = "JPEG"
        '
        'tsmiPNG
        '
        Me.tsmiPNG.Name = "tsmiPNG"
        Me.tsmiPNG.Size = New System.Drawing.Size(180, 22)
        Me.tsmiPNG.Text = "PNG"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(198, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.tsmiClose.Size = New System.Drawing.Size(201, 22)
        Me.tsmiClose.Text = "Close"
        Me.tsmiClose.ToolTipText = "Close Form"
        '
        'rbUseStoredHeadings
        '
        Me.rbUseStoredHeadings.AutoSize = True
        Me.rbUseStoredHeadings.Checked = True
        Me.rbUseStoredHeadings.Location = New System.Drawing.Point(14, 89)
        Me.rbUseStoredHeadings.Name = "rbUseStoredHeadings"
        Me.rbUseStoredHeadings.Size = New System.Drawing.Size(182, 17)
        Me.rbUseStoredHeadings.TabIndex = 3
        Me.rbUseStoredHeadings.TabStop = True
        Me.rbUseStoredHeadings.Text = "Use headings stored with records"
        Me.rbUseStoredHeadings.UseVisualStyleBackColor = True
        '
        'rbUseCustomHeadings
        '
        Me.rbUseCustomHeadings.AutoSize = True
        Me.rbUseCustomHeadings.Location = New System.Drawing.Point(14, 125)
        Me.rbUseCustomHeadings.Name = "rbUseCustomHeadings"
        Me.rbUseCustomHeadings.Size = New System.Drawing.Size(155, 17)
        Me.rbUseCustomHeadings.TabIndex = 4
        Me.rbUseCustomHeadings.TabStop = True
        Me.rbUseCustomHeadings.Text = "Use headings shown below"
        Me.rbUseCustomHeadings.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 149)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 62)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Click the Headings button from the toolbar or choose Select Headings from the Opt" & _
    "ions menu to select a heading from the headings preferences."
        '
        'tbHeading
        '
        Me.tbHeading.AcceptsReturn = True
        Me.tbHeading.Location = New System.Drawing.Point(37, 206)
        Me.tbHeading.Multiline = True
        Me.tbHeading.Name = "tbHeading"
        Me.tbHeading.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbHeading.Size = New System.Drawing.Size(196, 137)
        Me.tbHeading.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpWaveform)
        Me.TabControl1.Controls.Add(Me.tpHistogram)
        Me.TabControl1.Controls.Add(Me.tpBargraph)
        Me.TabControl1.Location = New System.Drawing.Point(256, 89)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(591, 294)
        Me.TabControl1.TabIndex = 7
        '
        'tpWaveform
        '
        Me.tpWaveform.Controls.Add(Me.tlpWaveform)
        Me.tpWaveform.Controls.Add(Me.Label20)
        Me.tpWaveform.Controls.Add(Me.cbWFVS2)
        Me.tpWaveform.Controls.Add(Me.cbWFTransverse2)
        Me.tpWaveform.Controls.Add(Me.cbWFVertical2)
        Me.tpWaveform.Controls.Add(Me.cbWFRadial2)
        Me.tpWaveform.Controls.Add(Me.cbWFAcoustic2)
        Me.tpWaveform.Controls.Add(Me.Label19)
        Me.tpWaveform.Controls.Add(Me.cbWFVS)
        Me.tpWaveform.Controls.Add(Me.cbWFTransverse)
        Me.tpWaveform.Controls.Add(Me.cbWFVertical)
        Me.tpWaveform.Controls.Add(Me.cbWFRadial)
        Me.tpWaveform.Controls.Add(Me.cbWFAcoustic)
        Me.tpWaveform.Controls.Add(Me.Label2)
        Me.tpWaveform.Location = New System.Drawing.Point(4, 22)
        Me.tpWaveform.Name = "tpWaveform"
        Me.tpWaveform.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWaveform.Size = New System.Drawing.Size(583, 268)
        Me.tpWaveform.TabIndex = 0
        Me.tpWaveform.Text = "Waveform"
        Me.tpWaveform.ToolTipText = "Waveform Parameters"
        Me.tpWaveform.UseVisualStyleBackColor = True
        '
        'tlpWaveform
        '
        Me.tlpWaveform.ColumnCount = 2
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpWaveform.Controls.Add(Me.cbWFIncludeStandard, 0, 0)
        Me.tlpWaveform.Controls.Add(Me.cbWFIncludeFFT, 0, 1)
        Me.tlpWaveform.Controls.Add(Me.cbWFIncludeCurves, 0, 2)
        Me.tlpWaveform.Controls.Add(Me.lbWFCurves, 1, 2)
        Me.tlpWaveform.Controls.Add(Me.cbWFIncludeAcceleration, 0, 3)
        Me.tlpWaveform.Controls.Add(Me.cbWFIncludeDisplacement, 0, 4)
        Me.tlpWaveform.Location = New System.Drawing.Point(6, 9)
        Me.tlpWaveform.Name = "tlpWaveform"
        Me.tlpWaveform.RowCount = 5
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpWaveform.Size = New System.Drawing.Size(367, 253)
        Me.tlpWaveform.TabIndex = 28
        '
        'cbWFIncludeStandard
        '
        Me.cbWFIncludeStandard.AutoSize = True
        Me.cbWFIncludeStandard.Location = New System.Drawing.Point(3, 3)
        Me.cbWFIncludeStandard.Name = "cbWFIncludeStandard"
        Me.cbWFIncludeStandard.Size = New System.Drawing.Size(110, 17)
        Me.cbWFIncludeStandard.TabIndex = 21
        Me.cbWFIncludeStandard.Text = "Standard Analysis"
        Me.cbWFIncludeStandard.UseVisualStyleBackColor = True
        '
        'cbWFIncludeFFT
        '
        Me.cbWFIncludeFFT.AutoSize = True
        Me.cbWFIncludeFFT.Location = New System.Drawing.Point(3, 26)
        Me.cbWFIncludeFFT.Name = "cbWFIncludeFFT"
        Me.cbWFIncludeFFT.Size = New System.Drawing.Size(86, 17)
        Me.cbWFIncludeFFT.TabIndex = 19
        Me.cbWFIncludeFFT.Text = "FFT Analysis"
        Me.cbWFIncludeFFT.UseVisualStyleBackColor = True
        '
        'cbWFIncludeCurves
        '
        Me.cbWFIncludeCurves.AutoSize = True
        Me.cbWFIncludeCurves.Location = New System.Drawing.Point(3, 49)
        Me.cbWFIncludeCurves.Name = "cbWFIncludeCurves"
        Me.cbWFIncludeCurves.Size = New System.Drawing.Size(100, 17)
        Me.cbWFIncludeCurves.TabIndex = 20
        Me.cbWFIncludeCurves.Text = "Curves Analysis"
        Me.cbWFIncludeCurves.UseVisualStyleBackColor = True
        '
        'lbWFCurves
        '
        Me.lbWFCurves.FormattingEnabled = True
        Me.lbWFCurves.Location = New System.Drawing.Point(140, 49)
        Me.lbWFCurves.Name = "lbWFCurves"
        Me.lbWFCurves.Size = New System.Drawing.Size(214, 147)
        Me.lbWFCurves.TabIndex = 7
        '
        'cbWFIncludeAcceleration
        '
        Me.cbWFIncludeAcceleration.AutoSize = True
        Me.cbWFIncludeAcceleration.Location = New System.Drawing.Point(3, 202)
        Me.cbWFIncludeAcceleration.Name = "cbWFIncludeAcceleration"
        Me.cbWFIncludeAcceleration.Size = New System.Drawing.Size(126, 17)
        Me.cbWFIncludeAcceleration.TabIndex = 22
        Me.cbWFIncludeAcceleration.Text = "Acceleration Analysis"
        Me.cbWFIncludeAcceleration.UseVisualStyleBackColor = True
        '
        'cbWFIncludeDisplacement
        '
        Me.cbWFIncludeDisplacement.AutoSize = True
        Me.cbWFIncludeDisplacement.Location = New System.Drawing.Point(3, 225)
        Me.cbWFIncludeDisplacement.Name = "cbWFIncludeDisplacement"
        Me.cbWFIncludeDisplacement.Size = New System.Drawing.Size(131, 17)
        Me.cbWFIncludeDisplacement.TabIndex = 23
        Me.cbWFIncludeDisplacement.Text = "Displacement Analysis"
        Me.cbWFIncludeDisplacement.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(493, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Set #2"
        '
        'cbWFVS2
        '
        Me.cbWFVS2.AutoSize = True
        Me.cbWFVS2.Location = New System.Drawing.Point(496, 153)
        Me.cbWFVS2.Name = "cbWFVS2"
        Me.cbWFVS2.Size = New System.Drawing.Size(81, 17)
        Me.cbWFVS2.TabIndex = 26
        Me.cbWFVS2.Text = "Vector Sum"
        Me.cbWFVS2.UseVisualStyleBackColor = True
        '
        'cbWFTransverse2
        '
        Me.cbWFTransverse2.AutoSize = True
        Me.cbWFTransverse2.Checked = True
        Me.cbWFTransverse2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFTransverse2.Location = New System.Drawing.Point(496, 129)
        Me.cbWFTransverse2.Name = "cbWFTransverse2"
        Me.cbWFTransverse2.Size = New System.Drawing.Size(79, 17)
        Me.cbWFTransverse2.TabIndex = 25
        Me.cbWFTransverse2.Text = "Transverse"
        Me.cbWFTransverse2.UseVisualStyleBackColor = True
        '
        'cbWFVertical2
        '
        Me.cbWFVertical2.AutoSize = True
        Me.cbWFVertical2.Checked = True
        Me.cbWFVertical2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFVertical2.Location = New System.Drawing.Point(496, 105)
        Me.cbWFVertical2.Name = "cbWFVertical2"
        Me.cbWFVertical2.Size = New System.Drawing.Size(61, 17)
        Me.cbWFVertical2.TabIndex = 24
        Me.cbWFVertical2.Text = "Vertical"
        Me.cbWFVertical2.UseVisualStyleBackColor = True
        '
        'cbWFRadial2
        '
        Me.cbWFRadial2.AutoSize = True
        Me.cbWFRadial2.Checked = True
        Me.cbWFRadial2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFRadial2.Location = New System.Drawing.Point(496, 82)
        Me.cbWFRadial2.Name = "cbWFRadial2"
        Me.cbWFRadial2.Size = New System.Drawing.Size(56, 17)
        Me.cbWFRadial2.TabIndex = 23
        Me.cbWFRadial2.Text = "Radial"
        Me.cbWFRadial2.UseVisualStyleBackColor = True
        '
        'cbWFAcoustic2
        '
        Me.cbWFAcoustic2.AutoSize = True
        Me.cbWFAcoustic2.Checked = True
        Me.cbWFAcoustic2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFAcoustic2.Location = New System.Drawing.Point(496, 59)
        Me.cbWFAcoustic2.Name = "cbWFAcoustic2"
        Me.cbWFAcoustic2.Size = New System.Drawing.Size(67, 17)
        Me.cbWFAcoustic2.TabIndex = 22
        Me.cbWFAcoustic2.Text = "Acoustic"
        Me.cbWFAcoustic2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(397, 35)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Set #1"
        '
        'cbWFVS
        '
        Me.cbWFVS.AutoSize = True
        Me.cbWFVS.Location = New System.Drawing.Point(398, 153)
        Me.cbWFVS.Name = "cbWFVS"
        Me.cbWFVS.Size = New System.Drawing.Size(81, 17)
        Me.cbWFVS.TabIndex = 13
        Me.cbWFVS.Text = "Vector Sum"
        Me.cbWFVS.UseVisualStyleBackColor = True
        '
        'cbWFTransverse
        '
        Me.cbWFTransverse.AutoSize = True
        Me.cbWFTransverse.Checked = True
        Me.cbWFTransverse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFTransverse.Location = New System.Drawing.Point(398, 129)
        Me.cbWFTransverse.Name = "cbWFTransverse"
        Me.cbWFTransverse.Size = New System.Drawing.Size(79, 17)
        Me.cbWFTransverse.TabIndex = 12
        Me.cbWFTransverse.Text = "Transverse"
        Me.cbWFTransverse.UseVisualStyleBackColor = True
        '
        'cbWFVertical
        '
        Me.cbWFVertical.AutoSize = True
        Me.cbWFVertical.Checked = True
        Me.cbWFVertical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFVertical.Location = New System.Drawing.Point(398, 105)
        Me.cbWFVertical.Name = "cbWFVertical"
        Me.cbWFVertical.Size = New System.Drawing.Size(61, 17)
        Me.cbWFVertical.TabIndex = 11
        Me.cbWFVertical.Text = "Vertical"
        Me.cbWFVertical.UseVisualStyleBackColor = True
        '
        'cbWFRadial
        '
        Me.cbWFRadial.AutoSize = True
        Me.cbWFRadial.Checked = True
        Me.cbWFRadial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFRadial.Location = New System.Drawing.Point(398, 82)
        Me.cbWFRadial.Name = "cbWFRadial"
        Me.cbWFRadial.Size = New System.Drawing.Size(56, 17)
        Me.cbWFRadial.TabIndex = 10
        Me.cbWFRadial.Text = "Radial"
        Me.cbWFRadial.UseVisualStyleBackColor = True
        '
        'cbWFAcoustic
        '
        Me.cbWFAcoustic.AutoSize = True
        Me.cbWFAcoustic.Checked = True
        Me.cbWFAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWFAcoustic.Location = New System.Drawing.Point(398, 60)
        Me.cbWFAcoustic.Name = "cbWFAcoustic"
        Me.cbWFAcoustic.Size = New System.Drawing.Size(67, 17)
        Me.cbWFAcoustic.TabIndex = 9
        Me.cbWFAcoustic.Text = "Acoustic"
        Me.cbWFAcoustic.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(397, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Channels to Show"
        '
        'tpHistogram
        '
        Me.tpHistogram.Controls.Add(Me.Label22)
        Me.tpHistogram.Controls.Add(Me.cbHIVS2)
        Me.tpHistogram.Controls.Add(Me.cbHITransverse2)
        Me.tpHistogram.Controls.Add(Me.cbHIVertical2)
        Me.tpHistogram.Controls.Add(Me.cbHIRadial2)
        Me.tpHistogram.Controls.Add(Me.cbHIAcoustic2)
        Me.tpHistogram.Controls.Add(Me.Label21)
        Me.tpHistogram.Controls.Add(Me.cbHIVS)
        Me.tpHistogram.Controls.Add(Me.cbHITransverse)
        Me.tpHistogram.Controls.Add(Me.cbHIVertical)
        Me.tpHistogram.Controls.Add(Me.cbHIRadial)
        Me.tpHistogram.Controls.Add(Me.cbHIAcoustic)
        Me.tpHistogram.Controls.Add(Me.Label11)
        Me.tpHistogram.Controls.Add(Me.cbHIIncludeCurves)
        Me.tpHistogram.Controls.Add(Me.lbHICurves)
        Me.tpHistogram.Location = New System.Drawing.Point(4, 22)
        Me.tpHistogram.Name = "tpHistogram"
        Me.tpHistogram.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHistogram.Size = New System.Drawing.Size(583, 268)
        Me.tpHistogram.TabIndex = 1
        Me.tpHistogram.Text = "Histogram"
        Me.tpHistogram.ToolTipText = "Histogram Parameters"
        Me.tpHistogram.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(473, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Set #2"
        '
        'cbHIVS2
        '
        Me.cbHIVS2.AutoSize = True
        Me.cbHIVS2.Location = New System.Drawing.Point(476, 126)
        Me.cbHIVS2.Name = "cbHIVS2"
        Me.cbHIVS2.Size = New System.Drawing.Size(81, 17)
        Me.cbHIVS2.TabIndex = 37
        Me.cbHIVS2.Text = "Vector Sum"
        Me.cbHIVS2.UseVisualStyleBackColor = True
        '
        'cbHITransverse2
        '
        Me.cbHITransverse2.AutoSize = True
        Me.cbHITransverse2.Checked = True
        Me.cbHITransverse2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHITransverse2.Location = New System.Drawing.Point(476, 103)
        Me.cbHITransverse2.Name = "cbHITransverse2"
        Me.cbHITransverse2.Size = New System.Drawing.Size(79, 17)
        Me.cbHITransverse2.TabIndex = 36
        Me.cbHITransverse2.Text = "Transverse"
        Me.cbHITransverse2.UseVisualStyleBackColor = True
        '
        'cbHIVertical2
        '
        Me.cbHIVertical2.AutoSize = True
        Me.cbHIVertical2.Checked = True
        Me.cbHIVertical2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIVertical2.Location = New System.Drawing.Point(476, 80)
        Me.cbHIVertical2.Name = "cbHIVertical2"
        Me.cbHIVertical2.Size = New System.Drawing.Size(61, 17)
        Me.cbHIVertical2.TabIndex = 35
        Me.cbHIVertical2.Text = "Vertical"
        Me.cbHIVertical2.UseVisualStyleBackColor = True
        '
        'cbHIRadial2
        '
        Me.cbHIRadial2.AutoSize = True
        Me.cbHIRadial2.Checked = True
        Me.cbHIRadial2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIRadial2.Location = New System.Drawing.Point(476, 57)
        Me.cbHIRadial2.Name = "cbHIRadial2"
        Me.cbHIRadial2.Size = New System.Drawing.Size(56, 17)
        Me.cbHIRadial2.TabIndex = 34
        Me.cbHIRadial2.Text = "Radial"
        Me.cbHIRadial2.UseVisualStyleBackColor = True
        '
        'cbHIAcoustic2
        '
        Me.cbHIAcoustic2.AutoSize = True
        Me.cbHIAcoustic2.Checked = True
        Me.cbHIAcoustic2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIAcoustic2.Location = New System.Drawing.Point(476, 34)
        Me.cbHIAcoustic2.Name = "cbHIAcoustic2"
        Me.cbHIAcoustic2.Size = New System.Drawing.Size(67, 17)
        Me.cbHIAcoustic2.TabIndex = 33
        Me.cbHIAcoustic2.Text = "Acoustic"
        Me.cbHIAcoustic2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(380, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Set #1"
        '
        'cbHIVS
        '
        Me.cbHIVS.AutoSize = True
        Me.cbHIVS.Location = New System.Drawing.Point(383, 124)
        Me.cbHIVS.Name = "cbHIVS"
        Me.cbHIVS.Size = New System.Drawing.Size(81, 17)
        Me.cbHIVS.TabIndex = 28
        Me.cbHIVS.Text = "Vector Sum"
        Me.cbHIVS.UseVisualStyleBackColor = True
        '
        'cbHITransverse
        '
        Me.cbHITransverse.AutoSize = True
        Me.cbHITransverse.Checked = True
        Me.cbHITransverse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHITransverse.Location = New System.Drawing.Point(383, 101)
        Me.cbHITransverse.Name = "cbHITransverse"
        Me.cbHITransverse.Size = New System.Drawing.Size(79, 17)
        Me.cbHITransverse.TabIndex = 27
        Me.cbHITransverse.Text = "Transverse"
        Me.cbHITransverse.UseVisualStyleBackColor = True
        '
        'cbHIVertical
        '
        Me.cbHIVertical.AutoSize = True
        Me.cbHIVertical.Checked = True
        Me.cbHIVertical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIVertical.Location = New System.Drawing.Point(383, 78)
        Me.cbHIVertical.Name = "cbHIVertical"
        Me.cbHIVertical.Size = New System.Drawing.Size(61, 17)
        Me.cbHIVertical.TabIndex = 26
        Me.cbHIVertical.Text = "Vertical"
        Me.cbHIVertical.UseVisualStyleBackColor = True
        '
        'cbHIRadial
        '
        Me.cbHIRadial.AutoSize = True
        Me.cbHIRadial.Checked = True
        Me.cbHIRadial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIRadial.Location = New System.Drawing.Point(383, 55)
        Me.cbHIRadial.Name = "cbHIRadial"
        Me.cbHIRadial.Size = New System.Drawing.Size(56, 17)
        Me.cbHIRadial.TabIndex = 25
        Me.cbHIRadial.Text = "Radial"
        Me.cbHIRadial.UseVisualStyleBackColor = True
        '
        'cbHIAcoustic
        '
        Me.cbHIAcoustic.AutoSize = True
        Me.cbHIAcoustic.Checked = True
        Me.cbHIAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHIAcoustic.Location = New System.Drawing.Point(383, 32)
        Me.cbHIAcoustic.Name = "cbHIAcoustic"
        Me.cbHIAcoustic.Size = New System.Drawing.Size(67, 17)
        Me.cbHIAcoustic.TabIndex = 24
        Me.cbHIAcoustic.Text = "Acoustic"
        Me.cbHIAcoustic.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(278, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Channels to Show"
        '
        'cbHIIncludeCurves
        '
        Me.cbHIIncludeCurves.AutoSize = True
        Me.cbHIIncludeCurves.Location = New System.Drawing.Point(11, 15)
        Me.cbHIIncludeCurves.Name = "cbHIIncludeCurves"
        Me.cbHIIncludeCurves.Size = New System.Drawing.Size(138, 17)
        Me.cbHIIncludeCurves.TabIndex = 22
        Me.cbHIIncludeCurves.Text = "Include Curves Analysis"
        Me.cbHIIncludeCurves.UseVisualStyleBackColor = True
        '
        'lbHICurves
        '
        Me.lbHICurves.FormattingEnabled = True
        Me.lbHICurves.Location = New System.Drawing.Point(38, 38)
        Me.lbHICurves.Name = "lbHICurves"
        Me.lbHICurves.Size = New System.Drawing.Size(214, 134)
        Me.lbHICurves.TabIndex = 21
        '
        'tpBargraph
        '
        Me.tpBargraph.Controls.Add(Me.cbBGVectorSum)
        Me.tpBargraph.Controls.Add(Me.cbBGSeismic)
        Me.tpBargraph.Controls.Add(Me.cbBGAcoustic)
        Me.tpBargraph.Controls.Add(Me.Label13)
        Me.tpBargraph.Location = New System.Drawing.Point(4, 22)
        Me.tpBargraph.Name = "tpBargraph"
        Me.tpBargraph.Size = New System.Drawing.Size(583, 268)
        Me.tpBargraph.TabIndex = 2
        Me.tpBargraph.Text = "Bargraph"
        Me.tpBargraph.ToolTipText = "Bargraph Parameters"
        Me.tpBargraph.UseVisualStyleBackColor = True
        '
        'cbBGVectorSum
        '
        Me.cbBGVectorSum.AutoSize = True
        Me.cbBGVectorSum.Checked = True
        Me.cbBGVectorSum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBGVectorSum.Location = New System.Drawing.Point(29, 81)
        Me.cbBGVectorSum.Name = "cbBGVectorSum"
        Me.cbBGVectorSum.Size = New System.Drawing.Size(81, 17)
        Me.cbBGVectorSum.TabIndex = 34
        Me.cbBGVectorSum.Text = "Vector Sum"
        Me.cbBGVectorSum.UseVisualStyleBackColor = True
        '
        'cbBGSeismic
        '
        Me.cbBGSeismic.AutoSize = True
        Me.cbBGSeismic.Checked = True
        Me.cbBGSeismic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBGSeismic.Location = New System.Drawing.Point(29, 58)
        Me.cbBGSeismic.Name = "cbBGSeismic"
        Me.cbBGSeismic.Size = New System.Drawing.Size(62, 17)
        Me.cbBGSeismic.TabIndex = 31
        Me.cbBGSeismic.Text = "Seismic"
        Me.cbBGSeismic.UseVisualStyleBackColor = True
        '
        'cbBGAcoustic
        '
        Me.cbBGAcoustic.AutoSize = True
        Me.cbBGAcoustic.Checked = True
        Me.cbBGAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBGAcoustic.Location = New System.Drawing.Point(29, 36)
        Me.cbBGAcoustic.Name = "cbBGAcoustic"
        Me.cbBGAcoustic.Size = New System.Drawing.Size(67, 17)
        Me.cbBGAcoustic.TabIndex = 30
        Me.cbBGAcoustic.Text = "Acoustic"
        Me.cbBGAcoustic.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Channels to Show"
        '
        'PrintRecords
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 386)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tbHeading)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbUseCustomHeadings)
        Me.Controls.Add(Me.rbUseStoredHeadings)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintRecords"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Records"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpWaveform.ResumeLayout(False)
        Me.tpWaveform.PerformLayout()
        Me.tlpWaveform.ResumeLayout(False)
        Me.tlpWaveform.PerformLayout()
        Me.tpHistogram.ResumeLayout(False)
        Me.tpHistogram.PerformLayout()
        Me.tpBargraph.ResumeLayout(False)
        Me.tpBargraph.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbHeadings As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSelectHeadings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFontSizes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHeadingFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSeismographDataFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGraphFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBMP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiJPEG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSaveAs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbBMP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbJPEG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rbUseStoredHeadings As System.Windows.Forms.RadioButton
    Friend WithEvents rbUseCustomHeadings As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbHeading As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpWaveform As System.Windows.Forms.TabPage
    Friend WithEvents lbWFCurves As System.Windows.Forms.ListBox
    Friend WithEvents tpHistogram As System.Windows.Forms.TabPage
    Friend WithEvents tpBargraph As System.Windows.Forms.TabPage
    Friend WithEvents cbWFVS As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFTransverse As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVertical As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFRadial As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbWFIncludeCurves As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFIncludeFFT As System.Windows.Forms.CheckBox
    Friend WithEvents tsbFontSizes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbHeadingFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSeismographDataFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGraphFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbHIIncludeCurves As System.Windows.Forms.CheckBox
    Friend WithEvents lbHICurves As System.Windows.Forms.ListBox
    Friend WithEvents cbHIVS As System.Windows.Forms.CheckBox
    Friend WithEvents cbHITransverse As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVertical As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIRadial As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbBGVectorSum As System.Windows.Forms.CheckBox
    Friend WithEvents cbBGSeismic As System.Windows.Forms.CheckBox
    Friend WithEvents cbBGAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tslFile As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbWFVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFTransverse2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVertical2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFRadial2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFAcoustic2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbHIVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHITransverse2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVertical2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIRadial2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIAcoustic2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tlpWaveform As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbWFIncludeStandard As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFIncludeAcceleration As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFIncludeDisplacement As System.Windows.Forms.CheckBox
End Class
