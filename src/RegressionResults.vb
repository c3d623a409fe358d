''' <summary>
''' Shows a regression's results on a form, filling labels on load and again after the parameters
''' dialog closes. With at least two data points it shows the count, the ranges of the paired Ds and
''' PPV values, the slope, intercept, correlation and intervals. Otherwise the graph button is
''' disabled and the result labels are blanked.
''' </summary>
Public Class RegressionResults
    Private Sub RegressionResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call showResults()
    End Sub

    Private Sub showResults()
        If Ds.Count > 1 Then
            tsbGraph.Enabled = True
            lblCount.Text = Ds.Count
            Dim minDs As Single = 99999.0
            Dim maxDs As Single = 0
            Dim minPPV As Single = 99999.0
            Dim maxPPV As Single = 0
            ' One pass over both lists; PPV is read with the same index as Ds, so it needs at
            ' least Ds.Count entries.
            For i As Integer = 0 To Ds.Count - 1
                minDs = Math.Min(Ds(i), minDs)
                maxDs = Math.Max(Ds(i), maxDs)
                minPPV = Math.Min(PPV(i), minPPV)
                maxPPV = Math.Max(PPV(i), maxPPV)
            Next i
            lblDsRange.Text = minDs.ToString("F2") & " to " & maxDs.ToString("F2")
            lblPPVRange.Text = minPPV.ToString("G") & " to " & maxPPV.ToString("G")
            lblObject.Text = channel
            lblSlope.Text = slope.ToString("F3")
            lblIntercept.Text = intercept.ToString("G4")
            lblCC.Text = cc.ToString("P")
            Dim u(1) As Single
            ' sd acts in log10 space, dividing and multiplying intercept by 10^sd; intercept 100
            ' with sd 0.5 gives 31.62 to 316.23. A non-positive intercept has no finite log.
            u(0) = 10 ^ (Math.Log10(intercept) - sd)
            u(1) = 10 ^ (Math.Log10(intercept) + sd)
            lblSD.Text = u(0).ToString("F2") & " to " & u(1).ToString("F2")
            lblCI.Text = lowerCI.ToString("G4") & " to " & upperCI.ToString("G4") & " (" & ci & "%)"
        Else
            tsbGraph.Enabled = False
            lblCount.Text = Ds.Count
            lblDsRange.Text = ""
            lblPPVRange.Text = ""
            lblObject.Text = channel
            lblSlope.Text = ""
            lblIntercept.Text = ""
            lblCC.Text = ""
            lblSD.Text = ""
            lblCI.Text = ""
        End If
    End Sub

    Private Sub tsbGraph_Click(sender As Object, e As EventArgs) Handles tsbGraph.Click
        ' Disposing after the modal dialog closes lets the next click start from a fresh default
        ' instance.
        RegressionGraph.ShowDialog()
        RegressionGraph.Dispose()
    End Sub

    Private Sub tsbParameters_Click(sender As Object, e As EventArgs) Handles tsbParameters.Click
        RegressionParameters.ShowDialog()
        RegressionParameters.Dispose()
        ' Redraws so that any values changed in the dialog appear.
        Call showResults()
    End Sub

    Private Sub tsbPredictions_Click(sender As Object, e As EventArgs) Handles tsbPredictions.Click
        Predictions.ShowDialog()
        Predictions.Dispose()
    End Sub

End Class
