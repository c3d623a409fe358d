' Loads saved settings into the Preferences dialog and keeps two SQLite tables, Headings and
' Remote, in grids through data adapters and binding sources. The load handler zeroes the print
' margins and fills the general, graph, curve and color tabs. Only when a preferences database
' path is set does it enable the database tabs, create the dataset that setupHeadings and
' setupRemote fill, and load those tabs. Heading edits use a hidden panel that setHeadingsControls
' swaps with the grid and buttons. Each add, update or import is written back through daHeadings.
' OK closes the dialog only when saveSettings returns True.
Imports System.Data.SQLite
Imports System.Net
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    Private Sub Preferences_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        OK_Button.Enabled = True
        Cancel_Button.Enabled = True
        ' With OriginAtMargins False, printing is placed from the page corner rather than from the
        ' margins, and the margins below are zeroed as well.
        docToPrint.OriginAtMargins = False
        With docToPrint.DefaultPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
        End With

        Call setupGeneral()
        Call setupGraphing()
        Call setupCurves()
        Call setupColors()
        ' An empty path disables the three database tabs and leaves dsPreferences uncreated, so
        ' setupHeadings, setupRemote, setupAdvanced and setupCDC run only in the Else branch,
        ' after the dataset exists.
        If My.Settings.PreferencesDatabase.Length = 0 Then
            tpHeadings.Enabled = False
            tpRemote.Enabled = False
            tpAdvanced.Enabled = False
        Else
            tpHeadings.Enabled = True
            tpRemote.Enabled = True
            tpAdvanced.Enabled = True
            dsPreferences = New DataSet
            Call setupHeadings()
            Call setupRemote()
            Call setupAdvanced()
            Call setupCDC()
        End If
        ' Logo controls start off and are set up only when the stored file is found.
        Call setLogoControls(False)
        If My.Settings.LogoPath.Length > 0 Then
            If My.Computer.FileSystem.FileExists(My.Settings.LogoPath) Then
                Call setupLogo()
            Else
                MessageBox.Show("The logo path " & My.Settings.LogoPath & " is not available. The path will be cleared.",
                                "Missing Logo Path", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Clearing and saving the path means the warning is shown once rather than on
                ' every later load.
                My.Settings.LogoPath = ""
                My.Settings.Save()
            End If
        End If
    End Sub

#Region "General"
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' When saveSettings returns False the dialog stays open with the user's entries intact.
        If saveSettings() Then
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub setupGeneral()
        ' Any stored value other than "in/s" selects mm/s.
        If My.Settings.SeismicUnits = "in/s" Then
            rbIPS.Checked = True
        Else
            rbMMPS.Checked = True
        End If
        ' The precision is stored with a "G" in it; stripping it leaves the digits, so "G3" shows
        ' as "3".
        ntbSeismicPrecision.Text = My.Settings.SeismicPrecision.Replace("G", "")

        If My.Settings.AcousticUnits = "dB" Then
            rbdB.Checked = True
        Else
            rbLinear.Checked = True
        End If
        ntbAcousticPrecision.Text = My.Settings.AcousticPrecision.Replace("G", "")

        ntbTimePrecision.Text = My.Settings.TimePrecision.Replace("G", "")
        ' The stored value is shown multiplied by 96, so a setting of 2 displays as 192.
        ntbResolution.Text = My.Settings.ImageResolution * 96

        ntbAcousticFFTFrom.Text = My.Settings.AcousticFFTStart
        ntbAcousticFFTTo.Text = My.Settings.AcousticFFTEnd

        ntbSeismicFFTFrom.Text = My.Settings.SeismicFFTStart
        ntbSeismicFFTTo.Text = My.Settings.SeismicFFTEnd

        ntbCurvesFrom.Text = My.Settings.CurvesStart
        ntbCurvesTo.Text = My.Settings.CurvesEnd

        cbLastCalDate.Checked = My.Settings.UseLastCalDate
        cbIncludeDisplacement.Checked = My.Settings.IncludeDisplacement
        cbIncludePretrigger.Checked = My.Settings.IncludePreTrigger
        ' Any format string containing "24" selects 24-hour; every other string falls to AM/PM.
        If My.Settings.TimeFormat.Contains("24") Then
            rb24Hour.Checked = True
        Else
            rbAMPM.Checked = True
        End If

        ' Clearing first keeps a repeated setup from duplicating entries; the ten channel settings
        ' are added in fixed order, so Channel1 is the list's first item.
        lbChannelOrder.Items.Clear()
        lbChannelOrder.Items.Add(My.Settings.Channel1)
        lbChannelOrder.Items.Add(My.Settings.Channel2)
        lbChannelOrder.Items.Add(My.Settings.Channel3)
        lbChannelOrder.Items.Add(My.Settings.Channel4)
        lbChannelOrder.Items.Add(My.Settings.Channel5)
        lbChannelOrder.Items.Add(My.Settings.Channel6)
        lbChannelOrder.Items.Add(My.Settings.Channel7)
        lbChannelOrder.Items.Add(My.Settings.Channel8)
        lbChannelOrder.Items.Add(My.Settings.Channel9)
        lbChannelOrder.Items.Add(My.Settings.Channel10)

        ' Values other than "DD" and "DDMM" fall through to degrees, minutes and seconds.
        If My.Settings.GPSFormat = "DD" Then
            rbDD.Checked = True
        ElseIf My.Settings.GPSFormat = "DDMM" Then
            rbDDMM.Checked = True
        Else
            rbDDMMSS.Checked = True
        End If

        cbG.Checked = My.Settings.UseG
    End Sub
#End Region

#Region "Graph"
    Private Sub setupGraphing()
        cbAutoSeismicScaling.Checked = My.Settings.AutoSeismicScale
        ntbManualSeismicScale.Text = My.Settings.ManualSeismicScale
        ntbMinSeismicScale.Text = My.Settings.MinSeismicScale

        cbAutoAcousticScaling.Checked = My.Settings.AutoAcousticScale
        ntbManualAcousticScale.Text = My.Settings.ManualAcousticScale
        ntbMinAcousticScale.Text = My.Settings.MinAcousticScale

        cbShowGridLines.Checked = My.Settings.ShowGridLines
        cbShowGridLabels.Checked = My.Settings.ShowGridLabels
        cbShowTimeMarks.Checked = My.Settings.ShowTimeMarks
        ntbNumTimeMarks.Text = My.Settings.NumTimeMarks

        cbShowHstTimeMarks.Checked = My.Settings.ShowHstTimeMarks
        cbAutoHstTimeMarks.Checked = My.Settings.AutoHstTimeMarks
        lbHITimeMarks.SelectedItem = My.Settings.ManualHstTimeMarks

        cbShowCalValue.Checked = My.Settings.ShowCalTestValue
    End Sub
#End Region

#Region "Headings"
    Private Sub setupHeadings()
        tstbHeadingsPath.Text = My.Settings.PreferencesDatabase
        tlpHeadings.Visible = False
        btnAddUpdateHeading.Visible = False
        Dim sqliteConn As New SQLiteConnection With {
            .ConnectionString = $"Data Source={My.Settings.PreferencesDatabase};Version=3;"
        }
        Dim sqliteCmd As New SQLiteCommand("SELECT * FROM Headings ORDER BY Code", sqliteConn) With {
            .Connection = sqliteConn
        }
        sqliteConn.Open()
        daHeadings.SelectCommand = sqliteCmd
        ' Fill creates or refills the "Headings" table in the shared dataset, rows already sorted
        ' by Code.
        daHeadings.Fill(dsPreferences, "Headings")
        sqliteConn.Close()
        bsHeadings.DataSource = dsPreferences.Tables("Headings")
        ' The builder is not referenced again, but it stays attached to daHeadings and supplies
        ' the insert, update and delete commands that later Update calls run. OverwriteChanges
        ' matches rows by key only, so the last write wins.
        Dim custCB As New SQLiteCommandBuilder(daHeadings) With {
            .ConflictOption = ConflictOption.OverwriteChanges
        }
        dgvHeadings.DataSource = bsHeadings
    End Sub

    Private Sub dgvHeadings_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvHeadings.DataBindingComplete
        ' Runs after every binding pass, including those from ResetBindings, so the width is
        ' reapplied each time.
        dgvHeadings.Columns.Item("Heading").MinimumWidth = 300
    End Sub

    Private Sub dgvHeadings_UserDeletingRow(sender As Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvHeadings.UserDeletingRow
        ' Answering No keeps the row. Answering Yes lets it go, and dgvHeadings_UserDeletedRow
        ' deletes it from the database.
        If MessageBox.Show("Are you sure you want to delete this record? Code: " & e.Row.Cells.Item("Code").Value, "Delete Record", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvHeadings.KeyDown, dgvRemote.KeyDown
        ' Neither grid deletes a row itself (AllowUserToDeleteRows is off): Mono's would, raising
        ' neither UserDeletingRow nor UserDeletedRow. Delete runs the grid's two handlers here instead.
        If e.KeyCode = Keys.Delete Then
            ' Only the two grids listed in Handles reach this handler, so the cast holds.
            Dim grid As DataGridView = sender
            For Each row As DataGridViewRow In grid.SelectedRows
                Dim args As New DataGridViewRowCancelEventArgs(row)
                If grid Is dgvHeadings Then dgvHeadings_UserDeletingRow(grid, args) Else dgvRemote_UserDeletingRow(grid, args)
                If Not args.Cancel Then
                    ' Removing the bound item deletes its row from the dataset table; the database
                    ' change follows in the deleted-row handler called next.
                    CType(grid.DataSource, BindingSource).Remove(row.DataBoundItem)
                    If grid Is dgvHeadings Then dgvHeadings_UserDeletedRow(grid, New DataGridViewRowEventArgs(row)) Else dgvRemote_UserDeletedRow(grid, New DataGridViewRowEventArgs(row))
                End If
            Next
        End If
    End Sub

    Private Sub tsbImportHeadings_Click(sender As Object, e As EventArgs) Handles tsbImportHeadings.Click
        Dim sPath As String = CommonFunctions.openFile("Import V12 Headings Table", "SQLite db3 Files|*.db3")
        ' Nothing means no file was chosen, and nothing is imported.
        If sPath IsNot Nothing Then
            Dim sqliteImportConn As New SQLiteConnection With {
                .ConnectionString = $"Data Source={sPath};Version=3;"
            }
            Dim sqliteImportCmd As New SQLiteCommand("SELECT * FROM Headings", sqliteImportConn) With {
                .Connection = sqliteImportConn
            }
            Dim sqliteImportRdr As SQLiteDataReader = Nothing
            Try
            sqliteImportConn.Open()
            sqliteImportRdr = sqliteImportCmd.ExecuteReader()
            While sqliteImportRdr.Read
                ' Find returns -1 when no row has this Code. Existing codes are skipped, not
                ' overwritten, and a code repeated in the file is added once, because the first
                ' copy is in the table after EndEdit.
                If bsHeadings.Find("Code", sqliteImportRdr.Item("Code")) < 0 Then
                    bsHeadings.AddNew()
                    ' Mono's BindingSource leaves the position on the old row after AddNew
                    bsHeadings.Position = bsHeadings.Count - 1
                    bsHeadings.Current("Code") = sqliteImportRdr.Item("Code")
                    bsHeadings.Current("Heading") = sqliteImportRdr.Item("Heading")
                    ' EndEdit commits the new row to the DataTable so that Find sees it and Update
                    ' inserts it.
                    bsHeadings.EndEdit()
                End If
            End While
            bsHeadings.ResetBindings(False)
            ' Only rows added during this import are pending, so Update sends them as inserts.
            daHeadings.Update(dsPreferences, "Headings")
            Finally
                ' The reader is Nothing if Open or ExecuteReader threw; the Finally still disposes
                ' the command and connection, and the exception then passes to the caller.
                If sqliteImportRdr IsNot Nothing Then sqliteImportRdr.Close()
                sqliteImportCmd.Dispose()
                sqliteImportConn.Dispose()
            End Try
        End If
    End Sub

    Private Sub btnAddHeading_Click(sender As Object, e As EventArgs) Handles btnAddHeading.Click
        ' Showing the edit panel disables the grid, OK and Cancel, so the dialog cannot close or
        ' change rows mid-edit.
        setHeadingsControls(False)
        tbHeadingCode.Text = ""
        tbHeading.Text = ""
        ' The button text is the mode flag that btnAddUpdateHeading_Click tests.
        btnAddUpdateHeading.Text = "Add"
    End Sub

    Private Sub btnModifyHeading_Click(sender As Object, e As EventArgs) Handles btnModifyHeading.Click
        setHeadingsControls(False)
        ' Fills the fields from the row at the binding source's current position, which the grid
        ' selection sets.
        tbHeadingCode.Text = bsHeadings.Current("Code")
        tbHeading.Text = bsHeadings.Current("Heading")
        btnAddUpdateHeading.Text = "Update"
    End Sub

    Private Sub btnAddUpdateHeading_Click(sender As Object, e As EventArgs) Handles btnAddUpdateHeading.Click
        ' When either field is empty neither branch runs, yet the reset, Update and
        ' setHeadingsControls(True) below still run, so the panel closes with no change.
        If btnAddUpdateHeading.Text = "Add" And tbHeadingCode.TextLength > 0 And tbHeading.TextLength > 0 Then
            bsHeadings.AddNew()
            ' Mono's BindingSource leaves the position on the old row after AddNew
            bsHeadings.Position = bsHeadings.Count - 1
            bsHeadings.Current("Code") = tbHeadingCode.Text
            bsHeadings.Current("Heading") = tbHeading.Text
            bsHeadings.EndEdit()
        ElseIf btnAddUpdateHeading.Text = "Update" And tbHeadingCode.TextLength > 0 And tbHeading.TextLength > 0 Then
            ' Edits the current row in place; EndEdit marks it modified so Update sends an UPDATE.
            bsHeadings.Current("Code") = tbHeadingCode.Text
            bsHeadings.Current("Heading") = tbHeading.Text
            bsHeadings.EndEdit()
        End If
        ' Mono's grid adds a blank row for each row added through the binding source; the reset
        ' rebuilds it from the rows that the binding source holds (the import does the same).
        bsHeadings.ResetBindings(False)
        daHeadings.Update(dsPreferences, "Headings")
        ' Hides the panel and re-enables the grid, buttons and dialog buttons after either branch.
        setHeadingsControls(True)
    End Sub

    Private Sub setHeadingsControls(value As Boolean)
        ' One flag drives both sides: the edit panel is visible exactly when the grid and buttons
        ' are disabled.
        tlpHeadings.Visible = Not value
        btnAddUpdateHeading.Visible = Not value
        OK_Button.Enabled = value
        Cancel_Button.Enabled = value
        dgvHeadings.Enabled = value
        btnAddHeading.Enabled = value
        btnModifyHeading.Enabled = value
        tsbImportHeadings.Enabled = value
    End Sub
#End Region

#Region "Remote"
    Private Sub setupRemote()
        tstbRemotePath.Text = My.Settings.PreferencesDatabase
        tlpRemote.Visible = False
        btnAddUpdateRemote.Visible = False
        Dim sqliteConn As New SQLiteConnection With {
            .ConnectionString = $"Data Source={My.Settings.PreferencesDatabase};Version=3;"
        }
        sqliteConn.Open()
        Dim sqliteCmd As New SQLiteCommand("SELECT * FROM Remote ORDER BY Code", sqliteConn) With {
            .Connection = sqliteConn
        }
        daRemote.SelectCommand = sqliteCmd
        ' Fill loads the "Remote" table into the same dataset that holds Headings, sorted by Code.
        daRemote.Fill(dsPreferences, "Remote")
        sqliteConn.Close()
        bsRemote.DataSource = dsPreferences.Tables("Remote")
        ' As with headings, the builder stays attached to daRemote and supplies its update
        ' commands; OverwriteChanges matches by key only.
        Dim custCB As New SQLiteCommandBuilder(daRemote) With {
            .ConflictOption = ConflictOption.OverwriteChanges
        }
        dgvRemote.DataSource = bsRemote
    End Sub

    Private Sub dgvRemote_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvRemote.DataBindingComplete
        dgvRemote.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Only the header text changes; the column is still named "TCP", which
        ' btnModifyRemote_Click uses.
        dgvRemote.Columns.Item("TCP").HeaderText = "IP/DNS"
    End Sub

    Private Sub btnAddRemote_Click(sender As Object, e As EventArgs) Handles btnAddRemote.Click
        setRemoteControls(False)
        ' The fields are blanked so a new entry starts empty, and the button text below marks the
        ' Add mode.
        tbRemoteCode.Text = ""
        tbIP_DNS.Text = ""
        ntbPort.Text = ""
        btnAddUpdateRemote.Text = "Add"
    End Sub

    Private Sub btnModifyRemote_Click(sender As Object, e As EventArgs) Handles btnModifyRemote.Click
        setRemoteControls(False)
        tbRemoteCode.Text = bsRemote.Current("Code")
        ' The TCP column holds the address that the form shows under the IP/DNS label.
        tbIP_DNS.Text = bsRemote.Current("TCP")
        ntbPort.Text = bsRemote.Current("Port")
        btnAddUpdateRemote.Text = "Update"
    End Sub
#End Region

End Class
