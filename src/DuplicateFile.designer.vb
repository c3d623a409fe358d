<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuplicateFile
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnLeave = New System.Windows.Forms.Button()
        Me.cbDoForAll = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(200, 123)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(66, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblMsg
        '
        Me.lblMsg.Location = New System.Drawing.Point(13, 13)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(253, 64)
        Me.lblMsg.TabIndex = 1
        Me.lblMsg.Text = "The file 123456789101112.txt already exists in the specified folder. Which of the" & _
    " following options would you like to do?"
        '
        'btnReplace
        '
        Me.btnReplace.AutoSize = True
        Me.btnReplace.Location = New System.Drawing.Point(45, 80)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(76, 23)
        Me.btnReplace.TabIndex = 2
        Me.btnReplace.Text = "Replace File"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnLeave
        '
        Me.btnLeave.AutoSize = True
        Me.btnLeave.Location = New System.Drawing.Point(143, 80)
        Me.btnLeave.Name = "btnLeave"
        Me.btnLeave.Size = New System.Drawing.Size(76, 23)
        Me.btnLeave.TabIndex = 3
        Me.btnLeave.Text = "Leave As Is"
        Me.btnLeave.UseVisualStyleBackColor = True
        '
        'cbDoForAll
        '
        Me.cbDoForAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbDoForAll.AutoSize = True
        Me.cbDoForAll.Location = New System.Drawing.Point(12, 127)
        Me.cbDoForAll.Name = "cbDoForAll"
        Me.cbDoForAll.Size = New System.Drawing.Size(156, 17)
        Me.cbDoForAll.TabIndex = 4
        Me.cbDoForAll.Text = "Do this for all remaining files"
        Me.cbDoForAll.UseVisualStyleBackColor = True
        '
        'DuplicateFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(278, 161)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.cbDoForAll)
        Me.Controls.Add(Me.btnLeave)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.lblMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DuplicateFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Duplicate File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnLeave As System.Windows.Forms.Button
    Public WithEvents lblMsg As System.Windows.Forms.Label
    Public WithEvents cbDoForAll As System.Windows.Forms.CheckBox

End Class
