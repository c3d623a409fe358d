<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowRecords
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
        Me.rbLoadAll = New System.Windows.Forms.RadioButton()
        Me.rbLoadSelected = New System.Windows.Forms.RadioButton()
        Me.cbDateRange = New System.Windows.Forms.CheckBox()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.cbSeismicRange = New System.Windows.Forms.CheckBox()
        Me.cbAcousticRange = New System.Windows.Forms.CheckBox()
        Me.ntbAcousticTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbAcousticFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbSeismicTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbSeismicFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.cbEventRange = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ntbEventFrom = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbEventTo = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(250, 257)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(332, 257)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "There are over 100 records to load and display"
        '
        'rbLoadAll
        '
        Me.rbLoadAll.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbLoadAll.AutoSize = True
        Me.rbLoadAll.Checked = True
        Me.rbLoadAll.Location = New System.Drawing.Point(3, 6)
        Me.rbLoadAll.Name = "rbLoadAll"
        Me.rbLoadAll.Size = New System.Drawing.Size(131, 17)
        Me.rbLoadAll.TabIndex = 2
        Me.rbLoadAll.TabStop = True
        Me.rbLoadAll.Text = "I want to load them all."
        Me.rbLoadAll.UseVisualStyleBackColor = True
        '
        'rbLoadSelected
        '
        Me.rbLoadSelected.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbLoadSelected.AutoSize = True
        Me.tlp.SetColumnSpan(Me.rbLoadSelected, 2)
        Me.rbLoadSelected.Location = New System.Drawing.Point(3, 36)
        Me.rbLoadSelected.Name = "rbLoadSelected"
        Me.rbLoadSelected.Size = New System.Drawing.Size(240, 17)
        Me.rbLoadSelected.TabIndex = 3
        Me.rbLoadSelected.TabStop = True
        Me.rbLoadSelected.Text = "I want to load records based on these criteria."
        Me.rbLoadSelected.UseVisualStyleBackColor = True
        '
        'cbDateRange
        '
        Me.cbDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbDateRange.AutoSize = True
        Me.cbDateRange.Location = New System.Drawing.Point(3, 96)
        Me.cbDateRange.Name = "cbDateRange"
        Me.cbDateRange.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbDateRange.Size = New System.Drawing.Size(132, 17)
        Me.cbDateRange.TabIndex = 4
        Me.cbDateRange.Text = "Date/Time Range"
        Me.cbDateRange.UseVisualStyleBackColor = True
        '
        'dtpFrom
        '
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(159, 93)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(105, 20)
        Me.dtpFrom.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(319, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "To"
        '
        'dtpTo
        '
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(270, 93)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(105, 20)
        Me.dtpTo.TabIndex = 7
        '
        'cbSeismicRange
        '
        Me.cbSeismicRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbSeismicRange.AutoSize = True
        Me.cbSeismicRange.Location = New System.Drawing.Point(3, 156)
        Me.cbSeismicRange.Name = "cbSeismicRange"
        Me.cbSeismicRange.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbSeismicRange.Size = New System.Drawing.Size(145, 17)
        Me.cbSeismicRange.TabIndex = 11
        Me.cbSeismicRange.Text = "Peak Seismic Range"
        Me.cbSeismicRange.UseVisualStyleBackColor = True
        '
        'cbAcousticRange
        '
        Me.cbAcousticRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbAcousticRange.AutoSize = True
        Me.cbAcousticRange.Location = New System.Drawing.Point(3, 188)
        Me.cbAcousticRange.Name = "cbAcousticRange"
        Me.cbAcousticRange.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbAcousticRange.Size = New System.Drawing.Size(150, 17)
        Me.cbAcousticRange.TabIndex = 14
        Me.cbAcousticRange.Text = "Peak Acoustic Range"
        Me.cbAcousticRange.UseVisualStyleBackColor = True
        '
        'ntbAcousticTo
        '
        Me.ntbAcousticTo.AllowSpace = False
        Me.ntbAcousticTo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbAcousticTo.Location = New System.Drawing.Point(308, 187)
        Me.ntbAcousticTo.MaxLength = 7
        Me.ntbAcousticTo.Name = "ntbAcousticTo"
        Me.ntbAcousticTo.Size = New System.Drawing.Size(42, 20)
        Me.ntbAcousticTo.TabIndex = 16
        Me.ntbAcousticTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbAcousticFrom
        '
        Me.ntbAcousticFrom.AllowSpace = False
        Me.ntbAcousticFrom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbAcousticFrom.Location = New System.Drawing.Point(190, 187)
        Me.ntbAcousticFrom.MaxLength = 7
        Me.ntbAcousticFrom.Name = "ntbAcousticFrom"
        Me.ntbAcousticFrom.Size = New System.Drawing.Size(42, 20)
        Me.ntbAcousticFrom.TabIndex = 15
        Me.ntbAcousticFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbSeismicTo
        '
        Me.ntbSeismicTo.AllowSpace = False
        Me.ntbSeismicTo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbSeismicTo.Location = New System.Drawing.Point(308, 155)
        Me.ntbSeismicTo.MaxLength = 7
        Me.ntbSeismicTo.Name = "ntbSeismicTo"
        Me.ntbSeismicTo.Size = New System.Drawing.Size(42, 20)
        Me.ntbSeismicTo.TabIndex = 13
        Me.ntbSeismicTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbSeismicFrom
        '
        Me.ntbSeismicFrom.AllowSpace = False
        Me.ntbSeismicFrom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbSeismicFrom.Location = New System.Drawing.Point(190, 155)
        Me.ntbSeismicFrom.MaxLength = 7
        Me.ntbSeismicFrom.Name = "ntbSeismicFrom"
        Me.ntbSeismicFrom.Size = New System.Drawing.Size(42, 20)
        Me.ntbSeismicFrom.TabIndex = 12
        Me.ntbSeismicFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tlp
        '
        Me.tlp.ColumnCount = 3
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Controls.Add(Me.rbLoadAll, 0, 0)
        Me.tlp.Controls.Add(Me.ntbAcousticTo, 2, 6)
        Me.tlp.Controls.Add(Me.rbLoadSelected, 0, 1)
        Me.tlp.Controls.Add(Me.ntbAcousticFrom, 1, 6)
        Me.tlp.Controls.Add(Me.cbDateRange, 0, 3)
        Me.tlp.Controls.Add(Me.ntbSeismicTo, 2, 5)
        Me.tlp.Controls.Add(Me.cbAcousticRange, 0, 6)
        Me.tlp.Controls.Add(Me.ntbSeismicFrom, 1, 5)
        Me.tlp.Controls.Add(Me.cbSeismicRange, 0, 5)
        Me.tlp.Controls.Add(Me.cbEventRange, 0, 4)
        Me.tlp.Controls.Add(Me.dtpFrom, 1, 3)
        Me.tlp.Controls.Add(Me.dtpTo, 2, 3)
        Me.tlp.Controls.Add(Me.Label4, 1, 2)
        Me.tlp.Controls.Add(Me.Label2, 2, 2)
        Me.tlp.Controls.Add(Me.ntbEventFrom, 1, 4)
        Me.tlp.Controls.Add(Me.ntbEventTo, 2, 4)
        Me.tlp.Location = New System.Drawing.Point(15, 29)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 7
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28816!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28531!))
        Me.tlp.Size = New System.Drawing.Size(391, 214)
        Me.tlp.TabIndex = 22
        '
        'cbEventRange
        '
        Me.cbEventRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbEventRange.AutoSize = True
        Me.cbEventRange.Location = New System.Drawing.Point(3, 126)
        Me.cbEventRange.Name = "cbEventRange"
        Me.cbEventRange.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.cbEventRange.Size = New System.Drawing.Size(109, 17)
        Me.cbEventRange.TabIndex = 8
        Me.cbEventRange.Text = "Event Range"
        Me.cbEventRange.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(196, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "From"
        '
        'ntbEventFrom
        '
        Me.ntbEventFrom.AllowSpace = False
        Me.ntbEventFrom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbEventFrom.Location = New System.Drawing.Point(190, 125)
        Me.ntbEventFrom.MaxLength = 7
        Me.ntbEventFrom.Name = "ntbEventFrom"
        Me.ntbEventFrom.Size = New System.Drawing.Size(42, 20)
        Me.ntbEventFrom.TabIndex = 9
        Me.ntbEventFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbEventTo
        '
        Me.ntbEventTo.AllowSpace = False
        Me.ntbEventTo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbEventTo.Location = New System.Drawing.Point(308, 125)
        Me.ntbEventTo.MaxLength = 7
        Me.ntbEventTo.Name = "ntbEventTo"
        Me.ntbEventTo.Size = New System.Drawing.Size(42, 20)
        Me.ntbEventTo.TabIndex = 10
        Me.ntbEventTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ShowRecords
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(418, 295)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.tlp)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShowRecords"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Show Records"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbLoadAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbLoadSelected As System.Windows.Forms.RadioButton
    Friend WithEvents cbDateRange As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbSeismicRange As System.Windows.Forms.CheckBox
    Friend WithEvents cbAcousticRange As System.Windows.Forms.CheckBox
    Friend WithEvents ntbSeismicFrom As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbSeismicTo As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbAcousticFrom As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbAcousticTo As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbEventRange As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ntbEventFrom As NumericTextBox
    Friend WithEvents ntbEventTo As NumericTextBox
End Class
