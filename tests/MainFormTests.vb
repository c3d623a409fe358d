Imports System.Data.SQLite
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

Public Class MainFormTests
    Private Shared ReadOnly site As New WebSiteStandIn

    <Fact>
    Public Sub StartShowsTheSplashThenEnablesTheMenusAndAsksForADatabase()
        site.Serve("13.0.0.0")
        AppMy.Settings.PreferencesDatabase = ""
        Using closer As New ModalCloser, form As New MainForm
            form.Show()
            Assert.True(IsOpen("SplashScreen"))
            Assert.False(form.tsmiPreferences.Enabled)
            PumpUntil(Function() Not IsOpen("SplashScreen"), 8)
            PumpUntil(Function() closer.Messages.Count > 0)
            Assert.Contains("A new preferences database must be created", closer.AllText)
            Assert.EndsWith("/SDAV13/InnoSetup/Version.txt 200", site.NextRequest())
            Assert.True(form.tsmiComunication.Enabled And form.tsmiDataProcessing.Enabled And form.tsmiPreferences.Enabled And form.tsmiDocumentation.Enabled)
            Assert.False(form.tsmiRemoteContact.Enabled Or form.tsmiHeadingsPreferences.Enabled Or form.tsmiRemotePreferences.Enabled)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckOffersANewerVersionAndIsQuietWhenUpToDate()
        Using closer As New ModalCloser(DialogResult.No), form As New MainForm
            site.Serve("13.0.1.0")
            CallOwn(form, "checkForUpdate")
            Assert.Contains("There is a new version available", closer.AllText)
            closer.Messages.Clear()
            site.Serve("13.0.0.0")
            CallOwn(form, "checkForUpdate")
            Assert.EndsWith("/SDAV13/InnoSetup/Version.txt 200", site.NextRequest())
            Application.DoEvents()
            Assert.Empty(closer.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheProgramOpen()
        Using closer As New ModalCloser(DialogResult.No, DialogResult.No, DialogResult.Yes), form As New MainForm
            Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
            CallOwn(form, "MainForm_FormClosing", form, e)
            Assert.True(e.Cancel)
            Assert.Contains("Close program. Are you sure?", closer.AllText)
            e = New FormClosingEventArgs(CloseReason.UserClosing, False)
            CallOwn(form, "MainForm_FormClosing", form, e)
            Assert.False(e.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub CreateAndSelectDatabaseKeepCurvesBesideIt()
        Dim folder = NewTestFolder()
        Dim db = Path.Combine(folder, "Preferences.db3")
        AppMy.Settings.PreferencesDatabase = ""
        Using closer As New ModalCloser, form As New MainForm
            Using New DialogDriver(Sub(f) AnswerFileDialog(f, db))
                form.tsmiCreateDatabase.PerformClick()
            End Using
            Assert.Contains("was created", closer.AllText)
            Assert.Equal(db, AppMy.Settings.PreferencesDatabase)
            Assert.True(File.Exists(Path.Combine(folder, "Curves.xml")))
            Assert.True(form.tsmiHeadingsPreferences.Enabled And form.tsmiRemotePreferences.Enabled And form.tsmiRemoteContact.Enabled)
            Using con As New SQLiteConnection("Data Source=" & db & ";Version=3;")
                con.Open()
                For Each table In {"Headings", "Remote", "Advanced"}
                    Assert.Equal(0L, New SQLiteCommand("SELECT COUNT(*) FROM " & table, con).ExecuteScalar())
                Next
            End Using

            AppMy.Settings.PreferencesDatabase = ""
            File.Delete(Path.Combine(folder, "Curves.xml"))
            Using New DialogDriver(Sub(f) AnswerFileDialog(f, db))
                form.tsmiOpenDatabase.PerformClick()
            End Using
            Assert.Equal(db, AppMy.Settings.PreferencesDatabase)
            Assert.True(File.Exists(Path.Combine(folder, "Curves.xml")))
            Assert.True(sharedVariables.dsCurves.Tables("Titles").Rows.Count > 0)
        End Using
    End Sub

    <Fact>
    Public Sub AGoneDatabaseIsReportedAndCleared()
        AppMy.Settings.PreferencesDatabase = Path.Combine(NewTestFolder(), "Gone.db3")
        Using closer As New ModalCloser, form As New MainForm
            CallOwn(form, "testForPreferencesDatabase")
            Assert.Contains("The preferences database no longer exists", closer.AllText)
            Assert.Equal("", AppMy.Settings.PreferencesDatabase)
        End Using
    End Sub

    <Fact>
    Public Sub EachManualOpensWithTheDesktopOpener()
        ' A stand-in opener first in PATH notes what it is asked to open.
        Dim bin = NewTestFolder()
        Dim log = Path.Combine(bin, "opened")
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & log & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Dim oldDir = Environment.CurrentDirectory
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Using closer As New ModalCloser, form As New MainForm
                Dim items = AllItems(form.tsmiDocumentation).Where(Function(i) i.DropDownItems.Count = 0).ToList
                Assert.Equal(24, items.Count)
                For Each item In items
                    item.PerformClick()
                Next
                Assert.Equal("", closer.AllText)
                PumpUntil(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length = 24)
                Dim opened = File.ReadAllLines(log)
                Assert.Equal(24, opened.Distinct.Count)
                Assert.All(opened, Sub(p) Assert.True(File.Exists(p) And p.Contains("/Documentation/") And p.EndsWith(".pdf"), p))
                Assert.Contains(opened, Function(p) p.EndsWith("/IPDNSPreferencesDoc.pdf"))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Environment.CurrentDirectory = oldDir
        End Try
    End Sub

    <Fact>
    Public Sub WhatAFirstStartSavesIsReadBackWithTheDefaults()
        ' A first start has no user.config; the next start reads what it saved, defaults included.
        Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        If Directory.Exists(folder) Then
            For Each config In Directory.GetFiles(folder, "user.config", SearchOption.AllDirectories).Where(Function(f) f.Contains("SeismographDataAnalysisV13.Tests"))
                File.Delete(config)
            Next
        End If
        AppMy.Settings.Reload()
        AppMy.Settings.TimeFormat = "24 Hour"
        AppMy.Settings.Save()
        AppMy.Settings.Reload()
        Assert.Equal("24 Hour", AppMy.Settings.TimeFormat)
        Assert.Equal("in/s", AppMy.Settings.SeismicUnits)
    End Sub

    Private Shared Function AllItems(parent As ToolStripMenuItem) As IEnumerable(Of ToolStripMenuItem)
        Return parent.DropDownItems.OfType(Of ToolStripMenuItem).SelectMany(Function(i) {i}.Concat(AllItems(i)))
    End Function

    Private Shared Function IsOpen(typeName As String) As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = typeName And f.Visible)
    End Function
End Class

''' <summary>
''' Helpers of the main window, preferences and Client Data Center tests.
''' </summary>
''' <summary>
''' Hands each modal form (other than a message box) that a job under test opens after this is made to
''' the next of the given steps, from a timer, as a person at the dialog would.
''' </summary>
Public NotInheritable Class DialogDriver
    Implements IDisposable

    Private ReadOnly steps As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray steps() As Action(Of Form))
        For Each s In steps
            Me.steps.Enqueue(s)
        Next
        For Each f As Form In Application.OpenForms
            seen.Add(f)
        Next
        timer.Start()
    End Sub

    ''' <summary>The first failure of a step; the step's dialog is then closed and Dispose throws it.</summary>
    Private failure As Exception

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Visible AndAlso f.Modal AndAlso Not f.GetType.Name.Contains("MessageBox") AndAlso seen.Add(f) AndAlso steps.Count > 0 Then
                ' The step runs from the form's message queue, not inside this tick: Mono's timers may
                ' not be started, stopped or fired again while a tick runs.
                Dim [step] = steps.Dequeue()
                f.BeginInvoke(New MethodInvoker(Sub() RunStep([step], f)))
            End If
        Next
    End Sub

    Private Sub RunStep([step] As Action(Of Form), f As Form)
        Try
            [step](f)
        Catch ex As Exception
            If failure Is Nothing Then failure = ex
            f.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("A dialog step failed: " & failure.Message, failure)
    End Sub
End Class

''' <summary>
''' Runs stubs/WebSite (the vendor's web site stand-in) on a free port and points http_proxy at it,
''' as the README's start command does.
''' </summary>
Public NotInheritable Class WebSiteStandIn
    Private ReadOnly port As Integer
    Private site As Process

    Public Sub New()
        port = FreePort()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        ' The program leaves each Version.txt response open (it checks once a start); a test run checks
        ' several times in one process.
        ServicePointManager.DefaultConnectionLimit = 100
        AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf StopSite
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf StopSite
    End Sub

    Private Sub StopSite(sender As Object, e As EventArgs)
        If site IsNot Nothing AndAlso Not site.HasExited Then site.Kill()
    End Sub

    ''' <summary>(Re)starts the stand-in serving this version.</summary>
    Public Sub Serve(version As String)
        If site IsNot Nothing Then
            site.Kill()
            site.WaitForExit()
        End If
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebSite.exe")
        site = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & version & " " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        site.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The next request that the stand-in logged, or Nothing when none came.</summary>
    Public Function NextRequest() As String
        Dim line = site.StandardOutput.ReadLineAsync()
        Return If(line.Wait(5000), line.Result, Nothing)
    End Function
End Class
