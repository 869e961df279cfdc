Imports ZenvoNia

' Options, resets, spell check, help, tutorials, about, trial and exit (issue 18).
Public Class OptionsHelpTrialTests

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
               Assert.Equal(Options.TreeView1.Nodes.Count, Pages.Where(Function(p) p <> "" AndAlso Not p.Contains(",")).Distinct().Count())
               Click(Main, "cmdMoreSongOptions")
               Assert.Equal("gbEdit", VisibleGroupBox(Options))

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
               Assert.Equal(GetAppDataFolder() & Settings.SpellCheckPrimaryDict & ".dict", Main.RapidSpellAsYouTypePrimary.DictFilePath)
               Dim Was = Settings.SpellCheckEnabled
               Click(Main, "mnuOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Options.chkEditSpellCheck.Checked = Not Was
               Click(Options, "cmdOK")
               Assert.Equal(Not Was, Settings.SpellCheckEnabled)
               Assert.Equal(Not Was, Main.RapidSpellAsYouTypePrimary.CheckAsYouType)
               Assert.Equal(Not Was, ZenvoNia.My.MyProject.Forms.frmSongEdit.RapidSpellAsYouTypePri.CheckAsYouType)
               Assert.Equal(GetAppDataFolder() & Settings.SpellCheckAlternateDict & ".dict", ZenvoNia.My.MyProject.Forms.frmSongEdit.RapidSpellAsYouTypeAlt.DictFilePath)
               Click(Main, "mnuOptions")
               ZenvoNia.My.MyProject.Forms.frmOptions.chkEditSpellCheck.Checked = Was
               Click(ZenvoNia.My.MyProject.Forms.frmOptions, "cmdOK")
               Assert.Equal(Was, Main.RapidSpellAsYouTypePrimary.CheckAsYouType)
           End Sub)
    End Sub

    <Fact>
    Public Sub SecondaryWindowPositionsResetAndMediaTabsReorderByDragging()
        Dim Main = MainForm()
        Ui(Sub()
               ZenvoNia.My.MySettings.Default.frmHelpLeft = 55
               ZenvoNia.My.MySettings.Default.VJHeight = 5
               Click(Main, "ResetAllSecondaryWindowPositionsToolStripMenuItem")
               Assert.Equal(-1, ZenvoNia.My.MySettings.Default.frmHelpLeft)
               Assert.Equal(525, ZenvoNia.My.MySettings.Default.VJHeight)

               Dim Tabs = Main.TabMedia
               Dim Before = Tabs.TabPages.Cast(Of TabPage).ToList()
               Dim Handler = Sub(Name As String, E As MouseEventArgs) GetType(frmMain).GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Tabs, E})
               Tabs.SelectedIndex = 0
               Dim Target = Tabs.GetTabRect(2)
               Handler("TabMedia_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
               Handler("TabMedia_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, Target.X + 2, Target.Y + 2, 0))
               Handler("TabMedia_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, Target.X + 2, Target.Y + 2, 0))
               Dim After = Tabs.TabPages.Cast(Of TabPage).ToList()
               Assert.Equal({Before(1), Before(2), Before(0)}, After.Take(3).ToArray())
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
               Search.chkSearchTutorials.Checked = True
               Click(Search, "cmdSearch")
               Dim Names = Search.lvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
               Assert.True(Names.Contains("Tutor: Macros"), String.Join(";", Names))
               Search.Close()
               Click(Main, "mnuHelpGettingStarted")
               Click(Main, "mnuGettingStartedManual")
               Click(Main, "mnuWirelessPresenterModeHelp")
               Assert.True(Help.Visible)
               ' A tutorial link followed in the help window goes to the tutorial window (frmHelp's Navigating).
               Dim Tutorial = ZenvoNia.My.MyProject.Forms.frmTutorial
               Tutorial.ShowAndLoadTutorialFromOneURL(New Uri(AppPath() & "Help/Tutorials/Macros/Macros1.html").ToString())
               Tutorial.Show(Main)
               Assert.True(Tutorial.Visible)
               Assert.Equal(0, Tutorial.TutorialPageIndex)
               Click(Tutorial, "cmdNext")
               Assert.Equal(1, Tutorial.TutorialPageIndex)
               Assert.False(Tutorial.cmdNext.Enabled)
               Click(Tutorial, "cmdClose")
               Help.Close()
               Click(Main, "mnuTutorials")
               Assert.True(ZenvoNia.My.MyProject.Forms.frmTutorial.Visible)
               Click(ZenvoNia.My.MyProject.Forms.frmTutorial, "cmdClose")
           End Sub)
    End Sub

    <Fact>
    Public Sub WebsiteAndVideoLinksHandTheirAddressToTheDefaultBrowser()
        Dim Main = MainForm()
        ' Mono has no default-browser handler here: the address reaches Process.Start, which
        ' refuses it, so nothing outside is opened.
        For Each Link In {Main.mnuWebsite, Main.mnuVideoTutorials}
            Dim Refused = Assert.ThrowsAny(Of Exception)(Sub() Ui(Sub() Link.PerformClick()))
            Assert.IsType(Of ComponentModel.Win32Exception)(Refused.GetBaseException())
            Assert.Matches("Process.Start[^\n]*\n[^\n]*frmMain\." & Link.Name & "_Click", Refused.ToString())
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheTrialDaysLeft()
        Dim Main = MainForm()
        Dim Version = "", Days = ""
        Answers("frmAbout") = Sub(f)
                                  Version = Member(f, "LabelVersion").Text
                                  Days = Member(f, "lblTimeRemaining").Text
                                  f.Close()
                              End Sub
        Try
            Ui(Sub() Click(Main, "mnuAbout"))
        Finally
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
               Assert.True(Main.cmdGetNow.Visible)
               Click(Main, "mnuTrialAsLiteEdition")
               Assert.True(ZenvoNia.My.MySettings.Default.DemoLite)
               Click(Main, "mnuTrialAsPowerEdition")
               Assert.False(ZenvoNia.My.MySettings.Default.DemoLite)
           End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Trial edition change"))
        Dim Count = Messages.Count
        Dim DaysShown = ""
        Answers("frmBuy") = Sub(f)
                                DaysShown = Member(f, "Label9").Text
                                Click(f, "cmdClose")
                            End Sub
        Answers("frmEnterKey") = Sub(f) f.BeginInvoke(Sub()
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
        Assert.True(IsDemo)
        Assert.Equal("Demo", RegisteredState)
    End Sub

    <Fact>
    Public Sub TrialDaysCountFromTheStoredStartAndRunOutAfterTheExtraDays()
        Dim Settings = ZenvoNia.My.MySettings.Default
        Ui(Sub()
               Dim Start = Settings.dintr, Extra = Settings.aedt
               Try
                   Settings.dintr = Today.AddDays(-10).ToShortDateString
                   Settings.aedt = 0
                   Assert.Equal(DemoLength - 10, DemoDaysRemaining())
                   Settings.dintr = Today.AddDays(-DemoLength - 1).ToShortDateString
                   Assert.True(DemoDaysRemaining() < 1)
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
               GetType(frmMain).GetMethod("DoAutoBackup", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, Nothing)
               Dim Backup = GetMyDocumentsFolder() & "ZenvoNia Edition/Auto backups/Song file auto-backup " & If(Index > Settings.AutoBackupFilesToKeep, 1, Index) & " created " & Now.Date.ToString("MM_dd_yyyy") & ".WHPEB"
               Assert.True(File.Exists(Backup), Backup)
               Assert.Equal(New FileInfo(GetSongDatabasePathAndFilename()).Length, New FileInfo(Backup).Length)
               Assert.Equal(Now.Date, Settings.LastBackedUp.Date)
           End Sub)

        Dim CC = Ui(Function() Main.CueControllers(0))
        Answers("MessageBoxForm") = Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Contains("Cancel")).PerformClick()
        Try
            Dim Closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
            Ui(Sub()
                   CC.Dirty = True
                   GetType(frmMain).GetMethod("frmMain_FormClosing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Main, Closing})
               End Sub)
            Assert.True(Closing.Cancel)
            Assert.True(Ui(Function() Main.Visible AndAlso CC.Dirty))
        Finally
            Answers.Remove("MessageBoxForm")
            Ui(Sub() CC.Dirty = False)
        End Try
    End Sub

End Class
