<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoteContact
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ntbLatency = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbRemote = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ntbRetries = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ntbSN = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.pbStatus = New System.Windows.Forms.ProgressBar()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlp.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp.Controls.Add(Me.lblStatus, 0, 4)
        Me.tlp.Controls.Add(Me.ntbLatency, 1, 2)
        Me.tlp.Controls.Add(Me.Label4, 0, 2)
        Me.tlp.Controls.Add(Me.Label1, 0, 1)
        Me.tlp.Controls.Add(Me.lbRemote, 1, 1)
        Me.tlp.Controls.Add(Me.Label6, 0, 3)
        Me.tlp.Controls.Add(Me.ntbRetries, 1, 3)
        Me.tlp.Controls.Add(Me.Label8, 0, 0)
        Me.tlp.Controls.Add(Me.ntbSN, 1, 0)
        Me.tlp.Controls.Add(Me.pbStatus, 0, 5)
        Me.tlp.Location = New System.Drawing.Point(12, 12)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 6
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp.Size = New System.Drawing.Size(262, 214)
        Me.tlp.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.tlp.SetColumnSpan(Me.lblStatus, 2)
        Me.lblStatus.Location = New System.Drawing.Point(3, 163)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "Status"
        '
        'ntbLatency
        '
        Me.ntbLatency.AllowSpace = False
        Me.ntbLatency.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbLatency.Location = New System.Drawing.Point(134, 104)
        Me.ntbLatency.MaxLength = 2
        Me.ntbLatency.Name = "ntbLatency"
        Me.ntbLatency.Size = New System.Drawing.Size(18, 20)
        Me.ntbLatency.TabIndex = 7
        Me.ntbLatency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Latency (seconds)"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Remote Site"
        '
        'lbRemote
        '
        Me.lbRemote.FormattingEnabled = True
        Me.lbRemote.Location = New System.Drawing.Point(134, 29)
        Me.lbRemote.Name = "lbRemote"
        Me.lbRemote.Size = New System.Drawing.Size(120, 69)
        Me.lbRemote.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Retry Attempts"
        '
        'ntbRetries
        '
        Me.ntbRetries.AllowSpace = False
        Me.ntbRetries.Location = New System.Drawing.Point(134, 130)
        Me.ntbRetries.MaxLength = 1
        Me.ntbRetries.Name = "ntbRetries"
        Me.ntbRetries.Size = New System.Drawing.Size(18, 20)
        Me.ntbRetries.TabIndex = 13
        Me.ntbRetries.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Serial Number (Optional)"
        '
        'ntbSN
        '
        Me.ntbSN.AllowSpace = False
        Me.ntbSN.Location = New System.Drawing.Point(134, 3)
        Me.ntbSN.Name = "ntbSN"
        Me.ntbSN.Size = New System.Drawing.Size(39, 20)
        Me.ntbSN.TabIndex = 0
        Me.ntbSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pbStatus
        '
        Me.tlp.SetColumnSpan(Me.pbStatus, 2)
        Me.pbStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbStatus.Location = New System.Drawing.Point(3, 179)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(256, 20)
        Me.pbStatus.TabIndex = 26
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.Location = New System.Drawing.Point(118, 238)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(204, 238)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'RemoteContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 272)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tlp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RemoteContact"
        Me.Text = "Remote Contact"
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ntbLatency As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbRemote As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ntbRetries As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ntbSN As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
