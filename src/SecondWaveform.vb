''' <summary>
''' Picks the record that Compare and Compare FFT draw beside the current one. On OK the chosen
''' record's summary is left in compareSummary and its samples in analysis; summary and wave
''' still hold the current record.
''' </summary>
Public Class SecondWaveform

    Private Sub SecondWaveform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every waveform in the review grid that reads as Okay can be compared, except the record
        ' being analysed.
        For Each row As DataGridViewRow In ReviewAnalyze.dgvRecords.Rows
            If row.Cells("Type").Value = "Waveform" AndAlso row.Cells("Status").Value.ToString.Contains("Okay") And
                    row.Cells("Record").Value <> Analyze.tstbRecord.Text Then
                dgvRecords.Rows.Add(row.Cells("Record").Value, row.Cells("Date").FormattedValue, row.Cells("PPV").Value, row.Cells("Path").Value)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If dgvRecords.CurrentRow Is Nothing Then
            MessageBox.Show("There is no waveform to compare.", "Second Waveform", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The readers fill summary, wave and waveCal, so the current record's are kept and put back.
        Dim file As String = dgvRecords.CurrentRow.Cells("Path").Value
        Dim currentSummary As Dictionary(Of String, String) = summary
        Dim currentWave(,) As Single = wave
        Dim currentCal(,) As Integer = waveCal
        Dim loaded As Boolean = False
        Try
            Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(file)
            If getSummary(file, bytes) Then
                getWaveformData(LCase(file), bytes)
                If wave IsNot Nothing Then
                    getPeakPointers(wave, summary)
                    compareSummary = summary
                    analysis = wave
                    loaded = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - SecondWaveform", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        summary = currentSummary
        wave = currentWave
        waveCal = currentCal

        If loaded Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("The waveform data of " & dgvRecords.CurrentRow.Cells("Record").Value & " is not available.", "Second Waveform", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
