<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegressionParameters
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
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvBlasts = New System.Windows.Forms.DataGridView()
        Me.ntbPPV2 = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbPPV1 = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbDs2 = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbDs1 = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.nudCI = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbChannel = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbGrouping = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvGroups = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlp.SuspendLayout()
        CType(Me.dgvBlasts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.Controls.Add(Me.dgvBlasts, 1, 6)
        Me.tlp.Controls.Add(Me.ntbPPV2, 1, 3)
        Me.tlp.Controls.Add(Me.ntbPPV1, 1, 2)
        Me.tlp.Controls.Add(Me.ntbDs2, 1, 1)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.Label2, 0, 1)
        Me.tlp.Controls.Add(Me.Label4, 0, 2)
        Me.tlp.Controls.Add(Me.Label3, 0, 3)
        Me.tlp.Controls.Add(Me.Label5, 0, 4)
        Me.tlp.Controls.Add(Me.ntbDs1, 1, 0)
        Me.tlp.Controls.Add(Me.nudCI, 1, 4)
        Me.tlp.Controls.Add(Me.Label6, 0, 8)
        Me.tlp.Controls.Add(Me.lbChannel, 1, 8)
        Me.tlp.Controls.Add(Me.Label7, 0, 5)
        Me.tlp.Controls.Add(Me.lbGrouping, 1, 5)
        Me.tlp.Controls.Add(Me.Label8, 0, 7)
        Me.tlp.Controls.Add(Me.dgvGroups, 1, 7)
        Me.tlp.Controls.Add(Me.Label9, 0, 6)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 9
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.Size = New System.Drawing.Size(412, 537)
        Me.tlp.TabIndex = 0
        '
        'dgvBlasts
        '
        Me.dgvBlasts.AllowUserToAddRows = False
        Me.dgvBlasts.AllowUserToDeleteRows = False
        Me.dgvBlasts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvBlasts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlasts.Location = New System.Drawing.Point(163, 182)
        Me.dgvBlasts.Name = "dgvBlasts"
        Me.dgvBlasts.ReadOnly = True
        Me.dgvBlasts.Size = New System.Drawing.Size(240, 122)
        Me.dgvBlasts.TabIndex = 17
        '
        'ntbPPV2
        '
        Me.ntbPPV2.AllowSpace = False
        Me.ntbPPV2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPPV2.Location = New System.Drawing.Point(163, 81)
        Me.ntbPPV2.Name = "ntbPPV2"
        Me.ntbPPV2.Size = New System.Drawing.Size(38, 20)
        Me.ntbPPV2.TabIndex = 8
        Me.ntbPPV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbPPV1
        '
        Me.ntbPPV1.AllowSpace = False
        Me.ntbPPV1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPPV1.Location = New System.Drawing.Point(163, 55)
        Me.ntbPPV1.Name = "ntbPPV1"
        Me.ntbPPV1.Size = New System.Drawing.Size(38, 20)
        Me.ntbPPV1.TabIndex = 7
        Me.ntbPPV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbDs2
        '
        Me.ntbDs2.AllowSpace = False
        Me.ntbDs2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDs2.Location = New System.Drawing.Point(163, 29)
        Me.ntbDs2.Name = "ntbDs2"
        Me.ntbDs2.Size = New System.Drawing.Size(38, 20)
        Me.ntbDs2.TabIndex = 6
        Me.ntbDs2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Starting Scaled Distance Value"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ending Scaled Distance Value"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Starting PPV Value"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ending PPV Value"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Confidence Interval"
        '
        'ntbDs1
        '
        Me.ntbDs1.AllowSpace = False
        Me.ntbDs1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDs1.Location = New System.Drawing.Point(163, 3)
        Me.ntbDs1.Name = "ntbDs1"
        Me.ntbDs1.Size = New System.Drawing.Size(38, 20)
        Me.ntbDs1.TabIndex = 5
        Me.ntbDs1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudCI
        '
        Me.nudCI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.nudCI.Location = New System.Drawing.Point(163, 107)
        Me.nudCI.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudCI.Minimum = New Decimal(New Integer() {67, 0, 0, 0})
        Me.nudCI.Name = "nudCI"
        Me.nudCI.Size = New System.Drawing.Size(38, 20)
        Me.nudCI.TabIndex = 9
        Me.nudCI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCI.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 479)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Vibration Object"
        '
        'lbChannel
        '
        Me.lbChannel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel.FormattingEnabled = True
        Me.lbChannel.Items.AddRange(New Object() {"PPV", "Radial", "Vertical", "Transverse"})
        Me.lbChannel.Location = New System.Drawing.Point(163, 458)
        Me.lbChannel.Name = "lbChannel"
        Me.lbChannel.Size = New System.Drawing.Size(81, 56)
        Me.lbChannel.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Group Data By"
        '
        'lbGrouping
        '
        Me.lbGrouping.FormattingEnabled = True
        Me.lbGrouping.Location = New System.Drawing.Point(163, 133)
        Me.lbGrouping.Name = "lbGrouping"
        Me.lbGrouping.Size = New System.Drawing.Size(120, 43)
        Me.lbGrouping.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 364)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Groups to Use"
        '
        'dgvGroups
        '
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Location = New System.Drawing.Point(163, 310)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.ReadOnly = True
        Me.dgvGroups.Size = New System.Drawing.Size(240, 122)
        Me.dgvGroups.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 236)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Blast IDs to Use"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.Location = New System.Drawing.Point(315, 560)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.Location = New System.Drawing.Point(221, 560)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'RegressionParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 595)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RegressionParameters"
        Me.Text = "Regression Parameters"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        CType(Me.dgvBlasts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ntbDs1 As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbPPV2 As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbPPV1 As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbDs2 As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents nudCI As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbChannel As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbGrouping As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgvGroups As System.Windows.Forms.DataGridView
    Friend WithEvents dgvBlasts As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
