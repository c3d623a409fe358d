<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Filter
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
        Me.panelBandPass = New System.Windows.Forms.Panel()
        Me.ntbSeismicBandPassHigh = New NumericTextBox()
        Me.ntbAcousticBandPassHigh = New NumericTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ntbSeismicBandPassLow = New NumericTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ntbAcousticBandPassLow = New NumericTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panelHighPass = New System.Windows.Forms.Panel()
        Me.ntbSeismicHighPass = New NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ntbAcousticHighPass = New NumericTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbLowPass = New System.Windows.Forms.RadioButton()
        Me.panelLowPass = New System.Windows.Forms.Panel()
        Me.ntbSeismicLowPass = New NumericTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ntbAcousticLowPass = New NumericTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbHighPass = New System.Windows.Forms.RadioButton()
        Me.rbBandPass = New System.Windows.Forms.RadioButton()
        Me.rbNoFilter = New System.Windows.Forms.RadioButton()
        Me.tlp.SuspendLayout()
        Me.panelBandPass.SuspendLayout()
        Me.panelHighPass.SuspendLayout()
        Me.panelLowPass.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(235, 317)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(308, 317)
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
        Me.tlp.Controls.Add(Me.panelBandPass, 1, 3)
        Me.tlp.Controls.Add(Me.panelHighPass, 1, 2)
        Me.tlp.Controls.Add(Me.rbLowPass, 0, 1)
        Me.tlp.Controls.Add(Me.panelLowPass, 1, 1)
        Me.tlp.Controls.Add(Me.rbHighPass, 0, 2)
        Me.tlp.Controls.Add(Me.rbBandPass, 0, 3)
        Me.tlp.Controls.Add(Me.rbNoFilter, 0, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 4
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlp.Size = New System.Drawing.Size(387, 297)
        Me.tlp.TabIndex = 1
        '
        'panelBandPass
        '
        Me.panelBandPass.Controls.Add(Me.ntbSeismicBandPassHigh)
        Me.panelBandPass.Controls.Add(Me.ntbAcousticBandPassHigh)
        Me.panelBandPass.Controls.Add(Me.Label11)
        Me.panelBandPass.Controls.Add(Me.Label10)
        Me.panelBandPass.Controls.Add(Me.ntbSeismicBandPassLow)
        Me.panelBandPass.Controls.Add(Me.Label7)
        Me.panelBandPass.Controls.Add(Me.ntbAcousticBandPassLow)
        Me.panelBandPass.Controls.Add(Me.Label8)
        Me.panelBandPass.Controls.Add(Me.Label9)
        Me.panelBandPass.Location = New System.Drawing.Point(85, 208)
        Me.panelBandPass.Name = "panelBandPass"
        Me.panelBandPass.Size = New System.Drawing.Size(290, 86)
        Me.panelBandPass.TabIndex = 5
        '
        'ntbSeismicBandPassHigh
        '
        Me.ntbSeismicBandPassHigh.AllowSpace = False
        Me.ntbSeismicBandPassHigh.Location = New System.Drawing.Point(135, 53)
        Me.ntbSeismicBandPassHigh.Name = "ntbSeismicBandPassHigh"
        Me.ntbSeismicBandPassHigh.Size = New System.Drawing.Size(37, 20)
        Me.ntbSeismicBandPassHigh.TabIndex = 8
        Me.ntbSeismicBandPassHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbAcousticBandPassHigh
        '
        Me.ntbAcousticBandPassHigh.AllowSpace = False
        Me.ntbAcousticBandPassHigh.Location = New System.Drawing.Point(135, 27)
        Me.ntbAcousticBandPassHigh.Name = "ntbAcousticBandPassHigh"
        Me.ntbAcousticBandPassHigh.Size = New System.Drawing.Size(37, 20)
        Me.ntbAcousticBandPassHigh.TabIndex = 7
        Me.ntbAcousticBandPassHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(113, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "to"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(113, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "to"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ntbSeismicBandPassLow
        '
        Me.ntbSeismicBandPassLow.AllowSpace = False
        Me.ntbSeismicBandPassLow.Location = New System.Drawing.Point(70, 53)
        Me.ntbSeismicBandPassLow.Name = "ntbSeismicBandPassLow"
        Me.ntbSeismicBandPassLow.Size = New System.Drawing.Size(37, 20)
        Me.ntbSeismicBandPassLow.TabIndex = 4
        Me.ntbSeismicBandPassLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Seismic"
        '
        'ntbAcousticBandPassLow
        '
        Me.ntbAcousticBandPassLow.AllowSpace = False
        Me.ntbAcousticBandPassLow.Location = New System.Drawing.Point(70, 27)
        Me.ntbAcousticBandPassLow.Name = "ntbAcousticBandPassLow"
        Me.ntbAcousticBandPassLow.Size = New System.Drawing.Size(37, 20)
        Me.ntbAcousticBandPassLow.TabIndex = 2
        Me.ntbAcousticBandPassLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Acoustic"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(239, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Passes all frequencies within the specified values"
        '
        'panelHighPass
        '
        Me.panelHighPass.Controls.Add(Me.ntbSeismicHighPass)
        Me.panelHighPass.Controls.Add(Me.Label4)
        Me.panelHighPass.Controls.Add(Me.ntbAcousticHighPass)
        Me.panelHighPass.Controls.Add(Me.Label5)
        Me.panelHighPass.Controls.Add(Me.Label6)
        Me.panelHighPass.Location = New System.Drawing.Point(85, 117)
        Me.panelHighPass.Name = "panelHighPass"
        Me.panelHighPass.Size = New System.Drawing.Size(290, 85)
        Me.panelHighPass.TabIndex = 3
        '
        'ntbSeismicHighPass
        '
        Me.ntbSeismicHighPass.AllowSpace = False
        Me.ntbSeismicHighPass.Location = New System.Drawing.Point(70, 53)
        Me.ntbSeismicHighPass.Name = "ntbSeismicHighPass"
        Me.ntbSeismicHighPass.Size = New System.Drawing.Size(37, 20)
        Me.ntbSeismicHighPass.TabIndex = 4
        Me.ntbSeismicHighPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Seismic"
        '
        'ntbAcousticHighPass
        '
        Me.ntbAcousticHighPass.AllowSpace = False
        Me.ntbAcousticHighPass.Location = New System.Drawing.Point(70, 27)
        Me.ntbAcousticHighPass.Name = "ntbAcousticHighPass"
        Me.ntbAcousticHighPass.Size = New System.Drawing.Size(37, 20)
        Me.ntbAcousticHighPass.TabIndex = 2
        Me.ntbAcousticHighPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Acoustic"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(237, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Passes all frequencies above the specified value"
        '
        'rbLowPass
        '
        Me.rbLowPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbLowPass.AutoSize = True
        Me.rbLowPass.Location = New System.Drawing.Point(3, 60)
        Me.rbLowPass.Name = "rbLowPass"
        Me.rbLowPass.Size = New System.Drawing.Size(71, 17)
        Me.rbLowPass.TabIndex = 0
        Me.rbLowPass.Text = "Low Pass"
        Me.rbLowPass.UseVisualStyleBackColor = True
        '
        'panelLowPass
        '
        Me.panelLowPass.Controls.Add(Me.ntbSeismicLowPass)
        Me.panelLowPass.Controls.Add(Me.Label3)
        Me.panelLowPass.Controls.Add(Me.ntbAcousticLowPass)
        Me.panelLowPass.Controls.Add(Me.Label2)
        Me.panelLowPass.Controls.Add(Me.Label1)
        Me.panelLowPass.Location = New System.Drawing.Point(85, 26)
        Me.panelLowPass.Name = "panelLowPass"
        Me.panelLowPass.Size = New System.Drawing.Size(290, 85)
        Me.panelLowPass.TabIndex = 1
        '
        'ntbSeismicLowPass
        '
        Me.ntbSeismicLowPass.AllowSpace = False
        Me.ntbSeismicLowPass.Location = New System.Drawing.Point(70, 53)
        Me.ntbSeismicLowPass.Name = "ntbSeismicLowPass"
        Me.ntbSeismicLowPass.Size = New System.Drawing.Size(37, 20)
        Me.ntbSeismicLowPass.TabIndex = 4
        Me.ntbSeismicLowPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Seismic"
        '
        'ntbAcousticLowPass
        '
        Me.ntbAcousticLowPass.AllowSpace = False
        Me.ntbAcousticLowPass.Location = New System.Drawing.Point(70, 27)
        Me.ntbAcousticLowPass.Name = "ntbAcousticLowPass"
        Me.ntbAcousticLowPass.Size = New System.Drawing.Size(37, 20)
        Me.ntbAcousticLowPass.TabIndex = 2
        Me.ntbAcousticLowPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Acoustic"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Passes all frequencies below the specified value"
        '
        'rbHighPass
        '
        Me.rbHighPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbHighPass.AutoSize = True
        Me.rbHighPass.Checked = True
        Me.rbHighPass.Location = New System.Drawing.Point(3, 151)
        Me.rbHighPass.Name = "rbHighPass"
        Me.rbHighPass.Size = New System.Drawing.Size(73, 17)
        Me.rbHighPass.TabIndex = 2
        Me.rbHighPass.TabStop = True
        Me.rbHighPass.Text = "High Pass"
        Me.rbHighPass.UseVisualStyleBackColor = True
        '
        'rbBandPass
        '
        Me.rbBandPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbBandPass.AutoSize = True
        Me.rbBandPass.Location = New System.Drawing.Point(3, 242)
        Me.rbBandPass.Name = "rbBandPass"
        Me.rbBandPass.Size = New System.Drawing.Size(76, 17)
        Me.rbBandPass.TabIndex = 4
        Me.rbBandPass.Text = "Band Pass"
        Me.rbBandPass.UseVisualStyleBackColor = True
        '
        'rbNoFilter
        '
        Me.rbNoFilter.AutoSize = True
        Me.rbNoFilter.Location = New System.Drawing.Point(3, 3)
        Me.rbNoFilter.Name = "rbNoFilter"
        Me.rbNoFilter.Size = New System.Drawing.Size(64, 17)
        Me.rbNoFilter.TabIndex = 6
        Me.rbNoFilter.TabStop = True
        Me.rbNoFilter.Text = "No Filter"
        Me.rbNoFilter.UseVisualStyleBackColor = True
        '
        'Filter
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(387, 352)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Filter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.panelBandPass.ResumeLayout(False)
        Me.panelBandPass.PerformLayout()
        Me.panelHighPass.ResumeLayout(False)
        Me.panelHighPass.PerformLayout()
        Me.panelLowPass.ResumeLayout(False)
        Me.panelLowPass.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbLowPass As System.Windows.Forms.RadioButton
    Friend WithEvents panelLowPass As System.Windows.Forms.Panel
    Friend WithEvents ntbAcousticLowPass As NumericTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ntbSeismicLowPass As NumericTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panelBandPass As System.Windows.Forms.Panel
    Friend WithEvents ntbSeismicBandPassHigh As NumericTextBox
    Friend WithEvents ntbAcousticBandPassHigh As NumericTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ntbSeismicBandPassLow As NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ntbAcousticBandPassLow As NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents panelHighPass As System.Windows.Forms.Panel
    Friend WithEvents ntbSeismicHighPass As NumericTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ntbAcousticHighPass As NumericTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbHighPass As System.Windows.Forms.RadioButton
    Friend WithEvents rbBandPass As System.Windows.Forms.RadioButton
    Friend WithEvents rbNoFilter As System.Windows.Forms.RadioButton

End Class
