' Shows the system's time zone IDs sorted, with the local zone preselected, and on OK stores the
' chosen ID in selectedTimeZone and closes the dialog.
Imports System.Collections.ObjectModel

Public Class SelectTimeZone

    ''' <summary>
    ''' Callers should read this only after an OK result, because Cancel leaves it unchanged.
    ''' </summary>
    Public selectedTimeZone As String

    Private Sub SelectTimeZone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lbTimeZones.Items.Clear()
        Dim myTimeZones As ReadOnlyCollection(Of TimeZoneInfo) = TimeZoneInfo.GetSystemTimeZones

        ' iterate through each of these
        For Each zone As TimeZoneInfo In myTimeZones
            lbTimeZones.Items.Add(zone.Id.ToString)
        Next

        lbTimeZones.Sorted = True
        ' The selection is matched by string value, so the list's sorted order does not matter.
        lbTimeZones.SelectedItem = TimeZoneInfo.Local.Id.ToString

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With no selection the dialog stays open, because DialogResult is never set.
        If lbTimeZones.SelectedIndex < 0 Then
            MessageBox.Show("Please select a time zone.", "Time Zone", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            selectedTimeZone = CStr(lbTimeZones.Items(lbTimeZones.SelectedIndex))
        End If
        ' Setting DialogResult closes the modal dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
