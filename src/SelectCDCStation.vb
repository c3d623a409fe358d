Imports MySql.Data.MySqlClient

Public Class SelectCDCStation

    Private Sub SelectCDCStation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'List the stations of the Client Data Center
        Dim csb As New MySqlConnectionStringBuilder
        csb.Server = My.Settings.CDCServer
        csb.Database = My.Settings.CDCDatabase
        csb.UserID = My.Settings.CDCUserName
        csb.Password = My.Settings.CDCPassword
        Try
            Using con As New MySqlConnection(csb.ConnectionString)
                Dim da As New MySqlDataAdapter("SELECT stationid, stationname FROM stations ORDER BY stationname", con)
                Dim dt As New DataTable
                da.Fill(dt)
                lbStations.DisplayMember = "stationname"
                lbStations.ValueMember = "stationid"
                lbStations.DataSource = dt
            End Using
        Catch ex As Exception
            OK_Button.Enabled = False
            MessageBox.Show("The Client Data Center stations could not be read. " & ex.Message, "Client Data Center", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lbStations.SelectedIndex < 0 Then
            MessageBox.Show("A station must be selected.", "Client Data Center Station", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ReviewAnalyze.cdcStationID = CInt(lbStations.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
