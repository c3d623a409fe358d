''' <summary>
''' Asks for the angle, in degrees, by which the geophone's radial axis was set off the line to
''' the source.
''' </summary>
Public Class Offset

    ''' <summary>
    ''' Shared, so the drawing code still reads the angle after the dialog has been disposed.
    ''' </summary>
    Public Shared angle As Single

    Private Sub Offset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ntbAngle.Text = angle
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim value As Single
        If Not Single.TryParse(ntbAngle.Text, value) Then
            MessageBox.Show("The offset angle is invalid.", "Offset Angle", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        angle = value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
