' Renames recorded .evt and .hst files to a name built from values parsed out of each file.
' OK_Button_Click gathers the chosen folder, plus every nested folder when the subfolder box is
' checked, and lists the matching files in each one. It reads each file's bytes and passes them to
' a summary parser chosen by extension. The new name is then read from the shared summary
' dictionary: serial number, record time as year, month, day, hour, minute and second, a
' four-digit event number, and the lowercased extension.
Option Explicit On
Option Infer On

Imports System.Collections.ObjectModel
Imports System.IO.DirectoryInfo
Imports Microsoft.VisualBasic.FileIO

Public Class RenameFiles
    Private Sub RenameFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblStatus.Text = ""
        ProgressBar1.Value = 0
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim fb As New FolderBrowserDialog
        With fb
            .Description = "Browse for folder containing the files to rename."
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                tbFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The dictionary is reset before the empty-folder check, so pressing OK with no folder
        ' still clears any earlier summary.
        sharedVariables.summary = New Dictionary(Of String, String)
        If String.IsNullOrWhiteSpace(tbFolder.Text) Then Exit Sub
        Dim folderList As New List(Of String)
        If cbSubfolders.Checked Then
            ' GetDirectories with AllDirectories returns nested folders but not the root itself,
            ' so the root is appended afterwards and processed last.
            folderList.AddRange(IO.Directory.GetDirectories(tbFolder.Text, "*", IO.SearchOption.AllDirectories))
            folderList.Add(tbFolder.Text)
        Else
            folderList.Add(tbFolder.Text)
        End If


        For Each folder As String In folderList
            ' Only top-level files are listed, because the subfolders are already entries of
            ' folderList.
            Dim filesInfo As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(folder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, {"*.evt", "*.hst"})

            ' The bar is reset for each folder, so it shows progress within the current folder
            ' only.
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = filesInfo.Count
            ProgressBar1.Step = 1
            For Each file As String In filesInfo
                lblStatus.Text = "Reading File: " & file
                Dim fileBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(file)
                ' Lowercasing makes the extension tests below case-insensitive.
                file = LCase(file)

                If file.Contains(".evt") Or file.Contains(".cal") Then
                    sharedVariables.summary = CommonFunctions.getEvtSummary(fileBytes, file)
                ElseIf LCase(file.Contains(".hst")) Then
                    CommonFunctions.getHstSummary(fileBytes)
                ElseIf file.Contains(".proevt") Or file.Contains(".procal") Then
                    sharedVariables.summary = MSIIIFunctions.getProSummary(fileBytes)
                ElseIf LCase(file.Contains(".prohst")) Then
                    sharedVariables.summary = MSIIIFunctions.getProSummary(fileBytes)
                End If
                ' Each date field is zero-padded to a fixed width, and an EventNumber of "7"
                ' becomes "0007".
                Dim NewFileName As String = sharedVariables.summary("SN")
                NewFileName &= Year(CDate(sharedVariables.summary("RecordDate"))).ToString("D4")
                NewFileName &= Month(CDate(sharedVariables.summary("RecordDate"))).ToString("D2")
                NewFileName &= CDate(sharedVariables.summary("RecordDate")).Day.ToString("D2")
                NewFileName &= Hour(CDate(sharedVariables.summary("RecordDate"))).ToString("D2")
                NewFileName &= Minute(CDate(sharedVariables.summary("RecordDate"))).ToString("D2")
                NewFileName &= Second(CDate(sharedVariables.summary("RecordDate"))).ToString("D2")
                NewFileName &= CInt(sharedVariables.summary("EventNumber")).ToString("D4") & LCase(IO.Path.GetExtension(file))
                lblStatus.Text = "Renaming File: " & file
                Try
                    ' RenameFile takes only a new file name, so the file stays in its own folder.
                    ' A failed rename is swallowed, and the progress bar still steps.
                    My.Computer.FileSystem.RenameFile(file, NewFileName)
                Catch ex As Exception
                End Try
                ProgressBar1.PerformStep()
            Next
        Next
        Me.Close()
    End Sub
End Class
