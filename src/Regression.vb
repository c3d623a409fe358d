Imports System.Data.SQLite
Imports Seismograph_Data_Analysis_V13.CommonFunctions
''' <summary>
''' Creates or opens a regression database, whose records AddToRegression adds from Review/Analyze,
''' takes the distance and charge weight of each record, and runs the regression on its records
''' (RegressionParameters reads them from bsRecords).
''' </summary>
Public Class Regression

    Dim dsRecords As DataSet
    Dim daRecords As SQLiteDataAdapter

    Private Sub Regression_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbPath.Text = ""
        ' Save and Run Regression stay disabled until a database is open.
        setControlState(False)
    End Sub

    Private Sub setControlState(ByVal value As Boolean)
        tsbSave.Enabled = value
        tsbRegression.Enabled = value
    End Sub

    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        Dim file = saveFile("Create Regression Database", "db3", "Regression")
        If Not file Is Nothing Then
            If createDatabase(file) Then getDatabase(file)
        End If
    End Sub

    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        Dim file = openFile("Open Regression Database", "SQLite Database|*.db3")
        If Not file Is Nothing Then
            getDatabase(file)
        End If
    End Sub

    Private Function createDatabase(ByVal path As String) As Boolean
        ' The Records table holds what AddToRegression adds from each record, and the distance and
        ' charge weight entered here.
        Try
            SQLiteConnection.CreateFile(path)
            Using myConnection As New SQLiteConnection
                myConnection.ConnectionString = "Data Source=" & path & ";Version=3;"
                Using myCommand As New SQLiteCommand
                    myCommand.Connection = myConnection
                    myConnection.Open()
                    myCommand.CommandText = "CREATE TABLE Records(ID INTEGER PRIMARY KEY,BlastID TEXT,GroupName TEXT,BlastDate DATETIME," &
                        "PPV REAL,Radial REAL,Vertical REAL,Transverse REAL,Distance REAL,Charge REAL)"
                    myCommand.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error creating database: " & ex.Message, "Regression.createDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    Private Sub getDatabase(ByVal path As String)
        ' Open the database given and show its records
        tbPath.Text = ""
        setControlState(False)
        Try
            Dim dbConnection As New SQLiteConnection
            dbConnection.ConnectionString = "Data Source=" & path & ";Version=3;"
            Dim daSelectRecords As New SQLiteCommand("SELECT * FROM Records", dbConnection)

            dsRecords = New DataSet
            daRecords = New SQLiteDataAdapter
            daRecords.SelectCommand = daSelectRecords
            daRecords.Fill(dsRecords, "Records")
            ' While it lives the builder supplies the update command that saveRecords needs.
            ' OverwriteChanges matches rows on the key (ID) alone.
            Dim cmdBuilder As New SQLiteCommandBuilder(daRecords)
            cmdBuilder.ConflictOption = ConflictOption.OverwriteChanges

            bsRecords.DataSource = dsRecords.Tables("Records")
            dgvRecords.DataSource = bsRecords
        Catch ex As Exception
            MessageBox.Show("Error accessing database: " & ex.Message, "Regression.getDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        tbPath.Text = path
        setControlState(True)
    End Sub

    Private Sub dgvRecords_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvRecords.DataBindingComplete
        ' It runs once before a database is open too, with no columns.
        If bsRecords.DataSource Is Nothing Then Exit Sub
        ' Only the distance and charge weight are entered here; the rest come from the records.
        For Each col As DataGridViewColumn In dgvRecords.Columns
            col.ReadOnly = Not (col.Name = "Distance" Or col.Name = "Charge")
        Next
        ' The same units as Predictions asks for
        If My.Settings.SeismicUnits = "in/s" Then
            dgvRecords.Columns("Distance").HeaderText = "Distance (ft)"
            dgvRecords.Columns("Charge").HeaderText = "Charge Weight (lbs)"
        Else
            dgvRecords.Columns("Distance").HeaderText = "Distance (m)"
            dgvRecords.Columns("Charge").HeaderText = "Charge Weight (kgs)"
        End If
    End Sub

    Private Sub dgvRecords_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvRecords.DataError
        ' The cell stays in edit until it holds a number or the edit is cancelled with Esc.
        MessageBox.Show("The distance and charge weight must be numbers.", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        Try
            dgvRecords.EndEdit()
            bsRecords.EndEdit()
            daRecords.Update(dsRecords, "Records")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Regression.tsbSave", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsbRegression_Click(sender As Object, e As EventArgs) Handles tsbRegression.Click
        ' The regression uses the records as shown, saved or not.
        dgvRecords.EndEdit()
        bsRecords.EndEdit()
        ' getData puts each run's points in new lists, so the same list afterwards means the
        ' parameters were cancelled.
        Dim lastDs = RegressionFunctions.Ds
        RegressionParameters.ShowDialog()
        RegressionParameters.Dispose()
        If Not RegressionFunctions.Ds Is lastDs Then
            RegressionResults.ShowDialog()
            RegressionResults.Dispose()
        End If
    End Sub
End Class
