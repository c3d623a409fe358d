Imports System.Data.SQLite
Imports System.Reflection

Public Class PreferencesTests

    ''' <summary>A new preferences database made by MainForm's own code, with Curves.xml beside it.</summary>
    Private Shared Function NewDatabase() As String
        Dim db = Path.Combine(NewTestFolder(), "Preferences.db3")
        ' The values that OK checks, in the forms that Preferences itself saves.
        With AppMy.Settings
            .SeismicPrecision = "G3" : .AcousticPrecision = "G3" : .TimePrecision = "G7" : .ImageResolution = 1.5625
            .SeismicFFTStart = 1 : .SeismicFFTEnd = 100 : .AcousticFFTStart = 1 : .AcousticFFTEnd = 100
            .CurvesStart = 1 : .CurvesEnd = 100 : .NumTimeMarks = 10 : .AutoHstTimeMarks = True
            .AutoSeismicScale = True : .ManualSeismicScale = 0 : .MinSeismicScale = 0
            .AutoAcousticScale = True : .ManualAcousticScale = 0 : .MinAcousticScale = 0
            .LogoPath = "" : .UseLogo = False
        End With
        Using closer As New ModalCloser, main As New MainForm
            CallOwn(main, "createPreferencesDatabase", db)
            CallOwn(main, "readCurvesXML")
        End Using
        Return db
    End Function

    Private Shared Function Query(db As String, sql As String) As Object
        Using con As New SQLiteConnection("Data Source=" & db & ";Version=3;")
            con.Open()
            Return New SQLiteCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Opens Preferences from its MainForm menu item, as the program does, runs the steps on it,
    ''' then presses OK, which must close it.
    ''' </summary>
    Private Shared Sub Edit(closer As ModalCloser, menu As Func(Of MainForm, ToolStripMenuItem), steps As Action(Of Preferences))
        Dim closed As Boolean
        Using main As New MainForm, driver As New DialogDriver(Sub(f)
                                                                    Dim p = CType(f, Preferences)
                                                                    steps(p)
                                                                    p.OK_Button.PerformClick()
                                                                    closed = Not p.Visible
                                                                    If Not closed Then p.Close()
                                                                End Sub)
            menu(main).PerformClick()
        End Using
        Assert.True(closed, closer.AllText)
    End Sub

    ''' <summary>Opens Preferences again from its menu item, checks what it shows, and cancels.</summary>
    Private Shared Sub Reopen(menu As Func(Of MainForm, ToolStripMenuItem), check As Action(Of Preferences))
        Using closer As New ModalCloser, main As New MainForm, driver As New DialogDriver(Sub(f)
                                                                                               check(CType(f, Preferences))
                                                                                               f.Close()
                                                                                           End Sub)
            menu(main).PerformClick()
        End Using
    End Sub

    Private Shared Sub RaiseClick(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub NoDatabaseLeavesTheDatabaseTabsDisabled()
        AppMy.Settings.PreferencesDatabase = ""
        Using New ModalCloser
            Reopen(Function(m) m.tsmiGeneralPreferences, Sub(p)
                       Assert.False(p.tpHeadings.Enabled Or p.tpRemote.Enabled Or p.tpAdvanced.Enabled)
                       Assert.True(p.tpGeneral.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GeneralTabAndChannelOrderAreSavedAndSeenAgain()
        NewDatabase()
        Dim first As String = Nothing
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiGeneralPreferences, Sub(p)
                     p.rbMMPS.Checked = True
                     p.ntbSeismicPrecision.Text = "5"
                     p.rbdB.Checked = True
                     p.ntbResolution.Text = "192"
                     p.ntbSeismicFFTFrom.Text = "2"
                     p.ntbSeismicFFTTo.Text = "80"
                     p.rb24Hour.Checked = True
                     p.rbDDMM.Checked = True
                     first = p.lbChannelOrder.Items(0)
                     p.lbChannelOrder.SelectedIndex = 0
                     p.btnDown.PerformClick()
                 End Sub)
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal("G5", AppMy.Settings.SeismicPrecision)
        Assert.Equal(2.0, AppMy.Settings.ImageResolution)
        Assert.Equal(first, AppMy.Settings.Channel2)
        Reopen(Function(m) m.tsmiGeneralPreferences, Sub(p)
                   Assert.True(p.rbMMPS.Checked And p.rbdB.Checked And p.rb24Hour.Checked And p.rbDDMM.Checked)
                   Assert.Equal("5", p.ntbSeismicPrecision.Text)
                   Assert.Equal("192", p.ntbResolution.Text)
                   Assert.Equal("80", p.ntbSeismicFFTTo.Text)
                   Assert.Equal(first, p.lbChannelOrder.Items(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub AnInvalidValueKeepsTheDialogOpenAndSavesNothing()
        NewDatabase()
        AppMy.Settings.SeismicFFTStart = 1
        AppMy.Settings.SeismicFFTEnd = 100
        Using closer As New ModalCloser, p As New Preferences
            p.Show()
            p.ntbSeismicFFTFrom.Text = "90"
            p.ntbSeismicFFTTo.Text = "50"
            p.OK_Button.PerformClick()
            Assert.Contains("cannot be greater than or equal to the ending seismic FFT range", closer.AllText)
            Assert.True(p.Visible)
            Assert.Equal(100, AppMy.Settings.SeismicFFTEnd)
        End Using
    End Sub

    <Fact>
    Public Sub GraphingTabIsSavedAndSeenAgain()
        NewDatabase()
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiGraphingPreferences, Sub(p)
                     p.cbAutoSeismicScaling.Checked = False
                     p.ntbManualSeismicScale.Text = "2.5"
                     p.ntbNumTimeMarks.Text = "8"
                     p.cbAutoHstTimeMarks.Checked = False
                     p.lbHITimeMarks.SelectedIndex = 1
                     p.cbShowCalValue.Checked = True
                 End Sub)
        End Using
        Reopen(Function(m) m.tsmiGraphingPreferences, Sub(p)
                   Assert.False(p.cbAutoSeismicScaling.Checked)
                   Assert.Equal(2.5, CDbl(p.ntbManualSeismicScale.Text))
                   Assert.Equal("8", p.ntbNumTimeMarks.Text)
                   Assert.Equal(1, p.lbHITimeMarks.SelectedIndex)
                   Assert.True(p.cbShowCalValue.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColorsTabIsSavedAndSeenAgain()
        NewDatabase()
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiColorsPreferences, Sub(p)
                     Using New DialogDriver(Sub(f)
                                                Dim dialog = CType(f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ColorDialog)
                                                dialog.Color = Color.FromArgb(255, 10, 20, 30)
                                                CType(GetType(ColorDialog).GetField("okButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                                            End Sub)
                         RaiseClick(p.tbWFColorRadial)
                     End Using
                 End Sub)
        End Using
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, AppMy.Settings.WFColorRadial.ToArgb)
        Reopen(Function(m) m.tsmiColorsPreferences, Sub(p) Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, p.tbWFColorRadial.BackColor.ToArgb))
    End Sub

    <Fact>
    Public Sub LogoIsPickedPreviewedSavedAndSeenAgain()
        NewDatabase()
        AppMy.Settings.LogoUnits = "in"
        Dim logo = Path.Combine(NewTestFolder(), "logo.png")
        Using bmp As New Bitmap(192, 96)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(logo, Imaging.ImageFormat.Png)
        End Using
        Dim previewed As Boolean
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiLogoPreferences, Sub(p)
                     Using New DialogDriver(Sub(f) AnswerFileDialog(f, logo))
                         p.btnBrowseLogo.PerformClick()
                     End Using
                     Assert.NotNull(p.pbLogo.Image)
                     p.cbUseLogo.Checked = True
                     p.ntbLogoWidth.Text = "1.5"
                     p.ntbLogoHeight.Text = "0.75"
                     p.rbLogoCustom.Checked = True
                     p.ntbLogoCustomX.Text = "2"
                     p.ntbLogoCustomY.Text = "3"
                     p.btnLogoSizeApply.PerformClick()
                     Assert.Equal(CInt(1.5 * p.CreateGraphics.DpiX), p.pbLogo.Image.Width)
                     ' The page that the preview shows (Mono's PrintPreviewControl keeps it in page_infos) has
                     ' the red logo, also when it is previewed a second time.
                     Dim showsLogo = Sub(f As Form)
                                         Dim control = CType(f, PrintPreviewDialog).PrintPreviewControl
                                         Dim pages As Printing.PreviewPageInfo() = Nothing
                                         PumpUntil(Function()
                                                       pages = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(control)
                                                       Return pages IsNot Nothing
                                                   End Function, 5)
                                         Assert.NotEmpty(pages)
                                         Using page As New Bitmap(pages(0).Image)
                                             previewed = Enumerable.Range(0, page.Width \ 4).Any(Function(x) Enumerable.Range(0, page.Height \ 4).Any(Function(y) page.GetPixel(x * 4, y * 4).ToArgb = Color.Red.ToArgb))
                                         End Using
                                         f.Close()
                                     End Sub
                     For Each time In {1, 2}
                         previewed = False
                         Using New DialogDriver(showsLogo)
                             p.btnLogoPreview.PerformClick()
                         End Using
                         Assert.True(previewed)
                     Next
                 End Sub)
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal(logo, AppMy.Settings.LogoPath)
        Reopen(Function(m) m.tsmiLogoPreferences, Sub(p)
                   Assert.True(p.cbUseLogo.Checked And p.rbLogoCustom.Checked)
                   Assert.Equal("1.5", p.ntbLogoWidth.Text)
                   Assert.Equal("3", p.ntbLogoCustomY.Text)
                   Assert.NotNull(p.pbLogo.Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub HeadingsAreAddedAndImportedFromAV12Database()
        Dim db = NewDatabase()
        Dim v12 = Path.Combine(NewTestFolder(), "V12.db3")
        SQLiteConnection.CreateFile(v12)
        Using con As New SQLiteConnection("Data Source=" & v12 & ";Version=3;")
            con.Open()
            Call New SQLiteCommand("CREATE TABLE Headings(Code TEXT PRIMARY KEY,Heading TEXT); INSERT INTO Headings VALUES ('Q1','North quarry'),('H1','From V12')", con).ExecuteNonQuery()
        End Using
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiHeadingsPreferences, Sub(p)
                     p.btnAddHeading.PerformClick()
                     p.tbHeadingCode.Text = "H1"
                     p.tbHeading.Text = "Main site"
                     p.btnAddUpdateHeading.PerformClick()
                     ' Only the rows that the binding source holds, no blank row that Delete could select.
                     Assert.Equal(CType(p.dgvHeadings.DataSource, BindingSource).Count, p.dgvHeadings.Rows.Count)
                     Using New DialogDriver(Sub(f) AnswerFileDialog(f, v12))
                         p.tsbImportHeadings.PerformClick()
                     End Using
                     Assert.Equal(CType(p.dgvHeadings.DataSource, BindingSource).Count, p.dgvHeadings.Rows.Count)
                 End Sub)
        End Using
        Assert.Equal("Main site", Query(db, "SELECT Heading FROM Headings WHERE Code='H1'"))
        Assert.Equal("North quarry", Query(db, "SELECT Heading FROM Headings WHERE Code='Q1'"))
        Reopen(Function(m) m.tsmiHeadingsPreferences, Sub(p) Assert.Equal(2, p.dgvHeadings.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)))
    End Sub

    <Fact>
    Public Sub AHeadingDeletedWithTheDeleteKeyIsAskedAboutAndLeavesTheDatabaseOnlyOnYes()
        Dim db = NewDatabase()
        Using con As New SQLiteConnection("Data Source=" & db & ";Version=3;")
            con.Open()
            Call New SQLiteCommand("INSERT INTO Headings VALUES ('Q1','North quarry')", con).ExecuteNonQuery()
        End Using
        Using closer As New ModalCloser(DialogResult.OK, DialogResult.No, DialogResult.Yes)
            Edit(closer, Function(m) m.tsmiHeadingsPreferences, Sub(p)
                     p.dgvHeadings.CurrentCell = p.dgvHeadings.Rows(0).Cells(0)
                     CallOwn(p.dgvHeadings, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                     Assert.Contains("Are you sure you want to delete this record? Code: Q1", closer.AllText)
                     Assert.Equal(1, p.dgvHeadings.Rows.Count)
                     Assert.Equal(1L, Query(db, "SELECT COUNT(*) FROM Headings"))
                     CallOwn(p.dgvHeadings, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                     Assert.Equal(0L, Query(db, "SELECT COUNT(*) FROM Headings"))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RemoteEntriesAreCheckedAddedAndImportedFromAV12Database()
        Dim db = NewDatabase()
        Dim v12 = Path.Combine(NewTestFolder(), "V12.db3")
        SQLiteConnection.CreateFile(v12)
        Using con As New SQLiteConnection("Data Source=" & v12 & ";Version=3;")
            con.Open()
            Call New SQLiteCommand("CREATE TABLE Remote(Code TEXT PRIMARY KEY,TCP TEXT,Port INTEGER); INSERT INTO Remote VALUES ('Site2','127.0.0.1',4002)", con).ExecuteNonQuery()
        End Using
        Using closer As New ModalCloser
            Edit(closer, Function(m) m.tsmiRemotePreferences, Sub(p)
                     p.btnAddRemote.PerformClick()
                     p.tbRemoteCode.Text = "Site1"
                     p.btnAddUpdateRemote.PerformClick()
                     Assert.Contains("All field values must be supplied", closer.AllText)
                     p.tbIP_DNS.Text = "127.0.0.1"
                     p.ntbPort.Text = "4001"
                     p.btnAddUpdateRemote.PerformClick()
                     Assert.Equal(CType(p.dgvRemote.DataSource, BindingSource).Count, p.dgvRemote.Rows.Count)
                     Using New DialogDriver(Sub(f) AnswerFileDialog(f, v12))
                         p.tsbImportRemote.PerformClick()
                     End Using
                     Assert.Equal(CType(p.dgvRemote.DataSource, BindingSource).Count, p.dgvRemote.Rows.Count)
                 End Sub)
        End Using
        Assert.Equal(4001L, Query(db, "SELECT Port FROM Remote WHERE Code='Site1'"))
        Assert.Equal(4002L, Query(db, "SELECT Port FROM Remote WHERE Code='Site2'"))
        Reopen(Function(m) m.tsmiRemotePreferences, Sub(p) Assert.Equal("127.0.0.1", p.dgvRemote.Rows(0).Cells("TCP").Value))
    End Sub

    <Fact>
    Public Sub AdvancedUnitIsValidatedUploadedReloadedAndDeleted()
        Dim db = NewDatabase()
        Using closer As New ModalCloser(DialogResult.Yes)
            Edit(closer, Function(m) m.tsmiAdvancedPreferences, Sub(p)
                     p.ntbAdvancedSN.Text = "4321"
                     p.btnAdvancedValidate.PerformClick()
                     Assert.Contains("This SN does not exist in the database", closer.AllText)
                     Assert.Equal("Vertical", p.tbChannel1Name.Text)
                     p.tbChannel2Label.Text = ""
                     p.btnAdvancedUpload.PerformClick()
                     Assert.Contains("If the Channel 2 Name is supplied", closer.AllText)
                     p.tbChannel2Label.Text = "R #1"
                     p.tbChannel1Description.Text = "Front wall"
                     p.btnAdvancedUpload.PerformClick()
                 End Sub)
            Assert.Equal("Front wall", Query(db, "SELECT Channel1Description FROM Advanced WHERE SN=4321"))
            Edit(closer, Function(m) m.tsmiAdvancedPreferences, Sub(p)
                     p.ntbAdvancedSN.Text = "4321"
                     p.btnAdvancedValidate.PerformClick()
                     Assert.Equal("Front wall", p.tbChannel1Description.Text)
                     Assert.Equal("A #2", p.tbChannel8Label.Text)
                     p.btnAdvancedDelete.PerformClick()
                 End Sub)
        End Using
        Assert.Equal(0L, Query(db, "SELECT COUNT(*) FROM Advanced"))
    End Sub

    <Fact>
    Public Sub CurvesAreAddedCopiedModifiedDeletedAndReset()
        Dim db = NewDatabase()
        Dim xml = Path.Combine(Path.GetDirectoryName(db), "Curves.xml")
        Dim titles = sharedVariables.dsCurves.Tables("Titles")
        Dim data = sharedVariables.dsCurves.Tables("Data")
        Dim defaults = titles.Rows.Count
        Dim source As DataRow = titles.Rows(2)
        Dim sourcePoints = data.Select("ID=" & source("ID")).Length
        Using closer As New ModalCloser(DialogResult.Yes)
            Edit(closer, Function(m) m.tsmiCurvesPreferences, Sub(p)
                     ' Add a curve of its own.
                     Using New DialogDriver(Sub(f)
                                                Dim add = CType(f, AddNewCurve)
                                                add.tbCriteria.Text = "Site Limit"
                                                add.tbTitle.Text = "Site Limit Title"
                                                add.lbMinimum.SelectedIndex = 0
                                                add.lbMaximum.SelectedIndex = 0
                                                add.lbUnits.SelectedIndex = 0
                                                add.btnSubmit.PerformClick()
                                            End Sub)
                         p.btnCurveAdd.PerformClick()
                     End Using
                     Assert.Equal(defaults + 1, titles.Rows.Count)

                     ' Copy the highlighted curve with its points; the preview follows the row.
                     p.dgvCurves.CurrentCell = p.dgvCurves.Rows(2).Cells("Criteria")
                     Assert.NotNull(p.pbCurve.Image)
                     Assert.Equal(source("GraphMin").ToString, p.ntbCurvesMinimum.Text)
                     Dim copyOf As String = Nothing
                     Using New DialogDriver(Sub(f)
                                                Dim add = CType(f, AddNewCurve)
                                                copyOf = add.tbCriteria.Text
                                                add.tbCriteria.Text = "Copied"
                                                add.btnSubmit.PerformClick()
                                            End Sub)
                         p.btnCopy.PerformClick()
                     End Using
                     Assert.Equal(source("Criteria"), copyOf)
                     Dim copied = titles.Select("Criteria='Copied'")(0)("ID")
                     Assert.Equal(sourcePoints, data.Select("ID=" & copied).Length)

                     ' Modify it: a frequency range through AddCurvesRange; 2 Hz is there already and is replaced.
                     Dim row = p.dgvCurves.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Criteria").Value = "Copied")
                     p.dgvCurves.CurrentCell = row.Cells("Criteria")
                     Dim existing = data.Select("ID=" & copied & " AND Set=1")(0)("Frequency")
                     Using New DialogDriver(Sub(f)
                                                Using New DialogDriver(Sub(r)
                                                                           Dim range = CType(r, AddCurvesRange)
                                                                           range.ntbStart.Text = CStr(existing)
                                                                           range.ntbEnd.Text = CStr(existing + 2)
                                                                           range.ntbValue.Text = "0.123"
                                                                           range.OK_Button.PerformClick()
                                                                       End Sub)
                                                    CType(f, EditCurves).btnAddRange.PerformClick()
                                                End Using
                                                CType(f, EditCurves).btnSubmit.PerformClick()
                                            End Sub)
                         p.btnCurveModify.PerformClick()
                     End Using
                     Assert.Contains("There is already a data value at a frequency of " & existing, closer.AllText)
                     For f = existing To existing + 2
                         Dim point = data.Select("ID=" & copied & " AND Set=1 AND Frequency=" & f)
                         Assert.Equal(0.123!, CSng(Assert.Single(point)("Value")))
                     Next
                     Assert.Contains(">Copied<", File.ReadAllText(xml))

                     ' Delete the added curve.
                     row = p.dgvCurves.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Criteria").Value = "Site Limit")
                     p.dgvCurves.CurrentCell = row.Cells("Criteria")
                     p.btnCurveDelete.PerformClick()
                     Assert.Empty(titles.Select("Criteria='Site Limit'"))
                 End Sub)
            Assert.DoesNotContain(">Site Limit<", File.ReadAllText(xml))

            Edit(closer, Function(m) m.tsmiCurvesPreferences, Sub(p) p.btnCurveReset.PerformClick())
        End Using
        AppMy.Forms.AddCurvesRange = Nothing
        Assert.Equal(defaults, sharedVariables.dsCurves.Tables("Titles").Rows.Count)
        Assert.DoesNotContain(">Copied<", File.ReadAllText(xml))
    End Sub
    Private Const cdcServer = "127.0.0.1", cdcDatabase = "cdc", cdcUser = "cdcuser", cdcPassword = "cdcpassword"

    <Fact>
    Public Sub TheClientDataCenterTabRefusesEveryAccessCode()
        NewDatabase()
        Using closer As New ModalCloser, p As New Preferences
            p.Show()
            p.TabControl1.SelectedTab = p.tpGeneral
            Dim stillOpen As Boolean
            Using New DialogDriver(Sub(f)
                                       Dim code = CType(f, AccessCode)
                                       code.tbAccessCode.Text = "12345"
                                       code.OK_Button.PerformClick()
                                       stillOpen = code.Visible
                                       code.Cancel_Button.PerformClick()
                                   End Sub)
                p.TabControl1.SelectedTab = p.tpCDC
            End Using
            Assert.Contains("The access code is not valid", closer.AllText)
            Assert.True(stillOpen)
            Assert.Same(p.tpGeneral, p.TabControl1.SelectedTab)
        End Using
        AppMy.Forms.AccessCode = Nothing
    End Sub

    <Fact>
    Public Sub CDCTestStoresTheSettingsOnlyWhenTheServerAcceptsThem()
        NewDatabase()
        AppMy.Settings.CDCUserName = ""
        AppMy.Settings.CDCPassword = ""
        Using closer As New ModalCloser, p As New Preferences
            p.Show()
            p.tbCDCServerURL.Text = cdcServer
            p.tbCDCDatabaseName.Text = cdcDatabase
            p.tbCDCUserName.Text = cdcUser
            CallOwn(p, "BtnCDCTest_Click", p.btnCDCTest, EventArgs.Empty)
            Assert.Contains("must be entered", closer.AllText)
            p.tbCDCPassword.Text = "not the password"
            CallOwn(p, "BtnCDCTest_Click", p.btnCDCTest, EventArgs.Empty)
            Assert.Contains("Authentication Failed!", closer.AllText)
            Assert.Equal("", AppMy.Settings.CDCUserName)
            p.tbCDCPassword.Text = cdcPassword
            CallOwn(p, "BtnCDCTest_Click", p.btnCDCTest, EventArgs.Empty)
            Assert.Contains("Authentication Succeeded!", closer.AllText)
        End Using
        Assert.Equal(cdcServer, AppMy.Settings.CDCServer)
        Assert.Equal(cdcDatabase, AppMy.Settings.CDCDatabase)
        Assert.Equal(cdcUser, AppMy.Settings.CDCUserName)
        Assert.Equal(cdcPassword, AppMy.Settings.CDCPassword)
    End Sub

    ''' <summary>
    ''' The ticked records, histograms and bargraphs among them, and a heartbeat upload to the chosen
    ''' station.
    ''' </summary>
    <Fact>
    Public Sub AddToCDCUploadsTheSelectedRecordsToTheChosenStation()
        ' Review and Analyze's workers report through the forms' context, which ResetSettings sets.
        ResetSettings()
        Dim folder = NewTestFolder()
        Dim evt = Records.RecordMaker.WriteFile(New Records.RecordSpec With {.Kind = Records.RecordKind.Evt, .SerialNumber = 4321, .EventNumber = 7}, folder)
        Records.RecordMaker.WriteFile(New Records.RecordSpec With {.Kind = Records.RecordKind.Hst, .EventNumber = 3}, folder)
        Records.RecordMaker.WriteFile(New Records.RecordSpec With {.Kind = Records.RecordKind.Bar, .EventNumber = 8}, folder)
        Records.RecordMaker.WriteFile(New Records.RecordSpec With {.Kind = Records.RecordKind.Hbt, .RecordDate = New Date(2024, 5, 6, 7, 8, 9)}, folder)
        AppMy.Settings.CDCServer = cdcServer
        AppMy.Settings.CDCDatabase = cdcDatabase
        AppMy.Settings.CDCUserName = ""
        AppMy.Settings.CDCPassword = ""
        AppMy.Settings.ShowThumbnails = False
        Dim station As Integer
        Dim connection = $"Server={cdcServer};Database={cdcDatabase};Uid={cdcUser};Password={cdcPassword}"
        Using con As New MySql.Data.MySqlClient.MySqlConnection(connection)
            con.Open()
            Dim insert As New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO stations (stationname) VALUES (@name)", con)
            insert.Parameters.AddWithValue("@name", "Test " & Guid.NewGuid.ToString("N"))
            insert.ExecuteNonQuery()
            station = CInt(insert.LastInsertedId)
        End Using
        Using closer As New ModalCloser
            Dim review = AppMy.Forms.ReviewAnalyze
            review.Show()
            review.tbDataPath.Text = folder
            review.rbStandardRecords.Checked = True
            review.btnLoadRecords.PerformClick()
            PumpUntil(Function() review.dgvRecords.Rows.Count = 4 And review.btnLoadRecords.Enabled)
            review.tsbSelectAll.PerformClick()
            PumpUntil(Function() review.recordsSelected = 3)
            review.tsmiCDC.PerformClick()
            Assert.Contains("There CDC credentials are invalid.", closer.AllText)

            AppMy.Settings.CDCUserName = cdcUser
            AppMy.Settings.CDCPassword = cdcPassword
            Using New DialogDriver(Sub(f)
                                       Dim pick = CType(f, SelectCDCStation)
                                       pick.lbStations.SelectedValue = station
                                       pick.OK_Button.PerformClick()
                                   End Sub)
                review.tsmiCDC.PerformClick()
            End Using
            Assert.Contains("Upload Complete!", closer.AllText)
            Assert.Equal(station, review.cdcStationID)
            ' The grid will not tick a heartbeat, so its row is handed to the upload directly.
            CallOwn(review, "doCDCUpload", review.dgvRecords.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("Type").Value = "Heartbeat"))
            Assert.DoesNotContain("Upload to CDC Error", closer.AllText)
            review.Close()
            AppMy.Forms.SelectCDCStation = Nothing
        End Using
        Using con As New MySql.Data.MySqlClient.MySqlConnection(connection)
            con.Open()
            Dim query As New MySql.Data.MySqlClient.MySqlCommand("SELECT sn, event, eventtype, recorddata, status, eventdatetime, seismicunits, airtrig FROM records WHERE stationid=@station ORDER BY eventtype", con)
            query.Parameters.AddWithValue("@station", station)
            ' The heartbeat's event type is NULL, which sorts first.
            Using reader = query.ExecuteReader()
                Assert.True(reader.Read())
                Assert.Equal("Heartbeat", reader("status"))
                Assert.Equal(New DateTime(2024, 5, 6, 7, 8, 9), reader("eventdatetime"))
                For Each type As String In {"Bargraph", "Histogram"}
                    Assert.True(reader.Read())
                    Assert.Equal(type, reader("eventtype"))
                    Assert.Equal("in/s", reader("seismicunits"))
                    Assert.Equal("N/A", reader("airtrig"))
                Next
                Assert.True(reader.Read())
                Assert.Equal("4321", reader("sn"))
                Assert.Equal(7, reader("event"))
                Assert.Equal("Waveform", reader("eventtype"))
                Assert.Equal("Okay", reader("status"))
                Assert.Equal(File.ReadAllBytes(evt), CType(reader("recorddata"), Byte()))
                Assert.False(reader.Read())
            End Using
            Dim remove As New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM records WHERE stationid=@station; DELETE FROM stations WHERE stationid=@station", con)
            remove.Parameters.AddWithValue("@station", station)
            remove.ExecuteNonQuery()
        End Using
    End Sub
End Class
