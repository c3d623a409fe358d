''' <summary>
''' A dialog that collects regression settings (channel, grouping mode, group and blast ID filters,
''' two value ranges and a confidence value), stores them in shared RegressionFunctions fields and
''' then calls RegressionFunctions.getData. On load it fills two checkbox grids from the distinct,
''' non-empty GroupName and BlastID values in Regression.bsRecords, ticking rows already in the
''' shared selection lists. The grouping list gains an option for each column that has any values.
''' The click handlers keep each grid's "All" row apart from its other rows, and OK checks the
''' chosen grouping against the ticked rows before closing and fetching data.
''' </summary>
Public Class RegressionParameters
    Private Sub RegressionParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The channel list is never rebuilt here, so this selection stays in effect.
        lbChannel.SelectedItem = RegressionFunctions.channel
        lbGrouping.SelectedItem = RegressionFunctions.groupBy

        lbGrouping.Items.Clear()
        lbGrouping.Items.Add("None")
        ' "None" sits at index 0, which btnOK_Click accepts whatever the grids hold.
        lbGrouping.SelectedIndex = 0
        ' Blast IDs are loaded before groups so "Blast ID" is listed ahead of "Group Name";
        ' btnOK_Click checks the selected item by its text.
        setupBlastIDGrid()
        setupGroupGrid()

        lbGrouping.SelectedItem = RegressionFunctions.groupBy
    End Sub
    Private Sub setupGroupGrid()
        dgvGroups.Rows.Clear()
        dgvGroups.Columns.Clear()

        Dim groupList As New List(Of String)
        Dim groupCt As Integer = 0
        For i = 0 To Regression.bsRecords.Count - 1
            If IsDBNull(Regression.bsRecords(i)("GroupName")) = False Then
                ' Null, empty and repeated names are skipped, so each group appears once, and
                ' groupCt ends equal to groupList.Count.
                If groupList.Contains(Regression.bsRecords(i)("GroupName")) = False And Regression.bsRecords(i)("GroupName").ToString.Length > 0 Then
                    groupList.Add(Regression.bsRecords(i)("GroupName"))
                    groupCt = groupCt + 1
                End If
            End If
        Next
        If groupCt > 0 Then
            lbGrouping.Items.Add("Group Name")
        End If

        Dim chkCol As New DataGridViewCheckBoxColumn
        chkCol.Name = "Selected"
        ' The checkbox values are the integers 1 and 0 so btnOK_Click can compare against 1 and
        ' the click handlers can flip a value with 1 - value.
        chkCol.TrueValue = 1
        chkCol.FalseValue = 0
        Dim groupCol As New DataGridViewTextBoxColumn
        groupCol.Name = "Group"
        groupCol.HeaderText = "Group Name"

        dgvGroups.Columns.Add(chkCol)
        dgvGroups.Columns.Add(groupCol)

        ' The "All" row is always added first, at row 0, and the click handlers rely on that
        ' index.
        If RegressionFunctions.selectedGroups.Contains("All") Then
            dgvGroups.Rows.Add(1, "All")
        Else
            dgvGroups.Rows.Add(0, "All")
        End If

        For Each grp As String In groupList
            If RegressionFunctions.selectedGroups.Contains(grp) Then
                dgvGroups.Rows.Add(1, grp)
            Else
                dgvGroups.Rows.Add(0, grp)
            End If
        Next
    End Sub
    Private Sub setupBlastIDGrid()
        dgvBlasts.Rows.Clear()
        dgvBlasts.Columns.Clear()

        Dim blastList As New List(Of String)
        Dim blastCt As Integer = 0
        For i = 0 To Regression.bsRecords.Count - 1
            If IsDBNull(Regression.bsRecords(i)("BlastID")) = False Then
                ' Same filtering as the group scan: nulls, empty strings and repeats are left out.
                If blastList.Contains(Regression.bsRecords(i)("BlastID")) = False And Regression.bsRecords(i)("BlastID").ToString.Length > 0 Then
                    blastList.Add(Regression.bsRecords(i)("BlastID"))
                    blastCt = blastCt + 1
                End If
            End If
        Next
        If blastCt > 0 Then
            lbGrouping.Items.Add("Blast ID")
        End If

        Dim chkCol As New DataGridViewCheckBoxColumn
        chkCol.Name = "Selected"
        chkCol.TrueValue = 1
        chkCol.FalseValue = 0
        Dim blastCol As New DataGridViewTextBoxColumn
        blastCol.Name = "BlastID"
        blastCol.HeaderText = "Blast ID"

        dgvBlasts.Columns.Add(chkCol)
        dgvBlasts.Columns.Add(blastCol)

        If RegressionFunctions.selectedBlasts.Contains("All") Then
            dgvBlasts.Rows.Add(1, "All")
        Else
            dgvBlasts.Rows.Add(0, "All")
        End If

        For Each blastID As String In blastList
            If RegressionFunctions.selectedBlasts.Contains(blastID) Then
                dgvBlasts.Rows.Add(1, blastID)
            Else
                dgvBlasts.Rows.Add(0, blastID)
            End If
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim groupSelected As Boolean = False
        ' A new list replaces the old one, so each OK starts from no groups and picks up only
        ' ticked rows.
        RegressionFunctions.selectedGroups = New List(Of String)
        For Each row As DataGridViewRow In dgvGroups.Rows
            If row.Cells("Selected").Value = 1 Then
                ' Column 1 holds the name, so a ticked "All" row adds the literal text "All".
                RegressionFunctions.selectedGroups.Add(row.Cells(1).Value)
                groupSelected = True
            End If
        Next

        Dim blastSelected As Boolean = False
        RegressionFunctions.selectedBlasts = New List(Of String)
        For Each row As DataGridViewRow In dgvBlasts.Rows
            If row.Cells("Selected").Value = 1 Then
                RegressionFunctions.selectedBlasts.Add(row.Cells(1).Value)
                blastSelected = True
            End If
        Next

        ' With "Group Name" chosen and no group ticked, the message is shown and nothing is saved
        ' or closed; the same applies to "Blast ID" with no blast ticked.
        If lbGrouping.SelectedIndex = 0 Or (lbGrouping.SelectedItem = "Group Name" And groupSelected) Or (lbGrouping.SelectedItem = "Blast ID" And blastSelected) Then
            RegressionFunctions.groupBy = lbGrouping.SelectedItem
            Dim minDs, maxDs, minPPV, maxPPV As Single
            ' These defaults act as open bounds: if only ntbDs2 holds "50", the Ds range becomes 0
            ' to 50 and both PPV bounds stay 0 to 999999.
            minDs = 0
            maxDs = 999999
            minPPV = 0
            maxPPV = 999999

            ' The text is converted implicitly to Single.
            If ntbDs1.TextLength > 0 Then minDs = ntbDs1.Text
            If ntbDs2.TextLength > 0 Then maxDs = ntbDs2.Text
            If ntbPPV1.TextLength > 0 Then minPPV = ntbPPV1.Text
            If ntbPPV2.TextLength > 0 Then maxPPV = ntbPPV2.Text
            ' The form closes before the channel is stored and getData runs.
            Me.Close()
            RegressionFunctions.channel = lbChannel.SelectedItem
            RegressionFunctions.getData(minDs, maxDs, minPPV, maxPPV, nudCI.Value)
        Else
            MessageBox.Show("At least one group and blast option must be selected for use.", "Select Group and Blast Option", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel leaves every shared RegressionFunctions field as it was.
        Me.Close()
    End Sub
    Private Sub dgvGroups_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellContentClick
        ' Only checkbox-column clicks on data rows count; header clicks have RowIndex -1 and are
        ' ignored.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            ' Clicking "All" clears every row and then ticks "All", so it always ends up checked
            ' rather than toggled.
            If e.RowIndex = 0 Then
                For Each row As DataGridViewRow In dgvGroups.Rows
                    row.Cells("Selected").Value = 0
                Next
                dgvGroups.Rows(0).Cells("Selected").Value = 1
            Else
                ' Clicking a specific row unticks "All" and flips that row, 0 to 1 or 1 to 0.
                dgvGroups.Rows(0).Cells("Selected").Value = 0
                dgvGroups.Rows(e.RowIndex).Cells("Selected").Value = 1 - dgvGroups.Rows(e.RowIndex).Cells("Selected").Value
            End If

        End If
    End Sub
    Private Sub dgvBlasts_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBlasts.CellContentClick
        ' Same rules as the group grid: "All" is exclusive, and any other row toggles while
        ' clearing "All".
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            If e.RowIndex = 0 Then
                For Each row As DataGridViewRow In dgvBlasts.Rows
                    row.Cells("Selected").Value = 0
                Next
                dgvBlasts.Rows(0).Cells("Selected").Value = 1
            Else
                dgvBlasts.Rows(0).Cells("Selected").Value = 0
                dgvBlasts.Rows(e.RowIndex).Cells("Selected").Value = 1 - dgvBlasts.Rows(e.RowIndex).Cells("Selected").Value
            End If

        End If
    End Sub
End Class
