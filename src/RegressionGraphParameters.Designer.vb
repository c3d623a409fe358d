<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegressionGraphParameters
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
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbAxisLog = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbXaxisShowMinorGrid = New System.Windows.Forms.CheckBox()
        Me.cbXaxisShowMajorGrid = New System.Windows.Forms.CheckBox()
        Me.cbXAxisShowMinorTicks = New System.Windows.Forms.CheckBox()
        Me.cbXaxisShowMajorTicks = New System.Windows.Forms.CheckBox()
        Me.ntbXaxisMaximum = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ntbXaxisMinimum = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbXaxisAutoScale = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbYAxisShowMinorGrid = New System.Windows.Forms.CheckBox()
        Me.cbYAxisShowMajorGrid = New System.Windows.Forms.CheckBox()
        Me.cbYAxisShowMinorTicks = New System.Windows.Forms.CheckBox()
        Me.cbYAxisShowMajorTicks = New System.Windows.Forms.CheckBox()
        Me.ntbYAxisMaximum = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ntbYAxisMinimum = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbYaxisAutoScale = New System.Windows.Forms.CheckBox()
        Me.tlp.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(178, 482)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(256, 482)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.Controls.Add(Me.Label12, 0, 2)
        Me.tlp.Controls.Add(Me.Label11, 0, 1)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.cbAxisLog, 1, 0)
        Me.tlp.Controls.Add(Me.GroupBox1, 1, 1)
        Me.tlp.Controls.Add(Me.GroupBox2, 1, 2)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 3
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Size = New System.Drawing.Size(335, 455)
        Me.tlp.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 337)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Y Axis Parameters"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "X Axis Parameters"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Axis Type"
        '
        'cbAxisLog
        '
        Me.cbAxisLog.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAxisLog.AutoSize = True
        Me.cbAxisLog.Checked = True
        Me.cbAxisLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAxisLog.Location = New System.Drawing.Point(101, 3)
        Me.cbAxisLog.Name = "cbAxisLog"
        Me.cbAxisLog.Size = New System.Drawing.Size(80, 17)
        Me.cbAxisLog.TabIndex = 1
        Me.cbAxisLog.Text = "Logarithmic"
        Me.cbAxisLog.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbXaxisShowMinorGrid)
        Me.GroupBox1.Controls.Add(Me.cbXaxisShowMajorGrid)
        Me.GroupBox1.Controls.Add(Me.cbXAxisShowMinorTicks)
        Me.GroupBox1.Controls.Add(Me.cbXaxisShowMajorTicks)
        Me.GroupBox1.Controls.Add(Me.ntbXaxisMaximum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ntbXaxisMinimum)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbXaxisAutoScale)
        Me.GroupBox1.Location = New System.Drawing.Point(101, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(186, 203)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scaling"
        '
        'cbXaxisShowMinorGrid
        '
        Me.cbXaxisShowMinorGrid.AutoSize = True
        Me.cbXaxisShowMinorGrid.Checked = True
        Me.cbXaxisShowMinorGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbXaxisShowMinorGrid.Location = New System.Drawing.Point(6, 154)
        Me.cbXaxisShowMinorGrid.Name = "cbXaxisShowMinorGrid"
        Me.cbXaxisShowMinorGrid.Size = New System.Drawing.Size(104, 17)
        Me.cbXaxisShowMinorGrid.TabIndex = 10
        Me.cbXaxisShowMinorGrid.Text = "Show Minor Grid"
        Me.cbXaxisShowMinorGrid.UseVisualStyleBackColor = True
        '
        'cbXaxisShowMajorGrid
        '
        Me.cbXaxisShowMajorGrid.AutoSize = True
        Me.cbXaxisShowMajorGrid.Checked = True
        Me.cbXaxisShowMajorGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbXaxisShowMajorGrid.Location = New System.Drawing.Point(7, 93)
        Me.cbXaxisShowMajorGrid.Name = "cbXaxisShowMajorGrid"
        Me.cbXaxisShowMajorGrid.Size = New System.Drawing.Size(104, 17)
        Me.cbXaxisShowMajorGrid.TabIndex = 9
        Me.cbXaxisShowMajorGrid.Text = "Show Major Grid"
        Me.cbXaxisShowMajorGrid.UseVisualStyleBackColor = True
        '
        'cbXAxisShowMinorTicks
        '
        Me.cbXAxisShowMinorTicks.AutoSize = True
        Me.cbXAxisShowMinorTicks.Checked = True
        Me.cbXAxisShowMinorTicks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbXAxisShowMinorTicks.Location = New System.Drawing.Point(7, 177)
        Me.cbXAxisShowMinorTicks.Name = "cbXAxisShowMinorTicks"
        Me.cbXAxisShowMinorTicks.Size = New System.Drawing.Size(138, 17)
        Me.cbXAxisShowMinorTicks.TabIndex = 8
        Me.cbXAxisShowMinorTicks.Text = "Show Minor Tick Marks"
        Me.cbXAxisShowMinorTicks.UseVisualStyleBackColor = True
        '
        'cbXaxisShowMajorTicks
        '
        Me.cbXaxisShowMajorTicks.AutoSize = True
        Me.cbXaxisShowMajorTicks.Checked = True
        Me.cbXaxisShowMajorTicks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbXaxisShowMajorTicks.Location = New System.Drawing.Point(7, 116)
        Me.cbXaxisShowMajorTicks.Name = "cbXaxisShowMajorTicks"
        Me.cbXaxisShowMajorTicks.Size = New System.Drawing.Size(138, 17)
        Me.cbXaxisShowMajorTicks.TabIndex = 5
        Me.cbXaxisShowMajorTicks.Text = "Show Major Tick Marks"
        Me.cbXaxisShowMajorTicks.UseVisualStyleBackColor = True
        '
        'ntbXaxisMaximum
        '
        Me.ntbXaxisMaximum.AllowSpace = False
        Me.ntbXaxisMaximum.Location = New System.Drawing.Point(80, 67)
        Me.ntbXaxisMaximum.Name = "ntbXaxisMaximum"
        Me.ntbXaxisMaximum.Size = New System.Drawing.Size(40, 20)
        Me.ntbXaxisMaximum.TabIndex = 4
        Me.ntbXaxisMaximum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Maximum"
        '
        'ntbXaxisMinimum
        '
        Me.ntbXaxisMinimum.AllowSpace = False
        Me.ntbXaxisMinimum.Location = New System.Drawing.Point(80, 41)
        Me.ntbXaxisMinimum.Name = "ntbXaxisMinimum"
        Me.ntbXaxisMinimum.Size = New System.Drawing.Size(40, 20)
        Me.ntbXaxisMinimum.TabIndex = 2
        Me.ntbXaxisMinimum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Minimum"
        '
        'cbXaxisAutoScale
        '
        Me.cbXaxisAutoScale.AutoSize = True
        Me.cbXaxisAutoScale.Checked = True
        Me.cbXaxisAutoScale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbXaxisAutoScale.Location = New System.Drawing.Point(7, 20)
        Me.cbXaxisAutoScale.Name = "cbXaxisAutoScale"
        Me.cbXaxisAutoScale.Size = New System.Drawing.Size(78, 17)
        Me.cbXaxisAutoScale.TabIndex = 0
        Me.cbXaxisAutoScale.Text = "Auto Scale"
        Me.cbXaxisAutoScale.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbYAxisShowMinorGrid)
        Me.GroupBox2.Controls.Add(Me.cbYAxisShowMajorGrid)
        Me.GroupBox2.Controls.Add(Me.cbYAxisShowMinorTicks)
        Me.GroupBox2.Controls.Add(Me.cbYAxisShowMajorTicks)
        Me.GroupBox2.Controls.Add(Me.ntbYAxisMaximum)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ntbYAxisMinimum)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cbYaxisAutoScale)
        Me.GroupBox2.Location = New System.Drawing.Point(101, 235)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 218)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Scaling"
        '
        'cbYAxisShowMinorGrid
        '
        Me.cbYAxisShowMinorGrid.AutoSize = True
        Me.cbYAxisShowMinorGrid.Checked = True
        Me.cbYAxisShowMinorGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbYAxisShowMinorGrid.Location = New System.Drawing.Point(6, 162)
        Me.cbYAxisShowMinorGrid.Name = "cbYAxisShowMinorGrid"
        Me.cbYAxisShowMinorGrid.Size = New System.Drawing.Size(104, 17)
        Me.cbYAxisShowMinorGrid.TabIndex = 11
        Me.cbYAxisShowMinorGrid.Text = "Show Minor Grid"
        Me.cbYAxisShowMinorGrid.UseVisualStyleBackColor = True
        '
        'cbYAxisShowMajorGrid
        '
        Me.cbYAxisShowMajorGrid.AutoSize = True
        Me.cbYAxisShowMajorGrid.Checked = True
        Me.cbYAxisShowMajorGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbYAxisShowMajorGrid.Location = New System.Drawing.Point(6, 102)
        Me.cbYAxisShowMajorGrid.Name = "cbYAxisShowMajorGrid"
        Me.cbYAxisShowMajorGrid.Size = New System.Drawing.Size(104, 17)
        Me.cbYAxisShowMajorGrid.TabIndex = 10
        Me.cbYAxisShowMajorGrid.Text = "Show Major Grid"
        Me.cbYAxisShowMajorGrid.UseVisualStyleBackColor = True
        '
        'cbYAxisShowMinorTicks
        '
        Me.cbYAxisShowMinorTicks.AutoSize = True
        Me.cbYAxisShowMinorTicks.Checked = True
        Me.cbYAxisShowMinorTicks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbYAxisShowMinorTicks.Location = New System.Drawing.Point(6, 185)
        Me.cbYAxisShowMinorTicks.Name = "cbYAxisShowMinorTicks"
        Me.cbYAxisShowMinorTicks.Size = New System.Drawing.Size(138, 17)
        Me.cbYAxisShowMinorTicks.TabIndex = 8
        Me.cbYAxisShowMinorTicks.Text = "Show Minor Tick Marks"
        Me.cbYAxisShowMinorTicks.UseVisualStyleBackColor = True
        '
        'cbYAxisShowMajorTicks
        '
        Me.cbYAxisShowMajorTicks.AutoSize = True
        Me.cbYAxisShowMajorTicks.Checked = True
        Me.cbYAxisShowMajorTicks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbYAxisShowMajorTicks.Location = New System.Drawing.Point(7, 125)
        Me.cbYAxisShowMajorTicks.Name = "cbYAxisShowMajorTicks"
        Me.cbYAxisShowMajorTicks.Size = New System.Drawing.Size(138, 17)
        Me.cbYAxisShowMajorTicks.TabIndex = 5
        Me.cbYAxisShowMajorTicks.Text = "Show Major Tick Marks"
        Me.cbYAxisShowMajorTicks.UseVisualStyleBackColor = True
        '
        'ntbYAxisMaximum
        '
        Me.ntbYAxisMaximum.AllowSpace = False
        Me.ntbYAxisMaximum.Location = New System.Drawing.Point(80, 67)
        Me.ntbYAxisMaximum.Name = "ntbYAxisMaximum"
        Me.ntbYAxisMaximum.Size = New System.Drawing.Size(40, 20)
        Me.ntbYAxisMaximum.TabIndex = 4
        Me.ntbYAxisMaximum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Maximum"
        '
        'ntbYAxisMinimum
        '
        Me.ntbYAxisMinimum.AllowSpace = False
        Me.ntbYAxisMinimum.Location = New System.Drawing.Point(80, 41)
        Me.ntbYAxisMinimum.Name = "ntbYAxisMinimum"
        Me.ntbYAxisMinimum.Size = New System.Drawing.Size(40, 20)
        Me.ntbYAxisMinimum.TabIndex = 2
        Me.ntbYAxisMinimum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Minimum"
        '
        'cbYaxisAutoScale
        '
        Me.cbYaxisAutoScale.AutoSize = True
        Me.cbYaxisAutoScale.Checked = True
        Me.cbYaxisAutoScale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbYaxisAutoScale.Location = New System.Drawing.Point(7, 20)
        Me.cbYaxisAutoScale.Name = "cbYaxisAutoScale"
        Me.cbYaxisAutoScale.Size = New System.Drawing.Size(78, 17)
        Me.cbYaxisAutoScale.TabIndex = 0
        Me.cbYaxisAutoScale.Text = "Auto Scale"
        Me.cbYaxisAutoScale.UseVisualStyleBackColor = True
        '
        'RegressionGraphParameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(335, 517)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegressionGraphParameters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Regression Graph Parameters"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbAxisLog As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ntbXaxisMinimum As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbXaxisAutoScale As System.Windows.Forms.CheckBox
    Friend WithEvents cbXAxisShowMinorTicks As System.Windows.Forms.CheckBox
    Friend WithEvents cbXaxisShowMajorTicks As System.Windows.Forms.CheckBox
    Friend WithEvents ntbXaxisMaximum As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbYAxisShowMinorTicks As System.Windows.Forms.CheckBox
    Friend WithEvents cbYAxisShowMajorTicks As System.Windows.Forms.CheckBox
    Friend WithEvents ntbYAxisMaximum As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ntbYAxisMinimum As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbYaxisAutoScale As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbXaxisShowMinorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents cbXaxisShowMajorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents cbYAxisShowMinorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents cbYAxisShowMajorGrid As System.Windows.Forms.CheckBox
End Class
