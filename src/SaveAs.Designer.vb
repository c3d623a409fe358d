<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveAs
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
        Me.gbType = New System.Windows.Forms.GroupBox()
        Me.rbXML = New System.Windows.Forms.RadioButton()
        Me.rbText = New System.Windows.Forms.RadioButton()
        Me.gbDelimiter = New System.Windows.Forms.GroupBox()
        Me.rbTab = New System.Windows.Forms.RadioButton()
        Me.rbComma = New System.Windows.Forms.RadioButton()
        Me.gbType.SuspendLayout()
        Me.gbDelimiter.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(40, 131)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(124, 131)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Cancel"
        '
        'gbType
        '
        Me.gbType.Controls.Add(Me.rbXML)
        Me.gbType.Controls.Add(Me.rbText)
        Me.gbType.Location = New System.Drawing.Point(12, 12)
        Me.gbType.Name = "gbType"
        Me.gbType.Size = New System.Drawing.Size(100, 105)
        Me.gbType.TabIndex = 0
        Me.gbType.TabStop = False
        Me.gbType.Text = "File Type"
        '
        'rbXML
        '
        Me.rbXML.AutoSize = True
        Me.rbXML.Location = New System.Drawing.Point(15, 60)
        Me.rbXML.Name = "rbXML"
        Me.rbXML.Size = New System.Drawing.Size(47, 17)
        Me.rbXML.TabIndex = 1
        Me.rbXML.Text = "XML"
        Me.rbXML.UseVisualStyleBackColor = True
        '
        'rbText
        '
        Me.rbText.AutoSize = True
        Me.rbText.Checked = True
        Me.rbText.Location = New System.Drawing.Point(15, 30)
        Me.rbText.Name = "rbText"
        Me.rbText.Size = New System.Drawing.Size(46, 17)
        Me.rbText.TabIndex = 0
        Me.rbText.TabStop = True
        Me.rbText.Text = "Text"
        Me.rbText.UseVisualStyleBackColor = True
        '
        'gbDelimiter
        '
        Me.gbDelimiter.Controls.Add(Me.rbTab)
        Me.gbDelimiter.Controls.Add(Me.rbComma)
        Me.gbDelimiter.Location = New System.Drawing.Point(118, 12)
        Me.gbDelimiter.Name = "gbDelimiter"
        Me.gbDelimiter.Size = New System.Drawing.Size(100, 105)
        Me.gbDelimiter.TabIndex = 1
        Me.gbDelimiter.TabStop = False
        Me.gbDelimiter.Text = "Text Delimiter"
        '
        'rbTab
        '
        Me.rbTab.AutoSize = True
        Me.rbTab.Location = New System.Drawing.Point(15, 60)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(44, 17)
        Me.rbTab.TabIndex = 1
        Me.rbTab.Text = "Tab"
        Me.rbTab.UseVisualStyleBackColor = True
        '
        'rbComma
        '
        Me.rbComma.AutoSize = True
        Me.rbComma.Checked = True
        Me.rbComma.Location = New System.Drawing.Point(15, 30)
        Me.rbComma.Name = "rbComma"
        Me.rbComma.Size = New System.Drawing.Size(60, 17)
        Me.rbComma.TabIndex = 0
        Me.rbComma.TabStop = True
        Me.rbComma.Text = "Comma"
        Me.rbComma.UseVisualStyleBackColor = True
        '
        'SaveAs
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(230, 166)
        Me.Controls.Add(Me.gbDelimiter)
        Me.Controls.Add(Me.gbType)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveAs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save As"
        Me.gbType.ResumeLayout(False)
        Me.gbType.PerformLayout()
        Me.gbDelimiter.ResumeLayout(False)
        Me.gbDelimiter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbType As System.Windows.Forms.GroupBox
    Friend WithEvents rbXML As System.Windows.Forms.RadioButton
    Friend WithEvents rbText As System.Windows.Forms.RadioButton
    Friend WithEvents gbDelimiter As System.Windows.Forms.GroupBox
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents rbComma As System.Windows.Forms.RadioButton
End Class
