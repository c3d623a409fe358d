<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegressionResults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegressionResults))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbGraph = New System.Windows.Forms.ToolStripButton()
        Me.tsbParameters = New System.Windows.Forms.ToolStripButton()
        Me.tsbPredictions = New System.Windows.Forms.ToolStripButton()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCI = New System.Windows.Forms.Label()
        Me.lblSD = New System.Windows.Forms.Label()
        Me.lblCC = New System.Windows.Forms.Label()
        Me.lblIntercept = New System.Windows.Forms.Label()
        Me.lblSlope = New System.Windows.Forms.Label()
        Me.lblObject = New System.Windows.Forms.Label()
        Me.lblPPVRange = New System.Windows.Forms.Label()
        Me.lblDsRange = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGraph, Me.tsbParameters, Me.tsbPredictions})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(371, 54)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbGraph
        '
        Me.tsbGraph.Image = CType(resources.GetObject("tsbGraph.Image"), System.Drawing.Image)
        Me.tsbGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGraph.Name = "tsbGraph"
        Me.tsbGraph.Size = New System.Drawing.Size(43, 51)
        Me.tsbGraph.Text = "Graph"
        Me.tsbGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbParameters
        '
        Me.tsbParameters.Image = CType(resources.GetObject("tsbParameters.Image"), System.Drawing.Image)
        Me.tsbParameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbParameters.Name = "tsbParameters"
        Me.tsbParameters.Size = New System.Drawing.Size(114, 51)
        Me.tsbParameters.Text = "Change Parameters"
        Me.tsbParameters.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbPredictions
        '
        Me.tsbPredictions.Image = CType(resources.GetObject("tsbPredictions.Image"), System.Drawing.Image)
        Me.tsbPredictions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPredictions.Name = "tsbPredictions"
        Me.tsbPredictions.Size = New System.Drawing.Size(70, 51)
        Me.tsbPredictions.Text = "Predictions"
        Me.tsbPredictions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Controls.Add(Me.lblCI, 1, 8)
        Me.tlp.Controls.Add(Me.lblSD, 1, 7)
        Me.tlp.Controls.Add(Me.lblCC, 1, 6)
        Me.tlp.Controls.Add(Me.lblIntercept, 1, 5)
        Me.tlp.Controls.Add(Me.lblSlope, 1, 4)
        Me.tlp.Controls.Add(Me.lblObject, 1, 3)
        Me.tlp.Controls.Add(Me.lblPPVRange, 1, 2)
        Me.tlp.Controls.Add(Me.lblDsRange, 1, 1)
        Me.tlp.Controls.Add(Me.lblCount, 1, 0)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.Label2, 0, 1)
        Me.tlp.Controls.Add(Me.Label3, 0, 2)
        Me.tlp.Controls.Add(Me.Label4, 0, 3)
        Me.tlp.Controls.Add(Me.Label5, 0, 4)
        Me.tlp.Controls.Add(Me.Label6, 0, 5)
        Me.tlp.Controls.Add(Me.Label7, 0, 6)
        Me.tlp.Controls.Add(Me.Label8, 0, 7)
        Me.tlp.Controls.Add(Me.Label9, 0, 8)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 54)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 9
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlp.Size = New System.Drawing.Size(371, 300)
        Me.tlp.TabIndex = 1
        '
        'lblCI
        '
        Me.lblCI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCI.AutoSize = True
        Me.lblCI.Location = New System.Drawing.Point(129, 275)
        Me.lblCI.Name = "lblCI"
        Me.lblCI.Size = New System.Drawing.Size(17, 13)
        Me.lblCI.TabIndex = 17
        Me.lblCI.Text = "CI"
        '
        'lblSD
        '
        Me.lblSD.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSD.AutoSize = True
        Me.lblSD.Location = New System.Drawing.Point(129, 241)
        Me.lblSD.Name = "lblSD"
        Me.lblSD.Size = New System.Drawing.Size(22, 13)
        Me.lblSD.TabIndex = 16
        Me.lblSD.Text = "SD"
        '
        'lblCC
        '
        Me.lblCC.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCC.AutoSize = True
        Me.lblCC.Location = New System.Drawing.Point(129, 208)
        Me.lblCC.Name = "lblCC"
        Me.lblCC.Size = New System.Drawing.Size(21, 13)
        Me.lblCC.TabIndex = 15
        Me.lblCC.Text = "CC"
        '
        'lblIntercept
        '
        Me.lblIntercept.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblIntercept.AutoSize = True
        Me.lblIntercept.Location = New System.Drawing.Point(129, 175)
        Me.lblIntercept.Name = "lblIntercept"
        Me.lblIntercept.Size = New System.Drawing.Size(49, 13)
        Me.lblIntercept.TabIndex = 14
        Me.lblIntercept.Text = "Intercept"
        '
        'lblSlope
        '
        Me.lblSlope.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSlope.AutoSize = True
        Me.lblSlope.Location = New System.Drawing.Point(129, 142)
        Me.lblSlope.Name = "lblSlope"
        Me.lblSlope.Size = New System.Drawing.Size(34, 13)
        Me.lblSlope.TabIndex = 13
        Me.lblSlope.Text = "Slope"
        '
        'lblObject
        '
        Me.lblObject.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblObject.AutoSize = True
        Me.lblObject.Location = New System.Drawing.Point(129, 109)
        Me.lblObject.Name = "lblObject"
        Me.lblObject.Size = New System.Drawing.Size(38, 13)
        Me.lblObject.TabIndex = 12
        Me.lblObject.Text = "Object"
        '
        'lblPPVRange
        '
        Me.lblPPVRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPPVRange.AutoSize = True
        Me.lblPPVRange.Location = New System.Drawing.Point(129, 76)
        Me.lblPPVRange.Name = "lblPPVRange"
        Me.lblPPVRange.Size = New System.Drawing.Size(39, 13)
        Me.lblPPVRange.TabIndex = 11
        Me.lblPPVRange.Text = "Range"
        '
        'lblDsRange
        '
        Me.lblDsRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDsRange.AutoSize = True
        Me.lblDsRange.Location = New System.Drawing.Point(129, 43)
        Me.lblDsRange.Name = "lblDsRange"
        Me.lblDsRange.Size = New System.Drawing.Size(39, 13)
        Me.lblDsRange.TabIndex = 10
        Me.lblDsRange.Text = "Range"
        '
        'lblCount
        '
        Me.lblCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(129, 10)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(35, 13)
        Me.lblCount.TabIndex = 9
        Me.lblCount.Text = "Count"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number of Data Points"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Scaled Distance Range"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Particle Velocity Range"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Particle Velocity Object"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Regression Slope"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Regression Intercept"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Correlation Coefficient"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Standard Deviation"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Confidence Interval"
        '
        'RegressionResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 354)
        Me.Controls.Add(Me.tlp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RegressionResults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regression Results"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbGraph As ToolStripButton
    Friend WithEvents tlp As TableLayoutPanel
    Friend WithEvents lblCI As Label
    Friend WithEvents lblSD As Label
    Friend WithEvents lblCC As Label
    Friend WithEvents lblIntercept As Label
    Friend WithEvents lblSlope As Label
    Friend WithEvents lblObject As Label
    Friend WithEvents lblPPVRange As Label
    Friend WithEvents lblDsRange As Label
    Friend WithEvents lblCount As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents tsbParameters As ToolStripButton
    Friend WithEvents tsbPredictions As ToolStripButton
End Class
