Public Class AddCurvesRange
    Public fStart, fEnd, value As Single

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'EditCurves adds a data point at every whole hertz step from fStart to fEnd
        If Not Single.TryParse(ntbStart.Text, fStart) Or Not Single.TryParse(ntbEnd.Text, fEnd) Then
            MessageBox.Show("The start and end frequencies must be numbers.", "Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not Single.TryParse(ntbValue.Text, value) Then
            MessageBox.Show("The value must be a number.", "Frequency Range", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
