<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListHstData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListHstData))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPDF = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslSetInterval = New System.Windows.Forms.ToolStripLabel()
        Me.tstbInterval = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbShowInterval = New System.Windows.Forms.ToolStripButton()
        Me.tsbApply = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslStatus = New System.Windows.Forms.ToolStripLabel()
        Me.dgvRecords = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tsbPreview, Me.tsbPageSetup, Me.ToolStripSeparator2, Me.tsbPDF, Me.tsbSaveAs, Me.ToolStripSeparator1, Me.tslSetInterval, Me.tstbInterval, Me.ToolStripLabel1, Me.tsbShowInterval, Me.tsbApply, Me.ToolStripSeparator3, Me.ToolStripProgressBar1, Me.tslStatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(940, 54)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'tsbPageSetup
        '
        Me.tsbPageSetup.Image = CType(resources.GetObject("tsbPageSetup.Image"), System.Drawing.Image)
        Me.tsbPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPageSetup.Name = "tsbPageSetup"
        Me.tsbPageSetup.Size = New System.Drawing.Size(70, 51)
        Me.tsbPageSetup.Text = "Page Setup"
        Me.tsbPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'tsbPDF
        '
        Me.tsbPDF.Image = CType(resources.GetObject("tsbPDF.Image"), System.Drawing.Image)
        Me.tsbPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPDF.Name = "tsbPDF"
        Me.tsbPDF.Size = New System.Drawing.Size(36, 51)
        Me.tsbPDF.Text = "PDF"
        Me.tsbPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSaveAs
        '
        Me.tsbSaveAs.Image = CType(resources.GetObject("tsbSaveAs.Image"), System.Drawing.Image)
        Me.tsbSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAs.Name = "tsbSaveAs"
        Me.tsbSaveAs.Size = New System.Drawing.Size(75, 51)
        Me.tsbSaveAs.Text = "Save As Text"
        Me.tsbSaveAs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSaveAs.ToolTipText = "Save As Text or XML"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tslSetInterval
        '
        Me.tslSetInterval.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslSetInterval.Image = CType(resources.GetObject("tslSetInterval.Image"), System.Drawing.Image)
        Me.tslSetInterval.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tslSetInterval.Name = "tslSetInterval"
        Me.tslSetInterval.Size = New System.Drawing.Size(100, 51)
        Me.tslSetInterval.Text = "Show Peaks Every"
        Me.tslSetInterval.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tstbInterval
        '
        Me.tstbInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstbInterval.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstbInterval.MaxLength = 2
        Me.tstbInterval.Name = "tstbInterval"
        Me.tstbInterval.Size = New System.Drawing.Size(24, 54)
        Me.tstbInterval.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(50, 51)
        Me.ToolStripLabel1.Text = "Minutes"
        '
        'tsbShowInterval
        '
        Me.tsbShowInterval.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowInterval.Name = "tsbShowInterval"
        Me.tsbShowInterval.Size = New System.Drawing.Size(82, 51)
        Me.tsbShowInterval.Text = "Show Interval"
        '
        'tsbApply
        '
        Me.tsbApply.Image = CType(resources.GetObject("tsbApply.Image"), System.Drawing.Image)
        Me.tsbApply.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApply.Name = "tsbApply"
        Me.tsbApply.Size = New System.Drawing.Size(42, 51)
        Me.tsbApply.Text = "Apply"
        Me.tsbApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(300, 51)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'tslStatus
        '
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Size = New System.Drawing.Size(0, 51)
        '
        'dgvRecords
        '
        Me.dgvRecords.AllowUserToAddRows = False
        Me.dgvRecords.AllowUserToDeleteRows = False
        Me.dgvRecords.AllowUserToOrderColumns = True
        Me.dgvRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRecords.Location = New System.Drawing.Point(0, 54)
        Me.dgvRecords.Name = "dgvRecords"
        Me.dgvRecords.ReadOnly = True
        Me.dgvRecords.Size = New System.Drawing.Size(940, 544)
        Me.dgvRecords.TabIndex = 1
        '
        'ListHstData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 598)
        Me.Controls.Add(Me.dgvRecords)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ListHstData"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List Histogram Data"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvRecords As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslSetInterval As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstbInterval As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbShowInterval As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbApply As System.Windows.Forms.ToolStripButton
End Class
