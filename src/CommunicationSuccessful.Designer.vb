<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommunicationSuccessful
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.rbDownloadByEvent = New System.Windows.Forms.RadioButton()
        Me.rbReviewByDate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.rbCommandTerminal = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbNewSN = New System.Windows.Forms.RadioButton()
        Me.ntbSN = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.rbReviewByEvent = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ntbStartEvent = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbEndEvent = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.rbDownloadByDate = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbDownloadFolder = New System.Windows.Forms.TextBox()
        Me.tbFilename = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbHeading = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblFiles = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblVoltage = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblFirmware = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pbStatus = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(768, 326)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'tlp
        '
        Me.tlp.ColumnCount = 5
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.tlp.Controls.Add(Me.rbDownloadByEvent, 1, 6)
        Me.tlp.Controls.Add(Me.rbReviewByDate, 0, 3)
        Me.tlp.Controls.Add(Me.Label1, 0, 0)
        Me.tlp.Controls.Add(Me.lblType, 1, 0)
        Me.tlp.Controls.Add(Me.Label2, 0, 1)
        Me.tlp.Controls.Add(Me.lblSN, 1, 1)
        Me.tlp.Controls.Add(Me.Label3, 0, 2)
        Me.tlp.Controls.Add(Me.lblMode, 1, 2)
        Me.tlp.Controls.Add(Me.Label4, 0, 4)
        Me.tlp.Controls.Add(Me.dtpStart, 1, 4)
        Me.tlp.Controls.Add(Me.Label5, 0, 5)
        Me.tlp.Controls.Add(Me.dtpEnd, 1, 5)
        Me.tlp.Controls.Add(Me.rbCommandTerminal, 0, 9)
        Me.tlp.Controls.Add(Me.Label7, 1, 9)
        Me.tlp.Controls.Add(Me.rbNewSN, 0, 10)
        Me.tlp.Controls.Add(Me.ntbSN, 1, 10)
        Me.tlp.Controls.Add(Me.rbReviewByEvent, 0, 6)
        Me.tlp.Controls.Add(Me.Label6, 0, 7)
        Me.tlp.Controls.Add(Me.Label8, 0, 8)
        Me.tlp.Controls.Add(Me.ntbStartEvent, 1, 7)
        Me.tlp.Controls.Add(Me.ntbEndEvent, 1, 8)
        Me.tlp.Controls.Add(Me.rbDownloadByDate, 1, 3)
        Me.tlp.Controls.Add(Me.Label9, 2, 3)
        Me.tlp.Controls.Add(Me.Label10, 2, 4)
        Me.tlp.Controls.Add(Me.tbDownloadFolder, 3, 3)
        Me.tlp.Controls.Add(Me.tbFilename, 3, 4)
        Me.tlp.Controls.Add(Me.btnBrowse, 4, 3)
        Me.tlp.Controls.Add(Me.Label11, 4, 4)
        Me.tlp.Controls.Add(Me.Label12, 2, 5)
        Me.tlp.Controls.Add(Me.Label13, 4, 5)
        Me.tlp.Controls.Add(Me.tbHeading, 3, 5)
        Me.tlp.Controls.Add(Me.Label15, 2, 2)
        Me.tlp.Controls.Add(Me.lblFiles, 3, 2)
        Me.tlp.Controls.Add(Me.Label14, 2, 1)
        Me.tlp.Controls.Add(Me.lblVoltage, 3, 1)
        Me.tlp.Controls.Add(Me.btnRefresh, 4, 0)
        Me.tlp.Controls.Add(Me.Label16, 2, 0)
        Me.tlp.Controls.Add(Me.lblFirmware, 3, 0)
        Me.tlp.Location = New System.Drawing.Point(13, 13)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 11
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlp.Size = New System.Drawing.Size(938, 288)
        Me.tlp.TabIndex = 1
        '
        'rbDownloadByEvent
        '
        Me.rbDownloadByEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbDownloadByEvent.Location = New System.Drawing.Point(180, 151)
        Me.rbDownloadByEvent.Name = "rbDownloadByEvent"
        Me.rbDownloadByEvent.Size = New System.Drawing.Size(173, 30)
        Me.rbDownloadByEvent.TabIndex = 36
        Me.rbDownloadByEvent.TabStop = True
        Me.rbDownloadByEvent.Text = "Download Records by Event Range"
        Me.rbDownloadByEvent.UseVisualStyleBackColor = True
        '
        'rbReviewByDate
        '
        Me.rbReviewByDate.AutoSize = True
        Me.rbReviewByDate.Checked = True
        Me.rbReviewByDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbReviewByDate.Location = New System.Drawing.Point(3, 63)
        Me.rbReviewByDate.Name = "rbReviewByDate"
        Me.rbReviewByDate.Size = New System.Drawing.Size(171, 30)
        Me.rbReviewByDate.TabIndex = 19
        Me.rbReviewByDate.TabStop = True
        Me.rbReviewByDate.Text = "Review/Download Records by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date Range"
        Me.rbReviewByDate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Instrument Type"
        '
        'lblType
        '
        Me.lblType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(180, 3)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "Type"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Serial Number"
        '
        'lblSN
        '
        Me.lblSN.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSN.AutoSize = True
        Me.lblSN.Location = New System.Drawing.Point(180, 23)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(22, 13)
        Me.lblSN.TabIndex = 3
        Me.lblSN.Text = "SN"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Operating Mode"
        '
        'lblMode
        '
        Me.lblMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMode.AutoSize = True
        Me.lblMode.Location = New System.Drawing.Point(180, 43)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(34, 13)
        Me.lblMode.TabIndex = 5
        Me.lblMode.Text = "Mode"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Starting Date"
        '
        'dtpStart
        '
        Me.dtpStart.CustomFormat = ""
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStart.Location = New System.Drawing.Point(180, 99)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(123, 20)
        Me.dtpStart.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 128)
        Me.Label5.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Ending Date"
        '
        'dtpEnd
        '
        Me.dtpEnd.CustomFormat = ""
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEnd.Location = New System.Drawing.Point(180, 125)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(123, 20)
        Me.dtpEnd.TabIndex = 23
        '
        'rbCommandTerminal
        '
        Me.rbCommandTerminal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbCommandTerminal.AutoSize = True
        Me.rbCommandTerminal.Location = New System.Drawing.Point(3, 239)
        Me.rbCommandTerminal.Name = "rbCommandTerminal"
        Me.rbCommandTerminal.Size = New System.Drawing.Size(115, 17)
        Me.rbCommandTerminal.TabIndex = 24
        Me.rbCommandTerminal.Text = "Command Terminal"
        Me.rbCommandTerminal.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.tlp.SetColumnSpan(Me.Label7, 2)
        Me.Label7.Location = New System.Drawing.Point(180, 241)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Command Terminal is used to program the seismograph."
        '
        'rbNewSN
        '
        Me.rbNewSN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbNewSN.AutoSize = True
        Me.rbNewSN.Location = New System.Drawing.Point(3, 269)
        Me.rbNewSN.Name = "rbNewSN"
        Me.rbNewSN.Size = New System.Drawing.Size(88, 17)
        Me.rbNewSN.TabIndex = 28
        Me.rbNewSN.TabStop = True
        Me.rbNewSN.Text = "Find New SN"
        Me.rbNewSN.UseVisualStyleBackColor = True
        '
        'ntbSN
        '
        Me.ntbSN.AllowSpace = False
        Me.ntbSN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ntbSN.Location = New System.Drawing.Point(180, 266)
        Me.ntbSN.MaxLength = 5
        Me.ntbSN.Name = "ntbSN"
        Me.ntbSN.Size = New System.Drawing.Size(39, 20)
        Me.ntbSN.TabIndex = 29
        Me.ntbSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbReviewByEvent
        '
        Me.rbReviewByEvent.AutoSize = True
        Me.rbReviewByEvent.Location = New System.Drawing.Point(3, 151)
        Me.rbReviewByEvent.Name = "rbReviewByEvent"
        Me.rbReviewByEvent.Size = New System.Drawing.Size(171, 30)
        Me.rbReviewByEvent.TabIndex = 30
        Me.rbReviewByEvent.TabStop = True
        Me.rbReviewByEvent.Text = "Review/Download Records by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Event Range"
        Me.rbReviewByEvent.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 190)
        Me.Label6.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Starting Range"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 216)
        Me.Label8.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Ending Range"
        '
        'ntbStartEvent
        '
        Me.ntbStartEvent.AllowSpace = False
        Me.ntbStartEvent.Location = New System.Drawing.Point(180, 187)
        Me.ntbStartEvent.Name = "ntbStartEvent"
        Me.ntbStartEvent.Size = New System.Drawing.Size(39, 20)
        Me.ntbStartEvent.TabIndex = 33
        Me.ntbStartEvent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbEndEvent
        '
        Me.ntbEndEvent.AllowSpace = False
        Me.ntbEndEvent.Location = New System.Drawing.Point(180, 213)
        Me.ntbEndEvent.Name = "ntbEndEvent"
        Me.ntbEndEvent.Size = New System.Drawing.Size(39, 20)
        Me.ntbEndEvent.TabIndex = 34
        Me.ntbEndEvent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbDownloadByDate
        '
        Me.rbDownloadByDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbDownloadByDate.Location = New System.Drawing.Point(180, 63)
        Me.rbDownloadByDate.Name = "rbDownloadByDate"
        Me.rbDownloadByDate.Size = New System.Drawing.Size(173, 30)
        Me.rbDownloadByDate.TabIndex = 35
        Me.rbDownloadByDate.TabStop = True
        Me.rbDownloadByDate.Text = "Download Records by Date Range"
        Me.rbDownloadByDate.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(389, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Download Folder"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(389, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Custom Filename"
        '
        'tbDownloadFolder
        '
        Me.tbDownloadFolder.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbDownloadFolder.Location = New System.Drawing.Point(482, 68)
        Me.tbDownloadFolder.Name = "tbDownloadFolder"
        Me.tbDownloadFolder.Size = New System.Drawing.Size(369, 20)
        Me.tbDownloadFolder.TabIndex = 39
        '
        'tbFilename
        '
        Me.tbFilename.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tbFilename.Location = New System.Drawing.Point(482, 99)
        Me.tbFilename.Name = "tbFilename"
        Me.tbFilename.Size = New System.Drawing.Size(212, 20)
        Me.tbFilename.TabIndex = 40
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnBrowse.Location = New System.Drawing.Point(857, 66)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 41
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(857, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Optional"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(429, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Heading"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(857, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Optional"
        '
        'tbHeading
        '
        Me.tbHeading.Location = New System.Drawing.Point(482, 125)
        Me.tbHeading.Multiline = True
        Me.tbHeading.Name = "tbHeading"
        Me.tlp.SetRowSpan(Me.tbHeading, 5)
        Me.tbHeading.Size = New System.Drawing.Size(257, 129)
        Me.tbHeading.TabIndex = 45
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(396, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Number of Files"
        '
        'lblFiles
        '
        Me.lblFiles.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFiles.AutoSize = True
        Me.lblFiles.Location = New System.Drawing.Point(482, 43)
        Me.lblFiles.Name = "lblFiles"
        Me.lblFiles.Size = New System.Drawing.Size(22, 13)
        Me.lblFiles.TabIndex = 48
        Me.lblFiles.Text = "NA"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(359, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Internal Battery Voltage"
        '
        'lblVoltage
        '
        Me.lblVoltage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVoltage.AutoSize = True
        Me.lblVoltage.Location = New System.Drawing.Point(482, 23)
        Me.lblVoltage.Name = "lblVoltage"
        Me.lblVoltage.Size = New System.Drawing.Size(22, 13)
        Me.lblVoltage.TabIndex = 50
        Me.lblVoltage.Text = "NA"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnRefresh.Location = New System.Drawing.Point(857, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.tlp.SetRowSpan(Me.btnRefresh, 2)
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 51
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(389, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "Firmware Version"
        '
        'lblFirmware
        '
        Me.lblFirmware.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFirmware.AutoSize = True
        Me.lblFirmware.Location = New System.Drawing.Point(482, 3)
        Me.lblFirmware.Name = "lblFirmware"
        Me.lblFirmware.Size = New System.Drawing.Size(22, 13)
        Me.lblFirmware.TabIndex = 53
        Me.lblFirmware.Text = "NA"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(13, 314)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 26
        Me.lblStatus.Text = "Status"
        '
        'pbStatus
        '
        Me.pbStatus.Location = New System.Drawing.Point(13, 330)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(446, 18)
        Me.pbStatus.TabIndex = 27
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(841, 326)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'CommunicationSuccessful
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 361)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tlp)
        Me.Controls.Add(Me.pbStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommunicationSuccessful"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Successful"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents rbReviewByDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbCommandTerminal As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents rbNewSN As System.Windows.Forms.RadioButton
    Friend WithEvents ntbSN As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents rbReviewByEvent As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ntbStartEvent As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbEndEvent As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents rbDownloadByDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbDownloadByEvent As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbDownloadFolder As System.Windows.Forms.TextBox
    Friend WithEvents tbFilename As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbHeading As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblFiles As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblVoltage As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblFirmware As System.Windows.Forms.Label

End Class
