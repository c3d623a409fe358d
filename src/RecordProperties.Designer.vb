<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecordProperties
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
        Me.tbProperties = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'tbProperties
        '
        Me.tbProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbProperties.Location = New System.Drawing.Point(0, 0)
        Me.tbProperties.Multiline = True
        Me.tbProperties.Name = "tbProperties"
        Me.tbProperties.ReadOnly = True
        Me.tbProperties.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbProperties.Size = New System.Drawing.Size(321, 369)
        Me.tbProperties.TabIndex = 1
        '
        'RecordProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 369)
        Me.Controls.Add(Me.tbProperties)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RecordProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Record Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbProperties As System.Windows.Forms.TextBox
End Class
