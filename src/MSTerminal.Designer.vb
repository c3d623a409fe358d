<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MSTerminal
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClearMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiGetTimeLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiClearTimeLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiReportingOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReportingOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIncrementCounter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiResetCounter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiForceReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiResetSeismograph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiComments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCalLabFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLabCodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUpdateCalDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCommandPrompt = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCaptureKeystrokes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStopCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClearWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpReview = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ssReview = New System.Windows.Forms.StatusStrip()
        Me.tsslSN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.tlpReview.SuspendLayout()
        Me.ssReview.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiActions, Me.tsmiCalLabFunctions, Me.tsmiCommandPrompt})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(603, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiActions
        '
        Me.tsmiActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReconnect, Me.ToolStripSeparator3, Me.tsmiClearMemory, Me.ToolStripSeparator1, Me.tsmiGetTimeLog, Me.tsmiClearTimeLog, Me.ToolStripSeparator2, Me.tsmiReportingOn, Me.tsmiReportingOff, Me.tsmiIncrementCounter, Me.tsmiResetCounter, Me.tsmiForceReport, Me.ToolStripSeparator9, Me.tsmiResetSeismograph, Me.ToolStripSeparator5, Me.tsmiComments, Me.ToolStripSeparator4, Me.tsmiClose})
        Me.tsmiActions.Name = "tsmiActions"
        Me.tsmiActions.Size = New System.Drawing.Size(59, 20)
        Me.tsmiActions.Text = "&Actions"
        '
        'tsmiReconnect
        '
        Me.tsmiReconnect.Name = "tsmiReconnect"
        Me.tsmiReconnect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiReconnect.Size = New System.Drawing.Size(278, 22)
        Me.tsmiReconnect.Text = "Reconnect"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiClearMemory
        '
        Me.tsmiClearMemory.Name = "tsmiClearMemory"
        Me.tsmiClearMemory.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmiClearMemory.Size = New System.Drawing.Size(278, 22)
        Me.tsmiClearMemory.Text = "Clear Memory"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiGetTimeLog
        '
        Me.tsmiGetTimeLog.Name = "tsmiGetTimeLog"
        Me.tsmiGetTimeLog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmiGetTimeLog.Size = New System.Drawing.Size(278, 22)
        Me.tsmiGetTimeLog.Text = "Download Time Log"
        '
        'tsmiClearTimeLog
        '
        Me.tsmiClearTimeLog.Name = "tsmiClearTimeLog"
        Me.tsmiClearTimeLog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmiClearTimeLog.Size = New System.Drawing.Size(278, 22)
        Me.tsmiClearTimeLog.Text = "Clear Time Log"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiReportingOn
        '
        Me.tsmiReportingOn.Name = "tsmiReportingOn"
        Me.tsmiReportingOn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiReportingOn.Size = New System.Drawing.Size(278, 22)
        Me.tsmiReportingOn.Text = "Turn On Reporting"
        '
        'tsmiReportingOff
        '
        Me.tsmiReportingOff.Name = "tsmiReportingOff"
        Me.tsmiReportingOff.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiReportingOff.Size = New System.Drawing.Size(278, 22)
        Me.tsmiReportingOff.Text = "Turn Off Reporting"
        '
        'tsmiIncrementCounter
        '
        Me.tsmiIncrementCounter.Name = "tsmiIncrementCounter"
        Me.tsmiIncrementCounter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmiIncrementCounter.Size = New System.Drawing.Size(278, 22)
        Me.tsmiIncrementCounter.Text = "Increment Event Counter"
        '
        'tsmiResetCounter
        '
        Me.tsmiResetCounter.Name = "tsmiResetCounter"
        Me.tsmiResetCounter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiResetCounter.Size = New System.Drawing.Size(278, 22)
        Me.tsmiResetCounter.Text = "Reset Event Counter"
        '
        'tsmiForceReport
        '
        Me.tsmiForceReport.Name = "tsmiForceReport"
        Me.tsmiForceReport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiForceReport.Size = New System.Drawing.Size(278, 22)
        Me.tsmiForceReport.Text = "Force Report"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiResetSeismograph
        '
        Me.tsmiResetSeismograph.Name = "tsmiResetSeismograph"
        Me.tsmiResetSeismograph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmiResetSeismograph.Size = New System.Drawing.Size(278, 22)
        Me.tsmiResetSeismograph.Text = "Reset Seismograph"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiComments
        '
        Me.tsmiComments.Name = "tsmiComments"
        Me.tsmiComments.Size = New System.Drawing.Size(278, 22)
        Me.tsmiComments.Text = "Enter Comments"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(275, 6)
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.tsmiClose.Size = New System.Drawing.Size(278, 22)
        Me.tsmiClose.Text = "Close Communication and Exit"
        '
        'tsmiCalLabFunctions
        '
        Me.tsmiCalLabFunctions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLabCodes, Me.tsmiUpdateCalDate})
        Me.tsmiCalLabFunctions.Name = "tsmiCalLabFunctions"
        Me.tsmiCalLabFunctions.Size = New System.Drawing.Size(113, 20)
        Me.tsmiCalLabFunctions.Text = "Cal &Lab Functions"
        '
        'tsmiLabCodes
        '
        Me.tsmiLabCodes.Name = "tsmiLabCodes"
        Me.tsmiLabCodes.Size = New System.Drawing.Size(236, 22)
        Me.tsmiLabCodes.Text = "Enter Lab/Authorization Codes"
        '
        'tsmiUpdateCalDate
        '
        Me.tsmiUpdateCalDate.Name = "tsmiUpdateCalDate"
        Me.tsmiUpdateCalDate.Size = New System.Drawing.Size(236, 22)
        Me.tsmiUpdateCalDate.Text = "Update Calibration Date"
        '
        'tsmiCommandPrompt
        '
        Me.tsmiCommandPrompt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCaptureKeystrokes, Me.tsmiStopCapture, Me.ToolStripSeparator6, Me.tsmiClearWindow})
        Me.tsmiCommandPrompt.Name = "tsmiCommandPrompt"
        Me.tsmiCommandPrompt.Size = New System.Drawing.Size(119, 20)
        Me.tsmiCommandPrompt.Text = "&Command Prompt"
        '
        'tsmiCaptureKeystrokes
        '
        Me.tsmiCaptureKeystrokes.Name = "tsmiCaptureKeystrokes"
        Me.tsmiCaptureKeystrokes.Size = New System.Drawing.Size(175, 22)
        Me.tsmiCaptureKeystrokes.Text = "Capture Keystrokes"
        '
        'tsmiStopCapture
        '
        Me.tsmiStopCapture.Name = "tsmiStopCapture"
        Me.tsmiStopCapture.Size = New System.Drawing.Size(175, 22)
        Me.tsmiStopCapture.Text = "Stop Capture"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(172, 6)
        '
        'tsmiClearWindow
        '
        Me.tsmiClearWindow.Name = "tsmiClearWindow"
        Me.tsmiClearWindow.Size = New System.Drawing.Size(175, 22)
        Me.tsmiClearWindow.Text = "Clear Window"
        '
        'tlpReview
        '
        Me.tlpReview.ColumnCount = 1
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpReview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpReview.Controls.Add(Me.TextBox1, 0, 0)
        Me.tlpReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpReview.Location = New System.Drawing.Point(0, 24)
        Me.tlpReview.Name = "tlpReview"
        Me.tlpReview.RowCount = 1
        Me.tlpReview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpReview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 430.0!))
        Me.tlpReview.Size = New System.Drawing.Size(603, 430)
        Me.tlpReview.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(597, 424)
        Me.TextBox1.TabIndex = 6
        '
        'ssReview
        '
        Me.ssReview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslSN})
        Me.ssReview.Location = New System.Drawing.Point(0, 454)
        Me.ssReview.Name = "ssReview"
        Me.ssReview.Size = New System.Drawing.Size(603, 24)
        Me.ssReview.TabIndex = 5
        Me.ssReview.Text = "StatusStrip1"
        '
        'tsslSN
        '
        Me.tsslSN.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslSN.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tsslSN.Name = "tsslSN"
        Me.tsslSN.Size = New System.Drawing.Size(26, 19)
        Me.tsslSN.Text = "SN"
        '
        'MSTerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 478)
        Me.Controls.Add(Me.tlpReview)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ssReview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MSTerminal"
        Me.Text = "Mini-Seis Command Terminal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tlpReview.ResumeLayout(False)
        Me.tlpReview.PerformLayout()
        Me.ssReview.ResumeLayout(False)
        Me.ssReview.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiActions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClearMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiGetTimeLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClearTimeLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiReportingOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiForceReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiResetSeismograph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCalLabFunctions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLabCodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdateCalDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpReview As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ssReview As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslSN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents tsmiCommandPrompt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCaptureKeystrokes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStopCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReportingOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIncrementCounter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiResetCounter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiComments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClearWindow As System.Windows.Forms.ToolStripMenuItem
End Class
