' Edits and checks settings on the Preferences form: channel settings for the advanced tab, the
' curve list, the headings and remote grids, and a connection test for the Client Data Center.
' Curves live in the shared dataset sharedVariables.dsCurves, where the Titles and Data tables are
' linked by ID. Most changes to curves are saved by writing the whole dataset to Curves.xml, in
' the folder of the preferences database. The selected curve's Criteria reaches the EditCurves and
' AddNewCurve dialogs through My.Settings.WFCurvesSelectedItem. AddNewCurve.action must be set
' before newCurve runs.
Imports System.IO
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient

Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first failed check shows its message and returns False, so only one problem is reported
    ''' per call. A channel whose Name is blank counts as unused, and its other fields are ignored.
    ''' A named channel needs Label, Range, Units and Precision. For example, Name "Temp" with blank
    ''' Units gives the Channel 1 message.
    ''' </summary>
    Private Function testAdvanced() As Boolean
        'make sure that the serial number is not blank
        If ntbAdvancedSN.TextLength = 0 Then
            MessageBox.Show("The serial number field is blank.", "SN", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Check that if a channel name exists then all the other fields have supplied values

        If tbChannel1Name.TextLength > 0 Then
            ' Any single blank field among the four makes the whole test true.
            If tbChannel1Label.TextLength = 0 Or ntbChannel1Range.TextLength = 0 Or tbChannel1Units.TextLength = 0 Or ntbChannel1Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 1 Name is supplied all other fields must be given values.", "Channel 1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel2Name.TextLength > 0 Then
            If tbChannel2Label.TextLength = 0 Or ntbChannel2Range.TextLength = 0 Or tbChannel2Units.TextLength = 0 Or ntbChannel2Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 2 Name is supplied all other fields must be given values.", "Channel 2", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel3Name.TextLength > 0 Then
            If tbChannel3Label.TextLength = 0 Or ntbChannel3Range.TextLength = 0 Or tbChannel3Units.TextLength = 0 Or ntbChannel3Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 3 Name is supplied all other fields must be given values.", "Channel 3", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel4Name.TextLength > 0 Then
            If tbChannel4Label.TextLength = 0 Or ntbChannel4Range.TextLength = 0 Or tbChannel4Units.TextLength = 0 Or ntbChannel4Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 4 Name is supplied all other fields must be given values.", "Channel 4", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel5Name.TextLength > 0 Then
            If tbChannel5Label.TextLength = 0 Or ntbChannel5Range.TextLength = 0 Or tbChannel5Units.TextLength = 0 Or ntbChannel5Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 5 Name is supplied all other fields must be given values.", "Channel 5", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel6Name.TextLength > 0 Then
            If tbChannel6Label.TextLength = 0 Or ntbChannel6Range.TextLength = 0 Or tbChannel6Units.TextLength = 0 Or ntbChannel6Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 6 Name is supplied all other fields must be given values.", "Channel 6", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel7Name.TextLength > 0 Then
            If tbChannel7Label.TextLength = 0 Or ntbChannel7Range.TextLength = 0 Or tbChannel7Units.TextLength = 0 Or ntbChannel7Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 7 Name is supplied all other fields must be given values.", "Channel 7", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        If tbChannel8Name.TextLength > 0 Then
            If tbChannel8Label.TextLength = 0 Or ntbChannel8Range.TextLength = 0 Or tbChannel8Units.TextLength = 0 Or ntbChannel8Precision.TextLength = 0 Then
                MessageBox.Show("If the Channel 8 Name is supplied all other fields must be given values.", "Channel 8", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' Reached only when the serial number and all eight channels pass.
        Return True

    End Function

    ''' <summary>
    ''' One handler serves all eight channel colour boxes, so sender tells which one was clicked.
    ''' The box's BackColor is where the channel colour is kept.
    ''' </summary>
    Private Sub changeAdvancedColor(sender As Object, e As EventArgs) Handles pbChannel1Color.Click, pbChannel2Color.Click, pbChannel3Color.Click, _
        pbChannel4Color.Click, pbChannel5Color.Click, pbChannel6Color.Click, pbChannel7Color.Click, pbChannel8Color.Click

        'change the color that is used for the different channels

        Using colDialog As New ColorDialog
            ' The dialog opens on the current colour. Cancelling leaves the box unchanged.
            colDialog.Color = CType(sender, PictureBox).BackColor
            If colDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                CType(sender, PictureBox).BackColor = colDialog.Color
            End If
        End Using

    End Sub

    Private Sub btnCurveDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnCurveDelete.Click
        ' No is the default button, so pressing Enter keeps the curve.
        If MessageBox.Show("Delete " & dgvCurves.CurrentRow.Cells("Criteria").Value & "?", "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Selects the curve's points from the Data table by the ID of the current title row.
            ' The filter puts the ID in with no quotes, as a number.
            Dim fd As DataRow() = sharedVariables.dsCurves.Tables("Data").Select("ID=" & dgvCurves.CurrentRow.Cells("ID").Value)
            If fd.Length > 0 Then
                ' Select returns a fixed array, so deleting its rows does not shift the items
                ' still to be visited.
                For i As Integer = fd.Length - 1 To 0 Step -1
                    fd(i).Delete()
                Next
            End If
            ' The title is deleted from the table itself, with no current row: Mono's grid does not
            ' pass a row removal on to its data source, and when the current row's data goes it
            ' enters a row that is no longer there. The first row is then made current.
            Dim title As DataRowView = dgvCurves.CurrentRow.DataBoundItem
            dgvCurves.CurrentCell = Nothing
            title.Delete()
            ' Skipped when the last title was removed and the grid is empty.
            If dgvCurves.Rows.Count > 0 Then dgvCurves.CurrentCell = dgvCurves.Rows(0).Cells("Criteria")
            ' The schema is written with the data so that the file keeps its column types.
            sharedVariables.dsCurves.WriteXml(Path.GetDirectoryName(My.Settings.PreferencesDatabase) & "\Curves.xml", XmlWriteMode.WriteSchema)
        End If
    End Sub

    Private Sub btnCurveReset_Click(sender As System.Object, e As System.EventArgs) Handles btnCurveReset.Click
        'Reset to the original settings
        If MessageBox.Show("Warning - reverting to the default curves data will undo any changes or additions. Continue?", "Reset to Default", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Replaces the dataset object itself. The grid is then rebound, since it still points
            ' at the old Titles table.
            sharedVariables.dsCurves = CreateDatasets.curvesDataset
            sharedVariables.dsCurves.WriteXml(Path.GetDirectoryName(My.Settings.PreferencesDatabase) & "\Curves.xml", XmlWriteMode.WriteSchema)
            dgvCurves.DataSource = sharedVariables.dsCurves.Tables("Titles")
        End If
    End Sub

    Private Sub btnCurveModify_Click(sender As System.Object, e As System.EventArgs) Handles btnCurveModify.Click
        'Edit the highlighted row
        My.Settings.WFCurvesSelectedItem = dgvCurves.CurrentRow.Cells("Criteria").Value
        EditCurves.ShowDialog()
        EditCurves.Dispose()
        ' Once the dialog closes, the image for the current row is rebuilt to show any edits.
        getCurveImage(dgvCurves.CurrentRow.Index)
    End Sub

    Private Sub btnCurveAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnCurveAdd.Click
        'Add a new curve
        AddNewCurve.action = "Add"
        ' newCurve reads this action to decide whether to copy data points.
        newCurve()
    End Sub

    Private Sub setLogoControls(value As Boolean)

        cbUseLogo.Enabled = value
        ntbLogoHeight.Enabled = value
        ntbLogoWidth.Enabled = value
        gbLogoPosition.Enabled = value
        btnLogoSizeApply.Enabled = value
        btnLogoPreview.Enabled = value
    End Sub


    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        'copy the current curve
        My.Settings.WFCurvesSelectedItem = dgvCurves.CurrentRow.Cells("Criteria").Value
        ' The source curve is recorded first, so newCurve can find its points after the new title
        ' is added.
        AddNewCurve.action = "Copy"
        newCurve()
    End Sub

    Private Sub newCurve()
        ' Nothing changes unless the dialog returns OK, but the dialog is disposed either way.
        If AddNewCurve.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The new ID is one more than the largest existing ID. For example, IDs 1, 2 and 5
            ' give 6.
            Dim NewID As Integer = CInt(sharedVariables.dsCurves.Tables("Titles").Compute("MAX(ID)", Nothing) + 1)

            Dim dr As DataRow = sharedVariables.dsCurves.Tables("Titles").NewRow
            dr("ID") = NewID
            dr("Criteria") = AddNewCurve.criteria
            dr("Title") = AddNewCurve.title
            dr("GraphMin") = AddNewCurve.graphMin
            dr("GraphMax") = AddNewCurve.graphMax
            dr("Units") = AddNewCurve.units
            ' In the Add case, the new title is not written to Curves.xml here.
            sharedVariables.dsCurves.Tables("Titles").Rows.Add(dr)

            ' A copy gets its points from the source curve, which is found by its Criteria.
            If AddNewCurve.action = "Copy" Then
                'copy the data to the new ID
                Dim fr As DataRow() = sharedVariables.dsCurves.Tables("Titles").Select("Criteria='" & Replace(My.Settings.WFCurvesSelectedItem, "'", "''") & "'")

                Dim fd As DataRow() = sharedVariables.dsCurves.Tables("Data").Select("ID=" & (fr(0)("ID")))
                ' Each source point is duplicated under the new ID, keeping its Set, Frequency and
                ' Value.
                For i As Integer = 0 To fd.Length - 1
                    dr = sharedVariables.dsCurves.Tables("Data").NewRow
                    dr("ID") = NewID
                    dr("Set") = fd(i)("Set")
                    dr("Frequency") = fd(i)("Frequency")
                    dr("Value") = fd(i)("Value")
                    sharedVariables.dsCurves.Tables("Data").Rows.Add(dr)
                Next i

                sharedVariables.dsCurves.WriteXml(Path.GetDirectoryName(My.Settings.PreferencesDatabase) & "\Curves.xml", XmlWriteMode.WriteSchema)
            End If
        End If
        ' Disposing the default form instance means the next use of AddNewCurve starts from a
        ' fresh form.
        AddNewCurve.Dispose()
    End Sub

    Private Sub dgvHeadings_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvHeadings.UserDeletedRow
        ' A row deleted in the grid is sent to the database through the adapter straight away,
        ' instead of waiting for a later save.
        daHeadings.Update(dsPreferences, "Headings")
    End Sub

    Private Sub dgvRemote_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvRemote.UserDeletedRow
        ' Same as for headings, for the Remote table.
        daRemote.Update(dsPreferences, "Remote")
    End Sub

    Private Sub TabControl1_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        If e.TabPage.Name Is "tpCDC" Then
            ' Opening the CDC tab requires the access code dialog to return OK. Otherwise the tab
            ' change is cancelled.
            If AccessCode.ShowDialog <> Windows.Forms.DialogResult.OK Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' All four fields must be filled before a connection is tried.
    ''' </summary>
    Private Sub BtnCDCTest_Click(sender As Object, e As System.EventArgs) Handles btnCDCTest.Click

        'Test the connection

        If tbCDCServerURL.TextLength = 0 Or tbCDCDatabaseName.TextLength = 0 Or tbCDCUserName.TextLength = 0 Or tbCDCPassword.TextLength = 0 Then
            MessageBox.Show("The Server URL, Database Name, User Name and Password must be entered.", "Client Data Center Authentication", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If


        Cursor = Cursors.WaitCursor
        Dim con As New MySqlConnection
        ' The builder puts the typed values together into a valid connection string.
        Dim csb As New MySqlConnectionStringBuilder
        csb.Server = tbCDCServerURL.Text
        csb.Database = tbCDCDatabaseName.Text
        csb.UserID = tbCDCUserName.Text
        csb.Password = tbCDCPassword.Text
        Dim connectionstr As String = csb.ConnectionString
        con.ConnectionString = connectionstr
        Try
            ' The values are stored in settings only after Open succeeds, so a failed test leaves
            ' the saved settings unchanged.
            con.Open()

            'update the settings database
            My.Settings.CDCServer = tbCDCServerURL.Text
            My.Settings.CDCDatabase = tbCDCDatabaseName.Text
            My.Settings.CDCUserName = tbCDCUserName.Text
            My.Settings.CDCPassword = tbCDCPassword.Text

            Cursor = Cursors.Default
            MessageBox.Show("Authentication Succeeded!", "Client Data Center", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The cursor is reset on both paths before the message box appears.
            Cursor = Cursors.Default
            MessageBox.Show("Authentication Failed! " & ex.Message, "Client Data Center", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after either outcome of the test.
        con.Close()


    End Sub

End Class
