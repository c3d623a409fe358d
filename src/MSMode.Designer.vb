<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MSMode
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
        Me.rbWaveform = New System.Windows.Forms.RadioButton()
        Me.rbBargraph = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(71, 79)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(153, 79)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'rbWaveform
        '
        Me.rbWaveform.AutoSize = True
        Me.rbWaveform.Checked = True
        Me.rbWaveform.Location = New System.Drawing.Point(12, 29)
        Me.rbWaveform.Name = "rbWaveform"
        Me.rbWaveform.Size = New System.Drawing.Size(74, 17)
        Me.rbWaveform.TabIndex = 3
        Me.rbWaveform.TabStop = True
        Me.rbWaveform.Text = "Waveform"
        Me.rbWaveform.UseVisualStyleBackColor = True
        '
        'rbBargraph
        '
        Me.rbBargraph.AutoSize = True
        Me.rbBargraph.Location = New System.Drawing.Point(107, 29)
        Me.rbBargraph.Name = "rbBargraph"
        Me.rbBargraph.Size = New System.Drawing.Size(68, 17)
        Me.rbBargraph.TabIndex = 4
        Me.rbBargraph.Text = "Bargraph"
        Me.rbBargraph.UseVisualStyleBackColor = True
        '
        'MSMode
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(232, 114)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.rbBargraph)
        Me.Controls.Add(Me.rbWaveform)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MSMode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Specify Mini-Seis Operating Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents rbWaveform As System.Windows.Forms.RadioButton
    Friend WithEvents rbBargraph As System.Windows.Forms.RadioButton

End Class
