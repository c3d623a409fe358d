' Lets the user pick or type heading text and writes it into record files as a block marked by <UH
' and UH>. On load, the Headings table from the preferences SQLite database is bound to the grid
' and the last-used code is reselected. OK saves that code, then picks the add or change path from
' the form caption. The add path walks the ticked rows on ReviewAnalyze's grid, the change path
' uses the row a caller puts in dgvRow, and both pass each row to storeHeading, which rewrites the
' file named in its Path cell.
Imports System.Data.SQLite

Public Class AddHeadings
    ''' <summary>
    ''' Set in getHeadings and stays Nothing if loading fails, which btnOK_Click checks.
    ''' </summary>
    Dim bsHeadings As BindingSource
    ''' <summary>
    ''' The caller must assign this before OK in "Change Headings" mode, because doChangeHeading
    ''' passes it on as is.
    ''' </summary>
    Public dgvRow As DataGridViewRow

    Private Sub AddHeadings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate the grid.
        Label1.Text = "Choose from the list shown below or type the headings you want in the adjacent text box. Click on the row header and then the Select button to select a record from the list."

        getHeadings()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub getHeadings()

        Try
            'Get current records.
            Using con As New SQLite.SQLiteConnection("Data Source=" & My.Settings.PreferencesDatabase & ";Version=3;")
                Using cmd = New SQLiteCommand("SELECT * FROM Headings ORDER BY Code", con)
                    cmd.Connection = con
                    con.Open()

                    Dim ds As New DataSet
                    Using da As New SQLiteDataAdapter
                        da.SelectCommand = cmd
                        da.Fill(ds, "Headings")

                        'Load the data grid.
                        bsHeadings = New BindingSource With {.DataSource = ds.Tables("Headings")}
                        dgvHeadings.DataSource = bsHeadings

                        'Select the current record.
                        If My.Settings.LastHeading.Length > 0 Then
                            ' Find returns -1 when no row has that code, so the position moves
                            ' only on a match.
                            Dim position As Integer = bsHeadings.Find("Code", My.Settings.LastHeading)
                            If position >= 0 Then
                                bsHeadings.Position = position
                            End If
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            ' A failure only shows a message, leaving the grid empty and bsHeadings possibly
            ' Nothing.
            MessageBox.Show(ex.Message, "Program Error - AddHeadings.GetHeadings", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        If dgvHeadings.CurrentRow IsNot Nothing Then
            ' Copies the chosen row's Heading into the text box, which is what storeHeading
            ' writes, and the user can still edit it.
            tbHeadings.Text = dgvHeadings.CurrentRow.Cells("Heading").Value

        Else
            MessageBox.Show("To select a record, click the row header for that record.", "Select Record", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub dgvHeadings_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvHeadings.DataBindingComplete

        ' Runs once the grid has columns from the bound table, so the Heading column can be found
        ' by name.
        dgvHeadings.Columns("Heading").MinimumWidth = 300

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If bsHeadings IsNot Nothing AndAlso bsHeadings.Current IsNot Nothing Then
            'Save the current selection.
            My.Settings.LastHeading = bsHeadings.Current("Code")
            My.Settings.Save()
        End If

        ' The caption chooses the mode, and with any other caption nothing is written but the
        ' dialog still returns OK.
        If Me.Text = "Add Headings" Then
            If Not doAddHeadings() Then
                Exit Sub
            End If

        ElseIf Me.Text = "Change Headings" Then
            If Not doChangeHeading() Then
                Exit Sub

            End If
        End If

        ' Reached only if the chosen path succeeded, so on failure the form stays open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Function doAddHeadings() As Boolean
        Try
            For Each row As DataGridViewRow In ReviewAnalyze.dgvRecords.Rows

                ' Only rows whose Selected cell equals 1 are updated.
                If row.Cells("Selected").Value = 1 Then
                    'Add the heading to the record
                    ReviewAnalyze.lblStatus.Text = "Status: Adding heading to " & row.Cells("Record").Value
                    ' Lets the status label repaint between files.
                    My.Application.DoEvents()

                    ' storeHeading rethrows, so the first failing file ends the loop, and files
                    ' already written keep their new headings.
                    storeHeading(row)

                End If
            Next

            'Finished adding headings
            ReviewAnalyze.lblStatus.Text = "Status: Finished Adding Headings"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - AddHeadings.doAddheadings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

        Return True

    End Function

    Private Function doChangeHeading() As Boolean

        Try
            storeHeading(dgvRow)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - AddHeadings.doAddheadings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

        Return True

    End Function

    Private Sub storeHeading(ByVal row As DataGridViewRow)
        Try
            Dim byteArray As Byte()
            byteArray = My.Computer.FileSystem.ReadAllBytes(row.Cells("Path").Value)

            Dim results As String
            ' The same code page decodes here and encodes before writing.
            results = System.Text.Encoding.GetEncoding(28591).GetString(byteArray)

            Dim supportedtypelist() As String = {".evt", ".cal", ".hst", ".pro"}
            ' Records whose name contains one of these extensions get the heading at the start of
            ' the file, and all others get it at the end.
            If supportedtypelist.Any(Function(s) row.Cells("Record").Value.Contains(s)) Then
                'remove the current heading
                If results.Contains("<UH") And results.Contains("UH>") Then
                    ' For "<UH\rabcUH>\rdata", InStr gives 1 and 8, so x=0 and y=11, and
                    ' Remove(0,11) drops "<UH\rabcUH>\r" including the trailing carriage return,
                    ' leaving "data".
                    Dim x As Integer = InStr(results, "<UH") - 1
                    Dim y As Integer = InStr(results, "UH>") + 3
                    results = results.Remove(x, y - x)

                End If

                ' This block has the same shape the removal above strips, so a rerun replaces the
                ' heading instead of stacking another.
                Dim Notes = "<UH" & vbCr & tbHeadings.Text & "UH>" & vbCr
                results = Notes & results

            Else
                If results.Contains("#Comments") Then
                    ' Keeps only the text before the last "#Comments" marker before the heading is
                    ' appended.
                    results = Microsoft.VisualBasic.Left(results, InStrRev(results, "#Comments") - 1)
                ElseIf results.Contains("#V10Comments") Then
                    ' The same truncation for "#V10Comments", checked only when "#Comments" is
                    ' absent.
                    results = Microsoft.VisualBasic.Left(results, InStrRev(results, "#V10Comments") - 1)
                ElseIf results.Contains("<UH") And results.Contains("UH>") Then
                    'remove the current heading
                    Dim x As Integer = InStr(results, "<UH") - 1
                    ' An old block is removed here only when neither comment marker is present.
                    Dim y As Integer = InStr(results, "UH>") + 3
                    results = results.Remove(x, y - x)
                End If

                Dim Notes = "<UH" & vbCr & tbHeadings.Text & "UH>" & vbCr
                results = results & Notes

            End If

            byteArray = System.Text.Encoding.GetEncoding(28591).GetBytes(results)
            ' False overwrites the file instead of appending.
            My.Computer.FileSystem.WriteAllBytes(row.Cells("Path").Value, byteArray, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - AddHeadings.storeHeading", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Rethrows after the message so the caller also reports failure and returns False.
            Throw

        End Try
    End Sub

End Class
