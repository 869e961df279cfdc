Imports System.Threading
Imports System.Xml.Linq
Imports ZenvoNia

' Options, resets, spell check, help, tutorials, about, trial and exit.
Public Class OptionsHelpTrialTests

    ''' <summary>Runs xdotool on the tests' display and returns what it prints.</summary>
    Private Shared Function Xdotool(ByVal Args As String) As String
        ' Only standard output is read. Standard error is redirected too, so xdotool's complaints
        ' go to a pipe and not into the test output.
        Using X = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Reading to the end before waiting matters: if the test waited first, a child that
            ' filled the output pipe would block on it and never exit.
            Dim Out = X.StandardOutput.ReadToEnd()
            X.WaitForExit()
            ' Trim removes the final newline, so a single window id comes back as bare digits that
            ' CLng can parse. Several ids stay separated by line feeds.
            Return Out.Trim
        End Using
    End Function

    ''' <summary>
    ''' Starts ZenvoNia.exe as a user does (mono, the arguments, the settings under Home) and waits
    ''' up to a minute for its window with the title; Window is its X id ("" if none showed).
    ''' </summary>
    Private Shared Function StartUntil(ByVal Home As String, ByVal Title As String, ByVal Args As String, ByRef Window As String) As Process
        ' The program path is quoted because the base directory may contain spaces. Args is
        ' appended as given, so callers quote their own paths.
        Dim Info As New ProcessStartInfo("mono", """" & AppDomain.CurrentDomain.BaseDirectory & "ZenvoNia.exe"" " & Args) With {.UseShellExecute = False}
        ' Pointing HOME at a fresh folder gives every start its own settings. Dropping the
        ' inherited XDG_DATA_HOME keeps a value from the test run's environment from sending data
        ' folders away from that HOME.
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables.Remove("XDG_DATA_HOME")
        ' Both streams are redirected and then drained by the asynchronous readers with no
        ' handlers. The child's prints cannot fill a pipe and stall it, and they do not reach the
        ' test log.
        Info.RedirectStandardOutput = True
        Info.RedirectStandardError = True
        ' At most two starts are made. A start is retried only when it ended without showing a
        ' window.
        For Attempt = 1 To 2
            Dim Child = Process.Start(Info)
            Child.BeginOutputReadLine()
            Child.BeginErrorReadLine()
            ' Each attempt has its own sixty-second deadline, counted from that attempt's start.
            Dim Until = Now.AddSeconds(60)
            Do
                Thread.Sleep(250)
                ' The window is polled every quarter second. Polling stops as soon as the window
                ' is found, the child has exited, or the deadline passes.
                Window = OtherProgramsWindow(Title)
            Loop While Window = "" AndAlso Not Child.HasExited AndAlso Now < Until
            ' Mono sometimes crashes natively at start: such a start is made once more.
            If Window <> "" OrElse Not Child.HasExited OrElse Attempt = 2 Then Return Child
            ' Reaching this line means the first start exited without a window. Its process is
            ' released before the second start.
            Child.Dispose()
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A shown window with the title that is not this program's: X gives each program its own
    ''' range of window ids (2^21 wide under Xvfb), and Mono's windows carry no process id.
    ''' </summary>
    Private Shared Function OtherProgramsWindow(ByVal Title As String) As String
        ' Each X client owns a block of 2^21 ids, so shifting by 21 gives the block number. For
        ' example, ids 0x2A00000 to 0x2BFFFFF all shift to 21. The handle is read on the UI thread
        ' through Ui.
        Dim Ours = Ui(Function() MainForm().Handle.ToInt64) >> 21
        ' xdotool treats --name as a regular expression, which is why a caller can anchor a title
        ' with ^. No match prints nothing, and the split gives {""}. The empty entry is filtered
        ' out, and FirstOrDefault's Nothing becomes "".
        Return If(Xdotool("search --onlyvisible --name """ & Title & """").Split(CChar(vbLf)).FirstOrDefault(Function(w) w <> "" AndAlso CLng(w) >> 21 <> Ours), "")
    End Function

    Private Shared Function NewHome() As String
        ' A 32-digit GUID keeps each home unique. The folder name contains spaces, so any path
        ' below it must be quoted on a command line, as the tests do.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "zenvonia home " & Guid.NewGuid.ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Cache shared by every test in the class: the config path relative to HOME, and the file
    ''' text. Only the first call pays for a real reset start.
    ''' </summary>
    Private Shared ResetStart As Tuple(Of String, String)

    ''' <summary>
    ''' The settings file that a start with the "reset" switch leaves (its path below HOME, its text):
    ''' the switch saves the reset flag, shows its message and ends the program once it is answered.
    ''' </summary>
    Private Shared Function SettingsOfAResetStart() As Tuple(Of String, String)
        ' HomeWithSettings and the reset test rely on this call having filled ResetStart before
        ' they read Item1.
        If ResetStart IsNot Nothing Then Return ResetStart
        Dim Home = NewHome(), Window = ""
        ' The child is waited on for the window titled "Performing settings reset", which the
        ' reset switch shows.
        Using Child = StartUntil(Home, "Performing settings reset", "reset", Window)
            Try
                Assert.NotEqual("", Window)
                ' Return presses the message's default button, and the program should then end by
                ' itself.
                Xdotool("key --window " & Window & " Return")
                Assert.True(Child.WaitForExit(20000), "ended after the reset message")
            Finally
                ' Kill runs even when an assertion failed, so no child outlives the test.
                If Not Child.HasExited Then Child.Kill()
            End Try
        End Using
        ' Single fails unless the reset start wrote exactly one user.config anywhere below HOME.
        Dim Config = Directory.GetFiles(Home, "user.config", SearchOption.AllDirectories).Single()
        ' Cutting off the home prefix leaves a path that starts with a separator. Appending it to
        ' any other home rebuilds the same relative location there.
        ResetStart = Tuple.Create(Config.Substring(Home.Length), File.ReadAllText(Config))
        ' Only the text is kept, so the temporary home can go.
        Directory.Delete(Home, True)
        Return ResetStart
    End Function

    ''' <summary>A new HOME holding the settings of a reset start, with the given (name, value) pairs.</summary>
    Private Shared Function HomeWithSettings(ByVal ParamArray Values() As String) As String
        Dim Home = NewHome()
        ' The cached text is parsed again on each call, so edits made for one home never reach
        ' another.
        Dim Config = XDocument.Parse(SettingsOfAResetStart().Item2)
        ' Values holds name and value pairs, stepped by two. For example, ("dintr", d, "aedt",
        ' "2") visits I = 0 and I = 2. An odd count fails at Values(I + 1).
        For I = 0 To Values.Length - 1 Step 2
            ' Only settings that the reset start wrote can be set, because SettingValue fails on
            ' any other name.
            SettingValue(Config, Values(I)).Value = Values(I + 1)
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(Home & ResetStart.Item1))
        Config.Save(Home & ResetStart.Item1)
        Return Home
    End Function

    Private Shared Function SettingValue(ByVal Config As XDocument, ByVal Name As String) As XElement
        ' A setting element is matched by its name attribute, and its value child holds the
        ' serialized text. Single fails on a missing or a repeated name.
        Return Config.Descendants("setting").Single(Function(s) s.Attribute("name").Value = Name).Element("value")
    End Function

    ''' <summary>Settings of a user past the first start, so that ZenvoNia starts without prompts.</summary>
    Private Shared ReadOnly PastFirstStart As String() = {"ResetSettingsToDefault", "False", "FirstRun", "False", "ShowSingleMonitorPrompt", "False", "ShowAeroMessage", "False"}

    ''' <summary>
    ''' Returns the names of the visible group boxes, joined with commas. "" means none is shown,
    ''' and a comma means more than one is.
    ''' </summary>
    Private Shared Function VisibleGroupBox(ByVal Options As Form) As String
        Return String.Join(",", Options.Controls.OfType(Of GroupBox).Where(Function(g) g.Visible).Select(Function(g) g.Name))
    End Function

    <Fact>
    Public Sub OptionsPagesOpenAndApplyAndOkStoreTheSettingsTheProgramUses()
        Dim Main = MainForm()
        Ui(Sub()
               Click(Main, "mnuOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Assert.True(Options.Visible)
               Dim Pages As New List(Of String)
               For Each Node As TreeNode In Options.TreeView1.Nodes
                   Options.TreeView1.SelectedNode = Node
                   Pages.Add(VisibleGroupBox(Options))
               Next
               ' Each tree node must show exactly one group box, and all of those boxes must
               ' differ. For example, 5 nodes need 5 distinct single names. Empty and comma-joined
               ' results never count.
               Assert.Equal(Options.TreeView1.Nodes.Count, Pages.Where(Function(p) p <> "" AndAlso Not p.Contains(",")).Distinct().Count())
               ' The main form's button turns the open options window to the song editing page.
               Click(Main, "cmdMoreSongOptions")
               Assert.Equal("gbEdit", VisibleGroupBox(Options))

               ' Apply stores the setting and switches off the main form's tooltips while the
               ' window stays open. OK then stores the reverse and disposes the window.
               Options.chkTooltips.Checked = False
               Click(Options, "cmdApply")
               Assert.True(Options.Visible)
               Assert.False(ZenvoNia.My.MySettings.Default.ToolTips)
               Assert.False(Main.ToolTip1.Active)
               Options.chkTooltips.Checked = True
               Click(Options, "cmdOK")
               Assert.True(Options.IsDisposed)
               Assert.True(ZenvoNia.My.MySettings.Default.ToolTips)
               Assert.True(Main.ToolTip1.Active)
           End Sub)
    End Sub

    <Fact>
    Public Sub SpellCheckSettingsReachTheMainFormAndTheSongEditor()
        Dim Main = MainForm()
        Ui(Sub()
               Dim Settings = ZenvoNia.My.MySettings.Default
               ' The dictionary path is the app data folder, then the dictionary setting's name,
               ' then ".dict".
               Assert.Equal(GetAppDataFolder() & Settings.SpellCheckPrimaryDict & ".dict", Main.RapidSpellAsYouTypePrimary.DictFilePath)
               Dim Was = Settings.SpellCheckEnabled
               Click(Main, "mnuOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               ' The current value is flipped, so the test works whichever way it starts. The
               ' value is set back at the end.
               Options.chkEditSpellCheck.Checked = Not Was
               Click(Options, "cmdOK")
               Assert.Equal(Not Was, Settings.SpellCheckEnabled)
               Assert.Equal(Not Was, Main.RapidSpellAsYouTypePrimary.CheckAsYouType)
               ' The song editor's default instance must follow the same switch, and its alternate
               ' checker must take the alternate dictionary.
               Assert.Equal(Not Was, ZenvoNia.My.MyProject.Forms.frmSongEdit.RapidSpellAsYouTypePri.CheckAsYouType)
               Assert.Equal(GetAppDataFolder() & Settings.SpellCheckAlternateDict & ".dict", ZenvoNia.My.MyProject.Forms.frmSongEdit.RapidSpellAsYouTypeAlt.DictFilePath)
               Click(Main, "mnuOptions")
               ' This goes through My.MyProject.Forms again because OK disposed the earlier
               ' instance, and the default instance getter makes a new one.
               ZenvoNia.My.MyProject.Forms.frmOptions.chkEditSpellCheck.Checked = Was
               Click(ZenvoNia.My.MyProject.Forms.frmOptions, "cmdOK")
               Assert.Equal(Was, Main.RapidSpellAsYouTypePrimary.CheckAsYouType)
           End Sub)
    End Sub

    <Fact>
    Public Sub SecondaryWindowPositionsResetAndMediaTabsReorderByDragging()
        Dim Main = MainForm()
        Ui(Sub()
               ' Both values are moved off their defaults, so the menu's reset (-1 and 525) can be
               ' seen.
               ZenvoNia.My.MySettings.Default.frmHelpLeft = 55
               ZenvoNia.My.MySettings.Default.VJHeight = 5
               Click(Main, "ResetAllSecondaryWindowPositionsToolStripMenuItem")
               Assert.Equal(-1, ZenvoNia.My.MySettings.Default.frmHelpLeft)
               Assert.Equal(525, ZenvoNia.My.MySettings.Default.VJHeight)

               Dim Tabs = Main.TabMedia
               Dim Before = Tabs.TabPages.Cast(Of TabPage).ToList()
               ' The drag handlers are non-public, so they are found by reflection and called with
               ' the tab control as sender, as real mouse events would pass it.
               Dim Handler = Sub(Name As String, E As MouseEventArgs) GetType(frmMain).GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Tabs, E})
               Tabs.SelectedIndex = 0
               Dim Target = Tabs.GetTabRect(2)
               ' MouseEventArgs takes button, clicks, x and y. The press starts at (1,1) while tab
               ' 0 is selected.
               Handler("TabMedia_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
               Handler("TabMedia_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, Target.X + 2, Target.Y + 2, 0))
               Handler("TabMedia_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, Target.X + 2, Target.Y + 2, 0))
               Dim After = Tabs.TabPages.Cast(Of TabPage).ToList()
               Assert.Equal({Before(1), Before(2), Before(0)}, After.Take(3).ToArray())
               ' Putting tab 0 back at the front restores the order that later tests and the saved
               ' tab order expect.
               Tabs.TabPages.Remove(Before(0))
               Tabs.TabPages.Insert(0, Before(0))
               Tabs.SelectedIndex = 0
           End Sub)
    End Sub

    <Fact>
    Public Sub HelpContentsQuickStartManualTopicSearchAndTutorials()
        Dim Main = MainForm()
        Ui(Sub()
               Click(Main, "mnuHelpContents")
               Dim Help = ZenvoNia.My.MyProject.Forms.frmHelp
               Assert.True(Help.Visible)
               Click(Help, "cmdSearch")
               Dim Search = ZenvoNia.My.MyProject.Forms.frmHelpSearch
               Search.txtSearchPhrase.Text = "macro"
               ' Tutorials are searched as well, so a tutorial's entry, "Tutor: Macros", can
               ' appear among the results.
               Search.chkSearchTutorials.Checked = True
               Click(Search, "cmdSearch")
               Dim Names = Search.lvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
               ' On failure, the message lists every result name found.
               Assert.True(Names.Contains("Tutor: Macros"), String.Join(";", Names))
               Search.Close()
               ' Each of these menu items shows its topic in the same help window, which must
               ' still be visible afterwards.
               Click(Main, "mnuHelpGettingStarted")
               Click(Main, "mnuGettingStartedManual")
               Click(Main, "mnuWirelessPresenterModeHelp")
               Assert.True(Help.Visible)
               ' A tutorial link followed in the help window goes to the tutorial window (frmHelp's Navigating).
               Dim Tutorial = ZenvoNia.My.MyProject.Forms.frmTutorial
               ' The tutorial page is given as a file URI built from AppPath, as frmHelp passes it
               ' on when a link is followed.
               Tutorial.ShowAndLoadTutorialFromOneURL(New Uri(AppPath() & "Help/Tutorials/Macros/Macros1.html").ToString())
               Tutorial.Show(Main)
               Assert.True(Tutorial.Visible)
               Assert.Equal(0, Tutorial.TutorialPageIndex)
               Click(Tutorial, "cmdNext")
               Assert.Equal(1, Tutorial.TutorialPageIndex)
               ' Next is disabled at index 1, so the test expects the Macros tutorial to end at
               ' its second page.
               Assert.False(Tutorial.cmdNext.Enabled)
               ' A tutorial opened from its text file starts at its first step.
               Tutorial.ShowTutorial(AppPath() & "Help/Tutorials/Macros/Macros.txt")
               Assert.Equal(0, Tutorial.TutorialPageIndex)
               Click(Tutorial, "cmdClose")
               Help.Close()
               ' The menu opens a fresh tutorial window, reached through the default instance
               ' again after cmdClose.
               Click(Main, "mnuTutorials")
               Assert.True(ZenvoNia.My.MyProject.Forms.frmTutorial.Visible)
               Click(ZenvoNia.My.MyProject.Forms.frmTutorial, "cmdClose")
           End Sub)
    End Sub

    <Fact>
    Public Sub WebsiteAndVideoLinksAndHelpPrintAreHandedToTheBrowser()
        Dim Main = MainForm()
        ' Mono has no default-browser handler here: the address reaches Process.Start, which
        ' refuses it, so nothing outside is opened.
        For Each Link In {Main.mnuWebsite, Main.mnuVideoTutorials}
            ' The exception arrives from the UI thread wrapped, which is why ThrowsAny is used and
            ' GetBaseException reaches the innermost exception.
            Dim Refused = Assert.ThrowsAny(Of Exception)(Sub() Ui(Sub() Link.PerformClick()))
            Assert.IsType(Of ComponentModel.Win32Exception)(Refused.GetBaseException())
            ' The pattern needs the Process.Start frame to be followed directly by that item's
            ' click handler frame. For mnuWebsite it reads "frmMain.mnuWebsite_Click".
            Assert.Matches("Process.Start[^\n]*\n[^\n]*frmMain\." & Link.Name & "_Click", Refused.ToString())
        Next
        ' Help's print button hands the topic to the browser's print dialog, which Mono's browser lacks.
        Ui(Sub() Click(Main, "mnuHelpContents"))
        Try
            Dim NoDialog = Assert.ThrowsAny(Of Exception)(Sub() Ui(Sub() ZenvoNia.My.MyProject.Forms.frmHelp.cmdPrint.PerformClick()))
            Assert.IsType(Of NotImplementedException)(NoDialog.GetBaseException())
            Assert.True(Text.RegularExpressions.Regex.IsMatch(NoDialog.ToString(), "WebBrowser.ShowPrintDialog[^\n]*\n[^\n]*frmHelp.cmdPrint_Click"), NoDialog.ToString())
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the help window open for
            ' later tests.
            Ui(Sub() ZenvoNia.My.MyProject.Forms.frmHelp.Close())
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheTrialDaysLeft()
        Dim Main = MainForm()
        Dim Version = "", Days = ""
        ' The handler registered under "frmAbout" copies both labels and closes the form, so the
        ' menu click can finish.
        Answers("frmAbout") = Sub(f)
                                  Version = Member(f, "LabelVersion").Text
                                  Days = Member(f, "lblTimeRemaining").Text
                                  f.Close()
                              End Sub
        Try
            Ui(Sub() Click(Main, "mnuAbout"))
        Finally
            ' The handler is removed even on failure, so a later frmAbout is not answered by this
            ' test.
            Answers.Remove("frmAbout")
        End Try
        Assert.Equal("Version " & GetType(frmMain).Assembly.GetName().Version.ToString(), Version)
        Assert.Equal("Days remaining: " & DemoLength, Days)
        Assert.True(Ui(Function() Main.Enabled), "main window enabled again")
    End Sub

    <Fact>
    Public Sub TrialRunsAsLiteOrPowerAndAKeyIsRefusedWhileTheTrialGoesOn()
        Dim Main = MainForm()
        Ui(Sub()
               ' The "get now" button shows while the program runs as a trial.
               Assert.True(Main.cmdGetNow.Visible)
               Click(Main, "mnuTrialAsLiteEdition")
               Assert.True(ZenvoNia.My.MySettings.Default.DemoLite)
               Click(Main, "mnuTrialAsPowerEdition")
               Assert.False(ZenvoNia.My.MySettings.Default.DemoLite)
           End Sub)
        ' Switching editions shows a message, and one of the recorded messages must mention the
        ' change.
        Assert.Contains(Messages, Function(m) m.Contains("Trial edition change"))
        Dim Count = Messages.Count
        Dim DaysShown = ""
        ' The purchase window shows the days left in Label9 as a bare number. It is closed through
        ' its own button.
        Answers("frmBuy") = Sub(f)
                                DaysShown = Member(f, "Label9").Text
                                Click(f, "cmdClose")
                            End Sub
        ' A made-up name and key are entered. OK must be refused while the trial runs, and then
        ' Cancel closes the form.
        Answers("frmEnterKey") = Sub(f) Later(Sub()
                                                          Member(f, "txtName").Text = "Somebody"
                                                          Member(f, "txtKey").Text = "1234-5678"
                                                          Click(f, "cmdOK")
                                                          Click(f, "cmdCancel")
                                                      End Sub)
        Try
            Ui(Sub() Click(Main, "mnuPurchase"))
            Ui(Sub() Click(Main, "mnuEnterKey"))
        Finally
            Answers.Remove("frmBuy")
            Answers.Remove("frmEnterKey")
        End Try
        Assert.Contains(Messages.Skip(Count), Function(m) m.Contains("Invalid key"))
        Assert.True(Ui(Function() Main.Enabled), "main window enabled again")
        Assert.Equal(CStr(DemoLength), DaysShown)
        ' After the refused key, the program is still a demo.
        Assert.True(IsDemo)
        Assert.Equal("Demo", RegisteredState)
    End Sub

    <Fact>
    Public Sub TrialDaysCountFromTheStoredStartAndRunOutAfterTheExtraDays()
        Dim Settings = ZenvoNia.My.MySettings.Default
        Ui(Sub()
               ' dintr holds the trial start as a short date string, and aedt holds extra days.
               ' Both are restored in Finally.
               Dim Start = Settings.dintr, Extra = Settings.aedt
               Try
                   Settings.dintr = Today.AddDays(-10).ToShortDateString
                   Settings.aedt = 0
                   ' A start 10 days back leaves DemoLength - 10 days. If DemoLength were 30, that
                   ' gives 20.
                   Assert.Equal(DemoLength - 10, DemoDaysRemaining())
                   ' A start DemoLength + 1 days back leaves less than one day.
                   Settings.dintr = Today.AddDays(-DemoLength - 1).ToShortDateString
                   Assert.True(DemoDaysRemaining() < 1)
                   ' With one extra day set on an expired trial, the count restarts. The start
                   ' becomes today, aedt drops to 0, and the full DemoLength is left.
                   Settings.aedt = 1
                   Assert.Equal(DemoLength, DemoDaysRemaining())
                   Assert.Equal(0, Settings.aedt)
                   Assert.Equal(Today.ToShortDateString, Settings.dintr)
               Finally
                   Settings.dintr = Start
                   Settings.aedt = Extra
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub ExitBacksUpTheSongDatabaseAndTheSavePromptCanCancelTheClose()
        Dim Main = MainForm()
        Ui(Sub()
               Dim Settings = ZenvoNia.My.MySettings.Default
               Dim Index = Settings.AutobackupIndex
               ' DoAutoBackup is non-public, so it is called through reflection.
               GetType(frmMain).GetMethod("DoAutoBackup", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, Nothing)
               ' The backup number wraps to 1 once the stored index passes the number of files to
               ' keep. For example, with 5 kept, index 6 writes file 1 and index 3 writes file 3.
               ' The date is formatted as MM_dd_yyyy.
               Dim Backup = GetMyDocumentsFolder() & "ZenvoNia Edition/Auto backups/Song file auto-backup " & If(Index > Settings.AutoBackupFilesToKeep, 1, Index) & " created " & Now.Date.ToString("MM_dd_yyyy") & ".WHPEB"
               Assert.True(File.Exists(Backup), Backup)
               ' The backup must be as long as the song database it copies.
               Assert.Equal(New FileInfo(GetSongDatabasePathAndFilename()).Length, New FileInfo(Backup).Length)
               Assert.Equal(Now.Date, Settings.LastBackedUp.Date)
           End Sub)

        Dim CC = Ui(Function() Main.CueControllers(0))
        ' The save prompt is answered with the button whose text contains "Cancel".
        Answers("MessageBoxForm") = Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Contains("Cancel")).PerformClick()
        Try
            ' The close reason is UserClosing, and Cancel starts as False, so only the handler can
            ' set it.
            Dim Closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
            Ui(Sub()
                   CC.Dirty = True
                   ' Calling the handler directly, rather than Close, tests the prompt without
                   ' really closing the main form.
                   GetType(frmMain).GetMethod("frmMain_FormClosing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Main, Closing})
               End Sub)
            Assert.True(Closing.Cancel)
            ' After the cancel, the window stays up and the cue list stays dirty.
            Assert.True(Ui(Function() Main.Visible AndAlso CC.Dirty))
        Finally
            Answers.Remove("MessageBoxForm")
            ' The flag is cleared, so no later close asks about unsaved changes.
            Ui(Sub() CC.Dirty = False)
        End Try
    End Sub

    <Fact>
    Public Sub ResetAllOptionsIsFlaggedAndTheNextStartResetsAllButTheTrialFields()
        ' The menu asks first; No leaves the options alone. Yes saves the flag and ends the program,
        ' as the "reset" switch does (SettingsOfAResetStart), so only a started ZenvoNia can show it.
        Dim Main = MainForm()
        ' "&" is stripped before comparing, so a mnemonic button labelled "&No" still matches
        ' "No".
        Answers("MessageBoxForm") = Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "No").PerformClick()
        Try
            Ui(Sub() Click(Main, "mnuResetAllOptions"))
        Finally
            Answers.Remove("MessageBoxForm")
        End Try
        Assert.False(Ui(Function() ZenvoNia.My.MySettings.Default.ResetSettingsToDefault))

        ' The reset start saved the flag as "True". That file is the base for the home below.
        Assert.Equal("True", SettingValue(XDocument.Parse(SettingsOfAResetStart().Item2), "ResetSettingsToDefault").Value)
        Dim Installed = Today.AddDays(-3).ToShortDateString
        ' The file keeps the raised reset flag and adds trial fields plus two ordinary settings,
        ' to see which ones the reset spares.
        Dim Home = HomeWithSettings("dintr", Installed, "aedt", "2", "ToolTips", "False", "FirstRun", "False")
        Try
            ' The next start resets, so it is a first start again and asks for the edition.
            Dim Window = ""
            ' The edition prompt appears only at a first start, so seeing it proves FirstRun was
            ' reset. The child is killed once the window has been seen.
            Using Child = StartUntil(Home, "Power or Lite", "", Window)
                If Not Child.HasExited Then Child.Kill()
            End Using
            Assert.NotEqual("", Window)
            Dim Config = XDocument.Load(Home & ResetStart.Item1)
            ' After the start, the flag is cleared and ToolTips and FirstRun are back to True. The
            ' trial start date and extra days keep their stored values.
            Assert.Equal({"False", "True", "True", Installed, "2"}, {"ResetSettingsToDefault", "ToolTips", "FirstRun", "dintr", "aedt"}.Select(Function(n) SettingValue(Config, n).Value))
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

    <Fact>
    Public Sub AnExpiredTrialShowsOnlyThePurchaseWindowAtStartAndThenEnds()
        ' A start DemoLength + 5 days back with no extra days makes the trial expired.
        Dim Home = HomeWithSettings(PastFirstStart.Concat({"dintr", Today.AddDays(-DemoLength - 5).ToShortDateString, "aedt", "0"}).ToArray)
        Try
            Dim Window = ""
            Using Child = StartUntil(Home, "The 30 day demo period has expired", "", Window)
                Try
                    Assert.NotEqual("", Window)
                    ' The window is closed as a window manager would close it, and the program
                    ' must then end.
                    CloseBox(Window)
                    Assert.True(Child.WaitForExit(20000), "ended after the purchase window")
                Finally
                    If Not Child.HasExited Then Child.Kill()
                End Try
            End Using
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

    <Fact>
    Public Sub ACueListOrASongFileNamedOnTheCommandLineIsOpenedAtStart()
        ' Starting today gives a full trial, so no expiry window comes first.
        Dim Home = HomeWithSettings(PastFirstStart.Concat({"dintr", Today.ToShortDateString}).ToArray)
        ' Neither file is there, so the loader each reaches says so.
        Dim CueList = Path.Combine(Path.GetTempPath(), "no such folder " & Guid.NewGuid.ToString("N"), "Sunday service.cue")
        Try
            ' Each pair holds the command line and the expected window title. The cue path is
            ' quoted because it contains spaces. The second form names a song file instead.
            For Each Start In {({"""" & CueList & """", "Load error"}), ({"Song file: No such songs.mdb", "Song database error"})}
                Dim Window = ""
                Using Child = StartUntil(Home, Start(1), Start(0), Window)
                    If Not Child.HasExited Then Child.Kill()
                End Using
                Assert.True(Window <> "", Start(0))
            Next
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

    Private Declare Function XOpenDisplay Lib "libX11" (ByVal Name As IntPtr) As IntPtr
    Private Declare Ansi Function XInternAtom Lib "libX11" (ByVal Display As IntPtr, ByVal Name As String, ByVal OnlyIfExists As Boolean) As IntPtr
    ''' <summary>
    ''' The event is passed as an array of Long. On a 64-bit system each XEvent field used here is
    ''' one C long, and an XEvent is 24 longs long.
    ''' </summary>
    Private Declare Function XSendEvent Lib "libX11" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Propagate As Boolean, ByVal Mask As IntPtr, ByVal ClientMessage As Long()) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal Display As IntPtr) As Integer

    ''' <summary>Asks a window to close as a window manager's close box does (WM_DELETE_WINDOW).</summary>
    Private Shared Sub CloseBox(ByVal Window As String)
        ' A null name makes Xlib open the display named by DISPLAY, the same one that xdotool
        ' uses.
        Dim Display = XOpenDisplay(IntPtr.Zero)
        ' XClientMessageEvent: type ClientMessage (33), serial, send_event, display, window, message_type, format, data.
        Dim Message(23) As Long
        Message(0) = 33 : Message(3) = Display.ToInt64 : Message(4) = CLng(Window)
        ' Format 32 makes the data longs. The first data long names the protocol, and the second,
        ' a timestamp, stays 0.
        Message(5) = XInternAtom(Display, "WM_PROTOCOLS", False).ToInt64 : Message(6) = 32
        Message(7) = XInternAtom(Display, "WM_DELETE_WINDOW", False).ToInt64
        ' With an empty mask, X sends the event to the client that created the window, which is
        ' the program itself.
        XSendEvent(Display, New IntPtr(CLng(Window)), False, IntPtr.Zero, Message)
        ' Closing the display flushes the queued request, so the event is really sent.
        XCloseDisplay(Display)
    End Sub

    <Fact>
    Public Sub ExitNagsInTheTrialAndRemembersTheWindowAndTheOpenCueLists()
        ' The window top is placed far off screen while the width is an ordinary value. Auto
        ' backups are off, so exiting does not back up first.
        Dim Home = HomeWithSettings(PastFirstStart.Concat({"dintr", Today.ToShortDateString, "AutoBackupsEnabled", "False", "ReopenCueLists", "True", "MainWindowTop", "5000", "MainWindowWidth", "900"}).ToArray)
        Dim CueList = Path.Combine(Home, "Evening service.cue")
        ' An empty cue list file is enough to be opened and then remembered at exit.
        File.WriteAllText(CueList, "")
        Try
            Dim Window = "", Nag = ""
            ' The ^ anchors the xdotool pattern, so only a title that starts with "ZenvoNia
            ' Edition" matches.
            Using Child = StartUntil(Home, "^ZenvoNia Edition", """" & CueList & """", Window)
                Try
                    Assert.NotEqual("", Window)
                    CloseBox(Window)
                    ' Closing the main window in a trial should raise the purchase nag within 30
                    ' seconds.
                    Dim Until = Now.AddSeconds(30)
                    Do
                        Thread.Sleep(250)
                        Nag = OtherProgramsWindow("purchase options")
                    Loop While Nag = "" AndAlso Now < Until
                    Assert.NotEqual("", Nag)
                    CloseBox(Nag)
                    Assert.True(Child.WaitForExit(30000), "ended after the purchase window")
                Finally
                    If Not Child.HasExited Then Child.Kill()
                End Try
            End Using
            ' ResetStart.Item1 is already set, because HomeWithSettings ran the reset start.
            Dim Config = XDocument.Load(Home & ResetStart.Item1)
            Assert.Equal(CueList, SettingValue(Config, "CueListsToReopen").Value)
            Assert.Equal("900", SettingValue(Config, "MainWindowWidth").Value)
            ' The saved top must differ from 5000, so the program stored a different position. The
            ' tab order holds the Bible page.
            Assert.NotEqual("5000", SettingValue(Config, "MainWindowTop").Value)
            Assert.Contains("BiblePage", SettingValue(Config, "MediaTabPageOrder").Value)
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

End Class
