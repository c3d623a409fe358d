Imports MathNet.Numerics
Imports MathNet.Numerics.Distributions
Imports MathNet.Numerics.Statistics
''' <summary>
''' The regression of particle velocity against scaled distance, PPV = intercept * Ds ^ slope, fitted
''' as a straight line through log10(PPV) against log10(Ds). RegressionParameters sets the choices and
''' runs getData; RegressionResults, RegressionGraph and Predictions read what it leaves here.
''' </summary>
Public Module RegressionFunctions
    ' The records that the last regression used, one entry each, in the order of Regression.bsRecords
    Public Ds As New List(Of Single) ' scaled distance, Distance / SQRT(Charge)
    Public PPV As New List(Of Single) ' the chosen channel's reading
    Public GroupName As New List(Of Object) ' DBNull where the record has none
    Public BlastID As New List(Of Object)
    ' The group names or blast IDs among those records, one graph series each
    Public groups As New List(Of String)

    ' The choices made in RegressionParameters, shown again the next time it opens
    Public channel As String = "PPV"
    Public groupBy As String = "None"
    Public selectedGroups As New List(Of String) From {"All"}
    Public selectedBlasts As New List(Of String) From {"All"}

    ' The fit. The intercepts are linear values (PPV at a scaled distance of 1); sd is the standard
    ' deviation of the residuals in log10 units; lowerCI and upperCI are the intercepts of the lines
    ' parallel to the fit that hold ci percent of the data between them.
    Public slope, intercept, cc, sd, lowerCI, upperCI As Single
    Public ci As Decimal

    Public Sub getData(minDs As Single, maxDs As Single, minPPV As Single, maxPPV As Single, ci As Decimal)
        RegressionFunctions.ci = ci
        Ds = New List(Of Single)
        PPV = New List(Of Single)
        GroupName = New List(Of Object)
        BlastID = New List(Of Object)
        groups = New List(Of String)

        For i As Integer = 0 To Regression.bsRecords.Count - 1
            Dim record = Regression.bsRecords(i)
            ' Grouped by group name or blast ID, only the groups or blasts checked are used ("All"
            ' uses every record). DBNull gives "", which is never in the lists.
            Dim key As String = ""
            If groupBy = "Group Name" Then
                key = record("GroupName").ToString
                If Not selectedGroups.Contains("All") And Not selectedGroups.Contains(key) Then Continue For
            ElseIf groupBy = "Blast ID" Then
                key = record("BlastID").ToString
                If Not selectedBlasts.Contains("All") And Not selectedBlasts.Contains(key) Then Continue For
            End If

            ' A record without the reading, distance or charge, or with one of them not above zero,
            ' has no point on a log scale.
            If IsDBNull(record(channel)) Or IsDBNull(record("Distance")) Or IsDBNull(record("Charge")) Then Continue For
            If record(channel) <= 0 Or record("Distance") <= 0 Or record("Charge") <= 0 Then Continue For

            Dim scaledDistance As Single = record("Distance") / Math.Sqrt(record("Charge"))
            Dim reading As Single = record(channel)
            If scaledDistance < minDs Or scaledDistance > maxDs Or reading < minPPV Or reading > maxPPV Then Continue For

            Ds.Add(scaledDistance)
            PPV.Add(reading)
            GroupName.Add(record("GroupName"))
            BlastID.Add(record("BlastID"))
            If key.Length > 0 And Not groups.Contains(key) Then groups.Add(key)
        Next

        slope = 0
        intercept = 0
        cc = 0
        sd = 0
        lowerCI = 0
        upperCI = 0
        ' A line needs two points
        If Ds.Count < 2 Then Exit Sub

        Dim x() As Double = Ds.Select(Function(d) Math.Log10(d)).ToArray
        Dim y() As Double = PPV.Select(Function(p) Math.Log10(p)).ToArray
        Dim line = Fit.Line(x, y) ' Item1 is log10 of the intercept, Item2 the slope
        slope = line.Item2
        intercept = 10 ^ line.Item1
        cc = Math.Abs(Correlation.Pearson(x, y)) ' shown as a percentage: 100% when every point lies on the line
        lowerCI = intercept
        upperCI = intercept
        ' Two points lie on the line and leave no degree of freedom for a spread
        If Ds.Count < 3 Then Exit Sub

        Dim sse As Double = 0
        For i As Integer = 0 To x.Length - 1
            sse += (y(i) - line.Item1 - line.Item2 * x(i)) ^ 2
        Next
        Dim s As Double = Math.Sqrt(sse / (x.Length - 2))
        sd = s
        ' Student's t for the two-sided band: at 95% and 10 points (8 degrees of freedom) t is 2.306
        Dim t As Double = StudentT.InvCDF(0, 1, x.Length - 2, (1 + ci / 100) / 2)
        lowerCI = 10 ^ (line.Item1 - t * s)
        upperCI = 10 ^ (line.Item1 + t * s)
    End Sub
End Module
