' Edits the frequency/value points of curve data for the criteria chosen in settings. Load finds
' the matching Titles row, and every handler afterwards filters the Data table by its ID plus the
' set picked in lbSet. Grid edits, new grid rows and the add-range loop all change dsCurves
' directly. Submit writes the whole dataset to disk.
Imports System.IO

Public Class EditCurves

    ''' <summary>
    ''' Filled in Load; the other handlers read element 0, so they depend on Load having found a
    ''' match.
    ''' </summary>
    Dim criteriaRow() As DataRow

    Private Sub EditCurves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Find criteria row
        criteriaRow = dsCurves.Tables("Titles").Select("Criteria='" + My.Settings.WFCurvesSelectedItem.Replace("'", "''") + "'")

        'Check to make sure criteriaRow has been found
        If criteriaRow.Length = 0 Then
            ' No Titles row has that criteria, so the form closes before the grid is bound.
            MessageBox.Show("The selected criteria is not found in the dataset.", "Criteria Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        Else
            ' Fill grid
            Dim dataView As New DataView(dsCurves.Tables("Data"))
            ' Sets are numbered from 1, so set 1 here corresponds to lbSet index 0, e.g. "ID=4 AND
            ' Set=1".
            dataView.RowFilter = "ID=" & criteriaRow(0)("ID") & " AND Set=1"
            dataView.Sort = "Frequency"
            dgvValues.DataSource = dataView
        End If

        ' Set default dataset to the first dataset
        lbSet.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' WriteSchema keeps the column types with the data; the file goes in the same directory as the
    ''' preferences database.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        'Save the dataset
        dsCurves.WriteXml(Path.GetDirectoryName(My.Settings.PreferencesDatabase) + "\Curves.xml", XmlWriteMode.WriteSchema)
        Me.Close()
    End Sub

    Private Sub dgvValues_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvValues.DataBindingComplete
        ' DataBindingComplete runs after each rebind, so the key columns must be hidden again
        ' whenever DataSource changes.
        dgvValues.Columns("ID").Visible = False
        dgvValues.Columns("Set").Visible = False
    End Sub

    Private Sub lbDataSet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSet.SelectedIndexChanged
        'Fill grid
        Dim dataView As New DataView(dsCurves.Tables("Data"))
        ' Index 2 gives "Set=3".
        dataView.RowFilter = "ID=" & criteriaRow(0)("ID") _
            & " AND Set=" & CStr(lbSet.SelectedIndex + 1)
        dataView.Sort = "Frequency"
        dgvValues.DataSource = dataView
    End Sub

    Private Sub dgvValues_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvValues.DefaultValuesNeeded
        ' Filling the hidden keys makes a row typed into the grid belong to the current criteria
        ' and set, so it still matches the view's filter.
        e.Row.Cells("ID").Value = criteriaRow(0)("ID")
        e.Row.Cells("Set").Value = lbSet.SelectedIndex + 1
    End Sub

    Private Sub btnAddRange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddRange.Click
        If AddCurvesRange.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fStart As Single = AddCurvesRange.fStart
            Dim fEnd As Single = AddCurvesRange.fEnd
            ' With Step 1 on a Single, a fractional start keeps its fraction: 100.5 to 103 yields
            ' 100.5, 101.5 and 102.5.
            For f As Single = fStart To fEnd Step 1
                Dim dr() As DataRow = dsCurves.Tables("Data").Select("ID=" & criteriaRow(0)("ID") _
                                                                        & " AND Set=" & CStr(lbSet.SelectedIndex + 1) _
                                                                        & " AND Frequency=" & f.ToString(System.Globalization.CultureInfo.InvariantCulture))


                If dr.Length = 0 Then
                    Dim row As DataRow
                    row = dsCurves.Tables("Data").NewRow
                    row("ID") = criteriaRow(0)("ID")
                    row("Set") = lbSet.SelectedIndex + 1
                    row("Frequency") = f
                    row("Value") = AddCurvesRange.value
                    dsCurves.Tables("Data").Rows.Add(row)
                Else
                    ' Yes overwrites this frequency, No skips it, and Cancel stops the rest of the
                    ' range while keeping rows already added.
                    Dim result As DialogResult = MessageBox.Show("There is already a data value at a frequency of " & f & " Hz. Do you want to replace it?", "Replace Value", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                    If result = Windows.Forms.DialogResult.Yes Then
                        dr(0)("Value") = AddCurvesRange.value
                    ElseIf result = Windows.Forms.DialogResult.Cancel Then
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub
End Class
