Partial Class MSIIITerminal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpReview = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLoadSetup = New System.Windows.Forms.Button()
        Me.dgvReview = New System.Windows.Forms.DataGridView()
        Me.colParameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSetting = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNewValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pbLoad = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.ssReview = New System.Windows.Forms.StatusStrip()
        Me.tsslSN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslFirmware = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEraseMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiGetSystemLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEraseSystemLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSyncTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiReporting = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiForceReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiActivateWF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiActivateHI = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiActivateHW = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDeactivateMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiResetSeismograph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiDownloadResolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi16Bits = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi12Bits = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDisableCompression = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEnableCompression = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiApplyFirmware = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiComments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiReviewCalDates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCalLabFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLabCodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUploadSNCal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCommandPrompt = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpReview.SuspendLayout()
        CType(Me.dgvReview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssReview.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpReview
        '
        Me.tlpReview.ColumnCount = 5
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.Controls.Add(Me.btnLoadSetup, 0, 0)
        Me.tlpReview.Controls.Add(Me.dgvReview, 0, 1)
        Me.tlpReview.Controls.Add(Me.pbLoad, 2, 0)
        Me.tlpReview.Controls.Add(Me.lblStatus, 1, 0)
        Me.tlpReview.Controls.Add(Me.btnCancel, 3, 0)
        Me.tlpReview.Controls.Add(Me.btnApply, 4, 0)
        Me.tlpReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpReview.Location = New System.Drawing.Point(0, 24)
        Me.tlpReview.Name = "tlpReview"
        Me.tlpReview.RowCount = 2
        Me.tlpReview.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpReview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpReview.Size = New System.Drawing.Size(603, 439)
        Me.tlpReview.TabIndex = 0
        '
        'btnLoadSetup
        '
        Me.btnLoadSetup.AutoSize = True
        Me.btnLoadSetup.Location = New System.Drawing.Point(3, 3)
        Me.btnLoadSetup.Name = "btnLoadSetup"
        Me.btnLoadSetup.Size = New System.Drawing.Size(165, 23)
        Me.btnLoadSetup.TabIndex = 0
        Me.btnLoadSetup.Text = "Load Current Setup Parameters"
        Me.btnLoadSetup.UseVisualStyleBackColor = True
        '
        'dgvReview
        '
        Me.dgvReview.AllowUserToAddRows = False
        Me.dgvReview.AllowUserToDeleteRows = False
        Me.dgvReview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvReview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParameter, Me.colSetting, Me.colNewValue})
        Me.tlpReview.SetColumnSpan(Me.dgvReview, 5)
        Me.dgvReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReview.Location = New System.Drawing.Point(3, 32)
        Me.dgvReview.Name = "dgvReview"
        Me.dgvReview.Size = New System.Drawing.Size(597, 404)
        Me.dgvReview.TabIndex = 2
        '
        'colParameter
        '
        Me.colParameter.HeaderText = "Parameter"
        Me.colParameter.Name = "colParameter"
        Me.colParameter.ReadOnly = True
        Me.colParameter.Width = 80
        '
        'colSetting
        '
        Me.colSetting.HeaderText = "Setting"
        Me.colSetting.Name = "colSetting"
        Me.colSetting.ReadOnly = True
        Me.colSetting.Width = 65
        '
        'colNewValue
        '
        Me.colNewValue.HeaderText = "New Value"
        Me.colNewValue.Name = "colNewValue"
        Me.colNewValue.Width = 84
        '
        'pbLoad
        '
        Me.pbLoad.Location = New System.Drawing.Point(259, 3)
        Me.pbLoad.Name = "pbLoad"
        Me.pbLoad.Size = New System.Drawing.Size(160, 23)
        Me.pbLoad.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(174, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(79, 13)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "Status: Waiting"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCancel.Location = New System.Drawing.Point(425, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.AutoSize = True
        Me.btnApply.Location = New System.Drawing.Point(498, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(88, 23)
        Me.btnApply.TabIndex = 5
        Me.btnApply.Text = "Apply Changes"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'ssReview
        '
        Me.ssReview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslSN, Me.tsslFirmware})
        Me.ssReview.Location = New System.Drawing.Point(0, 463)
        Me.ssReview.Name = "ssReview"
        Me.ssReview.Size = New System.Drawing.Size(603, 24)
        Me.ssReview.TabIndex = 1
        Me.ssReview.Text = "StatusStrip1"
        '
        'tsslSN
        '
        Me.tsslSN.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslSN.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tsslSN.Name = "tsslSN"
        Me.tsslSN.Size = New System.Drawing.Size(26, 19)
        Me.tsslSN.Text = "SN"
        '
        'tsslFirmware
        '
        Me.tsslFirmware.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslFirmware.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tsslFirmware.Name = "tsslFirmware"
        Me.tsslFirmware.Size = New System.Drawing.Size(60, 19)
        Me.tsslFirmware.Text = "Firmware"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiActions, Me.tsmiCalLabFunctions, Me.tsmiCommandPrompt})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(603, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiActions
        '
        Me.tsmiActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEraseMemory, Me.ToolStripSeparator1, Me.tsmiGetSystemLog, Me.tsmiEraseSystemLog, Me.ToolStripSeparator2, Me.tsmiSyncTime, Me.ToolStripSeparator3, Me.tsmiReporting, Me.tsmiForceReport, Me.ToolStripSeparator9, Me.tsmiActivateWF, Me.tsmiActivateHI, Me.tsmiActivateHW, Me.tsmiDeactivateMode, Me.ToolStripSeparator4, Me.tsmiResetSeismograph, Me.ToolStripSeparator5, Me.tsmiDownloadResolution, Me.tsmiDisableCompression, Me.tsmiEnableCompression, Me.ToolStripSeparator7, Me.tsmiApplyFirmware, Me.ToolStripSeparator8, Me.tsmiComments, Me.ToolStripSeparator10, Me.tsmiReviewCalDates, Me.ToolStripSeparator11, Me.tsmiClose})
        Me.tsmiActions.Name = "tsmiActions"
        Me.tsmiActions.Size = New System.Drawing.Size(59, 20)
        Me.tsmiActions.Text = "&Actions"
        '
        'tsmiEraseMemory
        '
        Me.tsmiEraseMemory.Name = "tsmiEraseMemory"
        Me.tsmiEraseMemory.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiEraseMemory.Size = New System.Drawing.Size(312, 22)
        Me.tsmiEraseMemory.Text = "Erase Memory"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiGetSystemLog
        '
        Me.tsmiGetSystemLog.Name = "tsmiGetSystemLog"
        Me.tsmiGetSystemLog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmiGetSystemLog.Size = New System.Drawing.Size(312, 22)
        Me.tsmiGetSystemLog.Text = "Download System Log"
        '
        'tsmiEraseSystemLog
        '
        Me.tsmiEraseSystemLog.Name = "tsmiEraseSystemLog"
        Me.tsmiEraseSystemLog.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiEraseSystemLog.Size = New System.Drawing.Size(312, 22)
        Me.tsmiEraseSystemLog.Text = "Erase System Log"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiSyncTime
        '
        Me.tsmiSyncTime.Name = "tsmiSyncTime"
        Me.tsmiSyncTime.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSyncTime.Size = New System.Drawing.Size(312, 22)
        Me.tsmiSyncTime.Text = "Sync Time with Computer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiReporting
        '
        Me.tsmiReporting.Name = "tsmiReporting"
        Me.tsmiReporting.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiReporting.Size = New System.Drawing.Size(312, 22)
        Me.tsmiReporting.Text = "Setup Automatic Reporting"
        '
        'tsmiForceReport
        '
        Me.tsmiForceReport.Name = "tsmiForceReport"
        Me.tsmiForceReport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiForceReport.Size = New System.Drawing.Size(312, 22)
        Me.tsmiForceReport.Text = "Force Report"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiActivateWF
        '
        Me.tsmiActivateWF.Name = "tsmiActivateWF"
        Me.tsmiActivateWF.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tsmiActivateWF.Size = New System.Drawing.Size(312, 22)
        Me.tsmiActivateWF.Text = "Activate Waveform Mode"
        '
        'tsmiActivateHI
        '
        Me.tsmiActivateHI.Name = "tsmiActivateHI"
        Me.tsmiActivateHI.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmiActivateHI.Size = New System.Drawing.Size(312, 22)
        Me.tsmiActivateHI.Text = "Activate Histogram Mode"
        '
        'tsmiActivateHW
        '
        Me.tsmiActivateHW.Name = "tsmiActivateHW"
        Me.tsmiActivateHW.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiActivateHW.Size = New System.Drawing.Size(312, 22)
        Me.tsmiActivateHW.Text = "Activate Histogram/Waveform Mode"
        '
        'tsmiDeactivateMode
        '
        Me.tsmiDeactivateMode.Name = "tsmiDeactivateMode"
        Me.tsmiDeactivateMode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiDeactivateMode.Size = New System.Drawing.Size(312, 22)
        Me.tsmiDeactivateMode.Text = "Deactivate Current Operating Mode"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiResetSeismograph
        '
        Me.tsmiResetSeismograph.Name = "tsmiResetSeismograph"
        Me.tsmiResetSeismograph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmiResetSeismograph.Size = New System.Drawing.Size(312, 22)
        Me.tsmiResetSeismograph.Text = "Reset Seismograph"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiDownloadResolution
        '
        Me.tsmiDownloadResolution.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi16Bits, Me.tsmi12Bits})
        Me.tsmiDownloadResolution.Name = "tsmiDownloadResolution"
        Me.tsmiDownloadResolution.Size = New System.Drawing.Size(312, 22)
        Me.tsmiDownloadResolution.Text = "Set Download Resolution"
        '
        'tsmi16Bits
        '
        Me.tsmi16Bits.Name = "tsmi16Bits"
        Me.tsmi16Bits.Size = New System.Drawing.Size(108, 22)
        Me.tsmi16Bits.Text = "16 Bits"
        '
        'tsmi12Bits
        '
        Me.tsmi12Bits.Name = "tsmi12Bits"
        Me.tsmi12Bits.Size = New System.Drawing.Size(108, 22)
        Me.tsmi12Bits.Text = "12 Bits"
        '
        'tsmiDisableCompression
        '
        Me.tsmiDisableCompression.Name = "tsmiDisableCompression"
        Me.tsmiDisableCompression.Size = New System.Drawing.Size(312, 22)
        Me.tsmiDisableCompression.Text = "Disable Compression"
        '
        'tsmiEnableCompression
        '
        Me.tsmiEnableCompression.Name = "tsmiEnableCompression"
        Me.tsmiEnableCompression.Size = New System.Drawing.Size(312, 22)
        Me.tsmiEnableCompression.Text = "Enable Compression"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiApplyFirmware
        '
        Me.tsmiApplyFirmware.Name = "tsmiApplyFirmware"
        Me.tsmiApplyFirmware.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmiApplyFirmware.Size = New System.Drawing.Size(312, 22)
        Me.tsmiApplyFirmware.Text = "Apply Firmware Update"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiComments
        '
        Me.tsmiComments.Name = "tsmiComments"
        Me.tsmiComments.Size = New System.Drawing.Size(312, 22)
        Me.tsmiComments.Text = "Upload Comments"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiReviewCalDates
        '
        Me.tsmiReviewCalDates.Name = "tsmiReviewCalDates"
        Me.tsmiReviewCalDates.Size = New System.Drawing.Size(312, 22)
        Me.tsmiReviewCalDates.Text = "Review Calibration Dates"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(309, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.tsmiClose.Size = New System.Drawing.Size(312, 22)
        Me.tsmiClose.Text = "Close Communication and Exit"
        '
        'tsmiCalLabFunctions
        '
        Me.tsmiCalLabFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLabCodes, Me.tsmiUploadSNCal})
        Me.tsmiCalLabFunctions.Name = "tsmiCalLabFunctions"
        Me.tsmiCalLabFunctions.Size = New System.Drawing.Size(113, 20)
        Me.tsmiCalLabFunctions.Text = "Cal &Lab Functions"
        '
        'tsmiLabCodes
        '
        Me.tsmiLabCodes.Name = "tsmiLabCodes"
        Me.tsmiLabCodes.Size = New System.Drawing.Size(236, 22)
        Me.tsmiLabCodes.Text = "Enter Lab/Authorization Codes"
        '
        'tsmiUploadSNCal
        '
        Me.tsmiUploadSNCal.Name = "tsmiUploadSNCal"
        Me.tsmiUploadSNCal.Size = New System.Drawing.Size(236, 22)
        Me.tsmiUploadSNCal.Text = "Set Calibration Information"
        '
        'tsmiCommandPrompt
        '
        Me.tsmiCommandPrompt.Name = "tsmiCommandPrompt"
        Me.tsmiCommandPrompt.Size = New System.Drawing.Size(119, 20)
        Me.tsmiCommandPrompt.Text = "&Command Prompt"
        '
        'MSIIITerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 487)
        Me.Controls.Add(Me.tlpReview)
        Me.Controls.Add(Me.ssReview)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MSIIITerminal"
        Me.Text = "Mini-Seis III/Pro Command Terminal"
        Me.tlpReview.ResumeLayout(False)
        Me.tlpReview.PerformLayout()
        CType(Me.dgvReview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssReview.ResumeLayout(False)
        Me.ssReview.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssReview As System.Windows.Forms.StatusStrip
    Friend WithEvents tlpReview As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnLoadSetup As System.Windows.Forms.Button
    Friend WithEvents pbLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents dgvReview As System.Windows.Forms.DataGridView
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiActions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEraseMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiGetSystemLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEraseSystemLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSyncTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiActivateWF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDeactivateMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
