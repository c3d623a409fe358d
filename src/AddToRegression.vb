Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports Seismograph_Data_Analysis_V13.CommonFunctions
Public Class AddToRegression

    Dim dsRecords As DataSet
    Dim daRecords As SQLiteDataAdapter
    Dim bsRecords As BindingSource

    Private Sub AddToRegression_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbPath.Text = ""
        ' Controls stay disabled until getDatabase has loaded dsRecords and daRecords, which
        ' addData needs.
        setControlState(False)
    End Sub

    Private Sub setControlState(ByVal value As Boolean)
        ' sets the state of the controls that depend on opening a database
        lbBlastID.Enabled = value
        lbGroupName.Enabled = value
        tbBlastID.Enabled = value
        tbGroupName.Enabled = value
        btnAdd.Enabled = value
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Open a .db3 file if possible and connect to the database within

        ' Get path of file to open
        Dim fileToOpen As String = CommonFunctions.openFile("Open Regression Database to Add Data", "SQLite Database|*.db3")
        If fileToOpen Is Nothing Then ' they didn't choose a file
            Return
        End If

        ' place path in textbox
        tbPath.Text = fileToOpen

        ' open the database
        If getDatabase(fileToOpen) Then
            setControlState(True)
        Else
            ' On failure the path is cleared and Add is disabled. getDatabase has already shown
            ' the error.
            tbPath.Text = ""
            setControlState(False)
        End If
    End Sub

    Private Function getDatabase(ByVal path As String) As Boolean
        ' Open the database given

        Dim dbConnection As New SQLiteConnection
        Try
            ' Database
            dbConnection.ConnectionString = "Data Source=" & path & ";Version=3;"

            ' Create select command which will work through datadapter
            Dim daSelectRecords As New SQLiteCommand("SELECT * FROM Records", dbConnection)
            daSelectRecords.Connection = dbConnection

            ' Open Database
            dbConnection.Open()

            ' Records table
            dsRecords = New DataSet 'create new instance
            daRecords = New SQLiteDataAdapter 'create new instance
            daRecords.SelectCommand = daSelectRecords 'use select command to populate datasource
            daRecords.Fill(dsRecords, "Records")

            ' Add binding source from Records table
            bsRecords = New BindingSource
            bsRecords.DataSource = dsRecords.Tables("Records")

            ' command builder lets daRecords update the DB
            Dim cmdUpdateLogs As New SQLiteCommandBuilder(daRecords)
            ' The builder generates the insert command that Update uses. Generated updates and
            ' deletes match on the key only.
            cmdUpdateLogs.ConflictOption = ConflictOption.OverwriteChanges

            ' populate listboxes
            lbBlastID.Items.Clear()
            lbGroupName.Items.Clear()
            For i = 0 To bsRecords.Count - 1
                ' Contains keeps each value listed only once, however many records share it.
                If Not (lbBlastID.Items.Contains(bsRecords(i)("BlastID"))) Then lbBlastID.Items.Add(bsRecords(i)("BlastID"))

                If Not (lbGroupName.Items.Contains(bsRecords(i)("GroupName"))) Then lbGroupName.Items.Add(bsRecords(i)("GroupName"))
            Next
            ' Right after Clear nothing is selected, so both boxes are emptied.
            tbBlastID.Text = lbBlastID.SelectedItem
            tbGroupName.Text = lbGroupName.SelectedItem

        Catch ex As Exception
            MessageBox.Show("Error accessing database: " & ex.Message, "AddToRegression.getDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The adapter opens and closes the connection itself when Update runs.
            dbConnection.Close()
        End Try

        Return True
    End Function

    Private Sub lbBlastID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbBlastID.SelectedIndexChanged
        tbBlastID.Text = lbBlastID.SelectedItem
    End Sub

    Private Sub lbGroupName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbGroupName.SelectedIndexChanged
        tbGroupName.Text = lbGroupName.SelectedItem
    End Sub

    Private Sub Add_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' grab check marked events and add them to the database
        If addData() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Function addData() As Boolean
        ' grab check marked events and add them to the database
        ' If the event is an summary event then create two rows for the event
        Try
            Dim dtRecords As DataTable = dsRecords.Tables("Records")
            Dim temp As Single

            ' Grab the review analyze form from my.forms
            For Each drgv As DataGridViewRow In ReviewAnalyze.dgvRecords.Rows
                If drgv.Cells("Selected").Value = 1 Then ' only work with select cells
                    Dim drRecord As DataRow = dtRecords.NewRow
                    ' The maximum ID is taken from the in-memory table, so it includes rows added
                    ' earlier in this loop. On an empty table Compute returns DBNull, which gives
                    ' an empty string, so numbering starts at 1. If the maximum is 41, this row
                    ' gets 42.
                    Dim lastID As String = dsRecords.Tables("Records").Compute("MAX(ID)", Nothing).ToString
                    If lastID.Length = 0 Then
                        drRecord("ID") = 1
                    Else
                        drRecord("ID") = CInt(lastID) + 1
                    End If

                    ' A blank box leaves the column unset rather than storing an empty string.
                    If tbBlastID.TextLength > 0 Then
                        drRecord("BlastID") = tbBlastID.Text
                    End If
                    If tbGroupName.TextLength > 0 Then
                        drRecord("GroupName") = tbGroupName.Text
                    End If

                    drRecord("BlastDate") = drgv.Cells("Date").Value

                    ' Readings are stored as text in the SeismicPrecision format. A cell that does
                    ' not parse leaves the column unset.
                    If Single.TryParse(drgv.Cells("PPV").Value, temp) Then
                        drRecord("PPV") = temp.ToString(My.Settings.SeismicPrecision)
                    End If
                    If Single.TryParse(drgv.Cells("Radial").Value, temp) Then
                        drRecord("Radial") = temp.ToString(My.Settings.SeismicPrecision)
                    End If
                    If Single.TryParse(drgv.Cells("Vertical").Value, temp) Then
                        drRecord("Vertical") = temp.ToString(My.Settings.SeismicPrecision)
                    End If
                    If Single.TryParse(drgv.Cells("Transverse").Value, temp) Then
                        drRecord("Transverse") = temp.ToString(My.Settings.SeismicPrecision)
                    End If
                    dtRecords.Rows.Add(drRecord)

                    ' see if this should create a second row
                    If Not drgv.Cells("PPV2").Value = Nothing Then
                        drRecord = dtRecords.NewRow
                        If lastID.Length = 0 Then
                            drRecord("ID") = 2
                        Else
                            ' The ID is the read maximum plus 2, because that maximum was read
                            ' before the first row was added. With a maximum of 41 the rows get 42
                            ' and 43, and the next selected row then reads 43.
                            drRecord("ID") = CInt(lastID) + 2
                        End If
                        If tbBlastID.TextLength > 0 Then
                            drRecord("BlastID") = tbBlastID.Text
                        End If
                        If tbGroupName.TextLength > 0 Then
                            drRecord("GroupName") = tbGroupName.Text
                        End If
                        drRecord("BlastDate") = drgv.Cells("Date").Value

                        ' The second row copies the cell values as they are, without the precision
                        ' format. TryParse here only checks that a value is numeric.
                        drRecord("PPV") = drgv.Cells("PPV2").Value
                        If Single.TryParse(drgv.Cells("Radial2").Value, temp) Then
                            drRecord("Radial") = drgv.Cells("Radial2").Value
                        End If

                        If Single.TryParse(drgv.Cells("Vertical2").Value, temp) Then
                            drRecord("Vertical") = drgv.Cells("Vertical2").Value
                        End If
                        If Single.TryParse(drgv.Cells("Transverse2").Value, temp) Then
                            drRecord("Transverse") = drgv.Cells("Transverse2").Value
                        End If

                        dtRecords.Rows.Add(drRecord)
                    End If
                    ' Each selected row is written as soon as it is built. Rows already written
                    ' stay in the database if a later row fails.
                    daRecords.Update(dtRecords)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "AddToRegression.addData", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function
End Class
