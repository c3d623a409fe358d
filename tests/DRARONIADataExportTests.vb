Imports Seismograph_Data_Analysis_V13.Tests.CommonAnalysesTests

Public Class DRARONIADataExportTests
    <Fact>
    Public Sub ExportWritesTheGeneratedFileWithTheFFTAccelerationAndDisplacementPeaks()
        LoadRecord(Sine(1, 10), Sine(0.5, 25), Sine(0.2, 40))
        ' The export writes acceleration in g's whatever UseG says.
        AppMy.Settings.UseG = False
        AppMy.Settings.SeismicPrecision = "G3"
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "draronia-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim name As String
        Using closer As New ModalCloser, form As New DRARONIADataExport
            form.Show()
            form.tbSiteID.Text = "Quarry"
            form.tbShotID.Text = "S12"
            form.tbFolder.Text = folder
            form.tbSeisElev.Text = "120"
            form.btnGenerate.PerformClick()
            name = form.tbFileName.Text
            form.btnExport.PerformClick()
            Assert.Contains("The file is written.", closer.AllText)
        End Using
        Assert.Equal("Quarry_S12_1234_7_05_03_2024_10_20_30.csv", name)
        Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(folder, name))
        Dim header As String() = lines(0).Split(","c)
        Dim values As String() = lines(1).Split(","c)
        Dim column = Function(title As String) values(Array.IndexOf(header, title))
        Assert.Equal("Quarry", column("Site ID"))
        Assert.Equal("120", column("Seismograph Elevation"))
        Assert.Equal("10.0", column("Dominant Radial Frequency Observed"))
        Assert.Equal("25.0", column("Dominant Vertical Frequency Observed"))
        Assert.Equal("40.0", column("Dominant Transverse Frequency Observed"))
        Assert.Equal((2 * Math.PI * 10 / 386.0886).ToString("G3"), column("Peak Radial Acceleration (g)"))
        Assert.Equal((1 / (2 * Math.PI * 10)).ToString("G3"), column("Peak Radial Displacement"))
        Assert.False(AppMy.Settings.UseG)
    End Sub
End Class
