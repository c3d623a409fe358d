''' <summary>
''' Keeps the program's working state in Shared fields, so every part of the program reads and
''' writes a single copy of each value instead of passing it around. The two Sub methods size the
''' per-channel lists from the "Channels" entry of summary. That dictionary must already exist and
''' hold that key before either method is called. initializeFFT replaces analysisDT with an empty
''' list, so initializeAnalysis has to run after it whenever both are used. Channel settings are
''' held in numbered fields, one per channel for eight channels, rather than in an indexed
''' collection.
''' </summary>
Public Class sharedVariables
    ''' <summary>
    ''' dsCurves is created when the class is first used, unlike the other collections, which stay
    ''' Nothing until they are assigned or initialized.
    ''' </summary>
    Public Shared dsCurves As New DataSet
    Public Shared analysisDT As List(Of DataTable)            'Used to hold the analysis data tables.
    Public Shared compareSummary As Dictionary(Of String, String)
    Public Shared comPort As String
    Public Shared fftDT As List(Of DataTable)                 'Used to hold the fft table data.
    Public Shared heading As String
    Public Shared hiProcessType As Integer
    Public Shared linearAcousticScale As Single
    Public Shared processType As Integer
    ''' <summary>
    ''' The string fields given "" as a default can have members such as Length called before any
    ''' other value is assigned; string fields without a default start as Nothing.
    ''' </summary>
    Public Shared securityCode As String = ""
    ''' <summary>
    ''' filterType starts as "None"; the per-channel filter settings further down have no default
    ''' value.
    ''' </summary>
    Public Shared filterType As String = "None"
    Public Shared summary As Dictionary(Of String, String)
    Public Shared useAdvanced As Boolean
    Public Shared windowLeft As Integer
    Public Shared windowRight As Integer
    Public Shared firmware As String = ""
    Public Shared firmwarePath As String = ""
    Public Shared instrumentSN As Integer
    Public Shared instrumentType As String = ""
    Public Shared localUpgrade As Boolean
    Public Shared modeStatus As String = ""
    Public Shared operatingMode As String = ""
    Public Shared useSN As Boolean
    ''' <summary>
    ''' These two-dimensional arrays are declared without bounds, so they stay Nothing until code
    ''' elsewhere creates them, and indexing one before that throws NullReferenceException.
    ''' </summary>
    Public Shared analysis(,) As Single
    Public Shared vs(,) As Single
    Public Shared vsAnalysis(,) As Single
    Public Shared wave(,) As Single
    Public Shared waveCal(,) As Integer
    Public Shared secondWave As Boolean
    Public Shared filterAcousticBandPassHigh As Integer
    Public Shared filterAcousticBandPassLow As Integer
    Public Shared filterAcousticHighPass As Integer
    Public Shared filterAcousticLowPass As Integer
    Public Shared filterSeismicBandPassHigh As Integer
    Public Shared filterSeismicBandPassLow As Integer
    Public Shared filterSeismicHighPass As Integer
    Public Shared filterSeismicLowPass As Integer
    Public Shared endCal(,) As Integer
    Public Shared histogram(,) As Single
    Public Shared hstDateTime() As Date
    Public Shared hstHz(,) As Single
    Public Shared peakHstDateTime() As Date
    Public Shared startCal(,) As Integer
    Public Shared vsHstDateTime() As Date
    ''' <summary>
    ''' initializeAnalysis fills these three lists with one zero per slot, so they are Nothing until
    ''' it has run at least once.
    ''' </summary>
    Public Shared analysisAmp As List(Of Single)
    Public Shared analysisHz As List(Of Single)
    Public Shared analysisPointer As List(Of Integer)
    ''' <summary>
    ''' The (1) bound gives two elements, indexes 0 and 1, and initializeAnalysis resets both of
    ''' them to zero.
    ''' </summary>
    Public Shared analysisVS(1) As Single
    Public Shared analysisVSPointer(1) As Integer
    Public Shared analysisScale As Single
    Public Shared curvesGraphMin As Single
    Public Shared curvesGraphMax As Single
    Public Shared compareFFTDT As List(Of DataTable)
    ''' <summary>
    ''' initializeFFT rebuilds fftHL, fftMax and fftScale with one zero entry per channel, matching
    ''' the indexes of fftDT.
    ''' </summary>
    Public Shared fftHL As List(Of Single)
    Public Shared fftMax As List(Of Single)
    Public Shared fftScale As List(Of Single)
    ''' <summary>
    ''' initializeFFT sets both aFFTScale and sFFTScale back to 0.
    ''' </summary>
    Public Shared aFFTScale As Single
    Public Shared sFFTScale As Single
    ''' <summary>
    ''' Each setting from here on has one field per channel, numbered 1 to 8, so code selects a
    ''' channel's value by field name rather than by index.
    ''' </summary>
    Public Shared channel1Color As Color
    Public Shared channel2Color As Color
    Public Shared channel3Color As Color
    Public Shared channel4Color As Color
    Public Shared channel5Color As Color
    Public Shared channel6Color As Color
    Public Shared channel7Color As Color
    Public Shared channel8Color As Color
    Public Shared channel1Description As String
    Public Shared channel2Description As String
    Public Shared channel3Description As String
    Public Shared channel4Description As String
    Public Shared channel5Description As String
    Public Shared channel6Description As String
    Public Shared channel7Description As String
    Public Shared channel8Description As String
    Public Shared channel1Label As String
    Public Shared channel2Label As String
    Public Shared channel3Label As String
    Public Shared channel4Label As String
    Public Shared channel5Label As String
    Public Shared channel6Label As String
    Public Shared channel7Label As String
    Public Shared channel8Label As String
    Public Shared channel1Name As String
    Public Shared channel2Name As String
    Public Shared channel3Name As String
    Public Shared channel4Name As String
    Public Shared channel5Name As String
    Public Shared channel6Name As String
    Public Shared channel7Name As String
    Public Shared channel8Name As String
    Public Shared channel1Precision As String
    Public Shared channel2Precision As String
    Public Shared channel3Precision As String
    Public Shared channel4Precision As String
    Public Shared channel5Precision As String
    Public Shared channel6Precision As String
    Public Shared channel7Precision As String
    Public Shared channel8Precision As String
    Public Shared channel1Range As Single
    Public Shared channel2Range As Single
    Public Shared channel3Range As Single
    Public Shared channel4Range As Single
    Public Shared channel5Range As Single
    Public Shared channel6Range As Single
    Public Shared channel7Range As Single
    Public Shared channel8Range As Single
    Public Shared channel1Scale As Single
    Public Shared channel2Scale As Single
    Public Shared channel3Scale As Single
    Public Shared channel4Scale As Single
    Public Shared channel5Scale As Single
    Public Shared channel6Scale As Single
    Public Shared channel7Scale As Single
    Public Shared channel8Scale As Single
    Public Shared channel1Units As String
    Public Shared channel2Units As String
    Public Shared channel3Units As String
    Public Shared channel4Units As String
    Public Shared channel5Units As String
    Public Shared channel6Units As String
    Public Shared channel7Units As String
    Public Shared channel8Units As String
    Public Shared channel1FFTStart As Integer
    Public Shared channel2FFTStart As Integer
    Public Shared channel3FFTStart As Integer
    Public Shared channel4FFTStart As Integer
    Public Shared channel5FFTStart As Integer
    Public Shared channel6FFTStart As Integer
    Public Shared channel7FFTStart As Integer
    Public Shared channel8FFTStart As Integer
    Public Shared channel1FFTend As Integer
    Public Shared channel2FFTend As Integer
    Public Shared channel3FFTend As Integer
    Public Shared channel4FFTend As Integer
    Public Shared channel5FFTend As Integer
    Public Shared channel6FFTend As Integer
    Public Shared channel7FFTend As Integer
    Public Shared channel8FFTend As Integer
    Public Shared channel1FFTScale As Single
    Public Shared channel2FFTScale As Single
    Public Shared channel3FFTScale As Single
    Public Shared channel4FFTScale As Single
    Public Shared channel5FFTScale As Single
    Public Shared channel6FFTScale As Single
    Public Shared channel7FFTScale As Single
    Public Shared channel8FFTScale As Single
    Public Shared channel1FFTMaxHz As Single
    Public Shared channel2FFTMaxHz As Single
    Public Shared channel3FFTMaxHz As Single
    Public Shared channel4FFTMaxHz As Single
    Public Shared channel5FFTMaxHz As Single
    Public Shared channel6FFTMaxHz As Single
    Public Shared channel7FFTMaxHz As Single
    Public Shared channel8FFTMaxHz As Single
    Public Shared channel1IntFilter As Integer
    Public Shared channel2IntFilter As Integer
    Public Shared channel3IntFilter As Integer
    Public Shared channel4IntFilter As Integer
    Public Shared channel5IntFilter As Integer
    Public Shared channel6IntFilter As Integer
    Public Shared channel7IntFilter As Integer
    Public Shared channel8IntFilter As Integer
    Public Shared channel1IntScale As Single
    Public Shared channel2IntScale As Single
    Public Shared channel3IntScale As Single
    Public Shared channel4IntScale As Single
    Public Shared channel5IntScale As Single
    Public Shared channel6IntScale As Single
    Public Shared channel7IntScale As Single
    Public Shared channel8IntScale As Single
    Public Shared channel1DifScale As Single
    Public Shared channel2DifScale As Single
    Public Shared channel3DifScale As Single
    Public Shared channel4DifScale As Single
    Public Shared channel5DifScale As Single
    Public Shared channel6DifScale As Single
    Public Shared channel7DifScale As Single
    Public Shared channel8DifScale As Single
    Public Shared channel1UseFilter As Boolean
    Public Shared channel2UseFilter As Boolean
    Public Shared channel3UseFilter As Boolean
    Public Shared channel4UseFilter As Boolean
    Public Shared channel5UseFilter As Boolean
    Public Shared channel6UseFilter As Boolean
    Public Shared channel7UseFilter As Boolean
    Public Shared channel8UseFilter As Boolean
    Public Shared channel1FilterType As String
    Public Shared channel2FilterType As String
    Public Shared channel3FilterType As String
    Public Shared channel4FilterType As String
    Public Shared channel5FilterType As String
    Public Shared channel6FilterType As String
    Public Shared channel7FilterType As String
    Public Shared channel8FilterType As String
    Public Shared channel1FilterLow As Integer
    Public Shared channel2FilterLow As Integer
    Public Shared channel3FilterLow As Integer
    Public Shared channel4FilterLow As Integer
    Public Shared channel5FilterLow As Integer
    Public Shared channel6FilterLow As Integer
    Public Shared channel7FilterLow As Integer
    Public Shared channel8FilterLow As Integer
    Public Shared channel1FilterHigh As Integer
    Public Shared channel2FilterHigh As Integer
    Public Shared channel3FilterHigh As Integer
    Public Shared channel4FilterHigh As Integer
    Public Shared channel5FilterHigh As Integer
    Public Shared channel6FilterHigh As Integer
    Public Shared channel7FilterHigh As Integer
    Public Shared channel8FilterHigh As Integer

    ''' <summary>
    ''' Replaces every FFT list with a new one holding one entry per channel, and also empties
    ''' analysisDT. For example, summary("Channels") = "4" gives a loop bound of 3, so each list
    ''' gets four entries at indexes 0 to 3. A missing "Channels" key throws KeyNotFoundException,
    ''' and a non-numeric value makes CDbl throw InvalidCastException.
    ''' </summary>
    Public Shared Sub initializeFFT()
        fftDT = New List(Of DataTable)
        ' analysisDT is only replaced with an empty list here; initializeAnalysis is what adds its
        ' tables.
        analysisDT = New List(Of DataTable)
        fftScale = New List(Of Single)
        fftMax = New List(Of Single)
        fftHL = New List(Of Single)
        compareFFTDT = New List(Of DataTable)

        ' The -1 makes the loop run exactly Channels times, so a value of "0" leaves every list
        ' empty.
        For values As Integer = 0 To CDbl(summary("Channels")) - 1
            Dim tblValue As New DataTable
            fftDT.Add(tblValue)
            ' Nothing converted to Single is 0, so each slot holds zero rather than a null marker
            ' that later code could test for.
            fftScale.Add(Nothing)
            fftMax.Add(Nothing)
            fftHL.Add(Nothing)
            ' compareFFTDT receives the same DataTable object that fftDT holds at this index, so
            ' rows or columns added through one list are visible through the other.
            compareFFTDT.Add(tblValue)
        Next

        ' Assigning Nothing to a Single stores 0.
        sFFTScale = Nothing
        aFFTScale = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the analysis lists and zeroes the two analysisVS values and their pointers. Its
    ''' loop bound has no -1, so it creates one more slot than initializeFFT does. Like
    ''' initializeFFT, it depends on summary holding a "Channels" entry that CInt can convert.
    ''' </summary>
    Public Shared Sub initializeAnalysis()
        analysisDT = New List(Of DataTable)
        analysisAmp = New List(Of Single)
        analysisHz = New List(Of Single)
        analysisPointer = New List(Of Integer)

        ' 0 To Channels is inclusive, so "4" gives five entries at indexes 0 to 4.
        For values = 0 To CInt(summary("Channels"))
            Dim tblValue As New DataTable
            analysisDT.Add(tblValue)
            ' As in initializeFFT, Nothing stores 0 in a List(Of Single) and also in a List(Of
            ' Integer).
            analysisAmp.Add(Nothing)
            analysisHz.Add(Nothing)
            analysisPointer.Add(Nothing)
        Next

        ' Only the element values are reset here; the array keeps its two elements and is not
        ' reallocated.
        analysisVS(0) = Nothing
        analysisVS(1) = Nothing
        analysisVSPointer(0) = 0
        analysisVSPointer(1) = 0
    End Sub
End Class
