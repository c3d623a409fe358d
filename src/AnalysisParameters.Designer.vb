<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisParameters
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpFFT = New System.Windows.Forms.TabPage()
        Me.tlpFFT = New System.Windows.Forms.TableLayoutPanel()
        Me.cbHL = New System.Windows.Forms.CheckBox()
        Me.ntbSFFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbSFFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbPowerSpectrum = New System.Windows.Forms.CheckBox()
        Me.ntbAFFTStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbAFFTEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ntbFFTaScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ntbFFTsScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ntbPivot = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tpCurves = New System.Windows.Forms.TabPage()
        Me.tlpCurves = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ntbCurvesStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbCurvesEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tpDisplacement = New System.Windows.Forms.TabPage()
        Me.tlpDisplacement = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ntbDisplacementFilter = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbDisplacementScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tpAcceleration = New System.Windows.Forms.TabPage()
        Me.tlpAcceleration = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ntbAccelerationScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpCompare = New System.Windows.Forms.TabPage()
        Me.tlpCompare = New System.Windows.Forms.TableLayoutPanel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ntbCompareAcousticScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ntbCompareSeismicScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pbVSColor = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pbTransverseColor = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.pbVerticalColor = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pbRadialColor = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pbAcousticColor = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ntbCompareOffset = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.tpResponseSpectra = New System.Windows.Forms.TabPage()
        Me.tlpResponseSpectra = New System.Windows.Forms.TableLayoutPanel()
        Me.ntbPVRSEnd = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbPVRSStart = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ntbPVRSDamping = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tpResponseWaveform = New System.Windows.Forms.TabPage()
        Me.tlpResponseWaveform = New System.Windows.Forms.TableLayoutPanel()
        Me.ntbPVRSScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbPVRSWaveformFrequency = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ntbPVRSWaveformDamping = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tpPonderation = New System.Windows.Forms.TabPage()
        Me.tlpPonderation = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ntbPonderationScale = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.tpHistogram = New System.Windows.Forms.TabPage()
        Me.ntbHstMinPeakAir = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.ntbHstMinPeakSeis = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblHstAirUnits = New System.Windows.Forms.Label()
        Me.lblHstSeisUnits = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudHstPeaks = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbHITimeMarks = New System.Windows.Forms.ListBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tpFFT.SuspendLayout()
        Me.tlpFFT.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpCurves.SuspendLayout()
        Me.tlpCurves.SuspendLayout()
        Me.tpDisplacement.SuspendLayout()
        Me.tlpDisplacement.SuspendLayout()
        Me.tpAcceleration.SuspendLayout()
        Me.tlpAcceleration.SuspendLayout()
        Me.tpCompare.SuspendLayout()
        Me.tlpCompare.SuspendLayout()
        CType(Me.pbVSColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTransverseColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVerticalColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRadialColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAcousticColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpResponseSpectra.SuspendLayout()
        Me.tlpResponseSpectra.SuspendLayout()
        Me.tpResponseWaveform.SuspendLayout()
        Me.tlpResponseWaveform.SuspendLayout()
        Me.tpPonderation.SuspendLayout()
        Me.tlpPonderation.SuspendLayout()
        Me.tpHistogram.SuspendLayout()
        CType(Me.nudHstPeaks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(116, 280)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(200, 280)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpFFT)
        Me.TabControl1.Controls.Add(Me.tpCurves)
        Me.TabControl1.Controls.Add(Me.tpDisplacement)
        Me.TabControl1.Controls.Add(Me.tpAcceleration)
        Me.TabControl1.Controls.Add(Me.tpCompare)
        Me.TabControl1.Controls.Add(Me.tpResponseSpectra)
        Me.TabControl1.Controls.Add(Me.tpResponseWaveform)
        Me.TabControl1.Controls.Add(Me.tpPonderation)
        Me.TabControl1.Controls.Add(Me.tpHistogram)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(279, 268)
        Me.TabControl1.TabIndex = 1
        '
        'tpFFT
        '
        Me.tpFFT.Controls.Add(Me.tlpFFT)
        Me.tpFFT.Location = New System.Drawing.Point(4, 22)
        Me.tpFFT.Name = "tpFFT"
        Me.tpFFT.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFFT.Size = New System.Drawing.Size(271, 242)
        Me.tpFFT.TabIndex = 0
        Me.tpFFT.Text = "FFT"
        Me.tpFFT.UseVisualStyleBackColor = True
        '
        'tlpFFT
        '
        Me.tlpFFT.ColumnCount = 2
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpFFT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFFT.Controls.Add(Me.cbHL, 0, 7)
        Me.tlpFFT.Controls.Add(Me.ntbSFFTEnd, 1, 3)
        Me.tlpFFT.Controls.Add(Me.ntbSFFTStart, 1, 2)
        Me.tlpFFT.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFFT.Controls.Add(Me.cbPowerSpectrum, 0, 4)
        Me.tlpFFT.Controls.Add(Me.ntbAFFTStart, 1, 0)
        Me.tlpFFT.Controls.Add(Me.ntbAFFTEnd, 1, 1)
        Me.tlpFFT.Controls.Add(Me.Label2, 0, 1)
        Me.tlpFFT.Controls.Add(Me.Label3, 0, 5)
        Me.tlpFFT.Controls.Add(Me.ntbFFTaScale, 1, 5)
        Me.tlpFFT.Controls.Add(Me.Label4, 0, 6)
        Me.tlpFFT.Controls.Add(Me.ntbFFTsScale, 1, 6)
        Me.tlpFFT.Controls.Add(Me.Label7, 0, 2)
        Me.tlpFFT.Controls.Add(Me.Label8, 0, 3)
        Me.tlpFFT.Controls.Add(Me.Panel1, 1, 7)
        Me.tlpFFT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFFT.Location = New System.Drawing.Point(3, 3)
        Me.tlpFFT.Name = "tlpFFT"
        Me.tlpFFT.RowCount = 8
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.49953!))
        Me.tlpFFT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.50328!))
        Me.tlpFFT.Size = New System.Drawing.Size(265, 236)
        Me.tlpFFT.TabIndex = 5
        '
        'cbHL
        '
        Me.cbHL.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbHL.AutoSize = True
        Me.cbHL.Location = New System.Drawing.Point(3, 211)
        Me.cbHL.Name = "cbHL"
        Me.cbHL.Size = New System.Drawing.Size(114, 17)
        Me.cbHL.TabIndex = 12
        Me.cbHL.Text = "Show High/Low %"
        Me.cbHL.UseVisualStyleBackColor = True
        '
        'ntbSFFTEnd
        '
        Me.ntbSFFTEnd.AllowSpace = False
        Me.ntbSFFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbSFFTEnd.Location = New System.Drawing.Point(149, 91)
        Me.ntbSFFTEnd.Name = "ntbSFFTEnd"
        Me.ntbSFFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbSFFTEnd.TabIndex = 7
        Me.ntbSFFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbSFFTStart
        '
        Me.ntbSFFTStart.AllowSpace = False
        Me.ntbSFFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbSFFTStart.Location = New System.Drawing.Point(149, 62)
        Me.ntbSFFTStart.Name = "ntbSFFTStart"
        Me.ntbSFFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbSFFTStart.TabIndex = 5
        Me.ntbSFFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Starting Acoustic Frequency"
        '
        'cbPowerSpectrum
        '
        Me.cbPowerSpectrum.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbPowerSpectrum.AutoSize = True
        Me.cbPowerSpectrum.Location = New System.Drawing.Point(3, 122)
        Me.cbPowerSpectrum.Name = "cbPowerSpectrum"
        Me.cbPowerSpectrum.Size = New System.Drawing.Size(104, 17)
        Me.cbPowerSpectrum.TabIndex = 8
        Me.cbPowerSpectrum.Text = "Power Spectrum"
        Me.cbPowerSpectrum.UseVisualStyleBackColor = True
        '
        'ntbAFFTStart
        '
        Me.ntbAFFTStart.AllowSpace = False
        Me.ntbAFFTStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbAFFTStart.Location = New System.Drawing.Point(149, 4)
        Me.ntbAFFTStart.Name = "ntbAFFTStart"
        Me.ntbAFFTStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbAFFTStart.TabIndex = 1
        Me.ntbAFFTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbAFFTEnd
        '
        Me.ntbAFFTEnd.AllowSpace = False
        Me.ntbAFFTEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbAFFTEnd.Location = New System.Drawing.Point(149, 33)
        Me.ntbAFFTEnd.Name = "ntbAFFTEnd"
        Me.ntbAFFTEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbAFFTEnd.TabIndex = 3
        Me.ntbAFFTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ending Acoustic Frequency"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Acoustic FFT Scale"
        '
        'ntbFFTaScale
        '
        Me.ntbFFTaScale.AllowSpace = False
        Me.ntbFFTaScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbFFTaScale.Location = New System.Drawing.Point(149, 149)
        Me.ntbFFTaScale.Name = "ntbFFTaScale"
        Me.ntbFFTaScale.Size = New System.Drawing.Size(37, 20)
        Me.ntbFFTaScale.TabIndex = 9
        Me.ntbFFTaScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Seismic FFT Scale"
        '
        'ntbFFTsScale
        '
        Me.ntbFFTsScale.AllowSpace = False
        Me.ntbFFTsScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbFFTsScale.Location = New System.Drawing.Point(149, 178)
        Me.ntbFFTsScale.Name = "ntbFFTsScale"
        Me.ntbFFTsScale.Size = New System.Drawing.Size(37, 20)
        Me.ntbFFTsScale.TabIndex = 10
        Me.ntbFFTsScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Starting Seismic Frequency"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Ending Seismic Frequency"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ntbPivot)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Location = New System.Drawing.Point(149, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(113, 27)
        Me.Panel1.TabIndex = 13
        '
        'ntbPivot
        '
        Me.ntbPivot.AllowSpace = False
        Me.ntbPivot.Location = New System.Drawing.Point(62, 3)
        Me.ntbPivot.Name = "ntbPivot"
        Me.ntbPivot.Size = New System.Drawing.Size(25, 20)
        Me.ntbPivot.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Pivot (Hz)"
        '
        'tpCurves
        '
        Me.tpCurves.Controls.Add(Me.tlpCurves)
        Me.tpCurves.Location = New System.Drawing.Point(4, 22)
        Me.tpCurves.Name = "tpCurves"
        Me.tpCurves.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCurves.Size = New System.Drawing.Size(271, 242)
        Me.tpCurves.TabIndex = 1
        Me.tpCurves.Text = "Curves"
        Me.tpCurves.UseVisualStyleBackColor = True
        '
        'tlpCurves
        '
        Me.tlpCurves.ColumnCount = 2
        Me.tlpCurves.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCurves.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCurves.Controls.Add(Me.Label5, 0, 0)
        Me.tlpCurves.Controls.Add(Me.ntbCurvesStart, 1, 0)
        Me.tlpCurves.Controls.Add(Me.ntbCurvesEnd, 1, 1)
        Me.tlpCurves.Controls.Add(Me.Label6, 0, 1)
        Me.tlpCurves.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCurves.Location = New System.Drawing.Point(3, 3)
        Me.tlpCurves.Name = "tlpCurves"
        Me.tlpCurves.RowCount = 7
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpCurves.Size = New System.Drawing.Size(265, 236)
        Me.tlpCurves.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Starting Frequency"
        '
        'ntbCurvesStart
        '
        Me.ntbCurvesStart.AllowSpace = False
        Me.ntbCurvesStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbCurvesStart.Location = New System.Drawing.Point(105, 6)
        Me.ntbCurvesStart.Name = "ntbCurvesStart"
        Me.ntbCurvesStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbCurvesStart.TabIndex = 1
        Me.ntbCurvesStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbCurvesEnd
        '
        Me.ntbCurvesEnd.AllowSpace = False
        Me.ntbCurvesEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbCurvesEnd.Location = New System.Drawing.Point(105, 39)
        Me.ntbCurvesEnd.Name = "ntbCurvesEnd"
        Me.ntbCurvesEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbCurvesEnd.TabIndex = 3
        Me.ntbCurvesEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Ending Frequency"
        '
        'tpDisplacement
        '
        Me.tpDisplacement.Controls.Add(Me.tlpDisplacement)
        Me.tpDisplacement.Location = New System.Drawing.Point(4, 22)
        Me.tpDisplacement.Name = "tpDisplacement"
        Me.tpDisplacement.Size = New System.Drawing.Size(271, 242)
        Me.tpDisplacement.TabIndex = 3
        Me.tpDisplacement.Text = "Displacement"
        Me.tpDisplacement.UseVisualStyleBackColor = True
        '
        'tlpDisplacement
        '
        Me.tlpDisplacement.ColumnCount = 2
        Me.tlpDisplacement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDisplacement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDisplacement.Controls.Add(Me.Label9, 0, 0)
        Me.tlpDisplacement.Controls.Add(Me.ntbDisplacementFilter, 1, 0)
        Me.tlpDisplacement.Controls.Add(Me.ntbDisplacementScale, 1, 1)
        Me.tlpDisplacement.Controls.Add(Me.Label10, 0, 1)
        Me.tlpDisplacement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDisplacement.Location = New System.Drawing.Point(0, 0)
        Me.tlpDisplacement.Name = "tlpDisplacement"
        Me.tlpDisplacement.RowCount = 7
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpDisplacement.Size = New System.Drawing.Size(271, 242)
        Me.tlpDisplacement.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "High Pass Frequency"
        '
        'ntbDisplacementFilter
        '
        Me.ntbDisplacementFilter.AllowSpace = False
        Me.ntbDisplacementFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDisplacementFilter.Location = New System.Drawing.Point(117, 7)
        Me.ntbDisplacementFilter.Name = "ntbDisplacementFilter"
        Me.ntbDisplacementFilter.Size = New System.Drawing.Size(37, 20)
        Me.ntbDisplacementFilter.TabIndex = 1
        Me.ntbDisplacementFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbDisplacementScale
        '
        Me.ntbDisplacementScale.AllowSpace = False
        Me.ntbDisplacementScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDisplacementScale.Location = New System.Drawing.Point(117, 41)
        Me.ntbDisplacementScale.Name = "ntbDisplacementScale"
        Me.ntbDisplacementScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbDisplacementScale.TabIndex = 3
        Me.ntbDisplacementScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Scale"
        '
        'tpAcceleration
        '
        Me.tpAcceleration.Controls.Add(Me.tlpAcceleration)
        Me.tpAcceleration.Location = New System.Drawing.Point(4, 22)
        Me.tpAcceleration.Name = "tpAcceleration"
        Me.tpAcceleration.Size = New System.Drawing.Size(271, 242)
        Me.tpAcceleration.TabIndex = 4
        Me.tpAcceleration.Text = "Acceleration"
        Me.tpAcceleration.UseVisualStyleBackColor = True
        '
        'tlpAcceleration
        '
        Me.tlpAcceleration.ColumnCount = 2
        Me.tlpAcceleration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAcceleration.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAcceleration.Controls.Add(Me.Label12, 0, 0)
        Me.tlpAcceleration.Controls.Add(Me.ntbAccelerationScale, 1, 0)
        Me.tlpAcceleration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAcceleration.Location = New System.Drawing.Point(0, 0)
        Me.tlpAcceleration.Name = "tlpAcceleration"
        Me.tlpAcceleration.RowCount = 7
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpAcceleration.Size = New System.Drawing.Size(271, 242)
        Me.tlpAcceleration.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Scale"
        '
        'ntbAccelerationScale
        '
        Me.ntbAccelerationScale.AllowSpace = False
        Me.ntbAccelerationScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbAccelerationScale.Location = New System.Drawing.Point(43, 7)
        Me.ntbAccelerationScale.Name = "ntbAccelerationScale"
        Me.ntbAccelerationScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbAccelerationScale.TabIndex = 3
        Me.ntbAccelerationScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpCompare
        '
        Me.tpCompare.Controls.Add(Me.tlpCompare)
        Me.tpCompare.Location = New System.Drawing.Point(4, 22)
        Me.tpCompare.Name = "tpCompare"
        Me.tpCompare.Size = New System.Drawing.Size(271, 242)
        Me.tpCompare.TabIndex = 5
        Me.tpCompare.Text = "Compare"
        Me.tpCompare.UseVisualStyleBackColor = True
        '
        'tlpCompare
        '
        Me.tlpCompare.ColumnCount = 2
        Me.tlpCompare.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCompare.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCompare.Controls.Add(Me.Label27, 0, 8)
        Me.tlpCompare.Controls.Add(Me.ntbCompareAcousticScale, 1, 1)
        Me.tlpCompare.Controls.Add(Me.Label19, 0, 0)
        Me.tlpCompare.Controls.Add(Me.ntbCompareSeismicScale, 1, 0)
        Me.tlpCompare.Controls.Add(Me.Label24, 0, 6)
        Me.tlpCompare.Controls.Add(Me.pbVSColor, 1, 6)
        Me.tlpCompare.Controls.Add(Me.Label23, 0, 5)
        Me.tlpCompare.Controls.Add(Me.pbTransverseColor, 1, 5)
        Me.tlpCompare.Controls.Add(Me.Label22, 0, 4)
        Me.tlpCompare.Controls.Add(Me.pbVerticalColor, 1, 4)
        Me.tlpCompare.Controls.Add(Me.Label21, 0, 3)
        Me.tlpCompare.Controls.Add(Me.pbRadialColor, 1, 3)
        Me.tlpCompare.Controls.Add(Me.Label20, 0, 2)
        Me.tlpCompare.Controls.Add(Me.pbAcousticColor, 1, 2)
        Me.tlpCompare.Controls.Add(Me.Label25, 0, 1)
        Me.tlpCompare.Controls.Add(Me.ntbCompareOffset, 1, 7)
        Me.tlpCompare.Controls.Add(Me.Label26, 0, 7)
        Me.tlpCompare.Controls.Add(Me.ComboBox1, 1, 8)
        Me.tlpCompare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCompare.Location = New System.Drawing.Point(0, 0)
        Me.tlpCompare.Name = "tlpCompare"
        Me.tlpCompare.RowCount = 9
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11037!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11371!))
        Me.tlpCompare.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11371!))
        Me.tlpCompare.Size = New System.Drawing.Size(271, 242)
        Me.tlpCompare.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 218)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Align Peaks"
        '
        'ntbCompareAcousticScale
        '
        Me.ntbCompareAcousticScale.AllowSpace = False
        Me.ntbCompareAcousticScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbCompareAcousticScale.Location = New System.Drawing.Point(98, 29)
        Me.ntbCompareAcousticScale.Name = "ntbCompareAcousticScale"
        Me.ntbCompareAcousticScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbCompareAcousticScale.TabIndex = 15
        Me.ntbCompareAcousticScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Seismic Scale"
        '
        'ntbCompareSeismicScale
        '
        Me.ntbCompareSeismicScale.AllowSpace = False
        Me.ntbCompareSeismicScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbCompareSeismicScale.Location = New System.Drawing.Point(98, 3)
        Me.ntbCompareSeismicScale.Name = "ntbCompareSeismicScale"
        Me.ntbCompareSeismicScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbCompareSeismicScale.TabIndex = 3
        Me.ntbCompareSeismicScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 162)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Vector Sum Color"
        '
        'pbVSColor
        '
        Me.pbVSColor.Location = New System.Drawing.Point(98, 159)
        Me.pbVSColor.Name = "pbVSColor"
        Me.pbVSColor.Size = New System.Drawing.Size(100, 20)
        Me.pbVSColor.TabIndex = 10
        Me.pbVSColor.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 136)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Transverse Color"
        '
        'pbTransverseColor
        '
        Me.pbTransverseColor.Location = New System.Drawing.Point(98, 133)
        Me.pbTransverseColor.Name = "pbTransverseColor"
        Me.pbTransverseColor.Size = New System.Drawing.Size(100, 20)
        Me.pbTransverseColor.TabIndex = 9
        Me.pbTransverseColor.TabStop = False
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Vertical Color"
        '
        'pbVerticalColor
        '
        Me.pbVerticalColor.Location = New System.Drawing.Point(98, 107)
        Me.pbVerticalColor.Name = "pbVerticalColor"
        Me.pbVerticalColor.Size = New System.Drawing.Size(100, 20)
        Me.pbVerticalColor.TabIndex = 8
        Me.pbVerticalColor.TabStop = False
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Radial Color"
        '
        'pbRadialColor
        '
        Me.pbRadialColor.Location = New System.Drawing.Point(98, 81)
        Me.pbRadialColor.Name = "pbRadialColor"
        Me.pbRadialColor.Size = New System.Drawing.Size(100, 20)
        Me.pbRadialColor.TabIndex = 7
        Me.pbRadialColor.TabStop = False
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Acoustic Color"
        '
        'pbAcousticColor
        '
        Me.pbAcousticColor.Location = New System.Drawing.Point(98, 55)
        Me.pbAcousticColor.Name = "pbAcousticColor"
        Me.pbAcousticColor.Size = New System.Drawing.Size(100, 20)
        Me.pbAcousticColor.TabIndex = 5
        Me.pbAcousticColor.TabStop = False
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(78, 13)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "Acoustic Scale"
        '
        'ntbCompareOffset
        '
        Me.ntbCompareOffset.AllowSpace = False
        Me.ntbCompareOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbCompareOffset.Location = New System.Drawing.Point(98, 185)
        Me.ntbCompareOffset.Name = "ntbCompareOffset"
        Me.ntbCompareOffset.Size = New System.Drawing.Size(70, 20)
        Me.ntbCompareOffset.TabIndex = 17
        Me.ntbCompareOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 188)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Time Offset"
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"None", "Acoustic", "Radial", "Vertical", "Transverse", "Vector Sum"})
        Me.ComboBox1.Location = New System.Drawing.Point(98, 214)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'tpResponseSpectra
        '
        Me.tpResponseSpectra.Controls.Add(Me.tlpResponseSpectra)
        Me.tpResponseSpectra.Location = New System.Drawing.Point(4, 22)
        Me.tpResponseSpectra.Name = "tpResponseSpectra"
        Me.tpResponseSpectra.Size = New System.Drawing.Size(271, 242)
        Me.tpResponseSpectra.TabIndex = 7
        Me.tpResponseSpectra.Text = "Response Spectra"
        Me.tpResponseSpectra.UseVisualStyleBackColor = True
        '
        'tlpResponseSpectra
        '
        Me.tlpResponseSpectra.ColumnCount = 2
        Me.tlpResponseSpectra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpResponseSpectra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpResponseSpectra.Controls.Add(Me.ntbPVRSEnd, 1, 1)
        Me.tlpResponseSpectra.Controls.Add(Me.ntbPVRSStart, 1, 0)
        Me.tlpResponseSpectra.Controls.Add(Me.Label14, 0, 2)
        Me.tlpResponseSpectra.Controls.Add(Me.ntbPVRSDamping, 1, 2)
        Me.tlpResponseSpectra.Controls.Add(Me.Label16, 0, 0)
        Me.tlpResponseSpectra.Controls.Add(Me.Label17, 0, 1)
        Me.tlpResponseSpectra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpResponseSpectra.Location = New System.Drawing.Point(0, 0)
        Me.tlpResponseSpectra.Name = "tlpResponseSpectra"
        Me.tlpResponseSpectra.RowCount = 7
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpResponseSpectra.Size = New System.Drawing.Size(271, 242)
        Me.tlpResponseSpectra.TabIndex = 6
        '
        'ntbPVRSEnd
        '
        Me.ntbPVRSEnd.AllowSpace = False
        Me.ntbPVRSEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSEnd.Location = New System.Drawing.Point(105, 41)
        Me.ntbPVRSEnd.Name = "ntbPVRSEnd"
        Me.ntbPVRSEnd.Size = New System.Drawing.Size(37, 20)
        Me.ntbPVRSEnd.TabIndex = 7
        Me.ntbPVRSEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbPVRSStart
        '
        Me.ntbPVRSStart.AllowSpace = False
        Me.ntbPVRSStart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSStart.Location = New System.Drawing.Point(105, 7)
        Me.ntbPVRSStart.Name = "ntbPVRSStart"
        Me.ntbPVRSStart.Size = New System.Drawing.Size(37, 20)
        Me.ntbPVRSStart.TabIndex = 5
        Me.ntbPVRSStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Damping %"
        '
        'ntbPVRSDamping
        '
        Me.ntbPVRSDamping.AllowSpace = False
        Me.ntbPVRSDamping.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSDamping.Location = New System.Drawing.Point(105, 75)
        Me.ntbPVRSDamping.Name = "ntbPVRSDamping"
        Me.ntbPVRSDamping.Size = New System.Drawing.Size(37, 20)
        Me.ntbPVRSDamping.TabIndex = 9
        Me.ntbPVRSDamping.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Starting Frequency"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Ending Frequency"
        '
        'tpResponseWaveform
        '
        Me.tpResponseWaveform.Controls.Add(Me.tlpResponseWaveform)
        Me.tpResponseWaveform.Location = New System.Drawing.Point(4, 22)
        Me.tpResponseWaveform.Name = "tpResponseWaveform"
        Me.tpResponseWaveform.Size = New System.Drawing.Size(271, 242)
        Me.tpResponseWaveform.TabIndex = 8
        Me.tpResponseWaveform.Text = "Response Waveform"
        Me.tpResponseWaveform.UseVisualStyleBackColor = True
        '
        'tlpResponseWaveform
        '
        Me.tlpResponseWaveform.ColumnCount = 2
        Me.tlpResponseWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpResponseWaveform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpResponseWaveform.Controls.Add(Me.ntbPVRSScale, 1, 2)
        Me.tlpResponseWaveform.Controls.Add(Me.ntbPVRSWaveformFrequency, 1, 0)
        Me.tlpResponseWaveform.Controls.Add(Me.Label11, 0, 1)
        Me.tlpResponseWaveform.Controls.Add(Me.ntbPVRSWaveformDamping, 1, 1)
        Me.tlpResponseWaveform.Controls.Add(Me.Label13, 0, 0)
        Me.tlpResponseWaveform.Controls.Add(Me.Label15, 0, 2)
        Me.tlpResponseWaveform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpResponseWaveform.Location = New System.Drawing.Point(0, 0)
        Me.tlpResponseWaveform.Name = "tlpResponseWaveform"
        Me.tlpResponseWaveform.RowCount = 7
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2851!))
        Me.tlpResponseWaveform.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28939!))
        Me.tlpResponseWaveform.Size = New System.Drawing.Size(271, 242)
        Me.tlpResponseWaveform.TabIndex = 7
        '
        'ntbPVRSScale
        '
        Me.ntbPVRSScale.AllowSpace = False
        Me.ntbPVRSScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSScale.Location = New System.Drawing.Point(103, 75)
        Me.ntbPVRSScale.Name = "ntbPVRSScale"
        Me.ntbPVRSScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbPVRSScale.TabIndex = 11
        Me.ntbPVRSScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbPVRSWaveformFrequency
        '
        Me.ntbPVRSWaveformFrequency.AllowSpace = False
        Me.ntbPVRSWaveformFrequency.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSWaveformFrequency.Location = New System.Drawing.Point(103, 7)
        Me.ntbPVRSWaveformFrequency.Name = "ntbPVRSWaveformFrequency"
        Me.ntbPVRSWaveformFrequency.Size = New System.Drawing.Size(37, 20)
        Me.ntbPVRSWaveformFrequency.TabIndex = 5
        Me.ntbPVRSWaveformFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Damping %"
        '
        'ntbPVRSWaveformDamping
        '
        Me.ntbPVRSWaveformDamping.AllowSpace = False
        Me.ntbPVRSWaveformDamping.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPVRSWaveformDamping.Location = New System.Drawing.Point(103, 41)
        Me.ntbPVRSWaveformDamping.Name = "ntbPVRSWaveformDamping"
        Me.ntbPVRSWaveformDamping.Size = New System.Drawing.Size(37, 20)
        Me.ntbPVRSWaveformDamping.TabIndex = 9
        Me.ntbPVRSWaveformDamping.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Natural Frequency"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Scale"
        '
        'tpPonderation
        '
        Me.tpPonderation.Controls.Add(Me.tlpPonderation)
        Me.tpPonderation.Location = New System.Drawing.Point(4, 22)
        Me.tpPonderation.Name = "tpPonderation"
        Me.tpPonderation.Size = New System.Drawing.Size(271, 242)
        Me.tpPonderation.TabIndex = 9
        Me.tpPonderation.Text = "Ponderation"
        Me.tpPonderation.UseVisualStyleBackColor = True
        '
        'tlpPonderation
        '
        Me.tlpPonderation.ColumnCount = 2
        Me.tlpPonderation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpPonderation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPonderation.Controls.Add(Me.Label18, 0, 0)
        Me.tlpPonderation.Controls.Add(Me.ntbPonderationScale, 1, 0)
        Me.tlpPonderation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPonderation.Location = New System.Drawing.Point(0, 0)
        Me.tlpPonderation.Name = "tlpPonderation"
        Me.tlpPonderation.RowCount = 7
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tlpPonderation.Size = New System.Drawing.Size(271, 242)
        Me.tlpPonderation.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Scale"
        '
        'ntbPonderationScale
        '
        Me.ntbPonderationScale.AllowSpace = False
        Me.ntbPonderationScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPonderationScale.Location = New System.Drawing.Point(43, 7)
        Me.ntbPonderationScale.Name = "ntbPonderationScale"
        Me.ntbPonderationScale.Size = New System.Drawing.Size(70, 20)
        Me.ntbPonderationScale.TabIndex = 3
        Me.ntbPonderationScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpHistogram
        '
        Me.tpHistogram.Controls.Add(Me.ntbHstMinPeakAir)
        Me.tpHistogram.Controls.Add(Me.ntbHstMinPeakSeis)
        Me.tpHistogram.Controls.Add(Me.lblHstAirUnits)
        Me.tpHistogram.Controls.Add(Me.lblHstSeisUnits)
        Me.tpHistogram.Controls.Add(Me.Label31)
        Me.tpHistogram.Controls.Add(Me.Label30)
        Me.tpHistogram.Controls.Add(Me.nudHstPeaks)
        Me.tpHistogram.Controls.Add(Me.Label29)
        Me.tpHistogram.Controls.Add(Me.lbHITimeMarks)
        Me.tpHistogram.Controls.Add(Me.Label28)
        Me.tpHistogram.Location = New System.Drawing.Point(4, 22)
        Me.tpHistogram.Name = "tpHistogram"
        Me.tpHistogram.Size = New System.Drawing.Size(271, 242)
        Me.tpHistogram.TabIndex = 10
        Me.tpHistogram.Text = "Histogram"
        Me.tpHistogram.UseVisualStyleBackColor = True
        '
        'ntbHstMinPeakAir
        '
        Me.ntbHstMinPeakAir.AllowSpace = False
        Me.ntbHstMinPeakAir.Location = New System.Drawing.Point(165, 210)
        Me.ntbHstMinPeakAir.Name = "ntbHstMinPeakAir"
        Me.ntbHstMinPeakAir.Size = New System.Drawing.Size(42, 20)
        Me.ntbHstMinPeakAir.TabIndex = 50
        Me.ntbHstMinPeakAir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ntbHstMinPeakSeis
        '
        Me.ntbHstMinPeakSeis.AllowSpace = False
        Me.ntbHstMinPeakSeis.Location = New System.Drawing.Point(165, 184)
        Me.ntbHstMinPeakSeis.Name = "ntbHstMinPeakSeis"
        Me.ntbHstMinPeakSeis.Size = New System.Drawing.Size(42, 20)
        Me.ntbHstMinPeakSeis.TabIndex = 49
        Me.ntbHstMinPeakSeis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHstAirUnits
        '
        Me.lblHstAirUnits.AutoSize = True
        Me.lblHstAirUnits.Location = New System.Drawing.Point(213, 213)
        Me.lblHstAirUnits.Name = "lblHstAirUnits"
        Me.lblHstAirUnits.Size = New System.Drawing.Size(45, 13)
        Me.lblHstAirUnits.TabIndex = 48
        Me.lblHstAirUnits.Text = "Label32"
        '
        'lblHstSeisUnits
        '
        Me.lblHstSeisUnits.AutoSize = True
        Me.lblHstSeisUnits.Location = New System.Drawing.Point(213, 187)
        Me.lblHstSeisUnits.Name = "lblHstSeisUnits"
        Me.lblHstSeisUnits.Size = New System.Drawing.Size(54, 13)
        Me.lblHstSeisUnits.TabIndex = 47
        Me.lblHstSeisUnits.Text = "Seis Units"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(19, 187)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(146, 13)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "Show Amplitudes at or Above"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(149, 156)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 13)
        Me.Label30.TabIndex = 45
        Me.Label30.Text = "Samples"
        '
        'nudHstPeaks
        '
        Me.nudHstPeaks.Location = New System.Drawing.Point(109, 154)
        Me.nudHstPeaks.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudHstPeaks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHstPeaks.Name = "nudHstPeaks"
        Me.nudHstPeaks.ReadOnly = True
        Me.nudHstPeaks.Size = New System.Drawing.Size(37, 20)
        Me.nudHstPeaks.TabIndex = 44
        Me.nudHstPeaks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudHstPeaks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 156)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 13)
        Me.Label29.TabIndex = 43
        Me.Label29.Text = "Show Peak Every"
        '
        'lbHITimeMarks
        '
        Me.lbHITimeMarks.FormattingEnabled = True
        Me.lbHITimeMarks.Items.AddRange(New Object() {"Automatic", "1 Minute", "15 Minutes", "30 Minutes", "45 Minutes", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "12 Hours"})
        Me.lbHITimeMarks.Location = New System.Drawing.Point(81, 17)
        Me.lbHITimeMarks.Name = "lbHITimeMarks"
        Me.lbHITimeMarks.Size = New System.Drawing.Size(92, 121)
        Me.lbHITimeMarks.TabIndex = 42
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = "Time Marks"
        '
        'AnalysisParameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(279, 315)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnalysisParameters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Analysis Parameters"
        Me.TabControl1.ResumeLayout(False)
        Me.tpFFT.ResumeLayout(False)
        Me.tlpFFT.ResumeLayout(False)
        Me.tlpFFT.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpCurves.ResumeLayout(False)
        Me.tlpCurves.ResumeLayout(False)
        Me.tlpCurves.PerformLayout()
        Me.tpDisplacement.ResumeLayout(False)
        Me.tlpDisplacement.ResumeLayout(False)
        Me.tlpDisplacement.PerformLayout()
        Me.tpAcceleration.ResumeLayout(False)
        Me.tlpAcceleration.ResumeLayout(False)
        Me.tlpAcceleration.PerformLayout()
        Me.tpCompare.ResumeLayout(False)
        Me.tlpCompare.ResumeLayout(False)
        Me.tlpCompare.PerformLayout()
        CType(Me.pbVSColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTransverseColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVerticalColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRadialColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAcousticColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpResponseSpectra.ResumeLayout(False)
        Me.tlpResponseSpectra.ResumeLayout(False)
        Me.tlpResponseSpectra.PerformLayout()
        Me.tpResponseWaveform.ResumeLayout(False)
        Me.tlpResponseWaveform.ResumeLayout(False)
        Me.tlpResponseWaveform.PerformLayout()
        Me.tpPonderation.ResumeLayout(False)
        Me.tlpPonderation.ResumeLayout(False)
        Me.tlpPonderation.PerformLayout()
        Me.tpHistogram.ResumeLayout(False)
        Me.tpHistogram.PerformLayout()
        CType(Me.nudHstPeaks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpFFT As System.Windows.Forms.TabPage
    Friend WithEvents tpCurves As System.Windows.Forms.TabPage
    Friend WithEvents tpDisplacement As System.Windows.Forms.TabPage
    Friend WithEvents tpAcceleration As System.Windows.Forms.TabPage
    Friend WithEvents tpCompare As System.Windows.Forms.TabPage
    Friend WithEvents tpResponseSpectra As System.Windows.Forms.TabPage
    Friend WithEvents tpResponseWaveform As System.Windows.Forms.TabPage
    Friend WithEvents tpPonderation As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tlpFFT As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbPowerSpectrum As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents ntbAFFTStart As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbAFFTEnd As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbFFTaScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbFFTsScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tlpCurves As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents ntbCurvesStart As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbCurvesEnd As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents ntbSFFTStart As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents ntbSFFTEnd As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tlpDisplacement As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents ntbDisplacementFilter As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbDisplacementScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tlpAcceleration As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents ntbAccelerationScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tlpResponseSpectra As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ntbPVRSEnd As Seismograph_Data_Analysis_V13.NumericTextBox
    Public WithEvents ntbPVRSStart As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents ntbPVRSDamping As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tlpResponseWaveform As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ntbPVRSWaveformFrequency As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ntbPVRSWaveformDamping As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents ntbPVRSScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tlpPonderation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents ntbPonderationScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tlpCompare As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents pbRadialColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents ntbCompareSeismicScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pbAcousticColor As System.Windows.Forms.PictureBox
    Friend WithEvents pbVerticalColor As System.Windows.Forms.PictureBox
    Friend WithEvents pbTransverseColor As System.Windows.Forms.PictureBox
    Friend WithEvents pbVSColor As System.Windows.Forms.PictureBox
    Public WithEvents ntbCompareAcousticScale As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents ntbCompareOffset As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents tpHistogram As System.Windows.Forms.TabPage
    Friend WithEvents ntbHstMinPeakAir As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents ntbHstMinPeakSeis As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents lblHstAirUnits As System.Windows.Forms.Label
    Friend WithEvents lblHstSeisUnits As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents nudHstPeaks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lbHITimeMarks As System.Windows.Forms.ListBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cbHL As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ntbPivot As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label

End Class
