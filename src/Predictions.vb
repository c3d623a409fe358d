''' <summary>
''' A form that uses a power-law regression, read from RegressionFunctions (intercept, slope, sd,
''' upperCI, lowerCI), to predict one blasting quantity from the other two. Each of the three
''' calculate buttons reads two text boxes and stops with a message if either is empty. Otherwise it
''' writes a mean, a standard-deviation bound and a confidence-interval bound to three labels. All
''' three use the model PPV = intercept × (distance / √charge)^slope, either forward or solved for
''' scaled distance. On load, captions switch between imperial and metric and every input and result
''' is cleared; the numbers themselves are not converted.
''' </summary>
Public Class Predictions
    Private Sub Predictions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Change labels according to the selected seismic units
        If My.Settings.SeismicUnits = "in/s" Then
            lblPPVDistance.Text = "Distance (ft)"
            lblPPVCharge.Text = "Charge Weight (lbs)"
            lblMeanPPV.Text = "Average PPV (in/s)"
            lblSDPPV.Text = "PPV Standard Deviation (in/s)"
            lblCIPPV.Text = "PPV 95% Confidence Interval (in/s)"
            'Charge Weight
            lblChargeDistance.Text = "Distance (ft)"
            lblChargePPV.Text = "Particle Velocity (in/s)"
            lblMeanCharge.Text = "Average Charge (lbs)"
            lblSDCharge.Text = "Charge Standard Deviation (lbs)"
            lblCICharge.Text = "Charge 95% Confidence Interval (lbs)"
            'Distance
            lblDistanceCharge.Text = "Charge Weight (lbs)"
            lblDistancePPV.Text = "Particle Velocity (in/s)"
            lblMeanDistance.Text = "Average Distance (ft)"
            lblSDDistance.Text = "Distance Standard Deviation (ft)"
            lblCIDistance.Text = "Distance 95% Confidence Interval (ft)"
        Else
            lblPPVDistance.Text = "Distance (m)"
            lblPPVCharge.Text = "Charge Weight (kgs)"
            lblMeanPPV.Text = "Average PPV (mm/s)"
            lblSDPPV.Text = "Standard Deviation PPV (mm/s)"
            lblCIPPV.Text = "95% Confidence Interval PPV (mm/s)"
            'Charge Weight
            lblChargeDistance.Text = "Distance (m)"
            lblChargePPV.Text = "Particle Velocity (mm/s)"
            lblMeanCharge.Text = "Average Charge (kgs)"
            lblSDCharge.Text = "Charge Standard Deviation (kgs)"
            lblCICharge.Text = "Charge 95% Confidence Interval (kgs)"
            'Distance
            lblDistanceCharge.Text = "Charge Weight (kgs)"
            lblDistancePPV.Text = "Particle Velocity (mm/s)"
            lblMeanDistance.Text = "Average Distance (m)"
            lblSDDistance.Text = "Distance Standard Deviation (m)"
            lblCIDistance.Text = "Distance 95% Confidence Interval (m)"
        End If


        'Clear default values
        'Velocity
        lblVelocityMean.Text = ""
        lblVelocitySD.Text = ""
        lblVelocityCI.Text = ""
        ntbPPVDistance.Text = ""
        ntbPPVCharge.Text = ""
        'Charge Weight
        lblChargeMean.Text = ""
        lblChargeSD.Text = ""
        lblChargeCI.Text = ""
        ntbChargeDistance.Text = ""
        ntbChargePPV.Text = ""
        'Distance
        lblDistanceMean.Text = ""
        lblDistanceSD.Text = ""
        lblDistanceCI.Text = ""
        ntbDistanceCharge.Text = ""
        ntbDistancePPV.Text = ""

    End Sub

    Private Sub btnVelocityCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocityCalculate.Click
        Dim ppv As Single
        Dim scaleDistance As Single
        Dim tempVelocity As Single
        Dim sd(0 To 1) As Single
        'Determine if enough input has been entered to calculate regressions
        If ntbPPVDistance.TextLength = 0 Or ntbPPVCharge.TextLength = 0 Then
            MessageBox.Show("Both a Distance and Charge Weight must be entered.", "Distance and Charge Weight", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Calculate the mean velocity
        scaleDistance = CSng(ntbPPVDistance.Text) / Math.Sqrt(CSng(ntbPPVCharge.Text))
        ' Forward model: with intercept 100 and slope -1.5, 100 × 20^-1.5 ≈ 1.118.
        tempVelocity = RegressionFunctions.intercept * scaleDistance ^ RegressionFunctions.slope

        'Output to label
        lblVelocityMean.Text = tempVelocity.ToString("G")

        'Calculate the SD
        sd(0) = 10 ^ (Math.Log10(RegressionFunctions.intercept) - RegressionFunctions.sd)
        sd(1) = 10 ^ (Math.Log10(RegressionFunctions.intercept) + RegressionFunctions.sd)

        'Perform calculation with standard deviation upper limit
        'SD Upper Limit
        ppv = sd(1) * scaleDistance ^ RegressionFunctions.slope
        lblVelocitySD.Text = ppv.ToString("G")

        'Calculate the confidence intervals
        'CI Upper Limit
        ppv = RegressionFunctions.upperCI * scaleDistance ^ RegressionFunctions.slope
        lblVelocityCI.Text = ppv.ToString("G")

    End Sub

    Private Sub btnChargeCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChargeCalculate.Click
        Dim determineCharge, scaleDistance As Single
        Dim sd(0 To 1) As Single
        'Determine if enough input has been entered to calculate regressions
        If ntbChargeDistance.TextLength = 0 Or ntbChargePPV.TextLength = 0 Then
            MessageBox.Show("Both a Distance and Particle Velocity must be entered.", "Distance and Particle Velocity", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Solves PPV = intercept × SD^slope for SD, so determineCharge holds the scaled distance,
        ' e.g. (1.118 / 100)^(1 / -1.5) ≈ 20.
        determineCharge = (CSng(ntbChargePPV.Text) / RegressionFunctions.intercept) ^ (1 / RegressionFunctions.slope)
        ' Rearranging SD = D / √W gives W = (D / SD)², so scaleDistance holds the charge, e.g.
        ' (100 / 20)² = 25.
        scaleDistance = (CSng(ntbChargeDistance.Text) / determineCharge) ^ 2

        'Output to label
        lblChargeMean.Text = scaleDistance.ToString("G")

        'Calculate the SD
        sd(0) = 10 ^ (Math.Log10(RegressionFunctions.intercept) - RegressionFunctions.sd)
        sd(1) = 10 ^ (Math.Log10(RegressionFunctions.intercept) + RegressionFunctions.sd)

        'Perform calculation with standard deviation upper limit
        'SD Upper Limit
        determineCharge = (CSng(ntbChargePPV.Text) / sd(0)) ^ (1 / RegressionFunctions.slope)
        scaleDistance = (CSng(ntbChargeDistance.Text) / determineCharge) ^ 2

        ' This second pair replaces the values from sd(0), so the label shows the charge on the +1
        ' SD curve; for a negative slope the raised coefficient gives a larger scaled distance and
        ' so a smaller charge.
        determineCharge = (CSng(ntbChargePPV.Text) / sd(1)) ^ (1 / RegressionFunctions.slope)
        scaleDistance = (CSng(ntbChargeDistance.Text) / determineCharge) ^ 2

        lblChargeSD.Text = scaleDistance.ToString("G")

        'Calculate the confidence intervals
        'CI Upper Limit
        determineCharge = (CSng(ntbChargePPV.Text) / RegressionFunctions.lowerCI) ^ (1 / RegressionFunctions.slope)
        scaleDistance = (CSng(ntbChargeDistance.Text) / determineCharge) ^ 2

        ' As with the SD pair, the upperCI result replaces the lowerCI one and is what the label
        ' shows.
        determineCharge = (CSng(ntbChargePPV.Text) / RegressionFunctions.upperCI) ^ (1 / RegressionFunctions.slope)
        scaleDistance = (CSng(ntbChargeDistance.Text) / determineCharge) ^ 2
        lblChargeCI.Text = scaleDistance.ToString("G")

    End Sub

    Private Sub btnDistanceCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDistanceCalculate.Click
        Dim determineDistance, scaleVelocity As Single
        Dim sd(0 To 1) As Single

        'Determine if enough input has been entered to calculate regressions
        If ntbDistanceCharge.TextLength = 0 Or ntbDistancePPV.TextLength = 0 Then
            MessageBox.Show("Both a Charge Weight and Particle Velocity must be entered.", "Charge Weight and Particle Velocity", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Inverts the model to get the scaled distance for the entered PPV, e.g. (1.118 / 100)^(1
        ' / -1.5) ≈ 20.
        determineDistance = (CSng(ntbDistancePPV.Text) / RegressionFunctions.intercept) ^ (1 / RegressionFunctions.slope)
        ' Distance = SD × √W, e.g. 20 × √25 = 100.
        scaleVelocity = determineDistance * Math.Sqrt(CSng(ntbDistanceCharge.Text))
        lblDistanceMean.Text = scaleVelocity.ToString("G")

        'Calculate the SD
        sd(0) = 10 ^ (Math.Log10(RegressionFunctions.intercept) - RegressionFunctions.sd)
        sd(1) = 10 ^ (Math.Log10(RegressionFunctions.intercept) + RegressionFunctions.sd)

        'Perform calculation with standard deviation upper limit
        'SD Upper Limit
        determineDistance = (CSng(ntbDistancePPV.Text) / sd(1)) ^ (1 / RegressionFunctions.slope)
        scaleVelocity = determineDistance * Math.Sqrt(CSng(ntbDistanceCharge.Text))
        lblDistanceSD.Text = scaleVelocity.ToString("G")

        'Calculate the confidence intervals
        'CI Upper Limit
        determineDistance = (CSng(ntbDistancePPV.Text) / RegressionFunctions.upperCI) ^ (1 / RegressionFunctions.slope)
        scaleVelocity = determineDistance * Math.Sqrt(CSng(ntbDistanceCharge.Text))
        lblDistanceCI.Text = scaleVelocity.ToString("G")

    End Sub
End Class
