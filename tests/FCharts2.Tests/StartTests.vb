Imports System.Drawing
Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms

''' <summary>
''' The start on a fresh settings folder, and the database, settings and help jobs (1-6, 77-82)
''' through frmMain's own handlers. The program runs unregistered (SE).
''' </summary>
<Collection("Database")>
Public Class StartTests
    Implements IClassFixture(Of StartTests.Started)

    ''' <summary>
    ''' frmMain started once, its settings folder (found through XDG_CONFIG_HOME) in a temp folder
    ''' that holds only the updater's "no automatic check" setting.
    ''' </summary>
    Public Class Started
        Implements IDisposable

        ''' <summary>
        ''' A unique folder per run, so settings from another run cannot be found.
        ''' </summary>
        Public ReadOnly Home As String = Path.Combine(Path.GetTempPath, "FCStart" & Guid.NewGuid.ToString("N"))
        Public ReadOnly Settings As String = Path.Combine(Home, "FCharts2")
        Public ReadOnly Main As New frmMain
        ''' <summary>
        ''' Restored on Dispose, since the start makes the program log into the temp settings
        ''' folder.
        ''' </summary>
        Private ReadOnly OldLog As String = cLog.CurrentLogFilename

        Public Sub New()
            Directory.CreateDirectory(Settings)
            ' The updater setting is written before the start, so it is present when frmMain
            ' starts.
            File.WriteAllText(Path.Combine(Settings, "FCharts2.updater.ini"), "NoAutoCheck=True")
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Home)
            ' Registered before Show because the hints dialog appears during the start; the
            ' handler closes it once it is visible.
            OnDialog(Of frmHints)(Sub(h) h.Close())
            Main.Show()
            ' XDG_CONFIG_HOME is needed only while Show runs the start. It is cleared so later
            ' tests and processes don't inherit it.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
            ' Both timers are stopped so they cannot fire during the tests.
            Main.RefreshTimer.Stop()
            Main.TimerUpdate.Stop()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The form is disposed before the log name is restored and Home is deleted.
            Main.Dispose()
            cLog.OverrideLogFilename(OldLog)
            Directory.Delete(Home, True)
        End Sub
    End Class

    Private ReadOnly S As Started

    Public Sub New(Fixture As Started)
        S = Fixture
        ' Under Mono a dialog ended by Hide leaves the main window disabled (the program itself
        ' enables it again when idle).
        S.Main.Enabled = True
    End Sub

    ''' <summary>Acts on the next dialog of type T once it shows (the caller then opens it).</summary>
    Private Shared Sub OnDialog(Of T As Form)(Act As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread, even inside the dialog's modal loop.
        ' OnDialog must therefore be called before the call that opens the dialog, because that
        ' call blocks until the dialog closes.
        Dim Tick As New Timer With {.Interval = 100}
        AddHandler Tick.Tick, Sub()
                                  Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                  If f Is Nothing Then Exit Sub
                                  ' The timer stops before Act, so each call handles exactly one
                                  ' dialog.
                                  Tick.Stop()
                                  Act(f)
                              End Sub
        Tick.Start()
    End Sub

    Private Function SettingsPath(ParamArray Parts() As String) As String
        ' Joins the settings folder and each part, in order.
        Return Path.Combine({S.Settings}.Concat(Parts).ToArray)
    End Function

    <Fact>
    Public Sub StartMakesTheSettingsFolderAndStaysSE()
        For Each d As String In {"EOD/A", "EOD/Other", "Intraday/9", "FC2Formula", "FC2UDI", "FC2Temp/MSData", "Scan Results",
                                 "FC2Output", "Layouts", "New Tickers"}
            ' The paths are written with "/" and split, so Path.Combine joins them with the
            ' platform's separator.
            Assert.True(Directory.Exists(SettingsPath(d.Split("/"c))), d)
        Next
        Assert.True(File.Exists(SettingsPath("log.txt")))
        ' The start's partial backup is named after today's date.
        Assert.True(File.Exists(SettingsPath("Autobackups", Format(Today, "yyyy-MM-dd") & " Partial Backup.zip")))
        Assert.Contains("<TITLE>Held</TITLE>", File.ReadAllText(SettingsPath("Watchlists.xml")))

        Assert.False(Registered)
        Assert.False(S.Main.cmdPortfolio.Enabled)
        Assert.False(S.Main.NewsToolStripMenuItem.Enabled)
        Assert.Equal(2, S.Main.MdiChildren.Count(Function(c) c.Visible))
    End Sub

    <Fact>
    Public Sub ExitWritesTheDatabaseAndTheNextStartReadsIt()
        Dim Home As String = Path.Combine(Path.GetTempPath, "FCExit" & Guid.NewGuid.ToString("N"))
        Dim Prices As String = Path.Combine(Home, "In")
        Directory.CreateDirectory(Prices)
        File.WriteAllLines(Path.Combine(Prices, "BHP.csv"), {"<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOL>", "BHP,20080310,35.1,35.5,34.9,35.2,1000"})
        Dim Settings As String = Path.Combine(Home, "FCharts2")
        Try
            ' /IMPORT starts the program, imports the folder and ends through UserExit, as File >
            ' Exit does.
            For Run As Integer = 1 To 2
                ' Each run is a separate mono process whose settings folder lies under Home. The
                ' second run reads what the first wrote at exit.
                Dim P As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FCharts2.exe") & """ /IMPORT """ & Prices & """")
                P.UseShellExecute = False
                P.EnvironmentVariables("XDG_CONFIG_HOME") = Home
                Using Program As Process = Process.Start(P)
                    ' Each run gets two minutes to import and exit.
                    Assert.True(Program.WaitForExit(120000))
                End Using
            Next
            For Each f As String In {"Formulae.xml", "UDI.xml"}
                Assert.True(File.Exists(Path.Combine(Settings, f)), f)
            Next
            Assert.Contains("<Ticker>BHP</Ticker>", File.ReadAllText(Path.Combine(Settings, "FC2Co.xml")))
            Assert.Contains("PrevDBFile=" & Path.Combine(Settings, "Default.FCharts2"), File.ReadAllText(Path.Combine(Settings, "FCharts2.ini")))
            Assert.Contains("NumberOfWindows=2", File.ReadAllText(Path.Combine(Settings, "Default.FCharts2")))
            ' Only the first start finds no company file.
            Dim Log As String = File.ReadAllText(Path.Combine(Settings, "log.txt"))
            ' Splitting on the message gives one more piece than it has occurrences. Exactly one
            ' means the second run found the company file the first run wrote.
            Assert.Equal(1, Log.Split({"FC2Co.xml not found"}, StringSplitOptions.None).Length - 1)
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

    <Fact>
    Public Sub RecentDatabaseLoadsAndTheOldOneIsSaved()
        Dim Other As String = Path.Combine(S.Home, "Other", "Other.FCharts2")
        cProgramSettings.AddToRecentFileList("Main", Other)
        ' Loading any database rebuilds the recent list, so reload the current one first.
        S.Main.RecentToolStripMenuItem.DropDownItems(0).PerformClick()
        S.Main.RecentToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = Other).PerformClick()

        Assert.Equal(Other, DB_SETTINGS_FILEWITHPATH)
        ' Loading the other database makes its folder tree beside it, such as EOD/Z.
        Assert.True(Directory.Exists(Path.Combine(S.Home, "Other", "EOD", "Z")))
        ' The database left behind has its formulae saved to its own settings folder.
        Assert.True(File.Exists(SettingsPath("Formulae.xml")))
        Assert.Equal(2, S.Main.MdiChildren.Count(Function(c) c.Visible))
        ' The database just loaded moves to the top of the recent list.
        Assert.Equal(Other, CStr(S.Main.RecentToolStripMenuItem.DropDownItems(0).Tag))
    End Sub

    <Fact>
    Public Sub DatabaseTitleIsStoredAndACancelKeepsIt()
        OnDialog(Of frmGetInput)(Sub(f)
                                     f.txtEntry.Text = "Test Bourse"
                                     f.cmd_Accept.PerformClick()
                                 End Sub)
        S.Main.DatabaseTitleToolStripMenuItem.PerformClick()
        ' Accepting the dialog stores the title as BourseCode.
        Assert.Equal("Test Bourse", cSettings.sGet("BourseCode", ""))

        OnDialog(Of frmGetInput)(Sub(f) f.cmd_Cancel.PerformClick())
        S.Main.DatabaseTitleToolStripMenuItem.PerformClick()
        ' Cancel leaves the stored title as it was.
        Assert.Equal("Test Bourse", BourseName)
    End Sub

    <Fact>
    Public Sub FullBackupHoldsTheDatabaseNewsAndPriceFiles()
        File.WriteAllText(NEWS_PATH_AND_FILE, "<News></News>")
        Directory.CreateDirectory(Path.Combine(EOD_PRICE_PATH, "B"))
        File.WriteAllText(Path.Combine(EOD_PRICE_PATH, "B", "Data_BHP.fcp"), "<FCharts2>BHP;0;;</FCharts2>")

        ' Backup with True writes the Full Backup zip named after today's date, which is opened
        ' below.
        Assert.True(S.Main.Backup(AUTOBACKUPFOLDER, True))
        Using Zip As ZipArchive = ZipFile.OpenRead(Path.Combine(AUTOBACKUPFOLDER, Format(Today, "yyyy-MM-dd") & " Full Backup.zip"))
            Dim Names As String() = Zip.Entries.Select(Function(e) e.FullName).ToArray
            Assert.Contains("Watchlists.xml", Names)
            Assert.Contains("xml", Names)
            ' Entry names use "/" and keep the price file's path below the database folder.
            Assert.Contains("EOD/B/Data_BHP.fcp", Names)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramSettingsAreStoredAndReadBackOnLoad()
        OnDialog(Of frmSettings)(Sub(f)
                                     f.txtPrecision.Text = "3"
                                     f.chkShowToolTips.Checked = False
                                     f.cmdOK.PerformClick()
                                 End Sub)
        S.Main.mnuSetupProgram.PerformClick()
        ' The globals are reset by hand, so the checks below show values read back from the
        ' settings file.
        SetPrecision(0)
        ShowToolTips = True

        cSettings.LoadSettings(DB_SETTINGS_FILEWITHPATH)
        CopyLoadedSettingsToVariables()
        ' A stored precision of 3 gives three places for 2.5.
        Assert.Equal("2.500", MyRound(2.5))
        Assert.False(ShowToolTips)
        ' Precision is shared state, so it is put back to 0 for later tests.
        SetPrecision(0)
    End Sub

    <Fact>
    Public Sub IndicatorLineColourIsStoredAndApplied()
        S.Main.mnuSetupIndicators.PerformClick()
        Dim Setup As frmSetupIndicators = Application.OpenForms.OfType(Of frmSetupIndicators).First
        ' Picks the EMA1 line, whose colour the dialog below changes.
        Setup.cmbColours.SelectedItem = "EMA1"
        OnDialog(Of frmLinesColours)(Sub(f)
                                         f.UcColour1.Controls.Find("hsbRed", True).OfType(Of HScrollBar).First.Value = 200
                                         f.cmdOK.PerformClick()
                                     End Sub)
        ' A click on the colour box, as the user makes it.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Setup.PicColour, {EventArgs.Empty})
        Setup.cmdOK.PerformClick()

        ' OK both stores the colour and applies it to the EMA1Colour global.
        Assert.Equal(200, cSettings.sGet("EMA1Colour", Color.Empty).R)
        Assert.Equal(200, EMA1Colour.R)
    End Sub

    <Fact>
    Public Sub ToolbarShowsWithSmallIcons()
        S.Main.ShowToolbarToolStripMenuItem.PerformClick()
        S.Main.SmallIconsToolStripMenuItem.PerformClick()
        Assert.True(S.Main.TSIcons.Visible)
        ' Small icons scale toolbar images to 16 × 16.
        Assert.Equal(New Size(16, 16), S.Main.TSIcons.ImageScalingSize)
        Assert.True(cProgramSettings.sGet("MainShowToolbar", False))
    End Sub

    <Fact>
    Public Sub DiagnosticReportListsTheCompanyFileItFound()
        ' The database in the data folder, and a copy of it and of the settings in a folder below.
        Dim Top As String = Path.Combine(DATAPATH, "FC2Co.xml")
        ' The company file at the top of the data folder, one of the three files the report must
        ' list.
        CoDB.WriteDatabase(cCo, Top)
        Dim Copy As String = Path.Combine(DATAPATH, "Copy", "FC2Co.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(Copy))
        CoDB.WriteDatabase(cCo, Copy)
        Dim Ini As String = Path.Combine(DATAPATH, "Copy", "FCharts2.ini")
        File.WriteAllText(Ini, "")
        Dim Found As String() = Nothing
        ' The report handler is registered inside the diagnose handler, so it starts polling only
        ' once that dialog is up, just before Next opens the report.
        OnDialog(Of frmDiagnose)(Sub(d)
                                     OnDialog(Of frmDiagnoseReport)(Sub(r)
                                                                        Found = r.List1.Items.Cast(Of String).ToArray
                                                                        r.Close()
                                                                    End Sub)
                                     d.optDataFolder.Checked = True
                                     d.cmdNext.PerformClick()
                                     d.Close()
                                 End Sub)
        S.Main.mnuDiagnose.PerformClick()
        ' The report must list the top file, its copy and the settings file found in the folder
        ' below.
        Assert.Contains(Top, Found)
        Assert.Contains(Copy, Found)
        Assert.Contains(Ini, Found)
    End Sub

    <Fact>
    Public Sub MyNotesOnAChartMakesTheNotesFile()
        S.Main.MdiChildren.OfType(Of frmChart).First.mnuMyNotes.PerformClick()
        ' Opening My Notes creates the notes file with its starting text.
        Assert.StartsWith("Put any info you like", File.ReadAllText(Path.Combine(DATAPATH, "mynotes.txt")))
    End Sub

    <Fact>
    Public Sub RegisterRefusesATypedSerial()
        OnDialog(Of frmReg)(Sub(f)
                                f.txtName.Text = "A User"
                                f.txtSerial.Text = "1234-5678-9012"
                                f.cmdOK.PerformClick()
                            End Sub)
        S.Main.EnterASerialNumberToolStripMenuItem.PerformClick()
        ' The name is stored even though the serial is refused.
        Assert.Equal("A User", cProgramSettings.sGet("RegName", ""))
        Assert.False(Registered)
    End Sub

    <Fact>
    Public Sub DownloadedUpdateRunsAtExit()
        S.Main.Updater_InstallFile(S.Home, "FCharts2Upd.exe")
        Assert.Equal(Path.Combine(S.Home, "FCharts2Upd.exe"), RunOnExit)
        ' RunOnExit is cleared so no update runs when the test process exits.
        RunOnExit = ""
    End Sub

End Class
