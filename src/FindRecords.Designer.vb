<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindRecords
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindRecords))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.LabelSN = New System.Windows.Forms.Label()
        Me.tbSN = New System.Windows.Forms.TextBox()
        Me.tbFileName = New System.Windows.Forms.TextBox()
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.tbHeading = New System.Windows.Forms.TextBox()
        Me.LabelHeading = New System.Windows.Forms.Label()
        Me.tbComments = New System.Windows.Forms.TextBox()
        Me.LabelComments = New System.Windows.Forms.Label()
        Me.LabelDate = New System.Windows.Forms.Label()
        Me.rbDateFrom = New System.Windows.Forms.RadioButton()
        Me.rbDateAll = New System.Windows.Forms.RadioButton()
        Me.PanelDateRange = New System.Windows.Forms.Panel()
        Me.dtpDateTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTimeRange = New System.Windows.Forms.Panel()
        Me.dtpTimeTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbTimeFrom = New System.Windows.Forms.RadioButton()
        Me.rbTimeAll = New System.Windows.Forms.RadioButton()
        Me.LabelTimeRange = New System.Windows.Forms.Label()
        Me.PanelSeismicRange = New System.Windows.Forms.Panel()
        Me.ntbSeismicTo = New NumericTextBox()
        Me.ntbSeismicFrom = New NumericTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbSeismicFrom = New System.Windows.Forms.RadioButton()
        Me.rbSeismicAll = New System.Windows.Forms.RadioButton()
        Me.LabelSeismicRange = New System.Windows.Forms.Label()
        Me.PanelAcousticRange = New System.Windows.Forms.Panel()
        Me.ntbAcousticTo = New NumericTextBox()
        Me.ntbAcousticFrom = New NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbAcousticFrom = New System.Windows.Forms.RadioButton()
        Me.rbAcousticAll = New System.Windows.Forms.RadioButton()
        Me.LabelAcousticRange = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbWaveform = New System.Windows.Forms.CheckBox()
        Me.cbBargraph = New System.Windows.Forms.CheckBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tbResults = New System.Windows.Forms.TextBox()
        Me.cbIncludeSubdirectories = New System.Windows.Forms.CheckBox()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbMaxRecords = New NumericTextBox()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cbHistogram = New System.Windows.Forms.CheckBox()
        Me.cbOmitSelfTest = New System.Windows.Forms.CheckBox()
        Me.PanelDateRange.SuspendLayout()
        Me.PanelTimeRange.SuspendLayout()
        Me.PanelSeismicRange.SuspendLayout()
        Me.PanelAcousticRange.SuspendLayout()
        Me.tlp1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'tbFolder
        '
        resources.ApplyResources(Me.tbFolder, "tbFolder")
        Me.tbFolder.Name = "tbFolder"
        Me.tbFolder.ReadOnly = True
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'LabelSN
        '
        resources.ApplyResources(Me.LabelSN, "LabelSN")
        Me.LabelSN.Name = "LabelSN"
        '
        'tbSN
        '
        resources.ApplyResources(Me.tbSN, "tbSN")
        Me.tbSN.Name = "tbSN"
        '
        'tbFileName
        '
        resources.ApplyResources(Me.tbFileName, "tbFileName")
        Me.tbFileName.Name = "tbFileName"
        '
        'LabelFileName
        '
        resources.ApplyResources(Me.LabelFileName, "LabelFileName")
        Me.LabelFileName.Name = "LabelFileName"
        '
        'tbHeading
        '
        resources.ApplyResources(Me.tbHeading, "tbHeading")
        Me.tbHeading.Name = "tbHeading"
        '
        'LabelHeading
        '
        resources.ApplyResources(Me.LabelHeading, "LabelHeading")
        Me.LabelHeading.Name = "LabelHeading"
        '
        'tbComments
        '
        resources.ApplyResources(Me.tbComments, "tbComments")
        Me.tbComments.Name = "tbComments"
        '
        'LabelComments
        '
        resources.ApplyResources(Me.LabelComments, "LabelComments")
        Me.LabelComments.Name = "LabelComments"
        '
        'LabelDate
        '
        resources.ApplyResources(Me.LabelDate, "LabelDate")
        Me.LabelDate.Name = "LabelDate"
        '
        'rbDateFrom
        '
        resources.ApplyResources(Me.rbDateFrom, "rbDateFrom")
        Me.rbDateFrom.Name = "rbDateFrom"
        Me.rbDateFrom.UseVisualStyleBackColor = True
        '
        'rbDateAll
        '
        resources.ApplyResources(Me.rbDateAll, "rbDateAll")
        Me.rbDateAll.Checked = True
        Me.rbDateAll.Name = "rbDateAll"
        Me.rbDateAll.TabStop = True
        Me.rbDateAll.UseVisualStyleBackColor = True
        '
        'PanelDateRange
        '
        Me.PanelDateRange.Controls.Add(Me.dtpDateTo)
        Me.PanelDateRange.Controls.Add(Me.dtpDateFrom)
        Me.PanelDateRange.Controls.Add(Me.Label1)
        Me.PanelDateRange.Controls.Add(Me.rbDateFrom)
        Me.PanelDateRange.Controls.Add(Me.rbDateAll)
        resources.ApplyResources(Me.PanelDateRange, "PanelDateRange")
        Me.PanelDateRange.Name = "PanelDateRange"
        '
        'dtpDateTo
        '
        resources.ApplyResources(Me.dtpDateTo, "dtpDateTo")
        Me.dtpDateTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateTo.Name = "dtpDateTo"
        '
        'dtpDateFrom
        '
        resources.ApplyResources(Me.dtpDateFrom, "dtpDateFrom")
        Me.dtpDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateFrom.Name = "dtpDateFrom"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PanelTimeRange
        '
        Me.PanelTimeRange.Controls.Add(Me.dtpTimeTo)
        Me.PanelTimeRange.Controls.Add(Me.dtpTimeFrom)
        Me.PanelTimeRange.Controls.Add(Me.Label2)
        Me.PanelTimeRange.Controls.Add(Me.rbTimeFrom)
        Me.PanelTimeRange.Controls.Add(Me.rbTimeAll)
        resources.ApplyResources(Me.PanelTimeRange, "PanelTimeRange")
        Me.PanelTimeRange.Name = "PanelTimeRange"
        '
        'dtpTimeTo
        '
        resources.ApplyResources(Me.dtpTimeTo, "dtpTimeTo")
        Me.dtpTimeTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTimeTo.Name = "dtpTimeTo"
        Me.dtpTimeTo.ShowUpDown = True
        '
        'dtpTimeFrom
        '
        resources.ApplyResources(Me.dtpTimeFrom, "dtpTimeFrom")
        Me.dtpTimeFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTimeFrom.Name = "dtpTimeFrom"
        Me.dtpTimeFrom.ShowUpDown = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'rbTimeFrom
        '
        resources.ApplyResources(Me.rbTimeFrom, "rbTimeFrom")
        Me.rbTimeFrom.Name = "rbTimeFrom"
        Me.rbTimeFrom.UseVisualStyleBackColor = True
        '
        'rbTimeAll
        '
        resources.ApplyResources(Me.rbTimeAll, "rbTimeAll")
        Me.rbTimeAll.Checked = True
        Me.rbTimeAll.Name = "rbTimeAll"
        Me.rbTimeAll.TabStop = True
        Me.rbTimeAll.UseVisualStyleBackColor = True
        '
        'LabelTimeRange
        '
        resources.ApplyResources(Me.LabelTimeRange, "LabelTimeRange")
        Me.LabelTimeRange.Name = "LabelTimeRange"
        '
        'PanelSeismicRange
        '
        Me.PanelSeismicRange.Controls.Add(Me.ntbSeismicTo)
        Me.PanelSeismicRange.Controls.Add(Me.ntbSeismicFrom)
        Me.PanelSeismicRange.Controls.Add(Me.Label3)
        Me.PanelSeismicRange.Controls.Add(Me.rbSeismicFrom)
        Me.PanelSeismicRange.Controls.Add(Me.rbSeismicAll)
        resources.ApplyResources(Me.PanelSeismicRange, "PanelSeismicRange")
        Me.PanelSeismicRange.Name = "PanelSeismicRange"
        '
        'ntbSeismicTo
        '
        Me.ntbSeismicTo.AllowSpace = False
        resources.ApplyResources(Me.ntbSeismicTo, "ntbSeismicTo")
        Me.ntbSeismicTo.Name = "ntbSeismicTo"
        '
        'ntbSeismicFrom
        '
        Me.ntbSeismicFrom.AllowSpace = False
        resources.ApplyResources(Me.ntbSeismicFrom, "ntbSeismicFrom")
        Me.ntbSeismicFrom.Name = "ntbSeismicFrom"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'rbSeismicFrom
        '
        resources.ApplyResources(Me.rbSeismicFrom, "rbSeismicFrom")
        Me.rbSeismicFrom.Name = "rbSeismicFrom"
        Me.rbSeismicFrom.UseVisualStyleBackColor = True
        '
        'rbSeismicAll
        '
        resources.ApplyResources(Me.rbSeismicAll, "rbSeismicAll")
        Me.rbSeismicAll.Checked = True
        Me.rbSeismicAll.Name = "rbSeismicAll"
        Me.rbSeismicAll.TabStop = True
        Me.rbSeismicAll.UseVisualStyleBackColor = True
        '
        'LabelSeismicRange
        '
        resources.ApplyResources(Me.LabelSeismicRange, "LabelSeismicRange")
        Me.LabelSeismicRange.Name = "LabelSeismicRange"
        '
        'PanelAcousticRange
        '
        Me.PanelAcousticRange.Controls.Add(Me.ntbAcousticTo)
        Me.PanelAcousticRange.Controls.Add(Me.ntbAcousticFrom)
        Me.PanelAcousticRange.Controls.Add(Me.Label4)
        Me.PanelAcousticRange.Controls.Add(Me.rbAcousticFrom)
        Me.PanelAcousticRange.Controls.Add(Me.rbAcousticAll)
        resources.ApplyResources(Me.PanelAcousticRange, "PanelAcousticRange")
        Me.PanelAcousticRange.Name = "PanelAcousticRange"
        '
        'ntbAcousticTo
        '
        Me.ntbAcousticTo.AllowSpace = False
        resources.ApplyResources(Me.ntbAcousticTo, "ntbAcousticTo")
        Me.ntbAcousticTo.Name = "ntbAcousticTo"
        '
        'ntbAcousticFrom
        '
        Me.ntbAcousticFrom.AllowSpace = False
        resources.ApplyResources(Me.ntbAcousticFrom, "ntbAcousticFrom")
        Me.ntbAcousticFrom.Name = "ntbAcousticFrom"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'rbAcousticFrom
        '
        resources.ApplyResources(Me.rbAcousticFrom, "rbAcousticFrom")
        Me.rbAcousticFrom.Name = "rbAcousticFrom"
        Me.rbAcousticFrom.UseVisualStyleBackColor = True
        '
        'rbAcousticAll
        '
        resources.ApplyResources(Me.rbAcousticAll, "rbAcousticAll")
        Me.rbAcousticAll.Checked = True
        Me.rbAcousticAll.Name = "rbAcousticAll"
        Me.rbAcousticAll.TabStop = True
        Me.rbAcousticAll.UseVisualStyleBackColor = True
        '
        'LabelAcousticRange
        '
        resources.ApplyResources(Me.LabelAcousticRange, "LabelAcousticRange")
        Me.LabelAcousticRange.Name = "LabelAcousticRange"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cbWaveform
        '
        resources.ApplyResources(Me.cbWaveform, "cbWaveform")
        Me.cbWaveform.Checked = True
        Me.cbWaveform.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWaveform.Name = "cbWaveform"
        Me.cbWaveform.UseVisualStyleBackColor = True
        '
        'cbBargraph
        '
        resources.ApplyResources(Me.cbBargraph, "cbBargraph")
        Me.cbBargraph.Name = "cbBargraph"
        Me.cbBargraph.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cbIncludeSubdirectories
        '
        resources.ApplyResources(Me.cbIncludeSubdirectories, "cbIncludeSubdirectories")
        Me.cbIncludeSubdirectories.Checked = True
        Me.cbIncludeSubdirectories.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIncludeSubdirectories.Name = "cbIncludeSubdirectories"
        Me.cbIncludeSubdirectories.UseVisualStyleBackColor = True
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.Label6, 0, 0)
        Me.tlp1.Controls.Add(Me.cbIncludeSubdirectories, 1, 1)
        Me.tlp1.Controls.Add(Me.tbFolder, 1, 0)
        Me.tlp1.Controls.Add(Me.btnBrowse, 2, 0)
        Me.tlp1.Controls.Add(Me.Label5, 0, 2)
        Me.tlp1.Controls.Add(Me.ntbMaxRecords, 1, 2)
        Me.tlp1.Name = "tlp1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'ntbMaxRecords
        '
        Me.ntbMaxRecords.AllowSpace = False
        resources.ApplyResources(Me.ntbMaxRecords, "ntbMaxRecords")
        Me.ntbMaxRecords.Name = "ntbMaxRecords"
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.Panel4, 1, 0)
        Me.tlp2.Controls.Add(Me.Label7, 0, 0)
        Me.tlp2.Controls.Add(Me.LabelSN, 0, 1)
        Me.tlp2.Controls.Add(Me.tbSN, 1, 1)
        Me.tlp2.Controls.Add(Me.LabelFileName, 0, 2)
        Me.tlp2.Controls.Add(Me.PanelAcousticRange, 1, 8)
        Me.tlp2.Controls.Add(Me.PanelTimeRange, 1, 6)
        Me.tlp2.Controls.Add(Me.LabelAcousticRange, 0, 8)
        Me.tlp2.Controls.Add(Me.tbFileName, 1, 2)
        Me.tlp2.Controls.Add(Me.PanelSeismicRange, 1, 7)
        Me.tlp2.Controls.Add(Me.LabelHeading, 0, 3)
        Me.tlp2.Controls.Add(Me.LabelSeismicRange, 0, 7)
        Me.tlp2.Controls.Add(Me.tbHeading, 1, 3)
        Me.tlp2.Controls.Add(Me.LabelComments, 0, 4)
        Me.tlp2.Controls.Add(Me.tbComments, 1, 4)
        Me.tlp2.Controls.Add(Me.LabelTimeRange, 0, 6)
        Me.tlp2.Controls.Add(Me.LabelDate, 0, 5)
        Me.tlp2.Controls.Add(Me.PanelDateRange, 1, 5)
        Me.tlp2.Controls.Add(Me.tbResults, 0, 10)
        Me.tlp2.SetColumnSpan(Me.tbResults, 2)
        Me.tlp2.Controls.Add(Me.cbOmitSelfTest, 0, 9)
        Me.tlp2.Name = "tlp2"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.cbHistogram)
        Me.Panel4.Controls.Add(Me.cbWaveform)
        Me.Panel4.Controls.Add(Me.cbBargraph)
        Me.Panel4.Name = "Panel4"
        '
        'cbHistogram
        '
        resources.ApplyResources(Me.cbHistogram, "cbHistogram")
        Me.cbHistogram.Name = "cbHistogram"
        Me.cbHistogram.UseVisualStyleBackColor = True
        '
        'cbOmitSelfTest
        '
        resources.ApplyResources(Me.cbOmitSelfTest, "cbOmitSelfTest")
        Me.cbOmitSelfTest.Checked = True
        Me.cbOmitSelfTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOmitSelfTest.Name = "cbOmitSelfTest"
        Me.cbOmitSelfTest.UseVisualStyleBackColor = True
        '
        'tbResults
        '
        resources.ApplyResources(Me.tbResults, "tbResults")
        Me.tbResults.Name = "tbResults"
        '
        'FindRecords
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.tlp2)
        Me.Controls.Add(Me.tlp1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FindRecords"
        Me.PanelDateRange.ResumeLayout(False)
        Me.PanelDateRange.PerformLayout()
        Me.PanelTimeRange.ResumeLayout(False)
        Me.PanelTimeRange.PerformLayout()
        Me.PanelSeismicRange.ResumeLayout(False)
        Me.PanelSeismicRange.PerformLayout()
        Me.PanelAcousticRange.ResumeLayout(False)
        Me.PanelAcousticRange.PerformLayout()
        Me.tlp1.ResumeLayout(False)
        Me.tlp1.PerformLayout()
        Me.tlp2.ResumeLayout(False)
        Me.tlp2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelSN As System.Windows.Forms.Label
    Friend WithEvents tbSN As System.Windows.Forms.TextBox
    Friend WithEvents tbFileName As System.Windows.Forms.TextBox
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents tbHeading As System.Windows.Forms.TextBox
    Friend WithEvents LabelHeading As System.Windows.Forms.Label
    Friend WithEvents tbComments As System.Windows.Forms.TextBox
    Friend WithEvents LabelComments As System.Windows.Forms.Label
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents rbDateFrom As System.Windows.Forms.RadioButton
    Friend WithEvents rbDateAll As System.Windows.Forms.RadioButton
    Friend WithEvents PanelDateRange As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbTimeFrom As System.Windows.Forms.RadioButton
    Friend WithEvents rbTimeAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelTimeRange As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbSeismicFrom As System.Windows.Forms.RadioButton
    Friend WithEvents rbSeismicAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelSeismicRange As System.Windows.Forms.Label
    Friend WithEvents PanelAcousticRange As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbAcousticFrom As System.Windows.Forms.RadioButton
    Friend WithEvents rbAcousticAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAcousticRange As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbWaveform As System.Windows.Forms.CheckBox
    Friend WithEvents cbBargraph As System.Windows.Forms.CheckBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tbResults As System.Windows.Forms.TextBox
    Friend WithEvents cbIncludeSubdirectories As System.Windows.Forms.CheckBox
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents ntbMaxRecords As NumericTextBox
    Friend WithEvents dtpDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents ntbSeismicTo As NumericTextBox
    Friend WithEvents ntbSeismicFrom As NumericTextBox
    Friend WithEvents ntbAcousticTo As NumericTextBox
    Friend WithEvents ntbAcousticFrom As NumericTextBox
    Friend WithEvents cbOmitSelfTest As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTimeRange As System.Windows.Forms.Panel
    Friend WithEvents PanelSeismicRange As System.Windows.Forms.Panel
    Friend WithEvents dtpTimeTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
