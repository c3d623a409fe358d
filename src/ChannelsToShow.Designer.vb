<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChannelsToShow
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
        Me.gbWaveform = New System.Windows.Forms.GroupBox()
        Me.cbWFAcoustic = New System.Windows.Forms.CheckBox()
        Me.cbWFRadial = New System.Windows.Forms.CheckBox()
        Me.cbWFVertical = New System.Windows.Forms.CheckBox()
        Me.cbWFTransverse = New System.Windows.Forms.CheckBox()
        Me.cbWFVS = New System.Windows.Forms.CheckBox()
        Me.cbWFAcoustic2 = New System.Windows.Forms.CheckBox()
        Me.cbWFRadial2 = New System.Windows.Forms.CheckBox()
        Me.cbWFVertical2 = New System.Windows.Forms.CheckBox()
        Me.cbWFTransverse2 = New System.Windows.Forms.CheckBox()
        Me.cbWFVS2 = New System.Windows.Forms.CheckBox()
        Me.gbHistogram = New System.Windows.Forms.GroupBox()
        Me.cbHIAcoustic = New System.Windows.Forms.CheckBox()
        Me.cbHIRadial = New System.Windows.Forms.CheckBox()
        Me.cbHIVertical = New System.Windows.Forms.CheckBox()
        Me.cbHITransverse = New System.Windows.Forms.CheckBox()
        Me.cbHIVS = New System.Windows.Forms.CheckBox()
        Me.cbHIAcoustic2 = New System.Windows.Forms.CheckBox()
        Me.cbHIRadial2 = New System.Windows.Forms.CheckBox()
        Me.cbHIVertical2 = New System.Windows.Forms.CheckBox()
        Me.cbHITransverse2 = New System.Windows.Forms.CheckBox()
        Me.cbHIVS2 = New System.Windows.Forms.CheckBox()
        Me.gbBargraph = New System.Windows.Forms.GroupBox()
        Me.cbBGAcoustic = New System.Windows.Forms.CheckBox()
        Me.cbBGSeismic = New System.Windows.Forms.CheckBox()
        Me.cbBGVS = New System.Windows.Forms.CheckBox()
        Me.gbWaveform.SuspendLayout()
        Me.gbHistogram.SuspendLayout()
        Me.gbBargraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(370, 225)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(451, 225)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Text = "Cancel"
        '
        'gbWaveform
        '
        Me.gbWaveform.Controls.Add(Me.cbWFAcoustic)
        Me.gbWaveform.Controls.Add(Me.cbWFRadial)
        Me.gbWaveform.Controls.Add(Me.cbWFVertical)
        Me.gbWaveform.Controls.Add(Me.cbWFTransverse)
        Me.gbWaveform.Controls.Add(Me.cbWFVS)
        Me.gbWaveform.Controls.Add(Me.cbWFAcoustic2)
        Me.gbWaveform.Controls.Add(Me.cbWFRadial2)
        Me.gbWaveform.Controls.Add(Me.cbWFVertical2)
        Me.gbWaveform.Controls.Add(Me.cbWFTransverse2)
        Me.gbWaveform.Controls.Add(Me.cbWFVS2)
        Me.gbWaveform.Location = New System.Drawing.Point(12, 12)
        Me.gbWaveform.Name = "gbWaveform"
        Me.gbWaveform.Size = New System.Drawing.Size(250, 145)
        Me.gbWaveform.TabIndex = 0
        Me.gbWaveform.TabStop = False
        Me.gbWaveform.Text = "Waveform"
        '
        'cbWFAcoustic
        '
        Me.cbWFAcoustic.AutoSize = True
        Me.cbWFAcoustic.Location = New System.Drawing.Point(15, 20)
        Me.cbWFAcoustic.Name = "cbWFAcoustic"
        Me.cbWFAcoustic.Size = New System.Drawing.Size(86, 17)
        Me.cbWFAcoustic.TabIndex = 0
        Me.cbWFAcoustic.Text = "Acoustic #1"
        Me.cbWFAcoustic.UseVisualStyleBackColor = True
        '
        'cbWFRadial
        '
        Me.cbWFRadial.AutoSize = True
        Me.cbWFRadial.Location = New System.Drawing.Point(15, 43)
        Me.cbWFRadial.Name = "cbWFRadial"
        Me.cbWFRadial.Size = New System.Drawing.Size(74, 17)
        Me.cbWFRadial.TabIndex = 1
        Me.cbWFRadial.Text = "Radial #1"
        Me.cbWFRadial.UseVisualStyleBackColor = True
        '
        'cbWFVertical
        '
        Me.cbWFVertical.AutoSize = True
        Me.cbWFVertical.Location = New System.Drawing.Point(15, 66)
        Me.cbWFVertical.Name = "cbWFVertical"
        Me.cbWFVertical.Size = New System.Drawing.Size(86, 17)
        Me.cbWFVertical.TabIndex = 2
        Me.cbWFVertical.Text = "Vertical #1"
        Me.cbWFVertical.UseVisualStyleBackColor = True
        '
        'cbWFTransverse
        '
        Me.cbWFTransverse.AutoSize = True
        Me.cbWFTransverse.Location = New System.Drawing.Point(15, 89)
        Me.cbWFTransverse.Name = "cbWFTransverse"
        Me.cbWFTransverse.Size = New System.Drawing.Size(98, 17)
        Me.cbWFTransverse.TabIndex = 3
        Me.cbWFTransverse.Text = "Transverse #1"
        Me.cbWFTransverse.UseVisualStyleBackColor = True
        '
        'cbWFVS
        '
        Me.cbWFVS.AutoSize = True
        Me.cbWFVS.Location = New System.Drawing.Point(15, 112)
        Me.cbWFVS.Name = "cbWFVS"
        Me.cbWFVS.Size = New System.Drawing.Size(56, 17)
        Me.cbWFVS.TabIndex = 4
        Me.cbWFVS.Text = "1-3 VS"
        Me.cbWFVS.UseVisualStyleBackColor = True
        '
        'cbWFAcoustic2
        '
        Me.cbWFAcoustic2.AutoSize = True
        Me.cbWFAcoustic2.Location = New System.Drawing.Point(130, 20)
        Me.cbWFAcoustic2.Name = "cbWFAcoustic2"
        Me.cbWFAcoustic2.Size = New System.Drawing.Size(86, 17)
        Me.cbWFAcoustic2.TabIndex = 5
        Me.cbWFAcoustic2.Text = "Acoustic #2"
        Me.cbWFAcoustic2.UseVisualStyleBackColor = True
        '
        'cbWFRadial2
        '
        Me.cbWFRadial2.AutoSize = True
        Me.cbWFRadial2.Location = New System.Drawing.Point(130, 43)
        Me.cbWFRadial2.Name = "cbWFRadial2"
        Me.cbWFRadial2.Size = New System.Drawing.Size(74, 17)
        Me.cbWFRadial2.TabIndex = 6
        Me.cbWFRadial2.Text = "Radial #2"
        Me.cbWFRadial2.UseVisualStyleBackColor = True
        '
        'cbWFVertical2
        '
        Me.cbWFVertical2.AutoSize = True
        Me.cbWFVertical2.Location = New System.Drawing.Point(130, 66)
        Me.cbWFVertical2.Name = "cbWFVertical2"
        Me.cbWFVertical2.Size = New System.Drawing.Size(86, 17)
        Me.cbWFVertical2.TabIndex = 7
        Me.cbWFVertical2.Text = "Vertical #2"
        Me.cbWFVertical2.UseVisualStyleBackColor = True
        '
        'cbWFTransverse2
        '
        Me.cbWFTransverse2.AutoSize = True
        Me.cbWFTransverse2.Location = New System.Drawing.Point(130, 89)
        Me.cbWFTransverse2.Name = "cbWFTransverse2"
        Me.cbWFTransverse2.Size = New System.Drawing.Size(98, 17)
        Me.cbWFTransverse2.TabIndex = 8
        Me.cbWFTransverse2.Text = "Transverse #2"
        Me.cbWFTransverse2.UseVisualStyleBackColor = True
        '
        'cbWFVS2
        '
        Me.cbWFVS2.AutoSize = True
        Me.cbWFVS2.Location = New System.Drawing.Point(130, 112)
        Me.cbWFVS2.Name = "cbWFVS2"
        Me.cbWFVS2.Size = New System.Drawing.Size(56, 17)
        Me.cbWFVS2.TabIndex = 9
        Me.cbWFVS2.Text = "5-7 VS"
        Me.cbWFVS2.UseVisualStyleBackColor = True
        '
        'gbHistogram
        '
        Me.gbHistogram.Controls.Add(Me.cbHIAcoustic)
        Me.gbHistogram.Controls.Add(Me.cbHIRadial)
        Me.gbHistogram.Controls.Add(Me.cbHIVertical)
        Me.gbHistogram.Controls.Add(Me.cbHITransverse)
        Me.gbHistogram.Controls.Add(Me.cbHIVS)
        Me.gbHistogram.Controls.Add(Me.cbHIAcoustic2)
        Me.gbHistogram.Controls.Add(Me.cbHIRadial2)
        Me.gbHistogram.Controls.Add(Me.cbHIVertical2)
        Me.gbHistogram.Controls.Add(Me.cbHITransverse2)
        Me.gbHistogram.Controls.Add(Me.cbHIVS2)
        Me.gbHistogram.Location = New System.Drawing.Point(268, 12)
        Me.gbHistogram.Name = "gbHistogram"
        Me.gbHistogram.Size = New System.Drawing.Size(250, 145)
        Me.gbHistogram.TabIndex = 1
        Me.gbHistogram.TabStop = False
        Me.gbHistogram.Text = "Histogram"
        '
        'cbHIAcoustic
        '
        Me.cbHIAcoustic.AutoSize = True
        Me.cbHIAcoustic.Location = New System.Drawing.Point(15, 20)
        Me.cbHIAcoustic.Name = "cbHIAcoustic"
        Me.cbHIAcoustic.Size = New System.Drawing.Size(86, 17)
        Me.cbHIAcoustic.TabIndex = 0
        Me.cbHIAcoustic.Text = "Acoustic #1"
        Me.cbHIAcoustic.UseVisualStyleBackColor = True
        '
        'cbHIRadial
        '
        Me.cbHIRadial.AutoSize = True
        Me.cbHIRadial.Location = New System.Drawing.Point(15, 43)
        Me.cbHIRadial.Name = "cbHIRadial"
        Me.cbHIRadial.Size = New System.Drawing.Size(74, 17)
        Me.cbHIRadial.TabIndex = 1
        Me.cbHIRadial.Text = "Radial #1"
        Me.cbHIRadial.UseVisualStyleBackColor = True
        '
        'cbHIVertical
        '
        Me.cbHIVertical.AutoSize = True
        Me.cbHIVertical.Location = New System.Drawing.Point(15, 66)
        Me.cbHIVertical.Name = "cbHIVertical"
        Me.cbHIVertical.Size = New System.Drawing.Size(86, 17)
        Me.cbHIVertical.TabIndex = 2
        Me.cbHIVertical.Text = "Vertical #1"
        Me.cbHIVertical.UseVisualStyleBackColor = True
        '
        'cbHITransverse
        '
        Me.cbHITransverse.AutoSize = True
        Me.cbHITransverse.Location = New System.Drawing.Point(15, 89)
        Me.cbHITransverse.Name = "cbHITransverse"
        Me.cbHITransverse.Size = New System.Drawing.Size(98, 17)
        Me.cbHITransverse.TabIndex = 3
        Me.cbHITransverse.Text = "Transverse #1"
        Me.cbHITransverse.UseVisualStyleBackColor = True
        '
        'cbHIVS
        '
        Me.cbHIVS.AutoSize = True
        Me.cbHIVS.Location = New System.Drawing.Point(15, 112)
        Me.cbHIVS.Name = "cbHIVS"
        Me.cbHIVS.Size = New System.Drawing.Size(56, 17)
        Me.cbHIVS.TabIndex = 4
        Me.cbHIVS.Text = "1-3 VS"
        Me.cbHIVS.UseVisualStyleBackColor = True
        '
        'cbHIAcoustic2
        '
        Me.cbHIAcoustic2.AutoSize = True
        Me.cbHIAcoustic2.Location = New System.Drawing.Point(130, 20)
        Me.cbHIAcoustic2.Name = "cbHIAcoustic2"
        Me.cbHIAcoustic2.Size = New System.Drawing.Size(86, 17)
        Me.cbHIAcoustic2.TabIndex = 5
        Me.cbHIAcoustic2.Text = "Acoustic #2"
        Me.cbHIAcoustic2.UseVisualStyleBackColor = True
        '
        'cbHIRadial2
        '
        Me.cbHIRadial2.AutoSize = True
        Me.cbHIRadial2.Location = New System.Drawing.Point(130, 43)
        Me.cbHIRadial2.Name = "cbHIRadial2"
        Me.cbHIRadial2.Size = New System.Drawing.Size(74, 17)
        Me.cbHIRadial2.TabIndex = 6
        Me.cbHIRadial2.Text = "Radial #2"
        Me.cbHIRadial2.UseVisualStyleBackColor = True
        '
        'cbHIVertical2
        '
        Me.cbHIVertical2.AutoSize = True
        Me.cbHIVertical2.Location = New System.Drawing.Point(130, 66)
        Me.cbHIVertical2.Name = "cbHIVertical2"
        Me.cbHIVertical2.Size = New System.Drawing.Size(86, 17)
        Me.cbHIVertical2.TabIndex = 7
        Me.cbHIVertical2.Text = "Vertical #2"
        Me.cbHIVertical2.UseVisualStyleBackColor = True
        '
        'cbHITransverse2
        '
        Me.cbHITransverse2.AutoSize = True
        Me.cbHITransverse2.Location = New System.Drawing.Point(130, 89)
        Me.cbHITransverse2.Name = "cbHITransverse2"
        Me.cbHITransverse2.Size = New System.Drawing.Size(98, 17)
        Me.cbHITransverse2.TabIndex = 8
        Me.cbHITransverse2.Text = "Transverse #2"
        Me.cbHITransverse2.UseVisualStyleBackColor = True
        '
        'cbHIVS2
        '
        Me.cbHIVS2.AutoSize = True
        Me.cbHIVS2.Location = New System.Drawing.Point(130, 112)
        Me.cbHIVS2.Name = "cbHIVS2"
        Me.cbHIVS2.Size = New System.Drawing.Size(56, 17)
        Me.cbHIVS2.TabIndex = 9
        Me.cbHIVS2.Text = "5-7 VS"
        Me.cbHIVS2.UseVisualStyleBackColor = True
        '
        'gbBargraph
        '
        Me.gbBargraph.Controls.Add(Me.cbBGAcoustic)
        Me.gbBargraph.Controls.Add(Me.cbBGSeismic)
        Me.gbBargraph.Controls.Add(Me.cbBGVS)
        Me.gbBargraph.Location = New System.Drawing.Point(12, 163)
        Me.gbBargraph.Name = "gbBargraph"
        Me.gbBargraph.Size = New System.Drawing.Size(506, 50)
        Me.gbBargraph.TabIndex = 2
        Me.gbBargraph.TabStop = False
        Me.gbBargraph.Text = "Bargraph"
        '
        'cbBGAcoustic
        '
        Me.cbBGAcoustic.AutoSize = True
        Me.cbBGAcoustic.Location = New System.Drawing.Point(15, 20)
        Me.cbBGAcoustic.Name = "cbBGAcoustic"
        Me.cbBGAcoustic.Size = New System.Drawing.Size(68, 17)
        Me.cbBGAcoustic.TabIndex = 0
        Me.cbBGAcoustic.Text = "Acoustic"
        Me.cbBGAcoustic.UseVisualStyleBackColor = True
        '
        'cbBGSeismic
        '
        Me.cbBGSeismic.AutoSize = True
        Me.cbBGSeismic.Location = New System.Drawing.Point(130, 20)
        Me.cbBGSeismic.Name = "cbBGSeismic"
        Me.cbBGSeismic.Size = New System.Drawing.Size(62, 17)
        Me.cbBGSeismic.TabIndex = 1
        Me.cbBGSeismic.Text = "Seismic"
        Me.cbBGSeismic.UseVisualStyleBackColor = True
        '
        'cbBGVS
        '
        Me.cbBGVS.AutoSize = True
        Me.cbBGVS.Location = New System.Drawing.Point(245, 20)
        Me.cbBGVS.Name = "cbBGVS"
        Me.cbBGVS.Size = New System.Drawing.Size(80, 17)
        Me.cbBGVS.TabIndex = 2
        Me.cbBGVS.Text = "Vector Sum"
        Me.cbBGVS.UseVisualStyleBackColor = True
        '
        'ChannelsToShow
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(530, 260)
        Me.Controls.Add(Me.gbBargraph)
        Me.Controls.Add(Me.gbHistogram)
        Me.Controls.Add(Me.gbWaveform)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChannelsToShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channels to Show"
        Me.gbWaveform.ResumeLayout(False)
        Me.gbWaveform.PerformLayout()
        Me.gbHistogram.ResumeLayout(False)
        Me.gbHistogram.PerformLayout()
        Me.gbBargraph.ResumeLayout(False)
        Me.gbBargraph.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbWaveform As System.Windows.Forms.GroupBox
    Friend WithEvents cbWFAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFRadial As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVertical As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFTransverse As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVS As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFAcoustic2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFRadial2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVertical2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFTransverse2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWFVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbHistogram As System.Windows.Forms.GroupBox
    Friend WithEvents cbHIAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIRadial As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVertical As System.Windows.Forms.CheckBox
    Friend WithEvents cbHITransverse As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVS As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIAcoustic2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIRadial2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVertical2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHITransverse2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbHIVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbBargraph As System.Windows.Forms.GroupBox
    Friend WithEvents cbBGAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents cbBGSeismic As System.Windows.Forms.CheckBox
    Friend WithEvents cbBGVS As System.Windows.Forms.CheckBox
End Class
