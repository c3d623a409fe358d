<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Predictions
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpVelocity = New System.Windows.Forms.TabPage()
        Me.btnVelocityCalculate = New System.Windows.Forms.Button()
        Me.tlpVelocity = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVelocityCI = New System.Windows.Forms.Label()
        Me.lblCIPPV = New System.Windows.Forms.Label()
        Me.lblVelocitySD = New System.Windows.Forms.Label()
        Me.lblSDPPV = New System.Windows.Forms.Label()
        Me.lblVelocityMean = New System.Windows.Forms.Label()
        Me.lblMeanPPV = New System.Windows.Forms.Label()
        Me.ntbPPVCharge = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblPPVCharge = New System.Windows.Forms.Label()
        Me.lblPPVDistance = New System.Windows.Forms.Label()
        Me.ntbPPVDistance = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbCharge = New System.Windows.Forms.TabPage()
        Me.btnChargeCalculate = New System.Windows.Forms.Button()
        Me.tlpCharge = New System.Windows.Forms.TableLayoutPanel()
        Me.lblChargeCI = New System.Windows.Forms.Label()
        Me.lblCICharge = New System.Windows.Forms.Label()
        Me.lblChargeSD = New System.Windows.Forms.Label()
        Me.lblSDCharge = New System.Windows.Forms.Label()
        Me.lblChargeMean = New System.Windows.Forms.Label()
        Me.lblMeanCharge = New System.Windows.Forms.Label()
        Me.ntbChargePPV = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblChargePPV = New System.Windows.Forms.Label()
        Me.lblChargeDistance = New System.Windows.Forms.Label()
        Me.ntbChargeDistance = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tpDistance = New System.Windows.Forms.TabPage()
        Me.btnDistanceCalculate = New System.Windows.Forms.Button()
        Me.tlpDistance = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDistanceCI = New System.Windows.Forms.Label()
        Me.lblCIDistance = New System.Windows.Forms.Label()
        Me.lblDistanceSD = New System.Windows.Forms.Label()
        Me.lblSDDistance = New System.Windows.Forms.Label()
        Me.lblDistanceMean = New System.Windows.Forms.Label()
        Me.lblMeanDistance = New System.Windows.Forms.Label()
        Me.ntbDistanceCharge = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.lblDistanceCharge = New System.Windows.Forms.Label()
        Me.lblDistancePPV = New System.Windows.Forms.Label()
        Me.ntbDistancePPV = New Seismograph_Data_Analysis_V13.NumericTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tpVelocity.SuspendLayout()
        Me.tlpVelocity.SuspendLayout()
        Me.tbCharge.SuspendLayout()
        Me.tlpCharge.SuspendLayout()
        Me.tpDistance.SuspendLayout()
        Me.tlpDistance.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpVelocity)
        Me.TabControl1.Controls.Add(Me.tbCharge)
        Me.TabControl1.Controls.Add(Me.tpDistance)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(507, 327)
        Me.TabControl1.TabIndex = 0
        '
        'tpVelocity
        '
        Me.tpVelocity.Controls.Add(Me.btnVelocityCalculate)
        Me.tpVelocity.Controls.Add(Me.tlpVelocity)
        Me.tpVelocity.Location = New System.Drawing.Point(4, 22)
        Me.tpVelocity.Name = "tpVelocity"
        Me.tpVelocity.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVelocity.Size = New System.Drawing.Size(499, 301)
        Me.tpVelocity.TabIndex = 0
        Me.tpVelocity.Text = "Particle Velocity"
        Me.tpVelocity.UseVisualStyleBackColor = True
        '
        'btnVelocityCalculate
        '
        Me.btnVelocityCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVelocityCalculate.Location = New System.Drawing.Point(413, 270)
        Me.btnVelocityCalculate.Name = "btnVelocityCalculate"
        Me.btnVelocityCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnVelocityCalculate.TabIndex = 1
        Me.btnVelocityCalculate.Text = "Calculate"
        Me.btnVelocityCalculate.UseVisualStyleBackColor = True
        '
        'tlpVelocity
        '
        Me.tlpVelocity.ColumnCount = 3
        Me.tlpVelocity.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVelocity.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpVelocity.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 261.0!))
        Me.tlpVelocity.Controls.Add(Me.lblVelocityCI, 1, 4)
        Me.tlpVelocity.Controls.Add(Me.lblCIPPV, 0, 4)
        Me.tlpVelocity.Controls.Add(Me.lblVelocitySD, 1, 3)
        Me.tlpVelocity.Controls.Add(Me.lblSDPPV, 0, 3)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityMean, 1, 2)
        Me.tlpVelocity.Controls.Add(Me.lblMeanPPV, 0, 2)
        Me.tlpVelocity.Controls.Add(Me.ntbPPVCharge, 1, 1)
        Me.tlpVelocity.Controls.Add(Me.lblPPVCharge, 0, 1)
        Me.tlpVelocity.Controls.Add(Me.lblPPVDistance, 0, 0)
        Me.tlpVelocity.Controls.Add(Me.ntbPPVDistance, 1, 0)
        Me.tlpVelocity.Controls.Add(Me.Label1, 2, 2)
        Me.tlpVelocity.Controls.Add(Me.Label2, 2, 3)
        Me.tlpVelocity.Controls.Add(Me.Label3, 2, 4)
        Me.tlpVelocity.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpVelocity.Location = New System.Drawing.Point(3, 3)
        Me.tlpVelocity.Name = "tlpVelocity"
        Me.tlpVelocity.RowCount = 5
        Me.tlpVelocity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpVelocity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpVelocity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpVelocity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpVelocity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpVelocity.Size = New System.Drawing.Size(493, 261)
        Me.tlpVelocity.TabIndex = 0
        '
        'lblVelocityCI
        '
        Me.lblVelocityCI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVelocityCI.AutoSize = True
        Me.lblVelocityCI.Location = New System.Drawing.Point(155, 228)
        Me.lblVelocityCI.Name = "lblVelocityCI"
        Me.lblVelocityCI.Size = New System.Drawing.Size(57, 13)
        Me.lblVelocityCI.TabIndex = 9
        Me.lblVelocityCI.Text = "Velocity CI"
        '
        'lblCIPPV
        '
        Me.lblCIPPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCIPPV.AutoSize = True
        Me.lblCIPPV.Location = New System.Drawing.Point(3, 228)
        Me.lblCIPPV.Name = "lblCIPPV"
        Me.lblCIPPV.Size = New System.Drawing.Size(146, 13)
        Me.lblCIPPV.TabIndex = 8
        Me.lblCIPPV.Text = "PPV 95% Confidence Interval"
        '
        'lblVelocitySD
        '
        Me.lblVelocitySD.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVelocitySD.AutoSize = True
        Me.lblVelocitySD.Location = New System.Drawing.Point(155, 175)
        Me.lblVelocitySD.Name = "lblVelocitySD"
        Me.lblVelocitySD.Size = New System.Drawing.Size(62, 13)
        Me.lblVelocitySD.TabIndex = 7
        Me.lblVelocitySD.Text = "Velocity SD"
        '
        'lblSDPPV
        '
        Me.lblSDPPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSDPPV.AutoSize = True
        Me.lblSDPPV.Location = New System.Drawing.Point(3, 175)
        Me.lblSDPPV.Name = "lblSDPPV"
        Me.lblSDPPV.Size = New System.Drawing.Size(122, 13)
        Me.lblSDPPV.TabIndex = 6
        Me.lblSDPPV.Text = "PPV Standard Deviation"
        '
        'lblVelocityMean
        '
        Me.lblVelocityMean.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVelocityMean.AutoSize = True
        Me.lblVelocityMean.Location = New System.Drawing.Point(155, 123)
        Me.lblVelocityMean.Name = "lblVelocityMean"
        Me.lblVelocityMean.Size = New System.Drawing.Size(74, 13)
        Me.lblVelocityMean.TabIndex = 5
        Me.lblVelocityMean.Text = "Velocity Mean"
        '
        'lblMeanPPV
        '
        Me.lblMeanPPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMeanPPV.AutoSize = True
        Me.lblMeanPPV.Location = New System.Drawing.Point(3, 123)
        Me.lblMeanPPV.Name = "lblMeanPPV"
        Me.lblMeanPPV.Size = New System.Drawing.Size(58, 13)
        Me.lblMeanPPV.TabIndex = 4
        Me.lblMeanPPV.Text = "Mean PPV"
        '
        'ntbPPVCharge
        '
        Me.ntbPPVCharge.AllowSpace = False
        Me.ntbPPVCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPPVCharge.Location = New System.Drawing.Point(155, 68)
        Me.ntbPPVCharge.Name = "ntbPPVCharge"
        Me.ntbPPVCharge.Size = New System.Drawing.Size(46, 20)
        Me.ntbPPVCharge.TabIndex = 3
        Me.ntbPPVCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPPVCharge
        '
        Me.lblPPVCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPPVCharge.AutoSize = True
        Me.lblPPVCharge.Location = New System.Drawing.Point(3, 71)
        Me.lblPPVCharge.Name = "lblPPVCharge"
        Me.lblPPVCharge.Size = New System.Drawing.Size(78, 13)
        Me.lblPPVCharge.TabIndex = 2
        Me.lblPPVCharge.Text = "Charge Weight"
        '
        'lblPPVDistance
        '
        Me.lblPPVDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPPVDistance.AutoSize = True
        Me.lblPPVDistance.Location = New System.Drawing.Point(3, 19)
        Me.lblPPVDistance.Name = "lblPPVDistance"
        Me.lblPPVDistance.Size = New System.Drawing.Size(49, 13)
        Me.lblPPVDistance.TabIndex = 0
        Me.lblPPVDistance.Text = "Distance"
        '
        'ntbPPVDistance
        '
        Me.ntbPPVDistance.AllowSpace = False
        Me.ntbPPVDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbPPVDistance.Location = New System.Drawing.Point(155, 16)
        Me.ntbPPVDistance.Name = "ntbPPVDistance"
        Me.ntbPPVDistance.Size = New System.Drawing.Size(46, 20)
        Me.ntbPPVDistance.TabIndex = 1
        Me.ntbPPVDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Location = New System.Drawing.Point(235, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 46)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "The average particle velocity value based on the supplied distance and charge weig" & _
            "ht."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.Location = New System.Drawing.Point(235, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 46)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "A particle velocity range based on one standard deviation (68%) of the data point" & _
            "s."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Location = New System.Drawing.Point(235, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 46)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "A particle velocity range based on the indicated confidence interval."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbCharge
        '
        Me.tbCharge.Controls.Add(Me.btnChargeCalculate)
        Me.tbCharge.Controls.Add(Me.tlpCharge)
        Me.tbCharge.Location = New System.Drawing.Point(4, 22)
        Me.tbCharge.Name = "tbCharge"
        Me.tbCharge.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCharge.Size = New System.Drawing.Size(499, 301)
        Me.tbCharge.TabIndex = 1
        Me.tbCharge.Text = "Charge Weight"
        Me.tbCharge.UseVisualStyleBackColor = True
        '
        'btnChargeCalculate
        '
        Me.btnChargeCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChargeCalculate.Location = New System.Drawing.Point(413, 270)
        Me.btnChargeCalculate.Name = "btnChargeCalculate"
        Me.btnChargeCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnChargeCalculate.TabIndex = 2
        Me.btnChargeCalculate.Text = "Calculate"
        Me.btnChargeCalculate.UseVisualStyleBackColor = True
        '
        'tlpCharge
        '
        Me.tlpCharge.ColumnCount = 3
        Me.tlpCharge.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCharge.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCharge.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 251.0!))
        Me.tlpCharge.Controls.Add(Me.lblChargeCI, 1, 4)
        Me.tlpCharge.Controls.Add(Me.lblCICharge, 0, 4)
        Me.tlpCharge.Controls.Add(Me.lblChargeSD, 1, 3)
        Me.tlpCharge.Controls.Add(Me.lblSDCharge, 0, 3)
        Me.tlpCharge.Controls.Add(Me.lblChargeMean, 1, 2)
        Me.tlpCharge.Controls.Add(Me.lblMeanCharge, 0, 2)
        Me.tlpCharge.Controls.Add(Me.ntbChargePPV, 1, 1)
        Me.tlpCharge.Controls.Add(Me.lblChargePPV, 0, 1)
        Me.tlpCharge.Controls.Add(Me.lblChargeDistance, 0, 0)
        Me.tlpCharge.Controls.Add(Me.ntbChargeDistance, 1, 0)
        Me.tlpCharge.Controls.Add(Me.Label4, 2, 2)
        Me.tlpCharge.Controls.Add(Me.Label5, 2, 3)
        Me.tlpCharge.Controls.Add(Me.Label6, 2, 4)
        Me.tlpCharge.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpCharge.Location = New System.Drawing.Point(3, 3)
        Me.tlpCharge.Name = "tlpCharge"
        Me.tlpCharge.RowCount = 5
        Me.tlpCharge.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCharge.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCharge.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCharge.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCharge.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCharge.Size = New System.Drawing.Size(493, 261)
        Me.tlpCharge.TabIndex = 1
        '
        'lblChargeCI
        '
        Me.lblChargeCI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblChargeCI.AutoSize = True
        Me.lblChargeCI.Location = New System.Drawing.Point(168, 228)
        Me.lblChargeCI.Name = "lblChargeCI"
        Me.lblChargeCI.Size = New System.Drawing.Size(54, 13)
        Me.lblChargeCI.TabIndex = 9
        Me.lblChargeCI.Text = "Charge CI"
        '
        'lblCICharge
        '
        Me.lblCICharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCICharge.AutoSize = True
        Me.lblCICharge.Location = New System.Drawing.Point(3, 228)
        Me.lblCICharge.Name = "lblCICharge"
        Me.lblCICharge.Size = New System.Drawing.Size(159, 13)
        Me.lblCICharge.TabIndex = 8
        Me.lblCICharge.Text = "Charge 95% Confidence Interval"
        '
        'lblChargeSD
        '
        Me.lblChargeSD.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblChargeSD.AutoSize = True
        Me.lblChargeSD.Location = New System.Drawing.Point(168, 175)
        Me.lblChargeSD.Name = "lblChargeSD"
        Me.lblChargeSD.Size = New System.Drawing.Size(59, 13)
        Me.lblChargeSD.TabIndex = 7
        Me.lblChargeSD.Text = "Charge SD"
        '
        'lblSDCharge
        '
        Me.lblSDCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSDCharge.AutoSize = True
        Me.lblSDCharge.Location = New System.Drawing.Point(3, 175)
        Me.lblSDCharge.Name = "lblSDCharge"
        Me.lblSDCharge.Size = New System.Drawing.Size(135, 13)
        Me.lblSDCharge.TabIndex = 6
        Me.lblSDCharge.Text = "Charge Standard Deviation"
        '
        'lblChargeMean
        '
        Me.lblChargeMean.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblChargeMean.AutoSize = True
        Me.lblChargeMean.Location = New System.Drawing.Point(168, 123)
        Me.lblChargeMean.Name = "lblChargeMean"
        Me.lblChargeMean.Size = New System.Drawing.Size(71, 13)
        Me.lblChargeMean.TabIndex = 5
        Me.lblChargeMean.Text = "Charge Mean"
        '
        'lblMeanCharge
        '
        Me.lblMeanCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMeanCharge.AutoSize = True
        Me.lblMeanCharge.Location = New System.Drawing.Point(3, 123)
        Me.lblMeanCharge.Name = "lblMeanCharge"
        Me.lblMeanCharge.Size = New System.Drawing.Size(71, 13)
        Me.lblMeanCharge.TabIndex = 4
        Me.lblMeanCharge.Text = "Mean Charge"
        '
        'ntbChargePPV
        '
        Me.ntbChargePPV.AllowSpace = False
        Me.ntbChargePPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChargePPV.Location = New System.Drawing.Point(168, 68)
        Me.ntbChargePPV.Name = "ntbChargePPV"
        Me.ntbChargePPV.Size = New System.Drawing.Size(46, 20)
        Me.ntbChargePPV.TabIndex = 3
        Me.ntbChargePPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChargePPV
        '
        Me.lblChargePPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblChargePPV.AutoSize = True
        Me.lblChargePPV.Location = New System.Drawing.Point(3, 71)
        Me.lblChargePPV.Name = "lblChargePPV"
        Me.lblChargePPV.Size = New System.Drawing.Size(82, 13)
        Me.lblChargePPV.TabIndex = 2
        Me.lblChargePPV.Text = "Particle Velocity"
        '
        'lblChargeDistance
        '
        Me.lblChargeDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblChargeDistance.AutoSize = True
        Me.lblChargeDistance.Location = New System.Drawing.Point(3, 19)
        Me.lblChargeDistance.Name = "lblChargeDistance"
        Me.lblChargeDistance.Size = New System.Drawing.Size(49, 13)
        Me.lblChargeDistance.TabIndex = 0
        Me.lblChargeDistance.Text = "Distance"
        '
        'ntbChargeDistance
        '
        Me.ntbChargeDistance.AllowSpace = False
        Me.ntbChargeDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbChargeDistance.Location = New System.Drawing.Point(168, 16)
        Me.ntbChargeDistance.Name = "ntbChargeDistance"
        Me.ntbChargeDistance.Size = New System.Drawing.Size(46, 20)
        Me.ntbChargeDistance.TabIndex = 1
        Me.ntbChargeDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Location = New System.Drawing.Point(245, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(245, 46)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "The average charge weight that should not be exceeded based on the supplied distan" & _
            "ce and particle velocity."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.Location = New System.Drawing.Point(245, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 46)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "A maximum charge weight range based on one standard deviation (68%) of the data p" & _
            "oints."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.Location = New System.Drawing.Point(245, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(245, 46)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "A maximum charge weight range based on the indicated confidence interval."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpDistance
        '
        Me.tpDistance.Controls.Add(Me.btnDistanceCalculate)
        Me.tpDistance.Controls.Add(Me.tlpDistance)
        Me.tpDistance.Location = New System.Drawing.Point(4, 22)
        Me.tpDistance.Name = "tpDistance"
        Me.tpDistance.Size = New System.Drawing.Size(499, 301)
        Me.tpDistance.TabIndex = 2
        Me.tpDistance.Text = "Distance"
        Me.tpDistance.UseVisualStyleBackColor = True
        '
        'btnDistanceCalculate
        '
        Me.btnDistanceCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDistanceCalculate.Location = New System.Drawing.Point(413, 270)
        Me.btnDistanceCalculate.Name = "btnDistanceCalculate"
        Me.btnDistanceCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnDistanceCalculate.TabIndex = 3
        Me.btnDistanceCalculate.Text = "Calculate"
        Me.btnDistanceCalculate.UseVisualStyleBackColor = True
        '
        'tlpDistance
        '
        Me.tlpDistance.ColumnCount = 3
        Me.tlpDistance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDistance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDistance.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.tlpDistance.Controls.Add(Me.lblDistanceCI, 1, 4)
        Me.tlpDistance.Controls.Add(Me.lblCIDistance, 0, 4)
        Me.tlpDistance.Controls.Add(Me.lblDistanceSD, 1, 3)
        Me.tlpDistance.Controls.Add(Me.lblSDDistance, 0, 3)
        Me.tlpDistance.Controls.Add(Me.lblDistanceMean, 1, 2)
        Me.tlpDistance.Controls.Add(Me.lblMeanDistance, 0, 2)
        Me.tlpDistance.Controls.Add(Me.ntbDistanceCharge, 1, 1)
        Me.tlpDistance.Controls.Add(Me.lblDistanceCharge, 0, 1)
        Me.tlpDistance.Controls.Add(Me.lblDistancePPV, 0, 0)
        Me.tlpDistance.Controls.Add(Me.ntbDistancePPV, 1, 0)
        Me.tlpDistance.Controls.Add(Me.Label7, 2, 2)
        Me.tlpDistance.Controls.Add(Me.Label8, 2, 3)
        Me.tlpDistance.Controls.Add(Me.Label9, 2, 4)
        Me.tlpDistance.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpDistance.Location = New System.Drawing.Point(0, 0)
        Me.tlpDistance.Name = "tlpDistance"
        Me.tlpDistance.RowCount = 5
        Me.tlpDistance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpDistance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpDistance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpDistance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpDistance.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpDistance.Size = New System.Drawing.Size(499, 264)
        Me.tlpDistance.TabIndex = 1
        '
        'lblDistanceCI
        '
        Me.lblDistanceCI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDistanceCI.AutoSize = True
        Me.lblDistanceCI.Location = New System.Drawing.Point(176, 229)
        Me.lblDistanceCI.Name = "lblDistanceCI"
        Me.lblDistanceCI.Size = New System.Drawing.Size(62, 13)
        Me.lblDistanceCI.TabIndex = 9
        Me.lblDistanceCI.Text = "Distance CI"
        '
        'lblCIDistance
        '
        Me.lblCIDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCIDistance.AutoSize = True
        Me.lblCIDistance.Location = New System.Drawing.Point(3, 229)
        Me.lblCIDistance.Name = "lblCIDistance"
        Me.lblCIDistance.Size = New System.Drawing.Size(167, 13)
        Me.lblCIDistance.TabIndex = 8
        Me.lblCIDistance.Text = "Distance 95% Confidence Interval"
        '
        'lblDistanceSD
        '
        Me.lblDistanceSD.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDistanceSD.AutoSize = True
        Me.lblDistanceSD.Location = New System.Drawing.Point(176, 175)
        Me.lblDistanceSD.Name = "lblDistanceSD"
        Me.lblDistanceSD.Size = New System.Drawing.Size(67, 13)
        Me.lblDistanceSD.TabIndex = 7
        Me.lblDistanceSD.Text = "Distance SD"
        '
        'lblSDDistance
        '
        Me.lblSDDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSDDistance.AutoSize = True
        Me.lblSDDistance.Location = New System.Drawing.Point(3, 175)
        Me.lblSDDistance.Name = "lblSDDistance"
        Me.lblSDDistance.Size = New System.Drawing.Size(143, 13)
        Me.lblSDDistance.TabIndex = 6
        Me.lblSDDistance.Text = "Distance Standard Deviation"
        '
        'lblDistanceMean
        '
        Me.lblDistanceMean.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDistanceMean.AutoSize = True
        Me.lblDistanceMean.Location = New System.Drawing.Point(176, 123)
        Me.lblDistanceMean.Name = "lblDistanceMean"
        Me.lblDistanceMean.Size = New System.Drawing.Size(79, 13)
        Me.lblDistanceMean.TabIndex = 5
        Me.lblDistanceMean.Text = "Distance Mean"
        '
        'lblMeanDistance
        '
        Me.lblMeanDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMeanDistance.AutoSize = True
        Me.lblMeanDistance.Location = New System.Drawing.Point(3, 123)
        Me.lblMeanDistance.Name = "lblMeanDistance"
        Me.lblMeanDistance.Size = New System.Drawing.Size(79, 13)
        Me.lblMeanDistance.TabIndex = 4
        Me.lblMeanDistance.Text = "Mean Distance"
        '
        'ntbDistanceCharge
        '
        Me.ntbDistanceCharge.AllowSpace = False
        Me.ntbDistanceCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDistanceCharge.Location = New System.Drawing.Point(176, 68)
        Me.ntbDistanceCharge.Name = "ntbDistanceCharge"
        Me.ntbDistanceCharge.Size = New System.Drawing.Size(46, 20)
        Me.ntbDistanceCharge.TabIndex = 3
        Me.ntbDistanceCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDistanceCharge
        '
        Me.lblDistanceCharge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDistanceCharge.AutoSize = True
        Me.lblDistanceCharge.Location = New System.Drawing.Point(3, 71)
        Me.lblDistanceCharge.Name = "lblDistanceCharge"
        Me.lblDistanceCharge.Size = New System.Drawing.Size(78, 13)
        Me.lblDistanceCharge.TabIndex = 2
        Me.lblDistanceCharge.Text = "Charge Weight"
        '
        'lblDistancePPV
        '
        Me.lblDistancePPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDistancePPV.AutoSize = True
        Me.lblDistancePPV.Location = New System.Drawing.Point(3, 19)
        Me.lblDistancePPV.Name = "lblDistancePPV"
        Me.lblDistancePPV.Size = New System.Drawing.Size(82, 13)
        Me.lblDistancePPV.TabIndex = 0
        Me.lblDistancePPV.Text = "Particle Velocity"
        '
        'ntbDistancePPV
        '
        Me.ntbDistancePPV.AllowSpace = False
        Me.ntbDistancePPV.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ntbDistancePPV.Location = New System.Drawing.Point(176, 16)
        Me.ntbDistancePPV.Name = "ntbDistancePPV"
        Me.ntbDistancePPV.Size = New System.Drawing.Size(46, 20)
        Me.ntbDistancePPV.TabIndex = 1
        Me.ntbDistancePPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.Location = New System.Drawing.Point(261, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(235, 46)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "The average minimum distance based on the supplied charge weight and particle vel" & _
            "ocity."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.Location = New System.Drawing.Point(261, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(235, 46)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "A minimum distance range based on one standard deviation (68%) of the data points" & _
            "."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.Location = New System.Drawing.Point(261, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(235, 46)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "A minimum distance range based on the indicated confidence interval."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Predictions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 327)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Predictions"
        Me.ShowInTaskbar = False
        Me.Text = "Predictions"
        Me.TabControl1.ResumeLayout(False)
        Me.tpVelocity.ResumeLayout(False)
        Me.tlpVelocity.ResumeLayout(False)
        Me.tlpVelocity.PerformLayout()
        Me.tbCharge.ResumeLayout(False)
        Me.tlpCharge.ResumeLayout(False)
        Me.tlpCharge.PerformLayout()
        Me.tpDistance.ResumeLayout(False)
        Me.tlpDistance.ResumeLayout(False)
        Me.tlpDistance.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpVelocity As System.Windows.Forms.TabPage
    Friend WithEvents btnVelocityCalculate As System.Windows.Forms.Button
    Friend WithEvents tlpVelocity As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVelocityCI As System.Windows.Forms.Label
    Friend WithEvents lblCIPPV As System.Windows.Forms.Label
    Friend WithEvents lblVelocitySD As System.Windows.Forms.Label
    Friend WithEvents lblSDPPV As System.Windows.Forms.Label
    Friend WithEvents lblVelocityMean As System.Windows.Forms.Label
    Friend WithEvents lblMeanPPV As System.Windows.Forms.Label
    Friend WithEvents ntbPPVCharge As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents lblPPVCharge As System.Windows.Forms.Label
    Friend WithEvents lblPPVDistance As System.Windows.Forms.Label
    Friend WithEvents ntbPPVDistance As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents tbCharge As System.Windows.Forms.TabPage
    Friend WithEvents tpDistance As System.Windows.Forms.TabPage
    Friend WithEvents tlpCharge As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblChargeCI As System.Windows.Forms.Label
    Friend WithEvents lblCICharge As System.Windows.Forms.Label
    Friend WithEvents lblChargeSD As System.Windows.Forms.Label
    Friend WithEvents lblSDCharge As System.Windows.Forms.Label
    Friend WithEvents lblChargeMean As System.Windows.Forms.Label
    Friend WithEvents lblMeanCharge As System.Windows.Forms.Label
    Friend WithEvents ntbChargePPV As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents lblChargePPV As System.Windows.Forms.Label
    Friend WithEvents lblChargeDistance As System.Windows.Forms.Label
    Friend WithEvents ntbChargeDistance As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents btnChargeCalculate As System.Windows.Forms.Button
    Friend WithEvents btnDistanceCalculate As System.Windows.Forms.Button
    Friend WithEvents tlpDistance As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDistanceCI As System.Windows.Forms.Label
    Friend WithEvents lblCIDistance As System.Windows.Forms.Label
    Friend WithEvents lblDistanceSD As System.Windows.Forms.Label
    Friend WithEvents lblSDDistance As System.Windows.Forms.Label
    Friend WithEvents lblDistanceMean As System.Windows.Forms.Label
    Friend WithEvents lblMeanDistance As System.Windows.Forms.Label
    Friend WithEvents ntbDistanceCharge As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents lblDistanceCharge As System.Windows.Forms.Label
    Friend WithEvents lblDistancePPV As System.Windows.Forms.Label
    Friend WithEvents ntbDistancePPV As Seismograph_Data_Analysis_V13.NumericTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
