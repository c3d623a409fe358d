Imports Records
Imports Seismograph_Data_Analysis_V13.sharedVariables

Public Class CombineCurvesTests
    <Fact>
    Public Sub CombinesTheHalfCyclesOfWaveformsWithTheIntervalsOfAHistogram()
        With AppMy.Settings
            .WFCurvesSelectedItem = "USBM RI 8507" : .CurvesStart = 1 : .CurvesEnd = 100 : .CurvesOnOneChart = False
            .SeismicUnits = "in/s" : .FontGraph = New Font("Microsoft Sans Serif", 8)
        End With
        dsCurves = CreateDatasets.curvesDataset()
        ReviewAnalyze.useAdvanced = False
        summary = New Dictionary(Of String, String) From {{"Channels", "4"}}
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "combine-" & Guid.NewGuid.ToString("N"))
        Dim specs() As RecordSpec = {
            New RecordSpec With {.Kind = RecordKind.Evt, .EventNumber = 1, .RadialHz = 10, .RadialPeak = 1.2, .Cycles = 4},
            New RecordSpec With {.Kind = RecordKind.Evt, .EventNumber = 2, .RadialHz = 40, .RadialPeak = 0.3, .Cycles = 4},
            New RecordSpec With {.Kind = RecordKind.Hst, .EventNumber = 3, .RadialPeak = 0.05, .Intervals = 5}}
        Dim dgv As DataGridView = AppMy.MyProject.Forms.ReviewAnalyze.dgvRecords
        dgv.Columns.Clear()
        For Each c In {"Selected", "Status", "Path"}
            dgv.Columns.Add(c, c)
        Next
        For Each spec In specs
            dgv.Rows.Add(1, "Okay", RecordMaker.WriteFile(spec, folder))
        Next
        Using form As New CombineCurves
            form.Show()
            Dim waveformPeaks = analysisDT(1).Rows.Cast(Of DataRow).Where(Function(r) TypeOf r("Time") Is Single)
            ' Four cycles are eight half cycles.
            Assert.Equal(8, waveformPeaks.Count(Function(r) Math.Abs(CSng(r("Hz")) - 10) < 0.5 And Math.Abs(CSng(r("Amp")) - 1.2) < 0.01))
            Assert.Equal(8, waveformPeaks.Count(Function(r) Math.Abs(CSng(r("Hz")) - 40) < 2 And Math.Abs(CSng(r("Amp")) - 0.3) < 0.01))
            Assert.Equal(5, analysisDT(1).Rows.Cast(Of DataRow).Count(Function(r) TypeOf r("Time") Is Date))
        End Using
        AppMy.MyProject.Forms.ReviewAnalyze = Nothing
    End Sub
End Class
