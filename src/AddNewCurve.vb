''' <summary>
''' Collects a curve's criteria name, title, graph range and units, either blank for adding or
''' prefilled from the selected curve for copying. Callers set the shared action before showing the
''' form and read the shared fields after an OK result.
''' </summary>
Public Class AddNewCurve
    Public Shared criteria, title, units As String
    Public Shared graphMin, graphMax As Single
    Public Shared action As String

    Private Sub AddNewCurve_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If action = "Add" Then
            Text = "Add New Curve"
        Else
            Text = "Copy Curve"

            ' In copy mode the range and units lists are disabled, so only criteria and title can
            ' change.
            lbUnits.Enabled = False
            lbMaximum.Enabled = False
            lbMinimum.Enabled = False

            ' Single quotes are doubled to keep the filter valid; a matching Titles row must
            ' exist, since dRows(0) is read unchecked.
            Dim dRows() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & Replace(My.Settings.WFCurvesSelectedItem, "'", "''") & "'")

            tbCriteria.Text = dRows(0)("Criteria")
            tbTitle.Text = dRows(0)("Title")
            lbMinimum.SelectedItem = dRows(0)("GraphMin").ToString
            lbMaximum.SelectedItem = dRows(0)("GraphMax").ToString
            lbUnits.SelectedItem = dRows(0)("Units").ToString
        End If
    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        If tbCriteria.TextLength = 0 Then
            MessageBox.Show("The Criteria Name must be supplied.", "Criteria Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        criteria = tbCriteria.Text

        If tbTitle.TextLength = 0 Then
            MessageBox.Show("The Criteria Title must be supplied.", "Criteria Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        title = tbTitle.Text

        graphMin = lbMinimum.SelectedItem
        graphMax = lbMaximum.SelectedItem
        units = lbUnits.SelectedItem

        ' Setting DialogResult closes the modal form with OK; the earlier exits leave it open.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
