<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiComunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLocalContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRemoteContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiProUSBDriver = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUSBx86 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUSB64Bit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIIIUSBDriver = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiProUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIIIUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDataProcessing = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReviewAnalyze = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRenameFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRegression = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreferencesDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCreateDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOpenDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGeneralPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGraphingPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHeadingsPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCurvesPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRemotePreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiColorsPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLogoPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAdvancedPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDocumentation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIntroductionDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreferencesDatabaseDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGeneralPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGraphingPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHeadingsPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiVFCurvesPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIPDNSPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiColorsPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLogoPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAdvancedPreferencesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCommunicationDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSIIILocalCommunicationDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSIIIRemoteCommunicationDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSIIICommandTerminalDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSIIICLIDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiMSLocalCommunicationDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSRemoteCommunicationDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSCommandTerminalDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMSCLIDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiDataProcessingDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRecordDifferenceDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReviewAnalyzeDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAnalyzeRecordsDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSearchRecordsDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRenameMSIIIFilesDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRegressionDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiComunication, Me.tsmiDataProcessing, Me.tsmiPreferences, Me.tsmiDocumentation})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(887, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiComunication
        '
        Me.tsmiComunication.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLocalContact, Me.tsmiRemoteContact, Me.ToolStripSeparator6, Me.tsmiProUSBDriver, Me.tsmiIIIUSBDriver, Me.ToolStripSeparator9, Me.tsmiProUpdate, Me.tsmiIIIUpdate})
        Me.tsmiComunication.Name = "tsmiComunication"
        Me.tsmiComunication.ShortcutKeyDisplayString = ""
        Me.tsmiComunication.Size = New System.Drawing.Size(106, 20)
        Me.tsmiComunication.Text = "&Communication"
        '
        'tsmiLocalContact
        '
        Me.tsmiLocalContact.Name = "tsmiLocalContact"
        Me.tsmiLocalContact.Size = New System.Drawing.Size(280, 22)
        Me.tsmiLocalContact.Text = "Local Contact"
        '
        'tsmiRemoteContact
        '
        Me.tsmiRemoteContact.Name = "tsmiRemoteContact"
        Me.tsmiRemoteContact.Size = New System.Drawing.Size(280, 22)
        Me.tsmiRemoteContact.Text = "Remote Contact"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(277, 6)
        '
        'tsmiProUSBDriver
        '
        Me.tsmiProUSBDriver.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUSBx86, Me.tsmiUSB64Bit})
        Me.tsmiProUSBDriver.Name = "tsmiProUSBDriver"
        Me.tsmiProUSBDriver.Size = New System.Drawing.Size(280, 22)
        Me.tsmiProUSBDriver.Text = "Install Mini-Seis III Pro USB Driver"
        '
        'tsmiUSBx86
        '
        Me.tsmiUSBx86.Name = "tsmiUSBx86"
        Me.tsmiUSBx86.Size = New System.Drawing.Size(103, 22)
        Me.tsmiUSBx86.Text = "32 Bit"
        '
        'tsmiUSB64Bit
        '
        Me.tsmiUSB64Bit.Name = "tsmiUSB64Bit"
        Me.tsmiUSB64Bit.Size = New System.Drawing.Size(103, 22)
        Me.tsmiUSB64Bit.Text = "64 Bit"
        '
        'tsmiIIIUSBDriver
        '
        Me.tsmiIIIUSBDriver.Name = "tsmiIIIUSBDriver"
        Me.tsmiIIIUSBDriver.Size = New System.Drawing.Size(280, 22)
        Me.tsmiIIIUSBDriver.Text = "Install Mini-Seis III USB Driver"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(277, 6)
        '
        'tsmiProUpdate
        '
        Me.tsmiProUpdate.Name = "tsmiProUpdate"
        Me.tsmiProUpdate.Size = New System.Drawing.Size(280, 22)
        Me.tsmiProUpdate.Text = "Mini-Seis III Pro Local Firmware Update"
        '
        'tsmiIIIUpdate
        '
        Me.tsmiIIIUpdate.Name = "tsmiIIIUpdate"
        Me.tsmiIIIUpdate.Size = New System.Drawing.Size(280, 22)
        Me.tsmiIIIUpdate.Text = "Mini-Seis III Local Firmware Update"
        '
        'tsmiDataProcessing
        '
        Me.tsmiDataProcessing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReviewAnalyze, Me.tsmiSearch, Me.ToolStripSeparator1, Me.tsmiRenameFiles, Me.ToolStripSeparator2, Me.tsmiRegression})
        Me.tsmiDataProcessing.Name = "tsmiDataProcessing"
        Me.tsmiDataProcessing.Size = New System.Drawing.Size(103, 20)
        Me.tsmiDataProcessing.Text = "&Data Processing"
        '
        'tsmiReviewAnalyze
        '
        Me.tsmiReviewAnalyze.Name = "tsmiReviewAnalyze"
        Me.tsmiReviewAnalyze.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmiReviewAnalyze.Size = New System.Drawing.Size(321, 22)
        Me.tsmiReviewAnalyze.Text = "Review and Analyze"
        '
        'tsmiSearch
        '
        Me.tsmiSearch.Name = "tsmiSearch"
        Me.tsmiSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiSearch.Size = New System.Drawing.Size(321, 22)
        Me.tsmiSearch.Text = "Find Seismograph Records"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(318, 6)
        '
        'tsmiRenameFiles
        '
        Me.tsmiRenameFiles.Name = "tsmiRenameFiles"
        Me.tsmiRenameFiles.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiRenameFiles.Size = New System.Drawing.Size(321, 22)
        Me.tsmiRenameFiles.Text = "Rename Mini-Seis III Thumb Drive Files"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(318, 6)
        '
        'tsmiRegression
        '
        Me.tsmiRegression.Name = "tsmiRegression"
        Me.tsmiRegression.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmiRegression.Size = New System.Drawing.Size(321, 22)
        Me.tsmiRegression.Text = "Regression"
        '
        'tsmiPreferences
        '
        Me.tsmiPreferences.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPreferencesDatabase, Me.tsmiGeneralPreferences, Me.tsmiGraphingPreferences, Me.tsmiHeadingsPreferences, Me.tsmiCurvesPreferences, Me.tsmiRemotePreferences, Me.tsmiColorsPreferences, Me.tsmiLogoPreferences, Me.tsmiAdvancedPreferences})
        Me.tsmiPreferences.Name = "tsmiPreferences"
        Me.tsmiPreferences.Size = New System.Drawing.Size(80, 20)
        Me.tsmiPreferences.Text = "&Preferences"
        '
        'tsmiPreferencesDatabase
        '
        Me.tsmiPreferencesDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCreateDatabase, Me.tsmiOpenDatabase})
        Me.tsmiPreferencesDatabase.Name = "tsmiPreferencesDatabase"
        Me.tsmiPreferencesDatabase.Size = New System.Drawing.Size(214, 22)
        Me.tsmiPreferencesDatabase.Text = "Preferences Database"
        '
        'tsmiCreateDatabase
        '
        Me.tsmiCreateDatabase.Name = "tsmiCreateDatabase"
        Me.tsmiCreateDatabase.Size = New System.Drawing.Size(108, 22)
        Me.tsmiCreateDatabase.Text = "Create"
        '
        'tsmiOpenDatabase
        '
        Me.tsmiOpenDatabase.Name = "tsmiOpenDatabase"
        Me.tsmiOpenDatabase.Size = New System.Drawing.Size(108, 22)
        Me.tsmiOpenDatabase.Text = "Select"
        '
        'tsmiGeneralPreferences
        '
        Me.tsmiGeneralPreferences.Name = "tsmiGeneralPreferences"
        Me.tsmiGeneralPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiGeneralPreferences.Text = "General"
        '
        'tsmiGraphingPreferences
        '
        Me.tsmiGraphingPreferences.Name = "tsmiGraphingPreferences"
        Me.tsmiGraphingPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiGraphingPreferences.Text = "Graphing"
        '
        'tsmiHeadingsPreferences
        '
        Me.tsmiHeadingsPreferences.Name = "tsmiHeadingsPreferences"
        Me.tsmiHeadingsPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiHeadingsPreferences.Text = "Headings"
        '
        'tsmiCurvesPreferences
        '
        Me.tsmiCurvesPreferences.Name = "tsmiCurvesPreferences"
        Me.tsmiCurvesPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiCurvesPreferences.Text = "Velocity/Frequency Curves"
        '
        'tsmiRemotePreferences
        '
        Me.tsmiRemotePreferences.Name = "tsmiRemotePreferences"
        Me.tsmiRemotePreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiRemotePreferences.Text = "IP/DNS"
        '
        'tsmiColorsPreferences
        '
        Me.tsmiColorsPreferences.Name = "tsmiColorsPreferences"
        Me.tsmiColorsPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiColorsPreferences.Text = "Colors"
        '
        'tsmiLogoPreferences
        '
        Me.tsmiLogoPreferences.Name = "tsmiLogoPreferences"
        Me.tsmiLogoPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiLogoPreferences.Text = "Logo"
        '
        'tsmiAdvancedPreferences
        '
        Me.tsmiAdvancedPreferences.Name = "tsmiAdvancedPreferences"
        Me.tsmiAdvancedPreferences.Size = New System.Drawing.Size(214, 22)
        Me.tsmiAdvancedPreferences.Text = "Advanced"
        '
        'tsmiDocumentation
        '
        Me.tsmiDocumentation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiIntroductionDoc, Me.ToolStripSeparator3, Me.tsmiPreferencesDoc, Me.ToolStripSeparator4, Me.tsmiCommunicationDoc, Me.ToolStripSeparator5, Me.tsmiDataProcessingDoc})
        Me.tsmiDocumentation.Name = "tsmiDocumentation"
        Me.tsmiDocumentation.Size = New System.Drawing.Size(102, 20)
        Me.tsmiDocumentation.Text = "D&ocumentation"
        '
        'tsmiIntroductionDoc
        '
        Me.tsmiIntroductionDoc.Name = "tsmiIntroductionDoc"
        Me.tsmiIntroductionDoc.Size = New System.Drawing.Size(215, 22)
        Me.tsmiIntroductionDoc.Text = "Introduction and Overview"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiPreferencesDoc
        '
        Me.tsmiPreferencesDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPreferencesDatabaseDoc, Me.tsmiGeneralPreferencesDoc, Me.tsmiGraphingPreferencesDoc, Me.tsmiHeadingsPreferencesDoc, Me.tsmiVFCurvesPreferencesDoc, Me.tsmiIPDNSPreferencesDoc, Me.tsmiColorsPreferencesDoc, Me.tsmiLogoPreferencesDoc, Me.tsmiAdvancedPreferencesDoc})
        Me.tsmiPreferencesDoc.Name = "tsmiPreferencesDoc"
        Me.tsmiPreferencesDoc.Size = New System.Drawing.Size(215, 22)
        Me.tsmiPreferencesDoc.Text = "Preferences"
        '
        'tsmiPreferencesDatabaseDoc
        '
        Me.tsmiPreferencesDatabaseDoc.Name = "tsmiPreferencesDatabaseDoc"
        Me.tsmiPreferencesDatabaseDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiPreferencesDatabaseDoc.Text = "The Preferences Database"
        '
        'tsmiGeneralPreferencesDoc
        '
        Me.tsmiGeneralPreferencesDoc.Name = "tsmiGeneralPreferencesDoc"
        Me.tsmiGeneralPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiGeneralPreferencesDoc.Text = "General"
        '
        'tsmiGraphingPreferencesDoc
        '
        Me.tsmiGraphingPreferencesDoc.Name = "tsmiGraphingPreferencesDoc"
        Me.tsmiGraphingPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiGraphingPreferencesDoc.Text = "Graphing"
        '
        'tsmiHeadingsPreferencesDoc
        '
        Me.tsmiHeadingsPreferencesDoc.Name = "tsmiHeadingsPreferencesDoc"
        Me.tsmiHeadingsPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiHeadingsPreferencesDoc.Text = "Headings"
        '
        'tsmiVFCurvesPreferencesDoc
        '
        Me.tsmiVFCurvesPreferencesDoc.Name = "tsmiVFCurvesPreferencesDoc"
        Me.tsmiVFCurvesPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiVFCurvesPreferencesDoc.Text = "Velocity/Frequency Curves"
        '
        'tsmiIPDNSPreferencesDoc
        '
        Me.tsmiIPDNSPreferencesDoc.Name = "tsmiIPDNSPreferencesDoc"
        Me.tsmiIPDNSPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiIPDNSPreferencesDoc.Text = "IP/DNS"
        '
        'tsmiColorsPreferencesDoc
        '
        Me.tsmiColorsPreferencesDoc.Name = "tsmiColorsPreferencesDoc"
        Me.tsmiColorsPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiColorsPreferencesDoc.Text = "Colors"
        '
        'tsmiLogoPreferencesDoc
        '
        Me.tsmiLogoPreferencesDoc.Name = "tsmiLogoPreferencesDoc"
        Me.tsmiLogoPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiLogoPreferencesDoc.Text = "Logo"
        '
        'tsmiAdvancedPreferencesDoc
        '
        Me.tsmiAdvancedPreferencesDoc.Name = "tsmiAdvancedPreferencesDoc"
        Me.tsmiAdvancedPreferencesDoc.Size = New System.Drawing.Size(214, 22)
        Me.tsmiAdvancedPreferencesDoc.Text = "Advanced"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiCommunicationDoc
        '
        Me.tsmiCommunicationDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMSIIILocalCommunicationDoc, Me.tsmiMSIIIRemoteCommunicationDoc, Me.tsmiMSIIICommandTerminalDoc, Me.tsmiMSIIICLIDoc, Me.ToolStripSeparator10, Me.tsmiMSLocalCommunicationDoc, Me.tsmiMSRemoteCommunicationDoc, Me.tsmiMSCommandTerminalDoc, Me.tsmiMSCLIDoc})
        Me.tsmiCommunicationDoc.Name = "tsmiCommunicationDoc"
        Me.tsmiCommunicationDoc.Size = New System.Drawing.Size(215, 22)
        Me.tsmiCommunicationDoc.Text = "Communication"
        '
        'tsmiMSIIILocalCommunicationDoc
        '
        Me.tsmiMSIIILocalCommunicationDoc.Name = "tsmiMSIIILocalCommunicationDoc"
        Me.tsmiMSIIILocalCommunicationDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSIIILocalCommunicationDoc.Text = "Downloading Data from a Mini-Seis III/Pro Locally"
        '
        'tsmiMSIIIRemoteCommunicationDoc
        '
        Me.tsmiMSIIIRemoteCommunicationDoc.Name = "tsmiMSIIIRemoteCommunicationDoc"
        Me.tsmiMSIIIRemoteCommunicationDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSIIIRemoteCommunicationDoc.Text = "Downloading Data from a Mini-Seis III/Pro Remotely"
        '
        'tsmiMSIIICommandTerminalDoc
        '
        Me.tsmiMSIIICommandTerminalDoc.Name = "tsmiMSIIICommandTerminalDoc"
        Me.tsmiMSIIICommandTerminalDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSIIICommandTerminalDoc.Text = "The Mini-Seis III/Pro Command Terminal"
        '
        'tsmiMSIIICLIDoc
        '
        Me.tsmiMSIIICLIDoc.Name = "tsmiMSIIICLIDoc"
        Me.tsmiMSIIICLIDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSIIICLIDoc.Text = "Mini-Seis III Pro CLI Commands"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(347, 6)
        '
        'tsmiMSLocalCommunicationDoc
        '
        Me.tsmiMSLocalCommunicationDoc.Name = "tsmiMSLocalCommunicationDoc"
        Me.tsmiMSLocalCommunicationDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSLocalCommunicationDoc.Text = "Downloading Data from a Mini-Seis Locally"
        '
        'tsmiMSRemoteCommunicationDoc
        '
        Me.tsmiMSRemoteCommunicationDoc.Name = "tsmiMSRemoteCommunicationDoc"
        Me.tsmiMSRemoteCommunicationDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSRemoteCommunicationDoc.Text = "Downloading Data from a Mini-Seis Remotely"
        '
        'tsmiMSCommandTerminalDoc
        '
        Me.tsmiMSCommandTerminalDoc.Name = "tsmiMSCommandTerminalDoc"
        Me.tsmiMSCommandTerminalDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSCommandTerminalDoc.Text = "The Mini-Seis Command Terminal"
        '
        'tsmiMSCLIDoc
        '
        Me.tsmiMSCLIDoc.Name = "tsmiMSCLIDoc"
        Me.tsmiMSCLIDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiMSCLIDoc.Text = "Mini-Seis CLI Commands"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiDataProcessingDoc
        '
        Me.tsmiDataProcessingDoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRecordDifferenceDoc, Me.tsmiReviewAnalyzeDoc, Me.tsmiAnalyzeRecordsDoc, Me.tsmiSearchRecordsDoc, Me.tsmiRenameMSIIIFilesDoc, Me.tsmiRegressionDoc})
        Me.tsmiDataProcessingDoc.Name = "tsmiDataProcessingDoc"
        Me.tsmiDataProcessingDoc.Size = New System.Drawing.Size(215, 22)
        Me.tsmiDataProcessingDoc.Text = " Data Processing"
        '
        'tsmiRecordDifferenceDoc
        '
        Me.tsmiRecordDifferenceDoc.Name = "tsmiRecordDifferenceDoc"
        Me.tsmiRecordDifferenceDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiRecordDifferenceDoc.Text = "Difference Between Standard and Advanced Records"
        '
        'tsmiReviewAnalyzeDoc
        '
        Me.tsmiReviewAnalyzeDoc.Name = "tsmiReviewAnalyzeDoc"
        Me.tsmiReviewAnalyzeDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiReviewAnalyzeDoc.Text = "Review and Analyze"
        '
        'tsmiAnalyzeRecordsDoc
        '
        Me.tsmiAnalyzeRecordsDoc.Name = "tsmiAnalyzeRecordsDoc"
        Me.tsmiAnalyzeRecordsDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiAnalyzeRecordsDoc.Text = "Analyze Records"
        '
        'tsmiSearchRecordsDoc
        '
        Me.tsmiSearchRecordsDoc.Name = "tsmiSearchRecordsDoc"
        Me.tsmiSearchRecordsDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiSearchRecordsDoc.Text = "Find Seismograph Records"
        '
        'tsmiRenameMSIIIFilesDoc
        '
        Me.tsmiRenameMSIIIFilesDoc.Name = "tsmiRenameMSIIIFilesDoc"
        Me.tsmiRenameMSIIIFilesDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiRenameMSIIIFilesDoc.Text = "Rename Mini-Seis III Thumb Drive Files"
        '
        'tsmiRegressionDoc
        '
        Me.tsmiRegressionDoc.Name = "tsmiRegressionDoc"
        Me.tsmiRegressionDoc.Size = New System.Drawing.Size(350, 22)
        Me.tsmiRegressionDoc.Text = "Regression"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 367)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.Text = "Seismograph Data Analysis V13"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiComunication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDataProcessing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReviewAnalyze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGeneralPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDocumentation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHeadingsPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCurvesPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRemotePreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiColorsPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLogoPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiRegression As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRenameFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPreferencesDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIntroductionDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiDataProcessingDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReviewAnalyzeDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAnalyzeRecordsDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSearchRecordsDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCreateDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOpenDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRenameMSIIIFilesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRegressionDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLocalContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRemoteContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiProUSBDriver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUSB64Bit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUSBx86 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPreferencesDatabaseDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGeneralPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHeadingsPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiVFCurvesPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiColorsPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLogoPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCommunicationDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSIIICLIDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSCLIDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIIIUSBDriver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiProUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIIIUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAdvancedPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGraphingPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGraphingPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIPDNSPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAdvancedPreferencesDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSIIILocalCommunicationDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSIIIRemoteCommunicationDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiMSIIICommandTerminalDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSLocalCommunicationDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSRemoteCommunicationDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMSCommandTerminalDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRecordDifferenceDoc As System.Windows.Forms.ToolStripMenuItem

End Class
