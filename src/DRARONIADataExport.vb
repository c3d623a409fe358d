' Exports one seismic event's summary measurements to a CSV file with a header row and a single
' data row. On load, the form fills its labels and text boxes from the shared summary dictionary
' and from saved settings. Export checks the required fields, saves the Site ID and folder, and
' asks before replacing an existing file. It then runs doAnalyses, which fills this form's
' per-channel fields by calling the shared analysis routines, and only then writes the file.
' doAnalyses temporarily switches the shared process type, filter and UseG settings around each
' routine, so the calls must run in the order shown.
Option Explicit On

Public Class DRARONIADataExport

    ''' <summary>
    ''' Only indices 1 to 3 are used, one per channel in the order radial, vertical, transverse,
    ''' matching the CSV header.
    ''' </summary>
    Private fft(4) As Single
    Private hl(4) As Single
    Private acceleration(4) As Single
    Private displacement(4) As Single
    Private rPPV As Single
    Private vPPV As Single
    Private tPPV As Single
    Private rHz As Single
    Private vHz As Single
    Private tHz As Single
    ''' <summary>
    ''' Scratch list reused for each getPeaks result, where item 0 is the peak value and item 1 is
    ''' the frequency at that peak.
    ''' </summary>
    Private values As New List(Of Single)

    Private Sub DRARONIADataExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblSN.Text = "Seismograph SN: " & sharedVariables.summary("SN")
        lblEvent.Text = "Event Number: " & sharedVariables.summary("EventNumber")
        lblDate.Text = "Date and Time: " & sharedVariables.summary("RecordDate")
        tbSiteID.Text = My.Settings.DRARONIASiteID
        tbFolder.Text = My.Settings.DRARONIAFolder
        ' GPS keys are optional in the summary; when they are absent, the latitude and longitude
        ' boxes are left for the user to type.
        If sharedVariables.summary.ContainsKey("GPSLatitude") Then
            tbSeisLat.Text = sharedVariables.summary("GPSLatitude")
            tbSeisLong.Text = sharedVariables.summary("GPSLongitude")
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim folder As String = CommonFunctions.getFolder("Browse for folder to save exported data.")
        tbFolder.Text = folder
    End Sub

    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click
        If tbSiteID.TextLength = 0 OrElse tbShotID.TextLength = 0 Then
            MessageBox.Show("To automatically generate a file name requires both the Site ID and the Shot ID.", "Generate Filename", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The date part uses underscores between day, month, year, hour, minute and second, so the
        ' file name contains no slashes or colons.
        tbFileName.Text = tbSiteID.Text & "_" & tbShotID.Text & "_" & sharedVariables.summary("SN") & "_" & sharedVariables.summary("EventNumber") & "_" & Format(CDate(sharedVariables.summary("RecordDate")), "dd_MM_yyyy_HH_mm_ss") & ".csv"
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        If tbSiteID.TextLength = 0 Then
            MessageBox.Show("The Site ID must be entered.", "Missing Site ID", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tbShotID.TextLength = 0 Then
            MessageBox.Show("The Shot ID must be entered.", "Missing Shot ID", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tbFolder.TextLength = 0 Then
            MessageBox.Show("The csv data folder must be selected.", "Missing Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tbFileName.TextLength = 0 Then
            MessageBox.Show("The file name must be entered.", "Missing File Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Settings are saved before the replace prompt and the analysis, so they persist even if
        ' the user declines or the analysis fails.
        My.Settings.DRARONIASiteID = tbSiteID.Text
        My.Settings.DRARONIAFolder = tbFolder.Text
        My.Settings.Save()

        ' Builds the same path that writeData opens, so this check applies to the file actually
        ' written.
        If My.Computer.FileSystem.FileExists(tbFolder.Text & "\" & tbFileName.Text) Then
            If MessageBox.Show("This file already exists. Replace?", "Replace File", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' On failure doAnalyses has already shown its error, so nothing is written and the form
        ' stays open.
        If doAnalyses() Then
            writeData()
            MessageBox.Show("The file is written.", "File Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True once every exported field is filled; any exception shows one message and
    ''' returns False.
    ''' </summary>
    Private Function doAnalyses() As Boolean
        Try
            values = New List(Of Single)
            values = getPeaks(1)
            rPPV = values(0)                    'get peak PPV
            rHz = values(1)                     'get Hz at PPV
            values = getPeaks(2)
            vPPV = values(0)                    'get peak PPV
            vHz = values(1)                     'get Hz at PPV
            values = getPeaks(3)
            tPPV = values(0)                    'get peak PPV
            tHz = values(1)                     'get Hz at PPV

            ' The caller's process type is kept here and put back at the end of the success path.
            Dim processType As Integer = sharedVariables.processType
            ' Switches the shared state to an unfiltered FFT and reinitializes it before calcFFT
            ' runs on the whole shared wave.
            sharedVariables.processType = ProcessTypes.FFT
            sharedVariables.filterType = "None"
            sharedVariables.initializeAnalysis()
            sharedVariables.initializeFFT()
            CommonAnalyses.calcFFT(sharedVariables.wave, False, sharedVariables.fftDT)   'get fft calcs
            CommonAnalyses.getMaxFFTs(4, sharedVariables.summary)
            fft(1) = sharedVariables.fftMax(1)
            fft(2) = sharedVariables.fftMax(2)
            fft(3) = sharedVariables.fftMax(3)
            ' The high/low ratio is scaled by 100, so a stored 0.25 is exported as 25 through the
            ' G3 format.
            hl(1) = 100 * sharedVariables.fftHL(1)
            hl(2) = 100 * sharedVariables.fftHL(2)
            hl(3) = 100 * sharedVariables.fftHL(3)
            ' UseG is forced on so the acceleration comes out in g, matching the header; the
            ' user's choice is restored and saved afterwards.
            Dim useG As Boolean = My.Settings.UseG
            My.Settings.UseG = True
            CommonAnalyses.Acceleration(Nothing)      'get acceleration
            acceleration(1) = sharedVariables.analysisAmp(1)
            acceleration(2) = sharedVariables.analysisAmp(2)
            acceleration(3) = sharedVariables.analysisAmp(3)
            My.Settings.UseG = useG
            My.Settings.Save()
            ' Displacement is computed with the high-pass filter set to 2 and read from the same
            ' analysisAmp slots that the acceleration used.
            sharedVariables.processType = ProcessTypes.Displacement
            sharedVariables.filterType = "High Pass"
            sharedVariables.filterSeismicHighPass = 2
            CommonAnalyses.Displacement(Nothing)      'get displacement
            displacement(1) = sharedVariables.analysisAmp(1)
            displacement(2) = sharedVariables.analysisAmp(2)
            displacement(3) = sharedVariables.analysisAmp(3)
            ' Only the process type goes back to its earlier value; the filter is set to "None"
            ' and the high-pass value to 0 regardless of what they were.
            sharedVariables.processType = processType
            sharedVariables.filterType = "None"
            sharedVariables.filterSeismicHighPass = 0
            Return True
        Catch ex As Exception
            MessageBox.Show("There was an error processing the data.", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Opens with append False, so an existing file is overwritten. Text values are written
    ''' unquoted, so a comma inside a text box would shift the columns.
    ''' </summary>
    Private Sub writeData()
        Dim file As System.IO.StreamWriter
        file = My.Computer.FileSystem.OpenTextFileWriter(tbFolder.Text & "\" & tbFileName.Text, False)
        Dim line As String = "Site ID,"
        line &= "Shot ID,"
        line &= "SeismographID,"
        line &= "BlastDateTime,"
        line &= "Seismograph Elevation,"
        line &= "Seismograph Latitude,"
        line &= "Seismograph Longitude,"
        line &= "UnitOfMeasure,"
        line &= "Radial PPV Observed,"
        line &= "Frequency at Radial PPV Observed,"
        line &= "Vertical PPV Observed,"
        line &= "Frequency at Vertical PPV Observed,"
        line &= "Transverse PPV Observed,"
        line &= "Frequency at Transverse PPV Observed,"
        line &= "Dominant Radial Frequency Observed,"
        line &= "Dominant Vertical Frequency Observed,"
        line &= "Dominant Transverse Frequency Observed,"
        line &= "Radial High/Low Ratio Observed,"
        line &= "Vertical High/Low Ratio Observed,"
        line &= "Transverse High/Low Ratio Observed,"
        line &= "Peak Radial Acceleration (g),"
        line &= "Peak Vertical Acceleration (g),"
        line &= "Peak Transverse Acceleration (g),"
        line &= "Peak Radial Displacement,"
        line &= "Peak Vertical Displacement,"
        line &= "Peak Transverse Displacement,"
        ' The header has 27 columns, and the data row below adds exactly 27 values in the same
        ' order.
        line &= "Peak Vector Sum"
        file.WriteLine(line)

        line = tbSiteID.Text & ","
        line &= tbShotID.Text & ","
        line &= sharedVariables.summary("SN") & ","
        line &= sharedVariables.summary("RecordDate") & ","
        line &= tbSeisElev.Text & ","
        line &= tbSeisLat.Text & ","
        line &= tbSeisLong.Text & ","
        ' Any unit other than "in/s" is labelled Metric.
        If sharedVariables.summary("SeisUnits") = "in/s" Then
            line &= "Imperial,"
        Else
            line &= "Metric,"
        End If
        ' PPV, acceleration and displacement use the user's precision format string, and
        ' frequencies use one decimal place (12.345 becomes "12.3").
        line &= rPPV.ToString(My.Settings.SeismicPrecision) & ","
        line &= rHz.ToString("F1") & ","
        line &= vPPV.ToString(My.Settings.SeismicPrecision) & ","
        line &= vHz.ToString("F1") & ","
        line &= tPPV.ToString(My.Settings.SeismicPrecision) & ","
        line &= tHz.ToString("F1") & ","

        line &= fft(1).ToString("F1") & ","
        line &= fft(2).ToString("F1") & ","
        line &= fft(3).ToString("F1") & ","

        line &= hl(1).ToString("G3") & ","
        line &= hl(2).ToString("G3") & ","
        line &= hl(3).ToString("G3") & ","

        line &= acceleration(1).ToString(My.Settings.SeismicPrecision) & ","
        line &= acceleration(2).ToString(My.Settings.SeismicPrecision) & ","
        line &= acceleration(3).ToString(My.Settings.SeismicPrecision) & ","

        line &= displacement(1).ToString(My.Settings.SeismicPrecision) & ","
        line &= displacement(2).ToString(My.Settings.SeismicPrecision) & ","
        line &= displacement(3).ToString(My.Settings.SeismicPrecision) & ","

        ' Recomputes MaxVS over the same window used by getPeaks, which must happen before the
        ' summary value is read on the next line.
        CommonFunctions.getVSData(sharedVariables.windowLeft, sharedVariables.windowRight)
        line &= sharedVariables.summary("MaxVS")
        file.WriteLine(line)
        file.Close()
    End Sub

    ''' <summary>
    ''' Scans the inclusive window for the largest absolute sample on one channel. Because the
    ''' comparison is strict, the earliest sample wins a tie: for -3, 2, 3 the peak is 3, taken at
    ''' the first sample. The frequency is computed only when a new maximum is found, so it always
    ''' belongs to the returned peak. If every sample is zero, both results stay 0.
    ''' </summary>
    Private Function getPeaks(channel As Integer) As List(Of Single)
        Dim list As New List(Of Single)
        Dim value As Single
        Dim frequency As Single
        For sample As Integer = sharedVariables.windowLeft To sharedVariables.windowRight
            If Math.Abs(sharedVariables.wave(channel, sample)) > value Then
                value = Math.Abs(sharedVariables.wave(channel, sample))
                frequency = CommonFunctions.getLocatorFrequency(sharedVariables.wave, channel, sample, sharedVariables.summary)
            End If
        Next
        list.Add(value)
        list.Add(frequency)
        Return list
    End Function
End Class
