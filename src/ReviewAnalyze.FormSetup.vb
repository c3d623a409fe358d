Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports Geosoft_GPL
Imports Seismograph_Data_Analysis_V13.Constants
Imports Seismograph_Data_Analysis_V13.Firmware
Imports Seismograph_Data_Analysis_V13.HelperFunctions
Imports Seismograph_Data_Analysis_V13.DataExchange
Imports Seismograph_Data_Analysis_V13.Manufacturer

Partial Public Class ReviewAnalyze
    Inherits System.Windows.Forms.Form

    Public WithEvents dgvRecords As System.Windows.Forms.DataGridView
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents tsmiShowThumbnails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rbAdvancedRecords As System.Windows.Forms.RadioButton

#Region "Background Workers"


    '*****THIS IS THE BACKGROUND WORKER FOR LOADING THE RECORD TABLE
    Private WithEvents bwLoad As System.ComponentModel.BackgroundWorker

    '*****THIS IS THE BACKGROUND WORKER FOR QUERYING THE DATABSE AND CONFIRMING FILE PATHS
    Private WithEvents bwSelect As System.ComponentModel.BackgroundWorker
    Private WithEvents bwClear As System.ComponentModel.BackgroundWorker

    '*****THIS IS THE BACKGROUND WORKER THAT MANAGES MOVING, DELETING, LOADING FILES
    Private WithEvents bwManage As System.ComponentModel.BackgroundWorker

#End Region

#Region "Initialize Form"

    Private Sub ReviewAnalyze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without KeyPreview the form would not get KeyDown before the focused control, and the
        ' Ctrl+Shift+F12 shortcut below would only work when no child control has focus.
        Me.KeyPreview = True

        If Not fromSearch Then
            '*****CONFIGURE AND INITIALIZE THE BACKGROUND WORKER FOR CONFIRMING FILE PATHS
            Initialize()
        End If

        setLabels()

    End Sub

    'JULY 7, 2015 - Added new feature to automatically move files
    Private Sub ReviewAnalyze_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes the modifiers, so this matches only Ctrl+Shift+F12 exactly; adding Alt,
        ' for example, does not trigger it.
        If e.KeyData = (Keys.F12 Or Keys.Control Or Keys.Shift) Then
            ' The move uses the saved DataFolder setting, not whatever is currently typed in
            ' tbDataPath.
            Dim folder As String = My.Settings.DataFolder
            Dim response As DialogResult = MessageBox.Show("Auto move records within the folder " & My.Settings.DataFolder & "?", "Auto Move Records", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.Yes Then
                autoMove(folder)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves every listed record into a year and month subfolder of thisFolder. This runs on the UI
    ''' thread, so DoEvents is what keeps the form responsive.
    ''' </summary>
    Private Sub autoMove(thisFolder As String)
        pbProgress.Value = 0
        ' The bar counts all rows, but it only advances for files that are moved, so skipped files
        ' leave it short of full.
        pbProgress.Maximum = dgvRecords.Rows.Count
        btnCancel.Enabled = True
        '*****WE NOW LOOP THROUGH EVERY RECORD IN OUR DATAGRIDVIEWRECORDS
        For i As Integer = dgvRecords.Rows.Count - 1 To 0 Step -1
            '*****CHECK TO SEE IF THE USER CANCELLED THE PROGRAM
            If cancelProcess Then
                ' cancelProcess can only change between files, because the Cancel click is handled
                ' only while DoEvents pumps messages. Rows not yet reached stay listed.
                Exit For
            End If

            ' Rows are walked from last to first because a moved row is removed with RemoveAt(i),
            ' and counting down keeps the lower indices valid. CDate throws if the Date cell is
            ' empty or not a date.
            Dim thisYear As Integer = Year(CDate(dgvRecords.Rows(i).Cells("Date").Value))
            Dim thisMonth As Integer = Month(CDate(dgvRecords.Rows(i).Cells("Date").Value))
            '*****WE NEED TO CREATE THE SPECIFIC FOLDER PATH THAT WE WANT
            Dim thisSubFolder As String = thisFolder & "\" & thisYear & "\" & thisYear & "-" & Format(thisMonth, "00") & "-" & System.DateTime.DaysInMonth(thisYear, thisMonth)

            '*****IF THAT SPECIFIC FOLDER PATH DOESN'T EXIST CREATE IT AS A SUBFOLDER OF THEAT MONTH
            If Not My.Computer.FileSystem.DirectoryExists(thisSubFolder) Then
                ' The subfolder name ends in the last day of the month. For example, a date in
                ' February 2016 gives thisFolder\2016\2016-02-29. CreateDirectory also creates the
                ' missing year folder.
                My.Computer.FileSystem.CreateDirectory(thisSubFolder)
            End If


            '*****IF THE RECORD ALREADY EXISTS IN THE DESTINATION FOLDER, SEE IF THE USER WOULD LIKE TO OVERWRITE IT WITH THE NEW ONE
            Dim overwrite As Boolean = True

            ' overwrite stays True unless the destination already has a file of that name.
            If My.Computer.FileSystem.FileExists(thisSubFolder & "\" & dgvRecords.Rows(i).Cells("Record").Value) Then
                Dim msg As String = "The record " & dgvRecords.Rows(i).Cells("Record").Value & " already exists in the destination folder. Overwrite this record?"
                ' This runs on the UI thread, so showMessage is called directly and its ByRef answer
                ' reaches overwrite (Invoke would write it into its own argument array).
                showMessage(msg, overwrite)
            End If


            If overwrite Then
                ' MoveFile is called with overwrite set to True, so any existing destination file
                ' is replaced.
                lblStatus.Text = "Moving file: " & dgvRecords.Rows(i).Cells("Record").Value
                '*****WE CAN NOW MOVE THE FILE
                My.Computer.FileSystem.MoveFile(dgvRecords.Rows(i).Cells("Path").Value, thisSubFolder & "\" & dgvRecords.Rows(i).Cells("Record").Value, True)

                '*****WE NOW REMOVE THIS ROW FROM OUR DATAGRIDVIEW
                dgvRecords.Rows.RemoveAt(i)
                ' Setting Value above Maximum throws, so the increment is capped.
                If pbProgress.Value < pbProgress.Maximum Then
                    pbProgress.Value += 1
                End If

                ' fileCount drops only for files that were actually moved, so it keeps pace with
                ' the removed rows.
                fileCount -= 1


                ' This repaints the status and progress and lets the Cancel click run. Other UI
                ' events can also run here, in the middle of the loop.
                My.Application.DoEvents()


            End If
        Next

        ' This runs both after a full pass and after a cancel.
        manageFinished()

    End Sub

    Private Sub Initialize()
        '**********THIS FIRST SECTION DEALS WITH BACKGROUND WORKERS

        '*****THIS IS THE BACKGROUND WORKER FOR LOADING THE RECORD TABLE
        Me.bwLoad = New System.ComponentModel.BackgroundWorker
        ' ReportProgress throws unless WorkerReportsProgress is True, and CancelAsync throws
        ' unless WorkerSupportsCancellation is True.
        Me.bwLoad.WorkerReportsProgress = True
        Me.bwLoad.WorkerSupportsCancellation = True

        '*****THIS IS THE BACKGROUND WORKER FOR QUERYING THE DATABSE AND CONFIRMING FILE PATHS
        Me.bwSelect = New System.ComponentModel.BackgroundWorker
        Me.bwSelect.WorkerReportsProgress = True
        Me.bwSelect.WorkerSupportsCancellation = True


        '*****THIS IS THE BACKGROUND WORKER THAT DESELECTS ALL RECORDS
        Me.bwClear = New System.ComponentModel.BackgroundWorker
        Me.bwClear.WorkerReportsProgress = True
        Me.bwClear.WorkerSupportsCancellation = True

        '*****THIS IS THE CHECKED STATUS OF THE THUMBNAIL IMAGE IN OUR RECORD SELECTION BAR
        tsbShowThumbnails.Checked = My.Settings.ShowThumbnails

        '*****SET THE INITIAL FOLDER IN THE TEXTBOX TO THE SERVER FOLDER BROWSER IS THEREFORE EMPTY
        If Not fromSearch Then
            tbDataPath.Text = My.Settings.DataFolder
        Else
            tbDataPath.Text = ""
        End If

        ' Resets the cancel flag, progress and preview before the grid is rebuilt.
        resetControls()

        '*****THIS RESETS OUR DATAGRIDVIEW BY REMOVING EVERY ROW
        setupDGV()

        lblStatus.Text = "Status: Ready to Load Records"
    End Sub

    Private Sub setLabels()
        ' vbCr splits each toolbar caption onto two lines.
        tsbSelectAll.Text = "Select" & vbCr & "All"
        tsbClearAll.Text = "Clear" & vbCr & "All"
        tsbSelectHighlighted.Text = "Select" & vbCr & "Highlighted"
        tsbClearHighlighted.Text = "Clear" & vbCr & "Highlighted"
        tsbGraphPeaks.Text = "Graph" & vbCr & "Peaks"
        tsbCombineCurves.Text = "Combine" & vbCr & "Curves"
        tsbAddHeadings.Text = "Save" & vbCr & "Headings"
        tsbAddRegression.Text = "Add to" & vbCr & "Regression"
        tsbShowThumbnails.Text = "Thumbnails" & vbCr & "Visible"
    End Sub

    '*****THIS IS USED TO INITIALIZE OUR CLASS
    Private Sub resetControls()
        ' Cleared so a cancel from an earlier run does not stop the next one at once.
        cancelProcess = False
        pbProgress.Value = 0
        pbReview.BackgroundImage = Nothing
    End Sub

    Public Sub setupDGV()
        '*****CLEAR EVERY ROW AND COLUMN
        dgvRecords.Rows.Clear()
        ' Columns are rebuilt as well as rows because the standard and advanced layouts use
        ' different column sets, and useAdvanced picks which one.
        dgvRecords.Columns.Clear()

        If Not useAdvanced Then
            '*****SETUP OUR STANDARD DATAGRIDVIEW
            setupStandardDGV()
        Else
            setupAdvancedDGV()
        End If
    End Sub

    ''' <summary>
    ''' The column Names are the keys used in Cells("...") lookups elsewhere, such as "Date",
    ''' "Record" and "Path" in autoMove, so renaming one breaks those lookups.
    ''' </summary>
    Private Sub setupStandardDGV()
        With dgvRecords
            Dim c1 As New DataGridViewCheckBoxColumn
            With c1
                .Name = "Selected"
                .HeaderText = "Selected"
                ' The checkbox cells hold 0 and 1 rather than Booleans.
                .FalseValue = 0
                .TrueValue = 1
                .Width = 50
                dgvRecords.Columns.Add(c1)
            End With

            Dim t1 As New DataGridViewTextBoxColumn
            With t1
                .Name = "Record"
                .HeaderText = "Record"
                .Width = 200
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Type"
                .HeaderText = "Type"
                .Width = 75
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Number"
                .HeaderText = "Number"
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Date"
                .HeaderText = "Date"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "G" follows the current culture's long time pattern, which may use AM/PM. The
                ' other branch forces 24-hour HH:mm:ss after the culture's short date.
                If My.Settings.TimeFormat = "AM/PM" Then
                    .DefaultCellStyle.Format = "G"
                Else
                    .DefaultCellStyle.Format = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm:ss"
                End If

                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "PPV"
                ' The units are read from settings only when the grid is built, so a change of
                ' units shows only after setupDGV runs again.
                .HeaderText = "PPV - Geo #1" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                ' The peak columns start hidden.
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Radial"
                .HeaderText = "R - Geo #1" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Vertical"
                .HeaderText = "V - Geo #1" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Transverse"
                .HeaderText = "T - Geo #1" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Acoustic"
                .HeaderText = "A - Mic #1" & vbCr & My.Settings.AcousticUnits
                .Width = 75
                .Visible = False
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "PPV2"
                .Visible = False
                .HeaderText = "PPV - Geo #2" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Radial2"
                .Visible = False
                .HeaderText = "R - Geo #2" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Vertical2"
                .Visible = False
                .HeaderText = "V - Geo #2" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Transverse2"
                .Visible = False
                .HeaderText = "T - Geo #2" & vbCr & My.Settings.SeismicUnits
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Acoustic2"
                .Visible = False
                .HeaderText = "A - Mic #2" & vbCr & My.Settings.AcousticUnits
                .Width = 75
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvRecords.Columns.Add(t1)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Status"
                .HeaderText = "Status"
                dgvRecords.Columns.Add(t1)
            End With
            Dim timg As New DataGridViewImageColumn
            With timg
                .Name = "Image"
                .HeaderText = "Image"
                .Width = 55
                ' Thumbnail visibility follows the toolbar button state at the time the grid is
                ' built.
                .Visible = tsbShowThumbnails.Checked
                dgvRecords.Columns.Add(timg)
            End With
            t1 = New DataGridViewTextBoxColumn
            With t1
                .Name = "Path"
                .HeaderText = "Path"
                ' Hidden, but it holds the source path that MoveFile reads.
                .Visible = False
                dgvRecords.Columns.Add(t1)
            End With
        End With
    End Sub

#End Region


End Class
