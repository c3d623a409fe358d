Imports System.Data.SQLite
Imports System.Net
Imports System.IO
Public Class MainForm
    ''' <summary>
    ''' Five-second timer that holds the splash screen. It is declared WithEvents, so its Tick goes
    ''' to splashCheck_Tick, which carries out the rest of startup.
    ''' </summary>
    Private WithEvents splashTimer As New Timer
    ''' <summary>
    ''' Shared connection stream that other forms can reach through MainForm.stream. testStream
    ''' closes it before each new local or remote contact, so a new connection does not meet an open
    ''' one.
    ''' </summary>
    Public Shared stream As Stream
    ''' <summary>
    ''' Set only when the user accepts an update offer. FormClosing reads it to skip the exit
    ''' confirmation and launch the setup download instead.
    ''' </summary>
    Private updateProgram As Boolean
#Region "FORM & MENU EVENTS"
    ''' <summary>
    ''' Startup order matters. The four top-level menus and the three database-dependent items are
    ''' disabled first, then codes and curves are loaded, and only then does the splash start. The
    ''' top menus return in splashCheck_Tick.
    ''' </summary>
    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        updateProgram = False
        ' The title shows the running assembly version, which is the same value checkForUpdate
        ' compares against the server's version text.
        Me.Text = "Seismograph Data Analysis V13 - " & Application.ProductVersion
        tsmiComunication.Enabled = False
        tsmiDataProcessing.Enabled = False
        tsmiPreferences.Enabled = False
        tsmiDocumentation.Enabled = False
        ' Remote contact, headings preferences and remote preferences all need the preferences
        ' database. They stay off until testForPreferencesDatabase, createPreferencesDatabase or
        ' tsmiOpenDatabase_Click confirms one.
        enableMenus(False)
        createCodes()
        ' Runs before the splash starts, so dsCurves is populated before any menu that reads it
        ' can be clicked.
        readCurvesXML()
        showSplashScreen()
    End Sub
    Private Sub MainForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A normal close asks for confirmation, with No as the default button. Answering No sets
        ' e.Cancel and the form stays open.
        If updateProgram = False Then
            Dim result = MessageBox.Show("Close program. Are you sure?", "Close Program", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        Else
            ' The update path asks nothing, because the user already agreed to close. It hands the
            ' setup address to the shell, which normally opens it in the default browser for
            ' download.
            System.Diagnostics.Process.Start("http://www.vendor.example/MemberPages/SoftwareDownloads/SDAV13/InnoSetup/SDAV13Setup.exe")
        End If
    End Sub
#End Region
#Region "PRIVATE EVENT PROGRAMMING"
    Private Sub checkForUpdate()
        ' Any failure ends in the empty Catch, and startup goes on with no message. Failures
        ' include no network, a non-numeric part, or fewer than four parts.
        Try
            Dim verPath As String = "http://www.vendor.example/MemberPages/SoftwareDownloads/SDAV13/InnoSetup/Version.txt"
            Dim versionText As String
            Using downloadClient As New Net.WebClient
                Using sr As New IO.StreamReader(downloadClient.OpenRead(verPath))
                    versionText = sr.ReadToEnd
                End Using
            End Using
            Dim versionParts() As String = versionText.Split(".")
            Dim shortParts() As String = Application.ProductVersion.Split(".")
            Dim updateRequired As Boolean = False
            ' A lower part is compared only when every higher part is equal. A greater lower part
            ' never outweighs a smaller higher part.
            If CInt(versionParts(0)) > CInt(shortParts(0)) Then
                updateRequired = True
            ElseIf CInt(versionParts(0)) = CInt(shortParts(0)) Then
                '-- full version number
                If updateRequired = False And CInt(versionParts(1)) > CInt(shortParts(1)) Then
                    updateRequired = True
                ElseIf CInt(versionParts(1)) = CInt(shortParts(1)) Then
                    If updateRequired = False And CInt(versionParts(2)) > CInt(shortParts(2)) Then
                        updateRequired = True
                    ElseIf CInt(versionParts(2)) = CInt(shortParts(2)) Then
                        If updateRequired = False And CInt(versionParts(3)) > CInt(shortParts(3)) Then
                            updateRequired = True
                        End If
                    End If
                End If
            End If
            ' On Yes, updateProgram is set before Me.Close, so FormClosing takes the download
            ' branch instead of asking for confirmation.
            If updateRequired = True Then
                Dim res As DialogResult = MessageBox.Show("There is a new version available. If you choose to download it the program will close. The update will place a setup file in the Downloads folder. To install the new version run this setup file. Download?", "Version Update Check", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = Windows.Forms.DialogResult.Yes Then
                    updateProgram = True
                    Me.Close()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One switch for the three items that need a preferences database. The four top-level menus
    ''' are handled separately in Load and in the splash tick.
    ''' </summary>
    Private Sub enableMenus(ByVal value As Boolean)
        tsmiRemoteContact.Enabled = value
        tsmiHeadingsPreferences.Enabled = value
        tsmiRemotePreferences.Enabled = value
    End Sub
    ''' <summary>
    ''' Curves.xml is kept in the same folder as the preferences database, so each database folder
    ''' carries its own curve set. With no database selected, curves come from curvesDataset in
    ''' memory and no file is written.
    ''' </summary>
    Private Sub readCurvesXML()
        If My.Settings.PreferencesDatabase.Length > 0 Then
            Dim testFile As String = Path.GetDirectoryName(My.Settings.PreferencesDatabase) + "\Curves.xml"
            If IO.File.Exists(testFile) Then
                ' Clearing before ReadXml keeps rows from an earlier database's file from being
                ' merged into the new ones. ReadSchema rebuilds the tables from the schema stored
                ' in the file.
                dsCurves.Clear()
                dsCurves.ReadXml(testFile, XmlReadMode.ReadSchema)
            Else
                ' With no file yet, the set is built from curvesDataset and written with its
                ' schema, so the next load can read it back with ReadSchema.
                dsCurves = curvesDataset()
                Try
                    If My.Settings.PreferencesDatabase.Length > 0 Then
                        dsCurves.WriteXml(testFile, XmlWriteMode.WriteSchema)
                    End If
                Catch ex As Exception
                    ' A write failure only warns. The in-memory dsCurves is still used for this
                    ' session.
                    MessageBox.Show("Could not write the curves xml file. " + ex.Message, "Curves XML Write Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        Else
            dsCurves = curvesDataset()
        End If
    End Sub
    ''' <summary>
    ''' Shows the splash without blocking and starts the timer, so the main form keeps processing
    ''' messages while the splash is up.
    ''' </summary>
    Private Sub showSplashScreen()
        splashTimer.Interval = 5000
        ' SplashScreen is the project's default form instance, and Close in the tick handler
        ' closes that same instance.
        SplashScreen.Show()
        splashTimer.Start()
    End Sub
    ''' <summary>
    ''' Fires once, about five seconds after the splash appears, and stopping the timer first keeps
    ''' it from firing again. It enables the top menus, then checks for updates, then validates the
    ''' preferences database, in that order.
    ''' </summary>
    Private Sub splashCheck_Tick(sender As System.Object, e As System.EventArgs) Handles splashTimer.Tick
        splashTimer.Stop()
        SplashScreen.Close()
        tsmiComunication.Enabled = True
        tsmiDataProcessing.Enabled = True
        tsmiPreferences.Enabled = True
        tsmiDocumentation.Enabled = True
        checkForUpdate()
        testForPreferencesDatabase()
    End Sub
    ''' <summary>
    ''' Has three outcomes. If no path is set, it asks the user to create or select a database. If
    ''' the path points to a file that is gone, it clears the setting. If the file exists, it
    ''' enables the database-dependent menus.
    ''' </summary>
    Private Sub testForPreferencesDatabase()
        If My.Settings.PreferencesDatabase.Length = 0 Then
            MessageBox.Show("A new preferences database must be created or an existing preferences database must be selected before the program can be used. Click Preferences - Preferences Database - Create to create a new database. Click Preferences - Preferences Database - Select to select an existing database.", "Preferences Database", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If File.Exists(My.Settings.PreferencesDatabase) = False Then
                MessageBox.Show("The preferences database no longer exists. Click Preferences - Preferences Database - Create to create a new database. Click Preferences - Preferences Database - Select to select an existing database.", "Preferences Database", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Saving the cleared path means later starts fall into the first branch, with its
                ' create-or-select message.
                My.Settings.PreferencesDatabase = ""
                My.Settings.Save()
            Else
                enableMenus(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates the SQLite file at path and builds three tables: Headings and Remote keyed by a text
    ''' Code, and Advanced keyed by the integer SN. Settings are updated and menus enabled only
    ''' after every CREATE TABLE has run without error.
    ''' </summary>
    Private Sub createPreferencesDatabase(ByVal path As String)
        Try
            'create the database
            SQLiteConnection.CreateFile(path)
            Using myConnection As New SQLiteConnection
                ' Version=3 selects the SQLite 3 format. testDatabase builds its connection string
                ' in the same form.
                myConnection.ConnectionString = "Data Source=" & path & ";Version=3;"
                Using myCommand As New SQLiteCommand
                    ' One command object runs all three statements on the single open connection
                    ' by swapping CommandText between calls.
                    myCommand.Connection = myConnection
                    myConnection.Open()
                    myCommand.CommandText = "CREATE TABLE Headings(Code TEXT PRIMARY KEY,Heading TEXT)"
                    myCommand.ExecuteNonQuery()
                    myCommand.CommandText = "CREATE TABLE Remote(Code TEXT PRIMARY KEY,TCP TEXT,Port INTEGER)"
                    myCommand.ExecuteNonQuery()
                    ' Advanced holds one row per SN value: an Inactive flag plus eight channel
                    ' groups of seven columns each (name, label, description, range, units,
                    ' precision, color). That makes 2 + 8 × 7 = 58 columns.
                    myCommand.CommandText = "CREATE TABLE Advanced (" &
                        "SN INTEGER PRIMARY KEY," &
                        "Inactive INTEGER," &
                        "Channel1Name TEXT," &
                        "Channel1Label TEXT," &
                        "Channel1Description TEXT," &
                        "Channel1Range REAL," &
                        "Channel1Units TEXT," &
                        "Channel1Precision INTEGER," &
                        "Channel1Color INTEGER," &
                        "Channel2Name TEXT," &
                        "Channel2Label TEXT," &
                        "Channel2Description TEXT," &
                        "Channel2Range REAL," &
                        "Channel2Units TEXT," &
                        "Channel2Precision INTEGER," &
                        "Channel2Color INTEGER," &
                        "Channel3Name TEXT," &
                        "Channel3Label TEXT," &
                        "Channel3Description TEXT," &
                        "Channel3Range REAL," &
                        "Channel3Units TEXT," &
                        "Channel3Precision INTEGER," &
                        "Channel3Color INTEGER," &
                        "Channel4Name TEXT," &
                        "Channel4Label TEXT," &
                        "Channel4Description TEXT," &
                        "Channel4Range REAL," &
                        "Channel4Units TEXT," &
                        "Channel4Precision INTEGER," &
                        "Channel4Color INTEGER," &
                        "Channel5Name TEXT," &
                        "Channel5Label TEXT," &
                        "Channel5Description TEXT," &
                        "Channel5Range REAL," &
                        "Channel5Units TEXT," &
                        "Channel5Precision INTEGER," &
                        "Channel5Color INTEGER," &
                        "Channel6Name TEXT," &
                        "Channel6Label TEXT," &
                        "Channel6Description TEXT," &
                        "Channel6Range REAL," &
                        "Channel6Units TEXT," &
                        "Channel6Precision INTEGER," &
                        "Channel6Color INTEGER," &
                        "Channel7Name TEXT," &
                        "Channel7Label TEXT," &
                        "Channel7Description TEXT," &
                        "Channel7Range REAL," &
                        "Channel7Units TEXT," &
                        "Channel7Precision INTEGER," &
                        "Channel7Color INTEGER," &
                        "Channel8Name TEXT," &
                        "Channel8Label TEXT," &
                        "Channel8Description TEXT," &
                        "Channel8Range REAL," &
                        "Channel8Units TEXT," &
                        "Channel8Precision INTEGER," &
                        "Channel8Color INTEGER)"
                    myCommand.ExecuteNonQuery()
                End Using
            End Using
            ' This is reached only when all three tables were created, so a path saved here names
            ' a database with this full schema.
            My.Settings.PreferencesDatabase = path
            My.Settings.Save()
            enableMenus(True)
            ' The confirmation comes after the settings are saved, so the menus are already usable
            ' when the message closes.
            MessageBox.Show("The preferences database " + path + " was created.", "Preferences Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Database Error: " + ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On any error the partly built file is deleted, so a later Select cannot pick up a
            ' database with missing tables.
            If File.Exists(path) Then
                File.Delete(path)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Closes any open stream first, then runs local contact. After an OK from LocalContact, an
    ''' instrument type without "III" goes through MSMode before the success dialog, while a type
    ''' containing "III" goes straight to it.
    ''' </summary>
    Private Sub tsmiLocalContact_Click(sender As System.Object, e As System.EventArgs) Handles tsmiLocalContact.Click
        testStream()
        If LocalContact.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '-- local or remote contact with Mini-Seis
            If instrumentType.Contains("III") = False Then
                If MSMode.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    CommunicationSuccessful.ShowDialog()
                End If
                ' Each default-instance form is disposed after use. The next reference then
                ' creates a fresh instance with reset state.
                MSMode.Dispose()
            Else
                CommunicationSuccessful.ShowDialog()
            End If
            ' The success dialog is disposed on both branches, even when MSMode was cancelled and
            ' it was never shown.
            CommunicationSuccessful.Dispose()
        End If
        LocalContact.Dispose()
    End Sub
    ''' <summary>
    ''' Same flow as tsmiLocalContact_Click, with RemoteContact as the first dialog. This item is
    ''' enabled only once a preferences database is confirmed.
    ''' </summary>
    Private Sub tsmiRemoteContact_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRemoteContact.Click
        testStream()
        If RemoteContact.ShowDialog = Windows.Forms.DialogResult.OK Then
            '-- local or remote contact with Mini-Seis
            If instrumentType.Contains("III") = False Then
                If MSMode.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    CommunicationSuccessful.ShowDialog()
                End If
                MSMode.Dispose()
            Else
                CommunicationSuccessful.ShowDialog()
            End If
            CommunicationSuccessful.Dispose()
        End If
        RemoteContact.Dispose()
    End Sub
    ''' <summary>
    ''' Closes the shared stream only when it is not Nothing and can still read, and any error from
    ''' Close is ignored. The field keeps its reference after closing.
    ''' </summary>
    Private Sub testStream()
        If Not stream Is Nothing Then
            If stream.CanRead Then
                Try
                    stream.Close()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The relative installer path resolves against the process's current working directory, not
    ''' necessarily the executable's folder. A missing file shows as the error message.
    ''' </summary>
    Private Sub tsmiUSB64Bit_Click(sender As System.Object, e As System.EventArgs) Handles tsmiUSB64Bit.Click
        Try
            System.Diagnostics.Process.Start("ProUSBDriver\VCP_V1.3.1_Setup_x64.exe")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Pro 64 Bit VCP Driver", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiUSBx86_Click(sender As System.Object, e As System.EventArgs) Handles tsmiUSBx86.Click
        Try
            System.Diagnostics.Process.Start("ProUSBDriver\VCP_V1.3.1_Setup.exe")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Pro 32 Bit VCP Driver", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the two VCP driver items, but it starts the installer in the IIIUSBDriver
    ''' folder.
    ''' </summary>
    Private Sub tsmiIIIUSBDriver_Click(sender As System.Object, e As System.EventArgs) Handles tsmiIIIUSBDriver.Click
        Try
            System.Diagnostics.Process.Start("IIIUSBDriver\CDM21228_Setup.exe")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Mini-Seis III VCP Driver", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Dialog chain for Pro firmware: port, then firmware location, then firmware file, then apply.
    ''' A cancel at any step ends the chain, and each dialog that was shown is disposed at its own
    ''' nesting level.
    ''' </summary>
    Private Sub tsmiProUpdate_Click(sender As System.Object, e As System.EventArgs) Handles tsmiProUpdate.Click
        If SelectPort.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Set after a port is chosen but before FindFirmware opens, so every later dialog in
            ' the chain sees this instrument type.
            instrumentType = "Mini-Seis III Pro"
            If FindFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SelectFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Set just before applying, so ApplyProFirmware sees localUpgrade as True on
                    ' this menu-driven path.
                    localUpgrade = True
                    ApplyProFirmware.ShowDialog()
                    ApplyProFirmware.Dispose()
                End If
                SelectFirmware.Dispose()
            End If
            FindFirmware.Dispose()
        End If
        SelectPort.Dispose()
    End Sub
    ''' <summary>
    ''' Same chain as tsmiProUpdate_Click for the other instrument type. It adds one step that picks
    ''' the MSP file from the ARM file the user chose.
    ''' </summary>
    Private Sub tsmiIIIUpdate_Click(sender As System.Object, e As System.EventArgs) Handles tsmiIIIUpdate.Click
        If SelectPort.ShowDialog() = Windows.Forms.DialogResult.OK Then
            instrumentType = "Mini-Seis III"
            If FindFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SelectFirmware.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    '-- need to set the MSP firmware
                    If My.Settings.SelectedARM.Contains("1.19.7") Then
                        My.Settings.SelectedMSP = "MSPv1.21.hex"
                    ElseIf My.Settings.SelectedARM.Contains("1.19.5") Then
                        My.Settings.SelectedMSP = "MSPv1.20.hex"
                    ElseIf My.Settings.SelectedARM.Contains("1.18") Then
                        My.Settings.SelectedMSP = "MSPv1.17.hex"
                    ElseIf My.Settings.SelectedARM.Contains("1.17") Then
                        My.Settings.SelectedMSP = "MSPv1.17.hex"
                    ElseIf My.Settings.SelectedARM.Contains("1.15") Then
                        My.Settings.SelectedMSP = "MSPv1.14.hex"
                    End If
                    localUpgrade = True
                    ApplyFirmware.ShowDialog()
                    ApplyFirmware.Dispose()
                End If
                SelectFirmware.Dispose()
            End If
            FindFirmware.Dispose()
        End If
        SelectPort.Dispose()
    End Sub
    ''' <summary>
    ''' Opens review as a maximized MDI child. The form is modeless, so it is not disposed here.
    ''' </summary>
    Private Sub tsmiReviewAnalyze_Click(sender As System.Object, e As System.EventArgs) Handles tsmiReviewAnalyze.Click
        ReviewAnalyze.MdiParent = Me
        ReviewAnalyze.WindowState = FormWindowState.Maximized
        ReviewAnalyze.Show()
    End Sub
    ''' <summary>
    ''' The grid is rebuilt only after FindRecords returns OK. Columns are cleared and fromSearch is
    ''' set before setupDGV and loadSearchRecords, so both run in search mode. The form is then
    ''' shown as an MDI child.
    ''' </summary>
    Private Sub tsmiSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSearch.Click
        If FindRecords.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReviewAnalyze.dgvRecords.Columns.Clear()
            ReviewAnalyze.fromSearch = True
            ReviewAnalyze.setupDGV()
            ReviewAnalyze.loadSearchRecords()
            ReviewAnalyze.MdiParent = Me
            ReviewAnalyze.WindowState = FormWindowState.Maximized
            ReviewAnalyze.Show()
        End If
    End Sub
    Private Sub tsmiRenameFiles_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRenameFiles.Click
        RenameFiles.ShowDialog()
        RenameFiles.Dispose()
    End Sub
    Private Sub tsmiRegression_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRegression.Click
        Regression.ShowDialog()
        Regression.Dispose()
    End Sub
    ''' <summary>
    ''' saveFile returns Nothing on cancel, and then nothing happens. Otherwise the database is
    ''' created and the curves are reloaded.
    ''' </summary>
    Private Sub tsmiCreateDatabase_Click(sender As System.Object, e As System.EventArgs) Handles tsmiCreateDatabase.Click
        Dim file = saveFile("Create Preferences Database", "db3", "Preferences")
        If Not file Is Nothing Then
            createPreferencesDatabase(file)
            ' Runs whether creation succeeded or not. It reloads curves for whatever path the
            ' setting holds then: the new file on success, or the earlier path on failure.
            readCurvesXML()
        End If
    End Sub
    ''' <summary>
    ''' A chosen file is accepted only if testDatabase can query it. The path is then saved, the
    ''' menus enabled, and the curves loaded from that database's folder.
    ''' </summary>
    Private Sub tsmiOpenDatabase_Click(sender As System.Object, e As System.EventArgs) Handles tsmiOpenDatabase.Click
        Using dlg As New OpenFileDialog
            With dlg
                .Title = "Select Preferences Database"
                .Filter = "SQLite database|*.db3"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If testDatabase(.FileName) Then
                        My.Settings.PreferencesDatabase = .FileName
                        My.Settings.Save()
                        enableMenus(True)
                        readCurvesXML()
                    Else
                        MessageBox.Show("The selected database did not return the proper format.", "Database Format", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Returns True when a SELECT on Headings runs without error, and False on any exception, such
    ''' as a missing table or an unreadable file. An empty Headings table still passes, because
    ''' ExecuteScalar then returns Nothing instead of throwing.
    ''' </summary>
    Private Function testDatabase(ByVal file As String) As Boolean
        Using myConnection As New SQLiteConnection
            myConnection.ConnectionString = "Data Source=" & file & ";Version=3;"
            Try
                Using myCommand As New SQLiteCommand("SELECT * FROM Headings ORDER BY Code", myConnection)
                    myCommand.Connection = myConnection
                    myConnection.Open()
                    myCommand.ExecuteScalar()
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Using
        Return True
    End Function
    ''' <summary>
    ''' Each preferences item selects its tab before ShowDialog, so the dialog opens on that tab.
    ''' Disposing the form afterwards means the next item sets its tab on a fresh instance.
    ''' </summary>
    Private Sub tsmiGeneralPreferences_Click(sender As System.Object, e As System.EventArgs) Handles tsmiGeneralPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpGeneral
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    ''' <summary>
    ''' The method name does not have to match the menu item. The Handles clause is what ties it to
    ''' tsmiGraphingPreferences.
    ''' </summary>
    Private Sub tsmiGraphing_Click(sender As System.Object, e As System.EventArgs) Handles tsmiGraphingPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpGraphing
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    Private Sub tsmiHeadingsPreferences_Click(sender As System.Object, e As System.EventArgs) Handles tsmiHeadingsPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpHeadings
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    Private Sub tsmiCurves_Click(sender As System.Object, e As System.EventArgs) Handles tsmiCurvesPreferences.Click
        ' Checks that dsCurves has a Titles table before opening the curves tab, for example when
        ' a Curves.xml without one was read.
        If dsCurves.Tables("Titles") Is Nothing Then
            MessageBox.Show("Unable to populate curves list.", "Curves List", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Preferences.TabControl1.SelectedTab = Preferences.tpCurves
            Preferences.ShowDialog()
            Preferences.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Opens Preferences on the remote tab. This item is enabled only after a preferences database
    ''' is confirmed.
    ''' </summary>
    Private Sub tsmiRemoteAccess_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRemotePreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpRemote
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    Private Sub tsmiColors_Click(sender As System.Object, e As System.EventArgs) Handles tsmiColorsPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpColors
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    Private Sub tsmiLogo_Click(sender As System.Object, e As System.EventArgs) Handles tsmiLogoPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpLogo
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    Private Sub tsmiAdvanced_Click(sender As System.Object, e As System.EventArgs) Handles tsmiAdvancedPreferences.Click
        Preferences.TabControl1.SelectedTab = Preferences.tpAdvanced
        Preferences.ShowDialog()
        Preferences.Dispose()
    End Sub
    ''' <summary>
    ''' All documentation items follow one pattern. Each starts a PDF from a path relative to the
    ''' working directory through the shell's default handler, and shows the exception text if the
    ''' file or a handler is missing.
    ''' </summary>
    Private Sub tsmiIntroductionDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiIntroductionDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\introductionDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiPreferencesDatabaseDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiPreferencesDatabaseDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\ThePreferencesDatabaseDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiGeneralPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiGeneralPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\GeneralPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiGraphingPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiGraphingPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\GraphingPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiHeadingsPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiHeadingsPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\HeadingsPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiVFCurvesPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiVFCurvesPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\VFCurvesPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiIPDNSPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiIPDNSPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\IPDNSPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiColorsPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiColorsPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\ColorsPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiLogoPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiLogoPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\LogoPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiAdvancedPreferencesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiAdvancedPreferencesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\AdvancedPreferencesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The items with "MSIII" in their names open the matching MSIII documents in the same
    ''' Documentation folder. The items without it open the MS documents.
    ''' </summary>
    Private Sub tsmiMSIIILocalCommunicationDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSIIILocalCommunicationDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSIIILocalContactDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSIIIRemoteCommunicationDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSIIIRemoteCommunicationDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSIIIRemoteContactDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSIIICommandTerminalDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSIIICommandTerminalDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSIIICommandITerminalDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSIIICLIDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSIIICLIDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\PROCLIDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSCommandTerminalDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSCommandTerminalDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSCommandTerminalDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSCLIDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSCLIDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSCLIDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSLocalCommunicationDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSLocalCommunicationDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSLocalContactDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiMSRemoteCommunicationDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiMSRemoteCommunicationDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\MSRemoteContactDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Wired to tsmiReviewAnalyzeDoc through Handles, even though the method name is shorter.
    ''' </summary>
    Private Sub tsmiReviewDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiReviewAnalyzeDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\ReviewAnalyzeDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiAnalyzeRecordsDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiAnalyzeRecordsDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\AnalyzeDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiSearchRecordsDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSearchRecordsDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\FindRecordsDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tsmiRenameMSIIIFilesDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRenameMSIIIFilesDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\RenameFilesDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the regression document that goes with the Regression dialog from
    ''' tsmiRegression_Click.
    ''' </summary>
    Private Sub tsmiRegressionDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRegressionDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\Regression.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Last documentation item. Like the others, it reports a missing file instead of throwing.
    ''' </summary>
    Private Sub tsmiRecordDifferenceDoc_Click(sender As System.Object, e As System.EventArgs) Handles tsmiRecordDifferenceDoc.Click
        Try
            System.Diagnostics.Process.Start("Documentation\RecordDifferenceDoc.pdf")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Documentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
