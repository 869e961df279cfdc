Imports ZenvoNia

' Macros, network remote control, wireless presenter, serial-port projector control, suitcases,
' folder backups and shared folders.
Public Class MacroNetworkSuitcaseTests

    ''' <summary>
    ''' The scratch folder under the temp path is created by the constructor, which xUnit runs for
    ''' each test.
    ''' </summary>
    Private Shared ReadOnly Scratch As String = Path.Combine(Path.GetTempPath(), "macrotests") & "/"

    Public Sub New()
        Directory.CreateDirectory(Scratch)
    End Sub

    Private Shared Function Cue() As clsCueController
        ' The active cue list is looked up on every call, so the result follows whichever cue list
        ' is active at that moment.
        Return MainForm().CueControllers(MainForm().ActiveCueListIndex)
    End Function

    ''' <summary>
    ''' Items are removed from index 0 until none are left. Dirty and the file name are then
    ''' cleared, so the cue list reads as unchanged and unnamed.
    ''' </summary>
    Private Shared Sub ClearCue()
        Ui(Sub()
               While Cue().CueList.Count > 0
                   Cue().removeItem(0)
               End While
               Cue().Dirty = False
               Cue().CueListFilename = ""
           End Sub)
    End Sub

    <Fact>
    Public Sub MacroRecordingIsRefusedInDemoModeAndAMacroIsRecordedAndAddedToTheCue()
        Dim Main = MainForm()
        ' The macro file is expected inside the program's macro folder, under a GUID name so that
        ' runs do not collide.
        Dim MacroFile = Ui(Function() GetMacroFolder()) & "Background macro " & Guid.NewGuid.ToString("N") & ".mro"
        ' Mono's file dialog takes "/" paths.
        Dim MacroPath = MacroFile.Replace("\", "/")
        ' Messages is cleared so the refusal can be counted on its own.
        Messages.Clear()
        ' Single-monitor demonstration mode refuses to record.
        Ui(Sub()
               PreviewEverythingMode = True
               Click(Main, "mnuMacroRecord")
           End Sub)
        ' Exactly one message, the refusal, must appear, and recording must not have started.
        Assert.Equal(1, Messages.Count)
        Assert.False(Ui(Function() Cue().MacroRecording))
        ' Recorded without it, and saved into the installed macro folder when done.
        AnswerFileDialog(MacroPath)
        Ui(Sub()
               PreviewEverythingMode = False
               Click(Main, "mnuMacroRecord")
               Click(Main, "cmdFadeToBackground")
               Click(Cue().MyMacroRecordingForm, "cmdDone")
               PreviewEverythingMode = True
           End Sub)
        Assert.True(File.Exists(MacroFile), "macro saved")

        ' Added to the cue list as a macro item holding the macro text.
        ClearCue()
        AnswerFileDialog(MacroPath)
        Ui(Sub() Click(Main, "mnuCueListAddMacro"))
        ' AnswerFileDialog's answer stays registered under DialogForm, so it is removed here to
        ' keep it from answering a later dialog.
        Answers.Remove("DialogForm")
        Assert.Equal("Macro", Ui(Function() Cue().CueList(0).ItemType))
        ' The recorded fade-to-background click appears in the item data as "Clear to background",
        ' followed by the ~ field separator.
        Assert.StartsWith("Clear to background~", Ui(Function() Cue().CueList(0).ItemData))
        ClearCue()
        File.Delete(MacroFile)
    End Sub

    <Fact>
    Public Sub MacroFileFormatRoundTripsAndRejectsShortOrMissingInput()
        MainForm()
        ' Every field is set, including an empty EventData2, to check that an empty middle field
        ' survives the round trip through ToString.
        Dim Ev As New clsMacroEvent With {.EventType = "Show web", .EventDuration = 2500, .EventFilename = "http://x", .EventData1 = "a", .EventData2 = "", .EventData3 = "c", .EventData4 = "d"}
        Dim Back As New clsMacroEvent
        Assert.True(Back.LoadFromString(Ev.ToString))
        Assert.Equal({"Show web", "2500", "http://x", "a", "", "c", "d"}, {Back.EventType, CStr(Back.EventDuration), Back.EventFilename, Back.EventData1, Back.EventData2, Back.EventData3, Back.EventData4})
        ' An event has seven ~-separated fields, as in the file below. Two fields ("Show
        ' logo~abc") or five ("Show logo~10~~~") fail.
        Assert.False(New clsMacroEvent().LoadFromString("Show logo~abc"))
        Assert.False(New clsMacroEvent().LoadFromString("Show logo~10~~~"))

        Ui(Sub()
               Dim Macro As New clsMacroController
               Macro.Initialize(Cue())
               Dim FileName = Scratch & "two.mro"
               ' Events are separated by Chr(0). Durations of 1000 and 4000 give the 5000 total
               ' that is asserted.
               File.WriteAllText(FileName, "Clear all~1000~~~~~" & Chr(0) & "Show logo~4000~~~~~")
               Assert.True(Macro.LoadMacro(FileName))
               Assert.Equal(2, Macro.MacroEventsList.Count)
               Assert.Equal(5000L, Macro.TotalRunningTime())
               ' Writing the macro back must reproduce the file text exactly.
               Assert.Equal(File.ReadAllText(FileName), Macro.MacroToString())
               ' A missing file leaves the loaded macro as it was.
               Assert.False(Macro.LoadMacro(Scratch & "missing.mro"))
               Assert.True(Macro.ErrorOccurred)
               Assert.Equal(2, Macro.MacroEventsList.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub NetworkRemoteCommandStringRoundTripsAndAShortStringFails()
        MainForm()
        Ui(Sub()
               Dim Cmd As New clsNetworkRemoteCommand
               ' The command starts from Clear, then the overrides, text fields, ID and a default
               ' song transition are filled in before serializing.
               Cmd.Clear()
               Cmd.UseAnnouncementOverrides = "False" : Cmd.UseBibleOverrides = "False" : Cmd.UseLogoOverrides = "False"
               Cmd.CommandType = "Show text" : Cmd.CommandText = "Line one" : Cmd.Title = "Title" : Cmd.CommandUniqueID = 42
               Cmd.Transition = New clsTransition
               Cmd.Transition.LoadDefaultForSongs(1)
               Dim Back As New clsNetworkRemoteCommand
               ' ErrorDescription is passed as the failure message, so a failed load explains
               ' itself.
               Assert.True(Back.LoadFromString(Cmd.ToString), Back.ErrorDescription)
               Assert.Equal({"Show text", "Line one", "Title", "42"}, {Back.CommandType, Back.CommandText, Back.Title, CStr(Back.CommandUniqueID)})
               ' Serializing the loaded copy must give back the original string exactly.
               Assert.Equal(Cmd.ToString, Back.ToString)
               ' Three fields are too few for a command.
               Assert.False(New clsNetworkRemoteCommand().LoadFromString("Show text~a~b"))
           End Sub)
    End Sub

    <Fact>
    Public Sub SerialPortProjectorControlStartsTheHelperBesideTheProgram()
        Dim Main = MainForm()
        ' The helper is looked for in the program's folder. The test first checks that it is
        ' absent, so the hidden menu item reflects that absence.
        Dim Helper = Ui(Function() AppPath()) & "RS232ProjControl.exe"
        ' Without the helper beside the program the menu item stays hidden.
        Assert.False(File.Exists(Helper))
        Assert.False(Ui(Function() Main.mnuSerialPortProjectorControl.Available))
        ' An empty file is enough to make the helper present. Clicking the menu must then throw,
        ' which shows that the click tried to start the helper.
        File.WriteAllText(Helper, "")
        Try
            Dim Started = Assert.ThrowsAny(Of Exception)(Sub() Ui(Sub() Click(Main, "mnuSerialPortProjectorControl")))
        Finally
            ' The helper file is deleted even if the click does not throw, so later tests find it
            ' absent again.
            File.Delete(Helper)
        End Try
    End Sub

    <Fact>
    Public Sub SuitcaseIsPackedForTheCueListAndUnpackedIntoIt()
        Dim Main = MainForm()
        ' The GUID name keeps cue and suitcase files from separate runs apart. The cue file goes
        ' into the data folder and the suitcase into scratch.
        Dim Name = "Suitcase " & Guid.NewGuid.ToString("N")
        Dim CueFile = Ui(Function() GetDataFolder()) & Name & ".cue"
        Dim SuitcaseFile = Scratch & Name & ".pes"
        ClearCue()
        Ui(Sub()
               ' A single logo item gives the cue list something to pack and something to
               ' recognise after unpacking.
               Click(Main, "mnuAddShowLogo")
           End Sub)
        ' The cue list is saved first, then packed (Mono's dialogs take "/" paths).
        Answers("DialogForm") = Sub(f) AnswerDialogForm(f, If(f.Text.Contains("cue list"), CueFile.Replace("\", "/"), SuitcaseFile))
        Try
            Ui(Sub() Click(Main, "mnuPackSuitcase"))
            Assert.True(File.Exists(SuitcaseFile), "suitcase packed")
            ' The suitcase is read as a zip archive. It must hold the cue file under its name
            ' together with the list of file names.
            Dim Names = New ICSharpCode.SharpZipLib.Zip.ZipFile(SuitcaseFile).Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Select(Function(z) z.Name).ToList()
            Assert.Contains(Name & ".cue", Names)
            Assert.Contains("WHPEFileNames.txt", Names)
            ' Unpacked over the existing cue file (the overwrite prompt is answered Yes), then its items opened.
            ClearCue()
            ' The overwrite answer is registered before unpacking, because the cue file saved
            ' above still exists.
            Answers("frmSuitcasePrompt") = Sub(f) Click(f, "cmdYes")
            Ui(Sub() Click(Main, "mnuUnpackSuitcase"))
            Ui(Sub()
                   ' The unpacked cue list must hold exactly the one logo item.
                   Assert.Equal({"Logo"}, Cue().CueList.Select(Function(c) c.ItemType).ToArray())
               End Sub)
        Finally
            Answers.Remove("DialogForm")
            Answers.Remove("frmSuitcasePrompt")
            ClearCue()
            ' The unpacked cue list opened in a tab of its own: its close button closes it.
            Ui(Sub()
                   ' OnMouseClick is protected, so it is called through reflection to click the
                   ' extra tab's close button. This happens only when more than one cue list is
                   ' open, so the original tab stays.
                   If Main.CueControllers.Count > 1 Then Cue().CloseButton.GetType().GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Cue().CloseButton, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
               End Sub)
            File.Delete(CueFile)
        End Try
        ' Afterwards exactly one cue list must remain, whether or not the unpack succeeded.
        Assert.Equal(1, Ui(Function() Main.CueControllers.Count))
    End Sub

    <Fact>
    Public Sub GraphicsFolderIsBackedUpAndRestoredAndAWrongBackupIsRefused()
        Dim Main = MainForm()
        Dim Folder = Scratch & "backup " & Guid.NewGuid.ToString("N")
        Directory.CreateDirectory(Folder)
        ' The marker file in the graphics folder is what the backup must carry and the restore
        ' must bring back.
        Dim Marker = Ui(Function() GetGraphicsFolder()) & "marker " & Guid.NewGuid.ToString("N") & ".txt"
        Directory.CreateDirectory(Path.GetDirectoryName(Marker))
        File.WriteAllText(Marker, "graphics")
        AnswerFileDialog(Folder)
        Try
            Ui(Sub() Click(Main, "mnuBackupGraphicsFolder"))
            ' Single() requires exactly one graphics backup file in this run's folder.
            Dim Backup = Directory.GetFiles(Folder, "*graphics folder backup*.WHPEB").Single()
            ' The marker is deleted before restoring, so its reappearance can only come from the
            ' backup.
            File.Delete(Marker)
            AnswerFileDialog(Backup)
            Ui(Sub() Click(Main, "mnuRestoreGraphics"))
            Assert.Equal("graphics", File.ReadAllText(Marker))
            ' A graphics backup is not a data folder backup: the data restore refuses it.
            Messages.Clear()
            ' The DialogForm answer from the restore is still registered, so the data restore is
            ' offered that same graphics backup and must refuse it.
            Ui(Sub() Click(Main, "mnuRestoreDataFolder"))
            Assert.Contains(Messages, Function(m) m.Contains("Not a data folder backup file"))
            ' The data folder is backed up the same way.
            AnswerFileDialog(Folder)
            Ui(Sub() Click(Main, "mnuBackupDataFolder"))
            Dim DataBackup = Directory.GetFiles(Folder, "*data folder backup*.WHPEB").Single()
            ' The data backup archive must contain an entry named like the song database file.
            Assert.Contains(Ui(Function() GetSongDatabaseFilename()), New ICSharpCode.SharpZipLib.Zip.ZipFile(DataBackup).Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Select(Function(z) z.Name))
        Finally
            Answers.Remove("DialogForm")
            File.Delete(Marker)
        End Try
    End Sub

    <Fact>
    Public Sub SharedLocationsShowARelocatedDataFolder()
        Dim Main = MainForm()
        ' The location label must show this trailing-backslash path exactly as it was set.
        Dim Folder = Scratch & "shared data\"
        Directory.CreateDirectory(Folder)
        ' The original data path is saved and restored in Finally, so later tests use the normal
        ' folder.
        Dim Before = Ui(Function() ZenvoNia.My.MySettings.Default.DataPath)
        Dim Shown As String = "", Status As String = ""
        Answers("frmViewSharedLocations") = Sub(f)
                                                Shown = DirectCast(Member(f, "lblDataFolderLocation"), Label).Text
                                                Status = DirectCast(Member(f, "lblDataFolderStatus"), Label).Text
                                                Click(f, "cmdClose")
                                            End Sub
        Try
            Ui(Sub() ZenvoNia.My.MySettings.Default.DataPath = Folder)
            Ui(Sub() Click(Main, "mnuViewSharedLocations"))
            ' The window is not modal: it is answered on a later tick.
            WaitUntil(Function() Ui(Function() Status) <> "", 51)
            Assert.Equal(Folder, Shown)
            Assert.Equal("Data folder status: Relocated", Status)
        Finally
            Answers.Remove("frmViewSharedLocations")
            Ui(Sub() ZenvoNia.My.MySettings.Default.DataPath = Before)
        End Try
        ' The relocation wizard steps on from the choice of folders to share.
        Answers("frmRelocatePrompt") = Sub(f)
                                           ' Choosing data relocation and pressing Next must reach
                                           ' the create-and-copy step. Its title is kept before
                                           ' cancelling.
                                           DirectCast(Member(f, "optRelocateData"), RadioButton).Checked = True
                                           Click(f, "cmdNext")
                                           Shown = f.Text
                                           Click(f, "cmdCancel")
                                       End Sub
        Ui(Sub() Click(Main, "mnuRelocate"))
        Assert.Equal("Create new data folder and copy files?", Shown)
        ' Only the graphics folder is shared from a location made on another computer, which has
        ' no data folder.
        Directory.CreateDirectory(Folder & "graphics")
        ' Accepted records whether Next is enabled once the shared folder has been selected.
        Dim Accepted As Boolean
        Answers("frmRelocatePrompt") = Sub(f)
                                           DirectCast(Member(f, "optRelocateGraphics"), RadioButton).Checked = True
                                           Click(f, "cmdNext")
                                           DirectCast(Member(f, "OptDontCreateAndCopy"), RadioButton).Checked = True
                                           Click(f, "cmdNext")
                                           ' The folder dialog answer is queued before the button
                                           ' that opens the dialog is clicked.
                                           AnswerFileDialog(Scratch & "shared data")
                                           Later(Sub()
                                                     Click(f, "cmdSelectFolder")
                                                     Accepted = DirectCast(Member(f, "cmdNext"), Button).Enabled
                                                     Click(f, "cmdCancel")
                                                 End Sub)
                                       End Sub
        Ui(Sub() Click(Main, "mnuRelocate"))
        ' Both answers are removed after the wizard is cancelled. DialogForm came from the
        ' AnswerFileDialog call inside it.
        Answers.Remove("frmRelocatePrompt")
        Answers.Remove("DialogForm")
        Assert.True(Accepted)
        ' Cancelling the wizard must leave the data path as it was.
        Assert.Equal(Before, Ui(Function() ZenvoNia.My.MySettings.Default.DataPath))
    End Sub

    <Fact>
    Public Sub NetworkMasterWritesWhatItShowsAndASlaveOnThatFileShowsIt()
        Dim Main = MainForm()
        Dim CommandFile = Ui(Function() GetNetworkRemoteDatabasePath()) & "Network Remote Feed1.whn"
        Dim Text = "From the master " & Guid.NewGuid.ToString("N")
        ' A slave started on the installed file (the last one used) reads it on the main timer.
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "Data/Network remote control/Network Remote Feed1.whn", CommandFile, True)
        ' The slave is pointed at the installed command file that was just copied into the network
        ' remote folder.
        Ui(Sub() ZenvoNia.My.MySettings.Default.NetworkRemoteSlaveFilename = CommandFile)
        Answers("frmNetworkRemoteSlavePrompt") = Sub(f)
                                                     DirectCast(Member(f, "chkFeed1"), CheckBox).Checked = True
                                                     Click(f, "cmdStart")
                                                 End Sub
        Try
            Ui(Sub() Click(Main, "mnuNetworkRemoteControlStartSlaveMode"))
            ' The test waits for the slave controller's TableNew to be set before the master
            ' writes.
            WaitUntil(Function() Ui(Function() NetworkRemoteSlaveController.TableNew IsNot Nothing), 51)
            ' The master feed writes its first command into that file, and the slave shows it (one
            ' machine here: the slave's feed is ticked again for the master's cue list, and the main
            ' timer, which runs the slave, waits until both texts are shown).
            Ui(Sub()
                   ' The main timer is stopped while both texts are shown, so the slave only acts
                   ' once the second text is shown too.
                   Main.Timer1.Enabled = False
                   Cue().chkFeed1.Enabled = True : Cue().chkFeed1.Checked = True
                   Main.Feed1.Settings.NetworkRemoteMasterEnable = True
                   Main.TabMedia.SelectedTab = Main.SpontTextPage
                   Main.txtSpontTextPrimary.Text = Text
                   Main.txtSpontTextSecondary.Text = ""
                   Click(Main, "cmdSpontShowNow")
                   ' Shown with the master off, this is not written.
                   Main.Feed1.Settings.NetworkRemoteMasterEnable = False
                   Main.txtSpontTextPrimary.Text = "Only here"
                   Click(Main, "cmdSpontShowNow")
                   Main.Timer1.Enabled = True
               End Sub)
            ' The feed must end up showing the master's text and not "Only here", which was shown
            ' last but not written.
            WaitUntil(Function() Ui(Function() Main.Feed1.CurrentTaskText) = Text, 51)
            Assert.Equal(Text, Ui(Function() Main.Feed1.CurrentTaskText))
            Assert.True(Ui(Function() Main.Feed1.NetworkSlaveInProgress))
        Finally
            Answers.Remove("frmNetworkRemoteSlavePrompt")
            Ui(Sub()
                   ' Closing the slave window ends slave mode, and fading to black clears what the
                   ' feed shows.
                   Click(ZenvoNia.My.MyProject.Forms.frmNetworkRemoteSlave, "cmdClose")
                   Click(Main, "cmdFadeToBlack")
               End Sub)
        End Try
        Assert.False(Ui(Function() Main.Feed1.NetworkSlaveInProgress))
        ' After slave mode ends, the main window must be enabled again.
        Assert.True(Ui(Function() Main.Enabled))
    End Sub

    <Fact>
    Public Sub WirelessPresenterKeysStepThroughTheCueListWithItsOptionsAndHelp()
        Dim Main = MainForm()
        ' The cue list starts empty for the refusal check.
        ClearCue()
        Messages.Clear()
        ' An empty cue list is refused.
        Ui(Sub() Click(Main, "mnuWirelessPresenterModeEnable"))
        Assert.Contains(Messages, Function(m) m.Contains("Empty cue list"))
        ' Options: the menu opens the presenter's page; B is set to show the logo.
        Dim BLogo = Ui(Function() ZenvoNia.My.MySettings.Default.WirelessPresenterBLogo)
        Ui(Sub()
               Click(Main, "mnuWirelessPresenterModeOptions")
               Dim Options = ZenvoNia.My.MyProject.Forms.frmOptions
               Assert.Equal("NodeWirelessPresenter", Options.TreeView1.SelectedNode.Name)
               Assert.True(Options.gbWirelessPresenter.Visible)
               Options.chkWirelessPresenterBLogo.Checked = True
               Click(Options, "cmdOK")
               Click(Main, "mnuWirelessPresenterModeHelp")
               Dim Help = ZenvoNia.My.MyProject.Forms.frmHelp
               Assert.True(Help.Visible)
               Help.Close()
           End Sub)
        Assert.True(Ui(Function() ZenvoNia.My.MySettings.Default.WirelessPresenterBLogo))
        Try
            Ui(Sub()
                   ' Every enabled feed box that is not yet ticked gets ticked.
                   For Each Box In {Cue().chkFeed1, Cue().chkFeed2, Cue().chkFeed3, Cue().chkFeed4, Cue().chkFeed5}
                       If Box.Enabled AndAlso Not Box.Checked Then Box.Checked = True
                   Next
                   Main.lvwSongs.SelectedItems.Clear()
                   ' The fixture song is added twice, giving cue items 0 and 1.
                   Main.lvwSongs.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Fixture song").Selected = True
                   Click(Main, "cmdAddSongToCue")
                   Click(Main, "cmdAddSongToCue")
               End Sub)
            ' One monitor: the presenter shows on it after an OK.
            Messages.Clear()
            Ui(Sub() Click(Main, "mnuWirelessPresenterModeEnable"))
            Assert.Contains(Messages, Function(m) m.Contains("Wireless presenter will display on primary monitor"))
            Dim Presenter = Ui(Function() Main.WirelessPresenterForm)
            Assert.True(Ui(Function() WirelessPresenterMode AndAlso Presenter.Visible))
            ' The presenter starts with cue item 0 selected.
            Assert.Equal(0, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
            ' Forward keys walk the song's play order, then on to the next cue item; back keys return.
            For Presses = 1 To 10
                Ui(Sub() Presenter.MyKeyDown(Keys.Space))
                If Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)) = 1 Then Exit For
            Next
            Assert.Equal(1, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
            For Presses = 1 To 10
                ' Left steps back the same way, up to ten presses, until item 0 is selected again.
                Ui(Sub() Presenter.MyKeyDown(Keys.Left))
                If Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)) = 0 Then Exit For
            Next
            Assert.Equal(0, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
            ' B shows the logo, as the option says.
            Ui(Sub() Presenter.MyKeyDown(Keys.B))
            ' With the option on, B makes the active cue list's current item type "Show logo".
            Assert.Equal("Show logo", Ui(Function() Main.CurrentSelectedItems(Main.ActiveCueListIndex).Type))
            ' Escape leaves the mode and brings the main window back.
            Ui(Sub() Presenter.MyKeyDown(Keys.Escape))
            Assert.False(Ui(Function() WirelessPresenterMode))
            Assert.True(Ui(Function() Presenter.IsDisposed AndAlso Main.Opacity = 1 AndAlso Main.Enabled))
        Finally
            Ui(Sub()
                   ' If an assertion left the mode on, Escape is sent to leave it before the
                   ' settings are restored.
                   If WirelessPresenterMode Then Main.WirelessPresenterForm.MyKeyDown(Keys.Escape)
                   ZenvoNia.My.MySettings.Default.WirelessPresenterBLogo = BLogo
                   Click(Main, "cmdFadeToBlack")
               End Sub)
            ClearCue()
        End Try
    End Sub

End Class
