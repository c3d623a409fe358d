<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedChannelstoShow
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
        Me.tlpChannels = New System.Windows.Forms.TableLayoutPanel()
        Me.cbChannel8 = New System.Windows.Forms.CheckBox()
        Me.cbChannel1 = New System.Windows.Forms.CheckBox()
        Me.cbChannel2 = New System.Windows.Forms.CheckBox()
        Me.cbChannel3 = New System.Windows.Forms.CheckBox()
        Me.cbChannel4 = New System.Windows.Forms.CheckBox()
        Me.cbChannel5 = New System.Windows.Forms.CheckBox()
        Me.cbChannel6 = New System.Windows.Forms.CheckBox()
        Me.cbChannel7 = New System.Windows.Forms.CheckBox()
        Me.tlpChannels.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(37, 339)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(121, 339)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tlpChannels
        '
        Me.tlpChannels.ColumnCount = 1
        Me.tlpChannels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpChannels.Controls.Add(Me.cbChannel8, 0, 7)
        Me.tlpChannels.Controls.Add(Me.cbChannel1, 0, 0)
        Me.tlpChannels.Controls.Add(Me.cbChannel2, 0, 1)
        Me.tlpChannels.Controls.Add(Me.cbChannel3, 0, 2)
        Me.tlpChannels.Controls.Add(Me.cbChannel4, 0, 3)
        Me.tlpChannels.Controls.Add(Me.cbChannel5, 0, 4)
        Me.tlpChannels.Controls.Add(Me.cbChannel6, 0, 5)
        Me.tlpChannels.Controls.Add(Me.cbChannel7, 0, 6)
        Me.tlpChannels.Location = New System.Drawing.Point(12, 12)
        Me.tlpChannels.Name = "tlpChannels"
        Me.tlpChannels.RowCount = 8
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpChannels.Size = New System.Drawing.Size(200, 302)
        Me.tlpChannels.TabIndex = 1
        '
        'cbChannel8
        '
        Me.cbChannel8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel8.AutoSize = True
        Me.cbChannel8.Checked = True
        Me.cbChannel8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel8.Location = New System.Drawing.Point(3, 272)
        Me.cbChannel8.Name = "cbChannel8"
        Me.cbChannel8.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel8.TabIndex = 7
        Me.cbChannel8.Text = "Channel 8"
        Me.cbChannel8.UseVisualStyleBackColor = True
        '
        'cbChannel1
        '
        Me.cbChannel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel1.AutoSize = True
        Me.cbChannel1.Checked = True
        Me.cbChannel1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel1.Location = New System.Drawing.Point(3, 10)
        Me.cbChannel1.Name = "cbChannel1"
        Me.cbChannel1.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel1.TabIndex = 0
        Me.cbChannel1.Text = "Channel 1"
        Me.cbChannel1.UseVisualStyleBackColor = True
        '
        'cbChannel2
        '
        Me.cbChannel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel2.AutoSize = True
        Me.cbChannel2.Checked = True
        Me.cbChannel2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel2.Location = New System.Drawing.Point(3, 47)
        Me.cbChannel2.Name = "cbChannel2"
        Me.cbChannel2.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel2.TabIndex = 1
        Me.cbChannel2.Text = "Channel 2"
        Me.cbChannel2.UseVisualStyleBackColor = True
        '
        'cbChannel3
        '
        Me.cbChannel3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel3.AutoSize = True
        Me.cbChannel3.Checked = True
        Me.cbChannel3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel3.Location = New System.Drawing.Point(3, 84)
        Me.cbChannel3.Name = "cbChannel3"
        Me.cbChannel3.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel3.TabIndex = 2
        Me.cbChannel3.Text = "Channel 3"
        Me.cbChannel3.UseVisualStyleBackColor = True
        '
        'cbChannel4
        '
        Me.cbChannel4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel4.AutoSize = True
        Me.cbChannel4.Checked = True
        Me.cbChannel4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel4.Location = New System.Drawing.Point(3, 121)
        Me.cbChannel4.Name = "cbChannel4"
        Me.cbChannel4.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel4.TabIndex = 3
        Me.cbChannel4.Text = "Channel 4"
        Me.cbChannel4.UseVisualStyleBackColor = True
        '
        'cbChannel5
        '
        Me.cbChannel5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel5.AutoSize = True
        Me.cbChannel5.Checked = True
        Me.cbChannel5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel5.Location = New System.Drawing.Point(3, 158)
        Me.cbChannel5.Name = "cbChannel5"
        Me.cbChannel5.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel5.TabIndex = 4
        Me.cbChannel5.Text = "Channel 5"
        Me.cbChannel5.UseVisualStyleBackColor = True
        '
        'cbChannel6
        '
        Me.cbChannel6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel6.AutoSize = True
        Me.cbChannel6.Checked = True
        Me.cbChannel6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel6.Location = New System.Drawing.Point(3, 195)
        Me.cbChannel6.Name = "cbChannel6"
        Me.cbChannel6.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel6.TabIndex = 5
        Me.cbChannel6.Text = "Channel 6"
        Me.cbChannel6.UseVisualStyleBackColor = True
        '
        'cbChannel7
        '
        Me.cbChannel7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbChannel7.AutoSize = True
        Me.cbChannel7.Checked = True
        Me.cbChannel7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbChannel7.Location = New System.Drawing.Point(3, 232)
        Me.cbChannel7.Name = "cbChannel7"
        Me.cbChannel7.Size = New System.Drawing.Size(74, 17)
        Me.cbChannel7.TabIndex = 6
        Me.cbChannel7.Text = "Channel 7"
        Me.cbChannel7.UseVisualStyleBackColor = True
        '
        'AdvancedChannelstoShow
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(200, 374)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlpChannels)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvancedChannelstoShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Channels to Show"
        Me.tlpChannels.ResumeLayout(False)
        Me.tlpChannels.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tlpChannels As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbChannel8 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel6 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChannel7 As System.Windows.Forms.CheckBox
End Class
