' Backs several tabs of the Preferences form. The Remote tab edits connection entries through
' bsRemote, with checks on the input, and saves them with daRemote into the "Remote" table of
' dsPreferences; rows can also be imported from another SQLite file. Other parts draw curve
' previews, pick colours, size and preview the logo, load the Advanced table and fill the CDC
' boxes. saveSettings must pass testValues before any group is applied and My.Settings is saved,
' and the logo preview only opens after that save succeeds. setRemoteControls switches the form
' between browsing and editing a remote entry.
Imports System.Drawing.Drawing2D
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net

Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

#Region "Downloading"

#Region "Remote"

    Private Sub btnAddUpdateRemote_Click(sender As Object, e As EventArgs) Handles btnAddUpdateRemote.Click

        ' These parsed values are used only to check the input; the row later receives the raw
        ' text of each box.
        Dim getIP As IPAddress = Nothing
        Dim port As Integer = 0

        Try

            'Check field values are present
            If tbRemoteCode.TextLength = 0 Or tbIP_DNS.TextLength = 0 Or ntbPort.TextLength = 0 Then
                MessageBox.Show("All field values must be supplied.", "Empty Fields", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Check IP or DNS
            If Not (IPAddress.TryParse(tbIP_DNS.Text, getIP) Or IPAddress.TryParse(Dns.GetHostEntry(tbIP_DNS.Text).AddressList(0).ToString, getIP)) Then
                MessageBox.Show("The IP address or DNS is invalid.", "Invalid IP or DNS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'Check port
            If Not Integer.TryParse(ntbPort.Text, port) Then
                MessageBox.Show("The port is invalid.", "Invalid Port", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception in the checks lands here, including a host name that cannot be
            ' resolved or an empty address list, and it is reported as an invalid address.
            MessageBox.Show("The IP address or DNS is invalid.", "Invalid IP or DNS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' The mode comes from the button caption, so a caption other than "Add" or "Update" edits
        ' no row but still saves and restores the controls.
        If btnAddUpdateRemote.Text = "Add" Then

            bsRemote.AddNew()
            ' Mono's BindingSource leaves the position on the old row after AddNew
            bsRemote.Position = bsRemote.Count - 1
            ' The text of each box is written straight into the row, so converting it to the
            ' column's type is left to the DataTable.
            bsRemote.Current("Code") = tbRemoteCode.Text
            bsRemote.Current("TCP") = tbIP_DNS.Text
            bsRemote.Current("Port") = ntbPort.Text
            ' EndEdit commits the new row to the DataTable, so the Update below can see it as an
            ' insert.
            bsRemote.EndEdit()

        ElseIf btnAddUpdateRemote.Text = "Update" Then

            bsRemote.Current("Code") = tbRemoteCode.Text
            bsRemote.Current("TCP") = tbIP_DNS.Text
            bsRemote.Current("Port") = ntbPort.Text
            bsRemote.EndEdit()

        End If
        ' Mono's grid adds a blank row for each row added through the binding source; the reset
        ' rebuilds it from the rows that bsRemote holds (the import does the same).
        bsRemote.ResetBindings(False)

        ' Writes every pending insert or change in the "Remote" table of dsPreferences to the
        ' preferences database.
        daRemote.Update(dsPreferences, "Remote")

        ' Returns the form to browsing mode once the entry is saved.
        setRemoteControls(True)

    End Sub

    ''' <summary>
    ''' True gives browsing mode: the grid and all buttons are enabled and the entry table is
    ''' hidden. False gives editing mode: only the entry table and its submit button are usable, so
    ''' one entry is edited at a time.
    ''' </summary>
    Private Sub setRemoteControls(ByVal value As Boolean)

        'Disable OK/Cancel buttons
        OK_Button.Enabled = value
        Cancel_Button.Enabled = value

        'Disable manipulation buttons
        btnAddRemote.Enabled = value
        btnModifyRemote.Enabled = value

        'Show/hide submit a new record table
        tlpRemote.Visible = Not value
        btnAddUpdateRemote.Visible = Not value

        'Disable datagridview
        dgvRemote.Enabled = value

        'Disable Import button
        tsbImportRemote.Enabled = value

    End Sub

    ''' <summary>
    ''' Reads every row of the Remote table in the chosen file and adds those whose Code is not
    ''' already bound, then saves them all in one Update. A row added earlier in the loop can be
    ''' found by Find, so a Code repeated inside the imported file is added once.
    ''' </summary>
    Private Sub tsbImportRemote_Click(sender As Object, e As EventArgs) Handles tsbImportRemote.Click

        'Opens the legacy remote table

        'Find V12 Remote Table
        Dim fileName As String

        ' A cancelled dialog returns Nothing, and then the table is left as it is.
        fileName = openFile("Import V12 Remote Data Table", "SQLite db3 Files|*.db3")

        If fileName IsNot Nothing Then

            Using connV10Prefs As New SQLiteConnection
            ' The chosen path is put straight into the connection string, in SQLite version 3
            ' format.
            connV10Prefs.ConnectionString = _
                "Data Source=" & fileName & ";Version=3;"

            Dim lookupRemote As String = "SELECT * FROM Remote"

            Using cmdV10Remote As New SQLiteCommand(lookupRemote, connV10Prefs)
            cmdV10Remote.Connection = connV10Prefs

            'Retrieve V12 remote items
            connV10Prefs.Open()
            Using readV10Remote As SQLiteDataReader = cmdV10Remote.ExecuteReader

            ' The reader moves forward only, so each row is copied as it is read.
            Do While readV10Remote.Read

                'add the record to the remote table in the preferences database
                'make sure the record isn't already in the preferences table
                If bsRemote.Find("Code", readV10Remote("Code")) < 0 Then
                    bsRemote.AddNew()
                    ' Mono's BindingSource leaves the position on the old row after AddNew
                    bsRemote.Position = bsRemote.Count - 1
                    ' The values are copied as the reader returns them, so a later Find on Code
                    ' compares against the same value.
                    bsRemote.Current("Code") = readV10Remote("Code")
                    bsRemote.Current("TCP") = readV10Remote("TCP")
                    bsRemote.Current("Port") = readV10Remote("Port")
                    bsRemote.EndEdit()
                End If

            Loop
            ' The grid is rebuilt once after the whole loop rather than once for each added row.
            bsRemote.ResetBindings(False)

            ' When no row was new, the table has no pending changes and nothing is written.
            daRemote.Update(dsPreferences, "Remote")

            readV10Remote.Close()
            End Using
            End Using
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Answering No cancels the grid's delete, so the row stays; Yes lets the grid remove it.
    ''' </summary>
    Private Sub dgvRemote_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgvRemote.UserDeletingRow
        If MessageBox.Show("Are you sure you want to delete this record? Code: " & e.Row.Cells("Code").Value, "Delete Record", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

#End Region

#End Region

#Region "Graphing"

#Region "Curves"

    ''' <summary>
    ''' The edit buttons are turned off only when a database path is set and no Curves.xml sits in
    ''' its folder. The minimum falls back by units when the setting is zero or less: "in/s" gives
    ''' 0.01, any other unit gives 0.1.
    ''' </summary>
    Private Sub setupCurves()

        'Curve criteria xml relies on a database to function, no database, no xml
        If My.Settings.PreferencesDatabase.Length > 0 Then

            Dim curvesFolder As String = Path.GetDirectoryName(My.Settings.PreferencesDatabase)

            ' The path is built with a backslash separator next to the database file.
            If File.Exists(curvesFolder & "\Curves.xml") = False Then
                btnCurveDelete.Enabled = False
                btnCurveAdd.Enabled = False
                btnCurveModify.Enabled = False
            End If

        End If

        If My.Settings.CurvesMinimum > 0 Then
            ntbCurvesMinimum.Text = My.Settings.CurvesMinimum
        Else
            If My.Settings.SeismicUnits = "in/s" Then
                ntbCurvesMinimum.Text = "0.01"
            Else
                ntbCurvesMinimum.Text = "0.1"
            End If
        End If

        cbCurvesOnOneChart.Checked = My.Settings.CurvesOnOneChart

        ' Binding raises DataBindingComplete, which hides the ID column and selects the saved row.
        dgvCurves.DataSource = dsCurves.Tables("Titles")

    End Sub

    ''' <summary>
    ''' Selects the first row whose Criteria equals the saved selection. Setting CurrentCell to that
    ''' row moves the current row, so RowEnter then draws its preview. When no row matches, the grid
    ''' keeps its default current row.
    ''' </summary>
    Private Sub dgvCurves_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvCurves.DataBindingComplete

        dgvCurves.Columns("ID").Visible = False

        dgvCurves.Columns("GraphMin").HeaderText = "Minimum"
        dgvCurves.Columns("GraphMax").HeaderText = "Maximum"
        dgvCurves.Columns("Units").ReadOnly = True

        'Set the focus row
        For Each row As DataGridViewRow In dgvCurves.Rows

            If row.Cells("Criteria").Value = My.Settings.WFCurvesSelectedItem Then
                row.Selected = True
                dgvCurves.CurrentCell = dgvCurves(1, row.Index)
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' curvesGraphMin is cleared before each drawing, so a value from the previous row does not
    ''' carry over.
    ''' </summary>
    Private Sub dgvCurves_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCurves.RowEnter

        curvesGraphMin = 0

        getCurveImage(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Draws the curve of one row into a new bitmap the size of the picture box. Drawing is left to
    ''' findCurvesCriteria, given the row's Criteria text, the box size, the graphics and the start
    ''' and end settings. The row's GraphMin then replaces whatever the minimum box held, including
    ''' the value setupCurves put there.
    ''' </summary>
    Private Sub getCurveImage(i As Integer)

        pbCurve.Image = Nothing

        ' Instantiate a new bitmap
        Dim bmp As Image = New Bitmap(pbCurve.Width, pbCurve.Height)

        ' Create a new graphics object to modify the template image
        Using g As Graphics = Graphics.FromImage(bmp)

            g.Clear(Color.White)

            Dim desc As String = dgvCurves.Rows(i).Cells("Criteria").Value
            Call findCurvesCriteria(desc, pbCurve.Width, pbCurve.Height, g, 0, 0, 1, My.Settings.CurvesStart, My.Settings.CurvesEnd)

        End Using

        ' The bitmap is assigned only after the Using block has disposed the Graphics, so all
        ' drawing is finished by then.
        pbCurve.Image = bmp
        ntbCurvesMinimum.Text = dgvCurves.Rows(i).Cells("GraphMin").Value

    End Sub

#End Region

#Region "Colors"

    ''' <summary>
    ''' Each of the 26 text boxes works as a colour swatch through its BackColor, loaded from the
    ''' matching setting.
    ''' </summary>
    Private Sub setupColors()

        tbWFColorAcoustic.BackColor = My.Settings.WFColorAcoustic
        tbWFColorRadial.BackColor = My.Settings.WFColorRadial
        tbWFColorVertical.BackColor = My.Settings.WFColorVertical
        tbWFColorTransverse.BackColor = My.Settings.WFColorTransverse
        tbWFColorVS.BackColor = My.Settings.WFColorVS
        tbWFColorAcoustic2.BackColor = My.Settings.WFColorAcoustic2
        tbWFColorRadial2.BackColor = My.Settings.WFColorRadial2
        tbWFColorVertical2.BackColor = My.Settings.WFColorVertical2
        tbWFColorTransverse2.BackColor = My.Settings.WFColorTransverse2
        tbWFColorVS2.BackColor = My.Settings.WFColorVS2

        tbHIColorAcoustic.BackColor = My.Settings.HIColorAcoustic
        tbHIColorRadial.BackColor = My.Settings.HIColorRadial
        tbHIColorVertical.BackColor = My.Settings.HIColorVertical
        tbHIColorTransverse.BackColor = My.Settings.HIColorTransverse
        tbHIColorVS.BackColor = My.Settings.HIColorVS
        tbHIColorAcoustic2.BackColor = My.Settings.HIColorAcoustic2
        tbHIColorRadial2.BackColor = My.Settings.HIColorRadial2
        tbHIColorVertical2.BackColor = My.Settings.HIColorVertical2
        tbHIColorTransverse2.BackColor = My.Settings.HIColorTransverse2
        tbHIColorVS2.BackColor = My.Settings.HIColorVS2

        tbBGColorAcoustic.BackColor = My.Settings.BGColorAcoustic
        tbBGColorPPV.BackColor = My.Settings.BGColorSeismic
        tbBGColorVS.BackColor = My.Settings.BGColorVS

        tbRRColorNormal.BackColor = My.Settings.RRColorNormal
        tbRRColorTests.BackColor = My.Settings.RRColorTests
        tbRRColorBad.BackColor = My.Settings.RRColorBad

    End Sub

    ''' <summary>
    ''' One handler serves all 26 swatches. The dialog opens on the swatch's current colour, and
    ''' Cancel leaves it as it was. Nothing is written to My.Settings here.
    ''' </summary>
    Private Sub changeColor(sender As Object, e As EventArgs) Handles tbRRColorNormal.Click, tbRRColorTests.Click, tbRRColorBad.Click, tbBGColorPPV.Click, tbBGColorAcoustic.Click, tbBGColorVS.Click, tbHIColorTransverse.Click, tbHIColorVS.Click, tbHIColorVertical.Click, tbHIColorRadial.Click, tbHIColorAcoustic.Click, tbWFColorVS.Click, tbWFColorTransverse.Click, tbWFColorVertical.Click, tbWFColorRadial.Click, tbWFColorAcoustic.Click, _
                                                                                                           tbHIColorRadial2.Click, tbHIColorVertical2.Click, tbHIColorTransverse2.Click, tbHIColorVS2.Click, tbHIColorAcoustic2.Click, tbWFColorAcoustic2.Click, tbWFColorRadial2.Click, tbWFColorVertical2.Click, tbWFColorTransverse2.Click, tbWFColorVS2.Click

        'Changes color
        Using cpick As New ColorDialog With {.Color = CType(sender, TextBox).BackColor}
            If cpick.ShowDialog = Windows.Forms.DialogResult.OK Then
                CType(sender, TextBox).BackColor = cpick.Color
            End If
        End Using

    End Sub

#End Region

#Region "Logo"

    ''' <summary>
    ''' A LogoUnits value other than "in" selects centimetres. A LogoPosition that matches no case
    ''' leaves every position radio as it was, and the custom X and Y are loaded only for "Custom".
    ''' </summary>
    Private Sub setupLogo()

        ntbLogoWidth.Text = My.Settings.LogoWidth
        ntbLogoHeight.Text = My.Settings.LogoHeight

        If My.Settings.LogoUnits = "in" Then
            rbLogoUnitsIn.Checked = True
        Else
            rbLogoUnitsCm.Checked = True
        End If

        Select Case My.Settings.LogoPosition

            Case "Top Left"
                rbLogoTopLeft.Checked = True

            Case "Top Center"
                rbLogoTopCenter.Checked = True

            Case "Top Right"
                rbLogoTopRight.Checked = True

            Case "Bottom Left"
                rbLogoBottomLeft.Checked = True

            Case "Bottom Center"
                rbLogoBottomCenter.Checked = True

            Case "Bottom Right"
                rbLogoBottomRight.Checked = True

            Case "Custom"
                rbLogoCustom.Checked = True
                ntbLogoCustomX.Text = My.Settings.LogoPositionX
                ntbLogoCustomY.Text = My.Settings.LogoPositionY

        End Select

        Try

            ' Image.FromFile throws for an empty path, a missing file or a format it cannot read.
            ' The Catch then clears the path and turns the logo off in memory, and the next save
            ' persists that.
            pbLogo.Image = Image.FromFile(My.Settings.LogoPath)
            pbLogo.ImageLocation = My.Settings.LogoPath

        Catch ex As Exception
            My.Settings.LogoPath = ""
            My.Settings.UseLogo = False

        End Try

        ' Set after the Try, so a failed load leaves the box unchecked.
        cbUseLogo.Checked = My.Settings.UseLogo
        setLogoControls(True)

    End Sub

    ''' <summary>
    ''' Stores the chosen path in settings at once, then derives the physical size from pixels and
    ''' screen DPI. For example, 192 px at 96 dpi gives "2.00" in inches, or 2.54 × 2 = "5.08" in
    ''' centimetres.
    ''' </summary>
    Private Sub btnBrowseLogo_Click(sender As Object, e As EventArgs) Handles btnBrowseLogo.Click

        Dim fileName As String

        'Browse to find the logo.
        fileName = openFile("Open Logo File", "Image Files|*.bmp;*.gif;*.jpg;*.jpeg;*.png")

        ' A Nothing string compares equal to "", so an empty result is skipped too.
        If fileName <> Nothing Then

            'Create the image from the file
            My.Settings.LogoPath = fileName
            pbLogo.Image = Image.FromFile(fileName)

            Using g As Graphics = Me.CreateGraphics

                Dim unitsFactor As Single = 1
                ' The factor follows the saved LogoUnits setting, not the units radio buttons.
                If My.Settings.LogoUnits = "cm" Then
                    unitsFactor = 2.54
                End If

                'Get the width and height based on the dpi
                ntbLogoWidth.Text = (unitsFactor * pbLogo.Image.Width / g.DpiX).ToString("F2")
                ntbLogoHeight.Text = (unitsFactor * pbLogo.Image.Height / g.DpiY).ToString("F2")

            End Using

            setLogoControls(True)

        End If
    End Sub

    ''' <summary>
    ''' Checks the size, then the custom position when it is chosen, then rebuilds the displayed
    ''' logo from the file at LogoPath. Pixels = size × DPI ÷ unit factor: 2 in at 96 dpi gives 192
    ''' px, and 5.08 cm gives 5.08 × 96 ÷ 2.54 = 192 px.
    ''' </summary>
    Private Sub btnLogoSizeApply_Click(ByVal sender As System.Object, e As System.EventArgs) Handles btnLogoSizeApply.Click

        Dim dummyVal As Single

        ' Or evaluates both TryParse calls, so a failure in either box gives this message.
        If Not Single.TryParse(ntbLogoWidth.Text, dummyVal) Or Not Single.TryParse(ntbLogoHeight.Text, dummyVal) Then
            MessageBox.Show("The logo height or width is invalid.", "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf ntbLogoHeight.TextLength = 0 Or ntbLogoWidth.TextLength = 0 Then
            MessageBox.Show("The logo height and width must be a number.", "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf Single.Parse(ntbLogoWidth.Text) <= 0 Or Single.Parse(ntbLogoHeight.Text) <= 0 Then
            MessageBox.Show("The logo height and width must be greater than zero.", "Logo Size", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If rbLogoCustom.Checked Then

            If Not Single.TryParse(ntbLogoCustomX.Text, dummyVal) Or Not Single.TryParse(ntbLogoCustomY.Text, dummyVal) Then
                MessageBox.Show("When using a custom position, both the horizontal and vertical values must be valid.", "Logo Position", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf ntbLogoCustomX.Text.Length = 0 Or ntbLogoCustomY.Text.Length = 0 Then
                MessageBox.Show("The custom position coordinates must be supplied.", "Logo Position", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf Single.Parse(ntbLogoCustomX.Text) < 0 Or Single.Parse(ntbLogoCustomY.Text) < 0 Then
                ' A position may be zero, unlike the size, which must be greater than zero.
                MessageBox.Show("The custom position coordinates must be non-negative.", "Logo Position", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If

        ' This Graphics is used only for the screen's DpiX and DpiY.
        Using g As Graphics = Me.CreateGraphics

            'Apply logo dimension
            If ntbLogoWidth.TextLength > 0 And ntbLogoHeight.TextLength > 0 Then

                Dim unitsFactor As Single = 1
                If My.Settings.LogoUnits = "cm" Then
                    unitsFactor = 2.54
                End If

                ' CInt rounds to the nearest whole pixel, with halves going to the even number.
                Dim logoWidth = CInt(CSng(ntbLogoWidth.Text) * g.DpiX / unitsFactor)
                Dim logoHeight = CInt(CSng(ntbLogoHeight.Text) * g.DpiY / unitsFactor)

                'create image file
                Dim LogoDisplay As Image = New Bitmap(logoWidth, logoHeight)
                Using LogoDisplayGraphics As Graphics = Graphics.FromImage(LogoDisplay)

                'Resize the image
                Using logoSource As Image = Image.FromFile(My.Settings.LogoPath)
                ' Each resize draws from the original file, so repeated resizes do not blur the
                ' image further.
                LogoDisplayGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                LogoDisplayGraphics.DrawImage(logoSource, 0, 0, logoWidth, logoHeight)
                End Using
                End Using
                ' The old image is disposed only after the box holds the new one, so the box never
                ' shows a disposed image.
                Dim oldLogo As Image = pbLogo.Image
                pbLogo.Image = LogoDisplay
                If oldLogo IsNot Nothing Then oldLogo.Dispose()

            End If

        End Using

    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnLogoPreview.Click

        ' The preview is shown only when the settings pass their checks and are saved, so the page
        ' is drawn from the saved values.
        If saveSettings() Then

            ' Mono's preview leaves a print controller of its own on the document, which then fails to draw
            ' the next preview, and after a print it would preview through the print's controller; the preview
            ' gets a standard one and the document's own is put back after it.
            Dim controller As System.Drawing.Printing.PrintController = docToPrint.PrintController
            docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()
            Using PrintPreviewDialog1 As New PrintPreviewDialog()

                PrintPreviewDialog1.Document = docToPrint
                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                PrintPreviewDialog1.ShowDialog()

            End Using
            docToPrint.PrintController = controller

        End If

    End Sub

    ''' <summary>
    ''' The logo is drawn only when the box holds an image. The margin rectangle starts at the left
    ''' and top margins and is shrunk by both margins in each direction: a margin width of 650 with
    ''' 50 on each side gives a width of 550.
    ''' </summary>
    Private Sub docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage

        If pbLogo.Image IsNot Nothing Then
            CommonGraphics.drawLogo(e.Graphics, e.MarginBounds.Width, e.MarginBounds.Height, 1, docToPrint)
        End If

        Dim pageMargins As New Rectangle(My.Settings.MarginLeft, My.Settings.MarginTop, e.MarginBounds.Width - My.Settings.MarginLeft - My.Settings.MarginRight, e.MarginBounds.Height - My.Settings.MarginTop - My.Settings.MarginBottom)

        e.Graphics.DrawRectangle(Pens.Black, pageMargins)

    End Sub

    ''' <summary>
    ''' Clearing empties the saved path in memory, removes the image and unchecks Use Logo; the next
    ''' save persists this.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, e As EventArgs) Handles btnClear.Click

        My.Settings.LogoPath = ""

        pbLogo.Image = Nothing

        cbUseLogo.Checked = False

        setLogoControls(False)

    End Sub

#End Region

#Region "Advanced"

    ''' <summary>
    ''' The edit controls start disabled. The Advanced table is filled in SN order into
    ''' dsPreferences and bound to bsAdvanced. On any failure, a message is shown and Validate is
    ''' disabled as well.
    ''' </summary>
    Private Sub setupAdvanced()

        'Disable update table button
        btnAdvancedUpload.Enabled = False
        btnAdvancedDelete.Enabled = False
        tlpAdvanced.Enabled = False

        Try

            Dim prefConn As New SQLiteConnection
            prefConn.ConnectionString = "Data Source=" & My.Settings.PreferencesDatabase & ";Version=3;"

            Dim prefCmd As New SQLiteCommand("SELECT * FROM Advanced ORDER BY SN", prefConn)
            prefCmd.Connection = prefConn

            prefConn.Open()

            daAdvanced.SelectCommand = prefCmd
            daAdvanced.Fill(dsPreferences, "Advanced")
            prefConn.Close()

            bsAdvanced.DataSource = dsPreferences.Tables("Advanced")

            ' The command builder derives the INSERT, UPDATE and DELETE commands for daAdvanced
            ' from its SELECT. OverwriteChanges matches rows by primary key only, not by all their
            ' original values.
            Dim cmdbldr As New SQLiteCommandBuilder(daAdvanced)
            cmdbldr.ConflictOption = ConflictOption.OverwriteChanges

            'The Advanced table is populated, so it's available to choose in the review and analyze form
            ReviewAnalyze.rbAdvancedRecords.Enabled = True

        Catch ex As Exception
            MessageBox.Show("There was an error connecting to the Advanced table in the Preferences Database. - " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            btnAdvancedValidate.Enabled = False

        End Try

    End Sub

#End Region

#Region "CDC"

    ''' <summary>
    ''' Copies the stored CDC settings into the boxes; saveSettings writes the boxes back.
    ''' </summary>
    Private Sub setupCDC()

        tbCDCServerURL.Text = My.Settings.CDCServer
        tbCDCDatabaseName.Text = My.Settings.CDCDatabase
        tbCDCUserName.Text = My.Settings.CDCUserName
        tbCDCPassword.Text = My.Settings.CDCPassword

    End Sub

#End Region

#Region "Apply and Cancel"

    ''' <summary>
    ''' Nothing is applied unless every check passes: a False result means no group was applied and
    ''' nothing was saved.
    ''' </summary>
    Private Function saveSettings() As Boolean

        If testValues() Then

            applyGeneralSettings()
            applyGraphicsSettings()
            applyLogoSettings()
            applyColorSettings()
            applyCurvesSettings()

            'CDC Settings
            My.Settings.CDCServer = tbCDCServerURL.Text
            My.Settings.CDCDatabase = tbCDCDatabaseName.Text
            My.Settings.CDCUserName = tbCDCUserName.Text
            My.Settings.CDCPassword = tbCDCPassword.Text

            ' One Save persists every setting changed in memory, including the logo path set
            ' earlier by Browse or Clear.
            My.Settings.Save()

            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first one that fails, showing the tab that
    ''' holds the faulty value. Later checks are skipped, so each attempt reports at most one
    ''' problem.
    ''' </summary>
    Private Function testValues() As Boolean

        If testSeismicPrecision() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testAcousticPrecision() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testTimePrecision() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testResolution() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testAcousticFFT() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testSeismicFFT() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testCurvesRange() = False Then
            TabControl1.SelectedTab = tpGeneral
            Return False
        ElseIf testLogo() = False Then
            TabControl1.SelectedTab = tpLogo
            Return False
        ElseIf testCurvesMinimum() = False Then
            TabControl1.SelectedTab = tpCurves
            Return False
        ElseIf testSeismicScaling() = False Then
            TabControl1.SelectedTab = tpGraphing
            Return False
        ElseIf testAcousticScaling() = False Then
            TabControl1.SelectedTab = tpGraphing
            Return False
        ElseIf testTimeMarks() = False Then
            TabControl1.SelectedTab = tpGraphing
            Return False
        ElseIf testHstTimeMarks() = False Then
            TabControl1.SelectedTab = tpGraphing
            Return False
        Else

            Return True

        End If

    End Function

    ''' <summary>
    ''' Accepts whole numbers from 0 to 7. For any other value, for example "8", "-1" or text that
    ''' is not a number, it shows a message, resets the box to 3 and returns False, so the next
    ''' attempt passes with 3.
    ''' </summary>
    Private Function testSeismicPrecision() As Boolean

        Dim tempInt As Integer

        'Seismic Precision
        If Not Integer.TryParse(ntbSeismicPrecision.Text, tempInt) Then
            MessageBox.Show("The seismic precision is invalid. It will be reset to 3.", "Seismic Precision", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The integer 3 becomes the text "3" through implicit conversion.
            ntbSeismicPrecision.Text = 3
            Return False

        ElseIf ntbSeismicPrecision.Text.Length = 0 Then
            MessageBox.Show("The seismic precision must be a number. It will be reset to 3.", "Seismic Precision", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ntbSeismicPrecision.Text = 3
            Return False
        ElseIf Integer.Parse(ntbSeismicPrecision.Text) < 0 Or Integer.Parse(ntbSeismicPrecision.Text) > 7 Then
            MessageBox.Show("The seismic precision cannot be less than zero or greater than 7. It will be reset to 3.", "Seismic Precision", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ntbSeismicPrecision.Text = 3
            Return False
        Else
            Return True
        End If

    End Function

#End Region

#End Region

End Class
