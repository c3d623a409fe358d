Imports System.Data.SQLite
Imports System.Reflection

Public Class RegressionTests
    Implements IDisposable

    Private ReadOnly path As String = IO.Path.Combine(IO.Path.GetTempPath(), "regression-" & Guid.NewGuid.ToString("N") & ".db3")

    Public Sub New()
        AppMy.Settings.SeismicUnits = "in/s"
        AppMy.Settings.SeismicPrecision = "G3"
        RegressionFunctions.channel = "PPV"
        RegressionFunctions.groupBy = "None"
        RegressionFunctions.selectedGroups = New List(Of String) From {"All"}
        RegressionFunctions.selectedBlasts = New List(Of String) From {"All"}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        forms.Regression.Dispose()
        SQLiteConnection.ClearAllPools()
        IO.File.Delete(path)
    End Sub

    ' The program's default form instances (My.Forms), through which its forms use each other
    Private Shared ReadOnly Property forms As AppMy.MyProject.MyForms
        Get
            Return AppMy.MyProject.Forms
        End Get
    End Property

    Private Shared Function invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Runs act on the first visible form of type T (a modal dialog) from a timer.</summary>
    Private Shared Function whenShown(Of T As Form)(act As Action(Of T)) As Timer
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                If f IsNot Nothing Then
                                    tm.Stop()
                                    act(f)
                                End If
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Creates the database with the Regression window's own code, adds the records given
    ''' as (BlastID, GroupName, PPV, Distance, Charge) and opens it in the window.</summary>
    Private Sub openRecords(ParamArray records()() As Object)
        Assert.True(invoke(forms.Regression, "createDatabase", path))
        Using conn As New SQLiteConnection("Data Source=" & path & ";Version=3;")
            conn.Open()
            For Each r In records
                Using cmd As New SQLiteCommand("INSERT INTO Records(BlastID,GroupName,PPV,Distance,Charge) VALUES(@b,@g,@p,@d,@c)", conn)
                    cmd.Parameters.AddWithValue("@b", r(0))
                    cmd.Parameters.AddWithValue("@g", r(1))
                    cmd.Parameters.AddWithValue("@p", r(2))
                    cmd.Parameters.AddWithValue("@d", r(3))
                    cmd.Parameters.AddWithValue("@c", r(4))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        forms.Regression.Show()
        invoke(forms.Regression, "getDatabase", path)
    End Sub

    ''' <summary>Runs the regression from RegressionParameters' OK button.</summary>
    Private Shared Sub runParameters(channel As String, grouping As String, Optional minDs As String = "", Optional maxDs As String = "")
        forms.RegressionParameters.Show()
        forms.RegressionParameters.lbChannel.SelectedItem = channel
        forms.RegressionParameters.lbGrouping.SelectedItem = grouping
        forms.RegressionParameters.ntbDs1.Text = minDs
        forms.RegressionParameters.ntbDs2.Text = maxDs
        forms.RegressionParameters.btnOK.PerformClick()
        forms.RegressionParameters.Dispose()
    End Sub

    ' Four points scattered 0.1 either side (in log10) of PPV = 100 * Ds ^ -1: by hand the fit has slope
    ' -1, intercept 100, correlation -1/SQRT(1.04), residual SD SQRT(0.04 / 2), and Student's t for 95%
    ' at 2 degrees of freedom is 0.95 * SQRT(2 / (1 - 0.95^2)) = 4.302653.
    Private ReadOnly scattered()() As Object = {
        New Object() {"B1", "North", 12.589254117941675, 10.0, 1.0},
        New Object() {"B1", "North", 7.943282347242816, 10.0, 1.0},
        New Object() {"B2", "South", 1.2589254117941673, 100.0, 1.0},
        New Object() {"B2", "South", 0.7943282347242815, 100.0, 1.0}}

    <Fact>
    Public Sub AddToRegressionAddsRecordsToANewAndAnExistingDatabase()
        Assert.True(invoke(forms.Regression, "createDatabase", path))
        ' Review/Analyze's grid as its loader fills it: a four-channel record, an eight-channel one
        ' (two rows in the database) and one that is not selected
        Dim review = forms.ReviewAnalyze
        review.setupDGV()
        review.dgvRecords.Rows.Add(1, "A.evt", "Waveform", 1, #5/1/2024 10:00:00 AM#, 0.512F, 0.4F, 0.512F, 0.3F, 120.0F, Nothing, Nothing, Nothing, Nothing, Nothing, "Okay", Nothing, "A.evt")
        review.dgvRecords.Rows.Add(1, "B.evt", "Waveform", 2, #5/1/2024 11:00:00 AM#, 0.25F, 0.2F, 0.25F, 0.1F, 118.0F, 0.125F, 0.1F, 0.125F, 0.05F, 110.0F, "Okay", Nothing, "B.evt")
        review.dgvRecords.Rows.Add(0, "C.evt", "Waveform", 3, #5/1/2024 12:00:00 PM#, 0.9F, 0.9F, 0.9F, 0.9F, 120.0F, Nothing, Nothing, Nothing, Nothing, Nothing, "Okay", Nothing, "C.evt")

        ' A new blast and group in the new database, then the existing blast with a new group
        For Each pass In {"new", "existing"}
            Dim add = forms.AddToRegression
            add.Show()
            invoke(add, "getDatabase", path)
            invoke(add, "setControlState", True)
            If pass = "new" Then
                add.tbBlastID.Text = "B1"
                add.tbGroupName.Text = "North"
            Else
                Assert.Equal({"B1"}, add.lbBlastID.Items.Cast(Of Object).ToArray)
                add.lbBlastID.SelectedItem = "B1"
                add.tbGroupName.Text = "South"
            End If
            add.btnAdd.PerformClick()
            add.Dispose()
        Next
        review.Dispose()

        Dim rows As New List(Of String)
        Using conn As New SQLiteConnection("Data Source=" & path & ";Version=3;"), cmd As New SQLiteCommand("SELECT * FROM Records ORDER BY ID", conn)
            conn.Open()
            Using r = cmd.ExecuteReader
                While r.Read
                    rows.Add(String.Join(" ", r("ID"), r("BlastID"), r("GroupName"), CDate(r("BlastDate")).ToString("HH:mm"), CSng(r("PPV")), CSng(r("Radial")), IsDBNull(r("Distance"))))
                End While
            End Using
        End Using
        Assert.Equal({"1 B1 North 10:00 0.512 0.4 True", "2 B1 North 11:00 0.25 0.2 True", "3 B1 North 11:00 0.125 0.1 True",
                      "4 B1 South 10:00 0.512 0.4 True", "5 B1 South 11:00 0.25 0.2 True", "6 B1 South 11:00 0.125 0.1 True"}, rows)
    End Sub

    <Fact>
    Public Sub DistancesAndChargesEnteredInTheWindowAreSavedAndAnExactPowerLawIsFound()
        ' Records as AddToRegression leaves them, without distance and charge, on PPV = 100 * Ds ^ -1.5
        openRecords({"B1", "North", 1.118033988749895, DBNull.Value, DBNull.Value}, {"B1", "North", 0.1, DBNull.Value, DBNull.Value},
                    {"B2", "North", 3.162277660168379, DBNull.Value, DBNull.Value}, {"B2", "North", 0.282842712474619, DBNull.Value, DBNull.Value})
        Dim grid = forms.Regression.dgvRecords
        Assert.True(grid.Columns("PPV").ReadOnly)
        Dim entries = {({100, 25}), ({300, 9}), ({50, 25}), ({200, 16})}
        For i = 0 To 3
            grid.Rows(i).Cells("Distance").Value = entries(i)(0)
            grid.Rows(i).Cells("Charge").Value = entries(i)(1)
        Next
        forms.Regression.tsbSave.PerformClick()
        invoke(forms.Regression, "getDatabase", path)
        Assert.Equal(200.0, grid.Rows(3).Cells("Distance").Value)
        Assert.Equal(16.0, grid.Rows(3).Cells("Charge").Value)

        ' Run Regression: cancelled parameters show no results; OK runs it and shows them
        Dim shown As String = Nothing
        Dim answer = Sub(p As RegressionParameters) p.btnCancel.PerformClick()
        Using parameters = whenShown(Of RegressionParameters)(Sub(p) answer(p)),
              results = whenShown(Of RegressionResults)(Sub(r)
                                                            shown = String.Join(" ", r.lblCount.Text, r.lblObject.Text, r.lblSlope.Text, r.lblIntercept.Text)
                                                            r.Close()
                                                        End Sub)
            forms.Regression.tsbRegression.PerformClick()
            Assert.Null(shown)
            answer = Sub(p As RegressionParameters) p.btnOK.PerformClick()
            parameters.Start()
            forms.Regression.tsbRegression.PerformClick()
        End Using
        Assert.Equal("4 PPV -1.500 100", shown)
        Assert.Equal({20.0F, 100.0F, 10.0F, 50.0F}, RegressionFunctions.Ds)
        Assert.Equal(-1.5, RegressionFunctions.slope, 4)
        Assert.Equal(100, RegressionFunctions.intercept, 2)
        Assert.Equal(1, RegressionFunctions.cc, 5)
        Assert.Equal(0, RegressionFunctions.sd, 4)
    End Sub

    <Fact>
    Public Sub ScatteredPointsGiveTheSpreadAndConfidenceBandWorkedByHand()
        openRecords(scattered)
        runParameters("PPV", "None")
        Assert.Equal(-1, RegressionFunctions.slope, 4)
        Assert.Equal(100, RegressionFunctions.intercept, 3)
        Assert.Equal(0.980581, RegressionFunctions.cc, 5)
        Assert.Equal(0.141421, RegressionFunctions.sd, 5)
        Assert.Equal(95D, RegressionFunctions.ci)
        ' 10 ^ (2 -/+ 4.302653 * 0.141421)
        Assert.Equal(24.6328, RegressionFunctions.lowerCI, 2)
        Assert.Equal(405.963, RegressionFunctions.upperCI, 1)
    End Sub

    <Fact>
    Public Sub GroupingUsesTheCheckedGroupsOrBlastsAndTheRanges()
        ' North falls as Ds ^ -1, South as Ds ^ -2; one record has no group, one no distance yet
        openRecords({"B1", "North", 10.0, 10.0, 1.0}, {"B1", "North", 1.0, 100.0, 1.0},
                    {"B2", "South", 20.0, 10.0, 1.0}, {"B2", "South", 0.2, 100.0, 1.0},
                    {"B3", DBNull.Value, 0.01, 1000.0, 1.0}, {"B1", "North", 5.0, DBNull.Value, DBNull.Value})

        RegressionFunctions.selectedGroups = New List(Of String) From {"South"}
        runParameters("PPV", "Group Name")
        Assert.Equal({"South"}, RegressionFunctions.selectedGroups)
        Assert.Equal({"South"}, RegressionFunctions.groups)
        Assert.Equal(2, RegressionFunctions.Ds.Count)
        Assert.Equal(-2, RegressionFunctions.slope, 4)

        RegressionFunctions.selectedGroups = New List(Of String) From {"All"}
        runParameters("PPV", "Group Name")
        Assert.Equal({"North", "South"}, RegressionFunctions.groups)
        Assert.Equal(5, RegressionFunctions.Ds.Count)

        RegressionFunctions.selectedBlasts = New List(Of String) From {"B1"}
        runParameters("PPV", "Blast ID")
        Assert.Equal({"B1"}, RegressionFunctions.groups)
        Assert.Equal(-1, RegressionFunctions.slope, 4)

        runParameters("PPV", "None", "", "100")
        Assert.Empty(RegressionFunctions.groups)
        Assert.Equal({10.0F, 100.0F, 10.0F, 100.0F}, RegressionFunctions.Ds)

        ' Groups without blast IDs: Group Name is listed second, and groups the checked group
        openRecords({"", "North", 10.0, 10.0, 1.0}, {"", "South", 20.0, 10.0, 1.0}, {"", "South", 0.2, 100.0, 1.0})
        RegressionFunctions.selectedGroups = New List(Of String) From {"South"}
        Using closer As New ModalCloser
            runParameters("PPV", "Group Name")
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal({"South"}, RegressionFunctions.groups)
        Assert.Equal(-2, RegressionFunctions.slope, 4)
    End Sub

    <Fact>
    Public Sub PredictionsFollowTheFittedLine()
        openRecords(scattered)
        runParameters("PPV", "None")
        ' Distance 100 and charge 25 give Ds 20, on the line PPV 100 / 20 = 5
        Dim p = forms.Predictions
        p.Show()
        p.ntbPPVDistance.Text = "100"
        p.ntbPPVCharge.Text = "25"
        p.btnVelocityCalculate.PerformClick()
        Assert.Equal(5, CSng(p.lblVelocityMean.Text), 3)
        ' One SD and the 95% band above: 10 ^ (2 + 0.141421) / 20 and 405.963 / 20
        Assert.Equal(6.92455, CSng(p.lblVelocitySD.Text), 3)
        Assert.Equal(20.2982, CSng(p.lblVelocityCI.Text), 2)
        p.TabControl1.SelectedTab = p.tbCharge
        p.ntbChargeDistance.Text = "100"
        p.ntbChargePPV.Text = "5"
        p.btnChargeCalculate.PerformClick()
        Assert.Equal(25, CSng(p.lblChargeMean.Text), 3)
        p.TabControl1.SelectedTab = p.tpDistance
        p.ntbDistanceCharge.Text = "25"
        p.ntbDistancePPV.Text = "5"
        p.btnDistanceCalculate.PerformClick()
        Assert.Equal(100, CSng(p.lblDistanceMean.Text), 3)
        p.Dispose()
    End Sub

    <Fact>
    Public Sub HarmlessMistakesAreReported()
        openRecords(scattered)
        ' No record in the range: the results show none and offer no graph
        runParameters("PPV", "None", "5000")
        Assert.Empty(RegressionFunctions.Ds)
        Dim results = forms.RegressionResults
        results.Show()
        Assert.Equal("0", results.lblCount.Text)
        Assert.False(results.tsbGraph.Enabled)
        results.Dispose()

        Using closer As New ModalCloser
            ' A word for a distance, and a prediction with an empty field
            Dim grid = forms.Regression.dgvRecords
            grid.CurrentCell = grid.Rows(0).Cells("Distance")
            grid.BeginEdit(True)
            grid.EditingControl.Text = "far"
            grid.EndEdit()
            Dim p = forms.Predictions
            p.Show()
            p.ntbPPVDistance.Text = "100"
            p.btnVelocityCalculate.PerformClick()
            p.Dispose()
            Assert.Equal("Invalid Value: The distance and charge weight must be numbers." & vbLf &
                         "Distance and Charge Weight: Both a Distance and Charge Weight must be entered.", closer.AllText)
        End Using
        Assert.Equal(10.0, forms.Regression.bsRecords(0)("Distance"))
    End Sub
End Class
