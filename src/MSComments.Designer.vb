<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MSComments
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
        Me.tbComment6 = New System.Windows.Forms.TextBox()
        Me.tbComment5 = New System.Windows.Forms.TextBox()
        Me.tbComment4 = New System.Windows.Forms.TextBox()
        Me.tbComment3 = New System.Windows.Forms.TextBox()
        Me.tbComment2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbComment1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(260, 280)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(343, 280)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Controls.Add(Me.tbComment6, 1, 5)
        Me.tlp.Controls.Add(Me.tbComment5, 1, 4)
        Me.tlp.Controls.Add(Me.tbComment4, 1, 3)
        Me.tlp.Controls.Add(Me.tbComment3, 1, 2)
        Me.tlp.Controls.Add(Me.tbComment2, 1, 1)
        Me.tlp.Controls.Add(Me.Label2, 0, 1)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.tbComment1, 1, 0)
        Me.tlp.Controls.Add(Me.Label3, 0, 2)
        Me.tlp.Controls.Add(Me.Label4, 0, 3)
        Me.tlp.Controls.Add(Me.Label5, 0, 4)
        Me.tlp.Controls.Add(Me.Label6, 0, 5)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 6
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlp.Size = New System.Drawing.Size(435, 255)
        Me.tlp.TabIndex = 1
        '
        'tbComment6
        '
        Me.tbComment6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment6.Location = New System.Drawing.Point(76, 222)
        Me.tbComment6.MaxLength = 40
        Me.tbComment6.Name = "tbComment6"
        Me.tbComment6.Size = New System.Drawing.Size(334, 20)
        Me.tbComment6.TabIndex = 11
        '
        'tbComment5
        '
        Me.tbComment5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment5.Location = New System.Drawing.Point(76, 179)
        Me.tbComment5.MaxLength = 40
        Me.tbComment5.Name = "tbComment5"
        Me.tbComment5.Size = New System.Drawing.Size(334, 20)
        Me.tbComment5.TabIndex = 10
        '
        'tbComment4
        '
        Me.tbComment4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment4.Location = New System.Drawing.Point(76, 137)
        Me.tbComment4.MaxLength = 40
        Me.tbComment4.Name = "tbComment4"
        Me.tbComment4.Size = New System.Drawing.Size(334, 20)
        Me.tbComment4.TabIndex = 9
        '
        'tbComment3
        '
        Me.tbComment3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment3.Location = New System.Drawing.Point(76, 95)
        Me.tbComment3.MaxLength = 40
        Me.tbComment3.Name = "tbComment3"
        Me.tbComment3.Size = New System.Drawing.Size(334, 20)
        Me.tbComment3.TabIndex = 8
        '
        'tbComment2
        '
        Me.tbComment2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment2.Location = New System.Drawing.Point(76, 53)
        Me.tbComment2.MaxLength = 40
        Me.tbComment2.Name = "tbComment2"
        Me.tbComment2.Size = New System.Drawing.Size(334, 20)
        Me.tbComment2.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Comment #2"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comment #1"
        '
        'tbComment1
        '
        Me.tbComment1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbComment1.Location = New System.Drawing.Point(76, 11)
        Me.tbComment1.MaxLength = 40
        Me.tbComment1.Name = "tbComment1"
        Me.tbComment1.Size = New System.Drawing.Size(334, 20)
        Me.tbComment1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Comment #3"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Comment #4"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Comment #5"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Comment #6"
        '
        'MSComments
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MSComments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mini-Seis Comments"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbComment6 As System.Windows.Forms.TextBox
    Friend WithEvents tbComment5 As System.Windows.Forms.TextBox
    Friend WithEvents tbComment4 As System.Windows.Forms.TextBox
    Friend WithEvents tbComment3 As System.Windows.Forms.TextBox
    Friend WithEvents tbComment2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbComment1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
