<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetCalInformation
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
        Me.ntbSN = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.cbUnitSN = New System.Windows.Forms.CheckBox()
        Me.cbSeismicSN = New System.Windows.Forms.CheckBox()
        Me.cbAcousticSN = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.cbCalDateAcoustic = New System.Windows.Forms.CheckBox()
        Me.cbCalDateSeismic = New System.Windows.Forms.CheckBox()
        Me.rbChannels1to4 = New System.Windows.Forms.RadioButton()
        Me.rbChannels5to8 = New System.Windows.Forms.RadioButton()
        Me.rbChannels1to8 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(258, 144)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(345, 144)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Serial Number"
        '
        'ntbSN
        '
        Me.ntbSN.AllowSpace = False
        Me.ntbSN.Location = New System.Drawing.Point(87, 42)
        Me.ntbSN.Name = "ntbSN"
        Me.ntbSN.Size = New System.Drawing.Size(53, 20)
        Me.ntbSN.TabIndex = 2
        Me.ntbSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbUnitSN
        '
        Me.cbUnitSN.AutoSize = True
        Me.cbUnitSN.Checked = True
        Me.cbUnitSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbUnitSN.Location = New System.Drawing.Point(44, 75)
        Me.cbUnitSN.Name = "cbUnitSN"
        Me.cbUnitSN.Size = New System.Drawing.Size(45, 17)
        Me.cbUnitSN.TabIndex = 3
        Me.cbUnitSN.Text = "Unit"
        Me.cbUnitSN.UseVisualStyleBackColor = True
        '
        'cbSeismicSN
        '
        Me.cbSeismicSN.AutoSize = True
        Me.cbSeismicSN.Checked = True
        Me.cbSeismicSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSeismicSN.Location = New System.Drawing.Point(44, 98)
        Me.cbSeismicSN.Name = "cbSeismicSN"
        Me.cbSeismicSN.Size = New System.Drawing.Size(62, 17)
        Me.cbSeismicSN.TabIndex = 4
        Me.cbSeismicSN.Text = "Seismic"
        Me.cbSeismicSN.UseVisualStyleBackColor = True
        '
        'cbAcousticSN
        '
        Me.cbAcousticSN.AutoSize = True
        Me.cbAcousticSN.Checked = True
        Me.cbAcousticSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAcousticSN.Location = New System.Drawing.Point(44, 121)
        Me.cbAcousticSN.Name = "cbAcousticSN"
        Me.cbAcousticSN.Size = New System.Drawing.Size(67, 17)
        Me.cbAcousticSN.TabIndex = 5
        Me.cbAcousticSN.Text = "Acoustic"
        Me.cbAcousticSN.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Calibration Date"
        '
        'dtp
        '
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(278, 42)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(119, 20)
        Me.dtp.TabIndex = 7
        '
        'cbCalDateAcoustic
        '
        Me.cbCalDateAcoustic.AutoSize = True
        Me.cbCalDateAcoustic.Checked = True
        Me.cbCalDateAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCalDateAcoustic.Location = New System.Drawing.Point(223, 98)
        Me.cbCalDateAcoustic.Name = "cbCalDateAcoustic"
        Me.cbCalDateAcoustic.Size = New System.Drawing.Size(67, 17)
        Me.cbCalDateAcoustic.TabIndex = 9
        Me.cbCalDateAcoustic.Text = "Acoustic"
        Me.cbCalDateAcoustic.UseVisualStyleBackColor = True
        '
        'cbCalDateSeismic
        '
        Me.cbCalDateSeismic.AutoSize = True
        Me.cbCalDateSeismic.Checked = True
        Me.cbCalDateSeismic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCalDateSeismic.Location = New System.Drawing.Point(223, 75)
        Me.cbCalDateSeismic.Name = "cbCalDateSeismic"
        Me.cbCalDateSeismic.Size = New System.Drawing.Size(62, 17)
        Me.cbCalDateSeismic.TabIndex = 8
        Me.cbCalDateSeismic.Text = "Seismic"
        Me.cbCalDateSeismic.UseVisualStyleBackColor = True
        '
        'rbChannels1to4
        '
        Me.rbChannels1to4.AutoSize = True
        Me.rbChannels1to4.Checked = True
        Me.rbChannels1to4.Location = New System.Drawing.Point(11, 12)
        Me.rbChannels1to4.Name = "rbChannels1to4"
        Me.rbChannels1to4.Size = New System.Drawing.Size(99, 17)
        Me.rbChannels1to4.TabIndex = 0
        Me.rbChannels1to4.TabStop = True
        Me.rbChannels1to4.Text = "Channels 1 to 4"
        Me.rbChannels1to4.UseVisualStyleBackColor = True
        '
        'rbChannels5to8
        '
        Me.rbChannels5to8.AutoSize = True
        Me.rbChannels5to8.Location = New System.Drawing.Point(143, 12)
        Me.rbChannels5to8.Name = "rbChannels5to8"
        Me.rbChannels5to8.Size = New System.Drawing.Size(99, 17)
        Me.rbChannels5to8.TabIndex = 1
        Me.rbChannels5to8.Text = "Channels 5 to 8"
        Me.rbChannels5to8.UseVisualStyleBackColor = True
        '
        'rbChannels1to8
        '
        Me.rbChannels1to8.AutoSize = True
        Me.rbChannels1to8.Location = New System.Drawing.Point(272, 13)
        Me.rbChannels1to8.Name = "rbChannels1to8"
        Me.rbChannels1to8.Size = New System.Drawing.Size(99, 17)
        Me.rbChannels1to8.TabIndex = 2
        Me.rbChannels1to8.Text = "Channels 1 to 8"
        Me.rbChannels1to8.UseVisualStyleBackColor = True
        '
        'SetCalInformation
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 182)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.rbChannels1to8)
        Me.Controls.Add(Me.rbChannels5to8)
        Me.Controls.Add(Me.cbCalDateAcoustic)
        Me.Controls.Add(Me.rbChannels1to4)
        Me.Controls.Add(Me.cbCalDateSeismic)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbAcousticSN)
        Me.Controls.Add(Me.cbSeismicSN)
        Me.Controls.Add(Me.cbUnitSN)
        Me.Controls.Add(Me.ntbSN)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetCalInformation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Calibration Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ntbSN As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents cbUnitSN As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeismicSN As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcousticSN As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbCalDateAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents cbCalDateSeismic As System.Windows.Forms.CheckBox
    Friend WithEvents rbChannels1to4 As RadioButton
    Friend WithEvents rbChannels5to8 As RadioButton
    Friend WithEvents rbChannels1to8 As RadioButton
End Class
