<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageSetup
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.rbPortrait = New System.Windows.Forms.RadioButton()
        Me.rbLandscape = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ntbLeftMargin = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ntbTopMargin = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbRightMargin = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbBottomMargin = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.cbFit = New System.Windows.Forms.CheckBox()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(115, 182)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(199, 182)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Orientation"
        '
        'tlp
        '
        Me.tlp.ColumnCount = 3
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.rbPortrait, 1, 0)
        Me.tlp.Controls.Add(Me.rbLandscape, 2, 0)
        Me.tlp.Controls.Add(Me.Label2, 0, 1)
        Me.tlp.Controls.Add(Me.ntbLeftMargin, 1, 1)
        Me.tlp.Controls.Add(Me.Label3, 0, 2)
        Me.tlp.Controls.Add(Me.Label4, 0, 3)
        Me.tlp.Controls.Add(Me.ntbTopMargin, 1, 3)
        Me.tlp.Controls.Add(Me.ntbRightMargin, 1, 2)
        Me.tlp.Controls.Add(Me.Label5, 0, 4)
        Me.tlp.Controls.Add(Me.ntbBottomMargin, 1, 4)
        Me.tlp.Controls.Add(Me.cbFit, 0, 5)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 6
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Size = New System.Drawing.Size(278, 157)
        Me.tlp.TabIndex = 2
        '
        'rbPortrait
        '
        Me.rbPortrait.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbPortrait.AutoSize = True
        Me.rbPortrait.Location = New System.Drawing.Point(84, 3)
        Me.rbPortrait.Name = "rbPortrait"
        Me.rbPortrait.Size = New System.Drawing.Size(58, 17)
        Me.rbPortrait.TabIndex = 2
        Me.rbPortrait.Text = "Portrait"
        Me.rbPortrait.UseVisualStyleBackColor = True
        '
        'rbLandscape
        '
        Me.rbLandscape.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbLandscape.AutoSize = True
        Me.rbLandscape.Checked = True
        Me.rbLandscape.Location = New System.Drawing.Point(148, 3)
        Me.rbLandscape.Name = "rbLandscape"
        Me.rbLandscape.Size = New System.Drawing.Size(78, 17)
        Me.rbLandscape.TabIndex = 3
        Me.rbLandscape.TabStop = True
        Me.rbLandscape.Text = "Landscape"
        Me.rbLandscape.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Left Margin"
        '
        'ntbLeftMargin
        '
        Me.ntbLeftMargin.AllowSpace = False
        Me.ntbLeftMargin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbLeftMargin.Location = New System.Drawing.Point(84, 26)
        Me.ntbLeftMargin.Name = "ntbLeftMargin"
        Me.ntbLeftMargin.Size = New System.Drawing.Size(42, 20)
        Me.ntbLeftMargin.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Right Margin"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Top Margin"
        '
        'ntbTopMargin
        '
        Me.ntbTopMargin.AllowSpace = False
        Me.ntbTopMargin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbTopMargin.Location = New System.Drawing.Point(84, 78)
        Me.ntbTopMargin.Name = "ntbTopMargin"
        Me.ntbTopMargin.Size = New System.Drawing.Size(42, 20)
        Me.ntbTopMargin.TabIndex = 9
        '
        'ntbRightMargin
        '
        Me.ntbRightMargin.AllowSpace = False
        Me.ntbRightMargin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbRightMargin.Location = New System.Drawing.Point(84, 52)
        Me.ntbRightMargin.Name = "ntbRightMargin"
        Me.ntbRightMargin.Size = New System.Drawing.Size(42, 20)
        Me.ntbRightMargin.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Bottom Margin"
        '
        'ntbBottomMargin
        '
        Me.ntbBottomMargin.AllowSpace = False
        Me.ntbBottomMargin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbBottomMargin.Location = New System.Drawing.Point(84, 104)
        Me.ntbBottomMargin.Name = "ntbBottomMargin"
        Me.ntbBottomMargin.Size = New System.Drawing.Size(42, 20)
        Me.ntbBottomMargin.TabIndex = 11
        '
        'cbFit
        '
        Me.cbFit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbFit.AutoSize = True
        Me.tlp.SetColumnSpan(Me.cbFit, 2)
        Me.cbFit.Location = New System.Drawing.Point(3, 133)
        Me.cbFit.Name = "cbFit"
        Me.cbFit.Size = New System.Drawing.Size(122, 17)
        Me.cbFit.TabIndex = 12
        Me.cbFit.Text = "Fit to one page wide"
        Me.cbFit.UseVisualStyleBackColor = True
        '
        'PageSetup
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(278, 217)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PageSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Page Setup"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents rbLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ntbLeftMargin As NumericTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ntbTopMargin As NumericTextBox
    Friend WithEvents ntbRightMargin As NumericTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ntbBottomMargin As NumericTextBox
    Friend WithEvents cbFit As CheckBox
End Class
