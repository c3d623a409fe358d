' Lets the user pick where firmware files are loaded from and stores that folder, ending in a
' backslash, in sharedVariables.firmwarePath. Browse sets the path and the folder box only after
' finding matching firmware files there. OK then accepts the custom choice if the folder box is
' filled, or points the path at the Firmware folder beside the application.
Imports System.IO

Public Class FindFirmware

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Find out checked option
        If rbUseEmbedded.Checked = True Then
            sharedVariables.firmwarePath = Application.StartupPath & "\Firmware\"
        Else
            ' A custom folder needs no path assignment here, because Browse already stored it.
            If tbFolder.Text.Length = 0 Then
                MessageBox.Show("A folder containing the firmware files must be specified.", "No Folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        ' Setting DialogResult closes the dialog when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using folderBrowseDialog As FolderBrowserDialog = New FolderBrowserDialog()
            With folderBrowseDialog
                .Description = "Browse for the folder containing the firmware files"
                If .ShowDialog() = DialogResult.OK Then
                    Dim directory As DirectoryInfo = New DirectoryInfo(.SelectedPath)
                    Dim flist As FileInfo()
                    ' Only the top level of the folder is searched, for .msiiipro files on Pro
                    ' instruments and .asc files otherwise.
                    If sharedVariables.instrumentType.Contains("Pro") Then
                        flist = directory.GetFiles("*.msiiipro")
                    Else
                        flist = directory.GetFiles("*.asc")
                    End If
                    ' With no matching files, the previous folder and path are kept.
                    If flist.Length = 0 Then
                        MessageBox.Show("There are no MS III/Pro firmware files in this location.", "No Firmware Files", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    tbFolder.Text = .SelectedPath & "\"
                    sharedVariables.firmwarePath = .SelectedPath & "\"
                End If
            End With
        End Using
    End Sub
End Class
