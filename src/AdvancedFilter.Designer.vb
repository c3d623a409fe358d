<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedFilter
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
        Me.tlpFilter = New System.Windows.Forms.TableLayoutPanel
        Me.ntbFromChannel6 = New NumericTextBox
        Me.ntbToChannel5 = New NumericTextBox
        Me.ntbFromChannel5 = New NumericTextBox
        Me.ntbToChannel4 = New NumericTextBox
        Me.ntbFromChannel4 = New NumericTextBox
        Me.ntbToChannel3 = New NumericTextBox
        Me.ntbFromChannel3 = New NumericTextBox
        Me.ntbToChannel2 = New NumericTextBox
        Me.ntbFromChannel2 = New NumericTextBox
        Me.lbChannel2 = New System.Windows.Forms.ListBox
        Me.cbUseChannel2 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ntbToChannel1 = New NumericTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbUseChannel1 = New System.Windows.Forms.CheckBox
        Me.lbChannel1 = New System.Windows.Forms.ListBox
        Me.ntbFromChannel1 = New NumericTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbUseChannel3 = New System.Windows.Forms.CheckBox
        Me.cbUseChannel4 = New System.Windows.Forms.CheckBox
        Me.cbUseChannel5 = New System.Windows.Forms.CheckBox
        Me.cbUseChannel6 = New System.Windows.Forms.CheckBox
        Me.cbUseChannel7 = New System.Windows.Forms.CheckBox
        Me.cbUseChannel8 = New System.Windows.Forms.CheckBox
        Me.lbChannel3 = New System.Windows.Forms.ListBox
        Me.lbChannel4 = New System.Windows.Forms.ListBox
        Me.lbChannel5 = New System.Windows.Forms.ListBox
        Me.lbChannel6 = New System.Windows.Forms.ListBox
        Me.lbChannel7 = New System.Windows.Forms.ListBox
        Me.lbChannel8 = New System.Windows.Forms.ListBox
        Me.ntbToChannel6 = New NumericTextBox
        Me.ntbFromChannel7 = New NumericTextBox
        Me.ntbToChannel7 = New NumericTextBox
        Me.ntbFromChannel8 = New NumericTextBox
        Me.ntbToChannel8 = New NumericTextBox
        Me.btnAccept = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tlpFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFilter
        '
        Me.tlpFilter.ColumnCount = 5
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel6, 3, 6)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel5, 4, 5)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel5, 3, 5)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel4, 4, 4)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel4, 3, 4)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel3, 4, 3)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel3, 3, 3)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel2, 4, 2)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel2, 3, 2)
        Me.tlpFilter.Controls.Add(Me.lbChannel2, 2, 2)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel2, 1, 2)
        Me.tlpFilter.Controls.Add(Me.Label7, 0, 2)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel1, 4, 1)
        Me.tlpFilter.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFilter.Controls.Add(Me.Label2, 1, 0)
        Me.tlpFilter.Controls.Add(Me.Label3, 2, 0)
        Me.tlpFilter.Controls.Add(Me.Label4, 3, 0)
        Me.tlpFilter.Controls.Add(Me.Label5, 4, 0)
        Me.tlpFilter.Controls.Add(Me.Label6, 0, 1)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel1, 1, 1)
        Me.tlpFilter.Controls.Add(Me.lbChannel1, 2, 1)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel1, 3, 1)
        Me.tlpFilter.Controls.Add(Me.Label8, 0, 3)
        Me.tlpFilter.Controls.Add(Me.Label9, 0, 4)
        Me.tlpFilter.Controls.Add(Me.Label10, 0, 5)
        Me.tlpFilter.Controls.Add(Me.Label11, 0, 6)
        Me.tlpFilter.Controls.Add(Me.Label12, 0, 7)
        Me.tlpFilter.Controls.Add(Me.Label13, 0, 8)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel3, 1, 3)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel4, 1, 4)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel5, 1, 5)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel6, 1, 6)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel7, 1, 7)
        Me.tlpFilter.Controls.Add(Me.cbUseChannel8, 1, 8)
        Me.tlpFilter.Controls.Add(Me.lbChannel3, 2, 3)
        Me.tlpFilter.Controls.Add(Me.lbChannel4, 2, 4)
        Me.tlpFilter.Controls.Add(Me.lbChannel5, 2, 5)
        Me.tlpFilter.Controls.Add(Me.lbChannel6, 2, 6)
        Me.tlpFilter.Controls.Add(Me.lbChannel7, 2, 7)
        Me.tlpFilter.Controls.Add(Me.lbChannel8, 2, 8)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel6, 4, 6)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel7, 3, 7)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel7, 4, 7)
        Me.tlpFilter.Controls.Add(Me.ntbFromChannel8, 3, 8)
        Me.tlpFilter.Controls.Add(Me.ntbToChannel8, 4, 8)
        Me.tlpFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpFilter.Location = New System.Drawing.Point(0, 0)
        Me.tlpFilter.Name = "tlpFilter"
        Me.tlpFilter.RowCount = 9
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpFilter.Size = New System.Drawing.Size(297, 479)
        Me.tlpFilter.TabIndex = 0
        '
        'ntbFromChannel6
        '
        Me.ntbFromChannel6.AllowSpace = False
        Me.ntbFromChannel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel6.Location = New System.Drawing.Point(192, 328)
        Me.ntbFromChannel6.Name = "ntbFromChannel6"
        Me.ntbFromChannel6.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel6.TabIndex = 23
        Me.ntbFromChannel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel5
        '
        Me.ntbToChannel5.AllowSpace = False
        Me.ntbToChannel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel5.Location = New System.Drawing.Point(246, 272)
        Me.ntbToChannel5.Name = "ntbToChannel5"
        Me.ntbToChannel5.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel5.TabIndex = 20
        Me.ntbToChannel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel5
        '
        Me.ntbFromChannel5.AllowSpace = False
        Me.ntbFromChannel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel5.Location = New System.Drawing.Point(192, 272)
        Me.ntbFromChannel5.Name = "ntbFromChannel5"
        Me.ntbFromChannel5.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel5.TabIndex = 19
        Me.ntbFromChannel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel4
        '
        Me.ntbToChannel4.AllowSpace = False
        Me.ntbToChannel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel4.Location = New System.Drawing.Point(246, 216)
        Me.ntbToChannel4.Name = "ntbToChannel4"
        Me.ntbToChannel4.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel4.TabIndex = 16
        Me.ntbToChannel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel4
        '
        Me.ntbFromChannel4.AllowSpace = False
        Me.ntbFromChannel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel4.Location = New System.Drawing.Point(192, 216)
        Me.ntbFromChannel4.Name = "ntbFromChannel4"
        Me.ntbFromChannel4.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel4.TabIndex = 15
        Me.ntbFromChannel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel3
        '
        Me.ntbToChannel3.AllowSpace = False
        Me.ntbToChannel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel3.Location = New System.Drawing.Point(246, 160)
        Me.ntbToChannel3.Name = "ntbToChannel3"
        Me.ntbToChannel3.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel3.TabIndex = 12
        Me.ntbToChannel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel3
        '
        Me.ntbFromChannel3.AllowSpace = False
        Me.ntbFromChannel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel3.Location = New System.Drawing.Point(192, 160)
        Me.ntbFromChannel3.Name = "ntbFromChannel3"
        Me.ntbFromChannel3.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel3.TabIndex = 11
        Me.ntbFromChannel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel2
        '
        Me.ntbToChannel2.AllowSpace = False
        Me.ntbToChannel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel2.Location = New System.Drawing.Point(246, 104)
        Me.ntbToChannel2.Name = "ntbToChannel2"
        Me.ntbToChannel2.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel2.TabIndex = 8
        Me.ntbToChannel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel2
        '
        Me.ntbFromChannel2.AllowSpace = False
        Me.ntbFromChannel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel2.Location = New System.Drawing.Point(192, 104)
        Me.ntbFromChannel2.Name = "ntbFromChannel2"
        Me.ntbFromChannel2.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel2.TabIndex = 7
        Me.ntbFromChannel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbChannel2
        '
        Me.lbChannel2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel2.ColumnWidth = 1
        Me.lbChannel2.FormattingEnabled = True
        Me.lbChannel2.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel2.Location = New System.Drawing.Point(112, 92)
        Me.lbChannel2.Name = "lbChannel2"
        Me.lbChannel2.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel2.TabIndex = 6
        '
        'cbUseChannel2
        '
        Me.cbUseChannel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel2.AutoSize = True
        Me.cbUseChannel2.Location = New System.Drawing.Point(73, 107)
        Me.cbUseChannel2.Name = "cbUseChannel2"
        Me.cbUseChannel2.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel2.TabIndex = 5
        Me.cbUseChannel2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "2"
        '
        'ntbToChannel1
        '
        Me.ntbToChannel1.AllowSpace = False
        Me.ntbToChannel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel1.Location = New System.Drawing.Point(246, 48)
        Me.ntbToChannel1.Name = "ntbToChannel1"
        Me.ntbToChannel1.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel1.TabIndex = 4
        Me.ntbToChannel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Channel"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Use Filter"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Filter Type"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "From"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "To"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1"
        '
        'cbUseChannel1
        '
        Me.cbUseChannel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel1.AutoSize = True
        Me.cbUseChannel1.Location = New System.Drawing.Point(73, 51)
        Me.cbUseChannel1.Name = "cbUseChannel1"
        Me.cbUseChannel1.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel1.TabIndex = 1
        Me.cbUseChannel1.UseVisualStyleBackColor = True
        '
        'lbChannel1
        '
        Me.lbChannel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel1.ColumnWidth = 1
        Me.lbChannel1.FormattingEnabled = True
        Me.lbChannel1.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel1.Location = New System.Drawing.Point(112, 36)
        Me.lbChannel1.Name = "lbChannel1"
        Me.lbChannel1.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel1.TabIndex = 2
        '
        'ntbFromChannel1
        '
        Me.ntbFromChannel1.AllowSpace = False
        Me.ntbFromChannel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel1.Location = New System.Drawing.Point(192, 48)
        Me.ntbFromChannel1.Name = "ntbFromChannel1"
        Me.ntbFromChannel1.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel1.TabIndex = 3
        Me.ntbFromChannel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "3"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 219)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "4"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "5"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "6"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 387)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "7"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 444)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "8"
        '
        'cbUseChannel3
        '
        Me.cbUseChannel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel3.AutoSize = True
        Me.cbUseChannel3.Location = New System.Drawing.Point(73, 163)
        Me.cbUseChannel3.Name = "cbUseChannel3"
        Me.cbUseChannel3.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel3.TabIndex = 9
        Me.cbUseChannel3.UseVisualStyleBackColor = True
        '
        'cbUseChannel4
        '
        Me.cbUseChannel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel4.AutoSize = True
        Me.cbUseChannel4.Location = New System.Drawing.Point(73, 219)
        Me.cbUseChannel4.Name = "cbUseChannel4"
        Me.cbUseChannel4.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel4.TabIndex = 13
        Me.cbUseChannel4.UseVisualStyleBackColor = True
        '
        'cbUseChannel5
        '
        Me.cbUseChannel5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel5.AutoSize = True
        Me.cbUseChannel5.Location = New System.Drawing.Point(73, 275)
        Me.cbUseChannel5.Name = "cbUseChannel5"
        Me.cbUseChannel5.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel5.TabIndex = 17
        Me.cbUseChannel5.UseVisualStyleBackColor = True
        '
        'cbUseChannel6
        '
        Me.cbUseChannel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel6.AutoSize = True
        Me.cbUseChannel6.Location = New System.Drawing.Point(73, 331)
        Me.cbUseChannel6.Name = "cbUseChannel6"
        Me.cbUseChannel6.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel6.TabIndex = 21
        Me.cbUseChannel6.UseVisualStyleBackColor = True
        '
        'cbUseChannel7
        '
        Me.cbUseChannel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel7.AutoSize = True
        Me.cbUseChannel7.Location = New System.Drawing.Point(73, 387)
        Me.cbUseChannel7.Name = "cbUseChannel7"
        Me.cbUseChannel7.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel7.TabIndex = 25
        Me.cbUseChannel7.UseVisualStyleBackColor = True
        '
        'cbUseChannel8
        '
        Me.cbUseChannel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbUseChannel8.AutoSize = True
        Me.cbUseChannel8.Location = New System.Drawing.Point(73, 443)
        Me.cbUseChannel8.Name = "cbUseChannel8"
        Me.cbUseChannel8.Size = New System.Drawing.Size(15, 14)
        Me.cbUseChannel8.TabIndex = 29
        Me.cbUseChannel8.UseVisualStyleBackColor = True
        '
        'lbChannel3
        '
        Me.lbChannel3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel3.ColumnWidth = 1
        Me.lbChannel3.FormattingEnabled = True
        Me.lbChannel3.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel3.Location = New System.Drawing.Point(112, 148)
        Me.lbChannel3.Name = "lbChannel3"
        Me.lbChannel3.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel3.TabIndex = 10
        '
        'lbChannel4
        '
        Me.lbChannel4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel4.ColumnWidth = 1
        Me.lbChannel4.FormattingEnabled = True
        Me.lbChannel4.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel4.Location = New System.Drawing.Point(112, 204)
        Me.lbChannel4.Name = "lbChannel4"
        Me.lbChannel4.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel4.TabIndex = 14
        '
        'lbChannel5
        '
        Me.lbChannel5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel5.ColumnWidth = 1
        Me.lbChannel5.FormattingEnabled = True
        Me.lbChannel5.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel5.Location = New System.Drawing.Point(112, 260)
        Me.lbChannel5.Name = "lbChannel5"
        Me.lbChannel5.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel5.TabIndex = 18
        '
        'lbChannel6
        '
        Me.lbChannel6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel6.ColumnWidth = 1
        Me.lbChannel6.FormattingEnabled = True
        Me.lbChannel6.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel6.Location = New System.Drawing.Point(112, 316)
        Me.lbChannel6.Name = "lbChannel6"
        Me.lbChannel6.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel6.TabIndex = 22
        '
        'lbChannel7
        '
        Me.lbChannel7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel7.ColumnWidth = 1
        Me.lbChannel7.FormattingEnabled = True
        Me.lbChannel7.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel7.Location = New System.Drawing.Point(112, 372)
        Me.lbChannel7.Name = "lbChannel7"
        Me.lbChannel7.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel7.TabIndex = 26
        '
        'lbChannel8
        '
        Me.lbChannel8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbChannel8.ColumnWidth = 1
        Me.lbChannel8.FormattingEnabled = True
        Me.lbChannel8.Items.AddRange(New Object() {"Low Pass", "High Pass", "Band Pass"})
        Me.lbChannel8.Location = New System.Drawing.Point(112, 429)
        Me.lbChannel8.Name = "lbChannel8"
        Me.lbChannel8.Size = New System.Drawing.Size(74, 43)
        Me.lbChannel8.TabIndex = 30
        '
        'ntbToChannel6
        '
        Me.ntbToChannel6.AllowSpace = False
        Me.ntbToChannel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel6.Location = New System.Drawing.Point(246, 328)
        Me.ntbToChannel6.Name = "ntbToChannel6"
        Me.ntbToChannel6.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel6.TabIndex = 24
        Me.ntbToChannel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel7
        '
        Me.ntbFromChannel7.AllowSpace = False
        Me.ntbFromChannel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel7.Location = New System.Drawing.Point(192, 384)
        Me.ntbFromChannel7.Name = "ntbFromChannel7"
        Me.ntbFromChannel7.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel7.TabIndex = 27
        Me.ntbFromChannel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel7
        '
        Me.ntbToChannel7.AllowSpace = False
        Me.ntbToChannel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel7.Location = New System.Drawing.Point(246, 384)
        Me.ntbToChannel7.Name = "ntbToChannel7"
        Me.ntbToChannel7.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel7.TabIndex = 28
        Me.ntbToChannel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbFromChannel8
        '
        Me.ntbFromChannel8.AllowSpace = False
        Me.ntbFromChannel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbFromChannel8.Location = New System.Drawing.Point(192, 440)
        Me.ntbFromChannel8.Name = "ntbFromChannel8"
        Me.ntbFromChannel8.Size = New System.Drawing.Size(46, 20)
        Me.ntbFromChannel8.TabIndex = 31
        Me.ntbFromChannel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbToChannel8
        '
        Me.ntbToChannel8.AllowSpace = False
        Me.ntbToChannel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ntbToChannel8.Location = New System.Drawing.Point(246, 440)
        Me.ntbToChannel8.Name = "ntbToChannel8"
        Me.ntbToChannel8.Size = New System.Drawing.Size(46, 20)
        Me.ntbToChannel8.TabIndex = 32
        Me.ntbToChannel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAccept
        '
        Me.btnAccept.Location = New System.Drawing.Point(119, 499)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(75, 23)
        Me.btnAccept.TabIndex = 1
        Me.btnAccept.Text = "Accept"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(210, 499)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'AdvancedFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 534)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.tlpFilter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "AdvancedFilter"
        Me.Text = "Advanced Filter"
        Me.tlpFilter.ResumeLayout(False)
        Me.tlpFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpFilter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbUseChannel1 As System.Windows.Forms.CheckBox
    Friend WithEvents lbChannel1 As System.Windows.Forms.ListBox
    Friend WithEvents ntbFromChannel1 As NumericTextBox
    Friend WithEvents ntbToChannel2 As NumericTextBox
    Friend WithEvents ntbFromChannel2 As NumericTextBox
    Friend WithEvents lbChannel2 As System.Windows.Forms.ListBox
    Friend WithEvents cbUseChannel2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ntbToChannel1 As NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbUseChannel3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseChannel4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseChannel5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseChannel6 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseChannel7 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUseChannel8 As System.Windows.Forms.CheckBox
    Friend WithEvents lbChannel3 As System.Windows.Forms.ListBox
    Friend WithEvents lbChannel4 As System.Windows.Forms.ListBox
    Friend WithEvents lbChannel5 As System.Windows.Forms.ListBox
    Friend WithEvents lbChannel6 As System.Windows.Forms.ListBox
    Friend WithEvents lbChannel7 As System.Windows.Forms.ListBox
    Friend WithEvents lbChannel8 As System.Windows.Forms.ListBox
    Friend WithEvents ntbFromChannel6 As NumericTextBox
    Friend WithEvents ntbToChannel5 As NumericTextBox
    Friend WithEvents ntbFromChannel5 As NumericTextBox
    Friend WithEvents ntbToChannel4 As NumericTextBox
    Friend WithEvents ntbFromChannel4 As NumericTextBox
    Friend WithEvents ntbToChannel3 As NumericTextBox
    Friend WithEvents ntbFromChannel3 As NumericTextBox
    Friend WithEvents ntbToChannel6 As NumericTextBox
    Friend WithEvents ntbFromChannel7 As NumericTextBox
    Friend WithEvents ntbToChannel7 As NumericTextBox
    Friend WithEvents ntbFromChannel8 As NumericTextBox
    Friend WithEvents ntbToChannel8 As NumericTextBox
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
