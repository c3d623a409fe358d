<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindFirmware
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
        Me.rbUseEmbedded = New System.Windows.Forms.RadioButton()
        Me.rbUseDrive = New System.Windows.Forms.RadioButton()
        Me.tbFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(225, 124)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(311, 124)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'rbUseEmbedded
        '
        Me.rbUseEmbedded.AutoSize = True
        Me.rbUseEmbedded.Checked = True
        Me.rbUseEmbedded.Location = New System.Drawing.Point(12, 21)
        Me.rbUseEmbedded.Name = "rbUseEmbedded"
        Me.rbUseEmbedded.Size = New System.Drawing.Size(275, 17)
        Me.rbUseEmbedded.TabIndex = 1
        Me.rbUseEmbedded.TabStop = True
        Me.rbUseEmbedded.Text = "Use the firmware embedded in this software package"
        Me.rbUseEmbedded.UseVisualStyleBackColor = True
        '
        'rbUseDrive
        '
        Me.rbUseDrive.AutoSize = True
        Me.rbUseDrive.Location = New System.Drawing.Point(12, 55)
        Me.rbUseDrive.Name = "rbUseDrive"
        Me.rbUseDrive.Size = New System.Drawing.Size(235, 17)
        Me.rbUseDrive.TabIndex = 2
        Me.rbUseDrive.Text = "Use the firmware from a folder or thumb drive"
        Me.rbUseDrive.UseVisualStyleBackColor = True
        '
        'tbFolder
        '
        Me.tbFolder.BackColor = System.Drawing.Color.White
        Me.tbFolder.Enabled = False
        Me.tbFolder.Location = New System.Drawing.Point(33, 79)
        Me.tbFolder.Name = "tbFolder"
        Me.tbFolder.ReadOnly = True
        Me.tbFolder.Size = New System.Drawing.Size(254, 20)
        Me.tbFolder.TabIndex = 3
        '
        'btnBrowse
        '
        Me.btnBrowse.AutoSize = True
        Me.btnBrowse.Location = New System.Drawing.Point(293, 77)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(99, 23)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "Browse for Folder"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'FindFirmware
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(406, 162)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.tbFolder)
        Me.Controls.Add(Me.rbUseDrive)
        Me.Controls.Add(Me.rbUseEmbedded)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindFirmware"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find MS III/Pro Firmware"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    Friend WithEvents rbUseEmbedded As RadioButton
    Friend WithEvents rbUseDrive As RadioButton
    Friend WithEvents tbFolder As TextBox
    Friend WithEvents btnBrowse As Button
End Class
