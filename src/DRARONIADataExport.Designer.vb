<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DRARONIADataExport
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
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblEvent = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbShotID = New System.Windows.Forms.TextBox()
        Me.tbFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbFileName = New System.Windows.Forms.TextBox()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbSeisLat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbSeisLong = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSeisElev = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbSiteID = New System.Windows.Forms.TextBox()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlp
        '
        Me.tlp.ColumnCount = 3
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp.Controls.Add(Me.lblDate, 0, 2)
        Me.tlp.Controls.Add(Me.lblEvent, 0, 1)
        Me.tlp.Controls.Add(Me.Label3, 0, 8)
        Me.tlp.Controls.Add(Me.Label2, 0, 4)
        Me.tlp.Controls.Add(Me.tbShotID, 1, 4)
        Me.tlp.Controls.Add(Me.tbFolder, 1, 8)
        Me.tlp.Controls.Add(Me.btnBrowse, 2, 8)
        Me.tlp.Controls.Add(Me.Label4, 0, 9)
        Me.tlp.Controls.Add(Me.tbFileName, 1, 9)
        Me.tlp.Controls.Add(Me.btnGenerate, 2, 9)
        Me.tlp.Controls.Add(Me.lblSN, 0, 0)
        Me.tlp.Controls.Add(Me.btnExport, 2, 10)
        Me.tlp.Controls.Add(Me.Label5, 0, 5)
        Me.tlp.Controls.Add(Me.tbSeisLat, 1, 5)
        Me.tlp.Controls.Add(Me.Label6, 0, 6)
        Me.tlp.Controls.Add(Me.tbSeisLong, 1, 6)
        Me.tlp.Controls.Add(Me.Label7, 0, 7)
        Me.tlp.Controls.Add(Me.tbSeisElev, 1, 7)
        Me.tlp.Controls.Add(Me.Label1, 0, 3)
        Me.tlp.Controls.Add(Me.tbSiteID, 1, 3)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 0)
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
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Size = New System.Drawing.Size(509, 291)
        Me.tlp.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDate.AutoSize = True
        Me.tlp.SetColumnSpan(Me.lblDate, 2)
        Me.lblDate.Location = New System.Drawing.Point(3, 43)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(139, 13)
        Me.lblDate.TabIndex = 12
        Me.lblDate.Text = "Date: 07/25/2022 10:10:10"
        '
        'lblEvent
        '
        Me.lblEvent.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEvent.AutoSize = True
        Me.tlp.SetColumnSpan(Me.lblEvent, 2)
        Me.lblEvent.Location = New System.Drawing.Point(3, 23)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(59, 13)
        Me.lblEvent.TabIndex = 11
        Me.lblEvent.Text = "Event: 100"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Folder"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Shot ID"
        '
        'tbShotID
        '
        Me.tbShotID.Location = New System.Drawing.Point(69, 89)
        Me.tbShotID.Name = "tbShotID"
        Me.tbShotID.Size = New System.Drawing.Size(100, 20)
        Me.tbShotID.TabIndex = 3
        '
        'tbFolder
        '
        Me.tbFolder.Enabled = False
        Me.tbFolder.Location = New System.Drawing.Point(69, 193)
        Me.tbFolder.Name = "tbFolder"
        Me.tbFolder.Size = New System.Drawing.Size(351, 20)
        Me.tbFolder.TabIndex = 11
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBrowse.Location = New System.Drawing.Point(432, 193)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(68, 23)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 227)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "File Name"
        '
        'tbFileName
        '
        Me.tbFileName.Location = New System.Drawing.Point(69, 222)
        Me.tbFileName.Name = "tbFileName"
        Me.tbFileName.Size = New System.Drawing.Size(351, 20)
        Me.tbFileName.TabIndex = 13
        '
        'btnGenerate
        '
        Me.btnGenerate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnGenerate.Location = New System.Drawing.Point(432, 222)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(68, 23)
        Me.btnGenerate.TabIndex = 14
        Me.btnGenerate.Text = "Generate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'lblSN
        '
        Me.lblSN.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSN.AutoSize = True
        Me.tlp.SetColumnSpan(Me.lblSN, 2)
        Me.lblSN.Location = New System.Drawing.Point(3, 3)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(81, 13)
        Me.lblSN.TabIndex = 10
        Me.lblSN.Text = "Seis SN: 10000"
        '
        'btnExport
        '
        Me.btnExport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExport.Location = New System.Drawing.Point(432, 258)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(68, 23)
        Me.btnExport.TabIndex = 15
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Seis. Lat."
        '
        'tbSeisLat
        '
        Me.tbSeisLat.Location = New System.Drawing.Point(69, 115)
        Me.tbSeisLat.Name = "tbSeisLat"
        Me.tbSeisLat.Size = New System.Drawing.Size(100, 20)
        Me.tbSeisLat.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Seis. Long."
        '
        'tbSeisLong
        '
        Me.tbSeisLong.Location = New System.Drawing.Point(69, 141)
        Me.tbSeisLong.Name = "tbSeisLong"
        Me.tbSeisLong.Size = New System.Drawing.Size(100, 20)
        Me.tbSeisLong.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Seis. Elev."
        '
        'tbSeisElev
        '
        Me.tbSeisElev.Location = New System.Drawing.Point(69, 167)
        Me.tbSeisElev.Name = "tbSeisElev"
        Me.tbSeisElev.Size = New System.Drawing.Size(100, 20)
        Me.tbSeisElev.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Site ID"
        '
        'tbSiteID
        '
        Me.tbSiteID.Location = New System.Drawing.Point(69, 63)
        Me.tbSiteID.Name = "tbSiteID"
        Me.tbSiteID.Size = New System.Drawing.Size(100, 20)
        Me.tbSiteID.TabIndex = 1
        '
        'DRARONIADataExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 291)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DRARONIADataExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DRARONIA Data Export"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlp As TableLayoutPanel
    Friend WithEvents lblDate As Label
    Friend WithEvents lblEvent As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbShotID As TextBox
    Friend WithEvents tbFolder As TextBox
    Friend WithEvents btnBrowse As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents tbFileName As TextBox
    Friend WithEvents btnGenerate As Button
    Friend WithEvents lblSN As Label
    Friend WithEvents btnExport As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents tbSeisLat As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbSeisLong As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents tbSeisElev As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tbSiteID As TextBox
End Class
