<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MSIIIReporting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbTurnOff = New System.Windows.Forms.RadioButton()
        Me.rbTriggeredReporting = New System.Windows.Forms.RadioButton()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.tbFixedReport = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbFixedReporting = New System.Windows.Forms.RadioButton()
        Me.rbIntervalReporting = New System.Windows.Forms.RadioButton()
        Me.tbIntervalReport = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbHeartbeat = New System.Windows.Forms.TextBox()
        Me.cbHeartbeat = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.tlp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.tlp.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Location = New System.Drawing.Point(3, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Automatic Reporting Options"
        '
        'rbTurnOff
        '
        Me.rbTurnOff.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbTurnOff.AutoSize = True
        Me.rbTurnOff.Location = New System.Drawing.Point(23, 50)
        Me.rbTurnOff.Name = "rbTurnOff"
        Me.rbTurnOff.Size = New System.Drawing.Size(113, 17)
        Me.rbTurnOff.TabIndex = 1
        Me.rbTurnOff.TabStop = True
        Me.rbTurnOff.Text = "Turn Off Reporting"
        Me.rbTurnOff.UseVisualStyleBackColor = True
        '
        'rbTriggeredReporting
        '
        Me.rbTriggeredReporting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbTriggeredReporting.AutoSize = True
        Me.rbTriggeredReporting.Location = New System.Drawing.Point(23, 89)
        Me.rbTriggeredReporting.Name = "rbTriggeredReporting"
        Me.rbTriggeredReporting.Size = New System.Drawing.Size(161, 17)
        Me.rbTriggeredReporting.TabIndex = 2
        Me.rbTriggeredReporting.TabStop = True
        Me.rbTriggeredReporting.Text = "Turn On Triggered Reporting"
        Me.rbTriggeredReporting.UseVisualStyleBackColor = True
        '
        'tlp
        '
        Me.tlp.ColumnCount = 4
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Controls.Add(Me.tbFixedReport, 2, 3)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.rbTriggeredReporting, 1, 2)
        Me.tlp.Controls.Add(Me.rbTurnOff, 1, 1)
        Me.tlp.Controls.Add(Me.Label2, 3, 1)
        Me.tlp.Controls.Add(Me.Label3, 3, 2)
        Me.tlp.Controls.Add(Me.Label4, 3, 3)
        Me.tlp.Controls.Add(Me.rbFixedReporting, 1, 3)
        Me.tlp.Controls.Add(Me.rbIntervalReporting, 1, 4)
        Me.tlp.Controls.Add(Me.tbIntervalReport, 2, 4)
        Me.tlp.Controls.Add(Me.Label5, 3, 4)
        Me.tlp.Controls.Add(Me.Label6, 0, 5)
        Me.tlp.Controls.Add(Me.tbHeartbeat, 2, 6)
        Me.tlp.Controls.Add(Me.cbHeartbeat, 1, 6)
        Me.tlp.Controls.Add(Me.Label7, 3, 6)
        Me.tlp.Controls.Add(Me.Panel1, 0, 7)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 8
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlp.Size = New System.Drawing.Size(695, 317)
        Me.tlp.TabIndex = 3
        '
        'tbFixedReport
        '
        Me.tbFixedReport.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbFixedReport.Location = New System.Drawing.Point(223, 126)
        Me.tbFixedReport.MaxLength = 8
        Me.tbFixedReport.Name = "tbFixedReport"
        Me.tbFixedReport.Size = New System.Drawing.Size(39, 20)
        Me.tbFixedReport.TabIndex = 6
        Me.tbFixedReport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Turns off all reporting"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(355, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Turns on reporting after a triggered waveform event or a closed histogram."
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(420, 26)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Sends a report at the specified hour and minute.  Reports are not sent after a wa" &
    "veform trigger or closed histogram.  Valid time formats are like 17:00 or 5:00 P" &
    "M."
        '
        'rbFixedReporting
        '
        Me.rbFixedReporting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbFixedReporting.AutoSize = True
        Me.rbFixedReporting.Location = New System.Drawing.Point(23, 128)
        Me.rbFixedReporting.Name = "rbFixedReporting"
        Me.rbFixedReporting.Size = New System.Drawing.Size(100, 17)
        Me.rbFixedReporting.TabIndex = 5
        Me.rbFixedReporting.TabStop = True
        Me.rbFixedReporting.Text = "Send Report at "
        Me.rbFixedReporting.UseVisualStyleBackColor = True
        '
        'rbIntervalReporting
        '
        Me.rbIntervalReporting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbIntervalReporting.AutoSize = True
        Me.rbIntervalReporting.Location = New System.Drawing.Point(23, 167)
        Me.rbIntervalReporting.Name = "rbIntervalReporting"
        Me.rbIntervalReporting.Size = New System.Drawing.Size(175, 17)
        Me.rbIntervalReporting.TabIndex = 8
        Me.rbIntervalReporting.TabStop = True
        Me.rbIntervalReporting.Text = "Send Report at Intervals (hours)"
        Me.rbIntervalReporting.UseVisualStyleBackColor = True
        '
        'tbIntervalReport
        '
        Me.tbIntervalReport.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbIntervalReport.Location = New System.Drawing.Point(223, 165)
        Me.tbIntervalReport.MaxLength = 2
        Me.tbIntervalReport.Name = "tbIntervalReport"
        Me.tbIntervalReport.Size = New System.Drawing.Size(22, 20)
        Me.tbIntervalReport.TabIndex = 9
        Me.tbIntervalReport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(268, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(417, 26)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Sends a report at the specified interval in hours.  Example, an entry of 4 would " &
    "cause a report to be sent every four hours from the time the reporting is enable" &
    "d."
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.tlp.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Location = New System.Drawing.Point(3, 222)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Hearbeat Options"
        '
        'tbHeartbeat
        '
        Me.tbHeartbeat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbHeartbeat.Location = New System.Drawing.Point(223, 244)
        Me.tbHeartbeat.MaxLength = 8
        Me.tbHeartbeat.Name = "tbHeartbeat"
        Me.tbHeartbeat.Size = New System.Drawing.Size(39, 20)
        Me.tbHeartbeat.TabIndex = 13
        Me.tbHeartbeat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbHeartbeat
        '
        Me.cbHeartbeat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbHeartbeat.AutoSize = True
        Me.cbHeartbeat.Location = New System.Drawing.Point(23, 246)
        Me.cbHeartbeat.Name = "cbHeartbeat"
        Me.cbHeartbeat.Size = New System.Drawing.Size(125, 17)
        Me.cbHeartbeat.TabIndex = 14
        Me.cbHeartbeat.Text = "Turn on Heartbeat at"
        Me.cbHeartbeat.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(268, 241)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(422, 26)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "A heartbeat is just a way for the seismograph to check in.  If a heartbeat is sch" &
    "eduled for a particular time and is not received, an alert can be issued."
        '
        'Panel1
        '
        Me.tlp.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnProgram)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 277)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 37)
        Me.Panel1.TabIndex = 17
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCancel.Location = New System.Drawing.Point(601, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnProgram
        '
        Me.btnProgram.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnProgram.AutoSize = True
        Me.btnProgram.Location = New System.Drawing.Point(462, 11)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(120, 23)
        Me.btnProgram.TabIndex = 16
        Me.btnProgram.Text = "Program Seismograph"
        Me.btnProgram.UseVisualStyleBackColor = True
        '
        'MSIIIReporting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 317)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MSIIIReporting"
        Me.Text = "Setup Mini-Seis III/Pro Automatic Reporting"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents tlp As Windows.Forms.TableLayoutPanel
    Friend WithEvents tbFixedReport As Windows.Forms.TextBox
    Friend WithEvents rbTriggeredReporting As Windows.Forms.RadioButton
    Friend WithEvents rbTurnOff As Windows.Forms.RadioButton
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents rbFixedReporting As Windows.Forms.RadioButton
    Friend WithEvents rbIntervalReporting As Windows.Forms.RadioButton
    Friend WithEvents tbIntervalReport As Windows.Forms.TextBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents tbHeartbeat As Windows.Forms.TextBox
    Friend WithEvents cbHeartbeat As Windows.Forms.CheckBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents btnProgram As Windows.Forms.Button
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents btnCancel As Windows.Forms.Button
End Class
