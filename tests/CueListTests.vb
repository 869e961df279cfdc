Imports System.Threading
Imports ZenvoNia

' Cue lists: files, tabs, editing, show-control items, running, stepping, printing,
' auto-run, operator notes and importing songs found only in a cue list.
Public Class CueListTests

    ''' <summary>
    ''' The folder name includes the process id, so concurrent runs keep separate files. It ends in
    ''' "/" so file names can be appended directly with &amp;.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cuetests" & Process.GetCurrentProcess().Id) & "/"

    ''' <summary>
    ''' Returns the controller behind the selected cue-list tab; callers wrap it in Ui.
    ''' </summary>
    Private Shared Function Cue() As clsCueController
        Dim Main = MainForm()
        Return Main.CueControllers(Main.ActiveCueListIndex)
    End Function

    ''' <summary>
    ''' Joins type and title as "ItemType:Title", so one array comparison checks both fields in
    ''' order.
    ''' </summary>
    Private Shared Function Titles(ByVal C As clsCueController) As String()
        Return C.CueList.Select(Function(i) i.ItemType & ":" & i.Title).ToArray()
    End Function

    ''' <summary>Empties the active cue list without saving, as New does.</summary>
    Private Shared Sub NewList()
        ' Clearing Dirty before the New menu runs makes the list count as unchanged.
        Ui(Sub()
               Cue().Dirty = False
               Click(MainForm(), "mnuNewCue")
           End Sub)
    End Sub

    ''' <summary>
    ''' Unlike Handler, the caller chooses the sender and event arguments, and the invoked method's
    ''' result is returned; non-public instance methods are found as well.
    ''' </summary>
    Private Shared Function Call_(ByVal Owner As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Return Owner.GetType().GetMethod(Name, Flags).Invoke(Owner, Args)
    End Function

    Private Shared Sub AddItems(ParamArray Types() As String)
        For Each T In Types
            ' Each type becomes an item titled "<type> item", e.g. "Logo" gives "Logo item", which
            ' the print test looks for.
            Cue().AddCueItem(New clsCueItem With {.ItemType = T, .Title = T & " item"})
        Next
    End Sub

    Private Shared Sub SelectOnly(ByVal Index As Integer)
        ' Setting Selected adds to the selection, so it is cleared first to leave exactly one row
        ' selected.
        Cue().MyListView.MyListView.SelectedItems.Clear()
        Cue().MyListView.MyListView.Items(Index).Selected = True
    End Sub

    <Fact>
    Public Sub CueFileOnTheCommandLineOrFromASecondStartOpensInTheRunningProgram()
        Directory.CreateDirectory(Folder)
        Dim FileName = Folder & "Second start.cue"
        ' A cue file with one item is just that item's line, with no delimiter.
        File.WriteAllText(FileName, New clsCueItem With {.ItemType = "Logo", .Title = "Handed over"}.ToString)
        ' The first start reads the arguments after the quoted program path, as Explorer passes them.
        Assert.Equal(" """ & FileName & """ /autorun", ArgumentsOnly("""C:\Program Files\ZenvoNia.exe"" """ & FileName & """ /autorun"))
        NewList()
        ' A second start hands its command line, split at the spaces, to the running program.
        Ui(Sub() ZenvoNia.My.MyProject.Application.Me_StartupNextInstance(Nothing,
                New Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(FileName.Split(" "c)), True)))
        Assert.Equal({"Logo:Handed over"}, Ui(Function() Titles(Cue())))
        ' The tab takes the file name without its folder or extension.
        Assert.Equal("Second start", Ui(Function() Cue().MyTabPage.Text))
        ' Another kind of file, or one that isn't there, is left alone.
        NewList()
        Ui(Sub() ZenvoNia.My.MyProject.Application.Me_StartupNextInstance(Nothing,
                New Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({Folder & "missing.cue"}), True)))
        Assert.Empty(Ui(Function() Cue().CueList))
    End Sub

    <Fact>
    Public Sub CueListTabsAreAddedSwitchedDraggedAndClosed()
        Dim Main = MainForm()
        Dim First = Ui(Function() Cue())
        ' The new button adds a second controller and selects its tab, index 1.
        Ui(Sub() Click(Main, "cmdNewCue"))
        Dim Second = Ui(Function() Cue())
        Assert.NotSame(First, Second)
        Assert.Equal(2, Ui(Function() Main.CueControllers.Count))
        Assert.Equal(1, Ui(Function() Main.tabCueList.SelectedIndex))
        ' Dragging the first tab onto the new one moves it behind. (Mono's TabControl fails when
        ' the last tab is the one dragged, so the first tab is.)
        Ui(Sub()
               Dim Tabs = Main.tabCueList
               Tabs.SelectedIndex = 0
               Dim Target = Tabs.GetTabRect(1)
               Dim Source = Tabs.GetTabRect(0)
               Call_(Main, "tabCueList_MouseDown", Tabs, New MouseEventArgs(MouseButtons.Left, 1, Source.X + 5, Source.Y + 5, 0))
               Call_(Main, "tabCueList_MouseMove", Tabs, New MouseEventArgs(MouseButtons.Left, 0, Target.X + 5, Target.Y + 5, 0))
               Call_(Main, "tabCueList_MouseUp", Tabs, New MouseEventArgs(MouseButtons.Left, 1, Target.X + 5, Target.Y + 5, 0))
           End Sub)
        ' After the drop, the second cue list's page sits first.
        Assert.Same(Second.MyTabPage, Ui(Function() Main.tabCueList.TabPages(0)))
        ' Switching tabs makes that tab's cue list the active one.
        Ui(Sub() Main.tabCueList.SelectedIndex = 1)
        Assert.Same(First, Ui(Function() Cue()))
        Ui(Sub() Main.tabCueList.SelectedIndex = 0)
        Assert.Same(Second, Ui(Function() Cue()))
        ' Its close button removes it; the only cue list left can't be closed.
        Ui(Sub() Call_(Second.CloseButton, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Assert.Same(First, Ui(Function() Cue()))
        Assert.Equal(1, Ui(Function() Main.tabCueList.TabPages.Count))
        Messages.Clear()
        Ui(Sub() Call_(First.CloseButton, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Assert.Contains(Messages, Function(m) m.Contains("Can't remove the only cue"))
        Assert.Equal(1, Ui(Function() Main.CueControllers.Count))
    End Sub

    <Fact>
    Public Sub CueListItemsAreRenamedEditedCopiedPastedReorderedAndRemoved()
        Dim Main = MainForm()
        NewList()
        Ui(Sub()
               ' Three items: a Logo, a Clear all, and an announcement whose ItemData is the
               ' clsAnnouncement text.
               AddItems("Logo", "Clear all")
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Announcement", .Title = "Old notice", .ItemData = New clsAnnouncement With {.Title = "Old notice"}.ToString})
           End Sub)
        ' Rename through the input box.
        ' Mono's input box is a plain Form.
        Answers("Form") = Sub(f)
                              f.Controls.OfType(Of TextBox).First().Text = "Renamed"
                              f.Controls.OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                          End Sub
        Ui(Sub()
               SelectOnly(0)
               Click(Main, "mnuCueListRenameItem")
           End Sub)
        Answers.Remove("Form")
        Assert.Equal("Renamed", Ui(Function() Cue().CueList(0).Title))
        Assert.Equal("Renamed", Ui(Function() Cue().MyListView.MyListView.Items(0).Text))
        ' Edit the announcement: its fields go to the announcement page, and Done writes them back.
        Ui(Sub()
               ' Row 2 is the announcement; editing it switches the controller into edit mode
               ' before the new title is typed.
               SelectOnly(2)
               Click(Main, "mnuCueListEditItem")
               Assert.True(Cue().EditMode)
               Main.txtAnnouncementTitle.Text = "New notice"
               Click(Main, "cmdAnnouncementEdit")
           End Sub)
        Assert.Equal("New notice", Ui(Function() Cue().CueList(2).Title))
        ' Copy two items and paste them at the end.
        Ui(Sub()
               ' Rows 0 and 1 are copied and the paste appends them, making five items.
               Cue().MyListView.MyListView.SelectedItems.Clear()
               Cue().MyListView.MyListView.Items(0).Selected = True
               Cue().MyListView.MyListView.Items(1).Selected = True
               Click(Main, "mnuCueCopyItem")
               Click(Main, "mnuCueItemPaste")
           End Sub)
        Assert.Equal({"Logo:Renamed", "Clear all:Clear all item", "Announcement:New notice", "Logo:Renamed", "Clear all:Clear all item"}, Ui(Function() Titles(Cue())))
        ' Drag the first row onto the third.
        Ui(Sub()
               Dim Lv = Cue().MyListView.MyListView
               SelectOnly(0)
               Main.ActiveControl = Lv
               ' The data object carries the selected items under the list view collection type's
               ' name, the format a drag within the list uses.
               Dim Data As New DataObject("System.Windows.Forms.ListView+SelectedListViewItemCollection", Lv.SelectedItems)
               ' DragEventArgs take screen coordinates, so the point 3 pixels inside row 2 is
               ' converted with PointToScreen.
               Dim Drop = Lv.PointToScreen(New System.Drawing.Point(Lv.Items(2).Bounds.X + 3, Lv.Items(2).Bounds.Y + 3))
               Dim E As New DragEventArgs(Data, 0, Drop.X, Drop.Y, DragDropEffects.Move, DragDropEffects.None)
               Call_(Cue().MyListView, "MyListView_DragEnter", Lv, E)
               Call_(Cue().MyListView, "MyListView_DragDrop", Lv, E)
           End Sub)
        ' Row 0 is taken out and put in at row 2: [Logo, Clear, Ann, Logo, Clear] becomes [Clear,
        ' Ann, Logo, Logo, Clear].
        Assert.Equal({"Clear all:Clear all item", "Announcement:New notice", "Logo:Renamed", "Logo:Renamed", "Clear all:Clear all item"}, Ui(Function() Titles(Cue())))
        ' The list view rows follow the same order as the cue items.
        Assert.Equal({"Clear all item", "New notice", "Renamed", "Renamed", "Clear all item"}, Ui(Function() Cue().MyListView.MyListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        ' Remove the selected items.
        Ui(Sub()
               ' Rows 3 and 4 are removed together, leaving three in both the items and the view.
               SelectOnly(3)
               Cue().MyListView.MyListView.Items(4).Selected = True
               Click(Main, "cmdRemoveFromCue")
           End Sub)
        Assert.Equal(3, Ui(Function() Cue().CueList.Count))
        Assert.Equal(3, Ui(Function() Cue().MyListView.MyListView.Items.Count))
        ' Files dropped from the file manager become items of their kind at the drop row.
        Ui(Sub()
               Dim Lv = Cue().MyListView.MyListView
               Dim Drop = Lv.PointToScreen(New System.Drawing.Point(Lv.Items(1).Bounds.X + 3, Lv.Items(1).Bounds.Y + 3))
               ' The dropped files' types come from their extensions: .png gives Picture, .mp3
               ' gives Audio and .avi gives Video. They go in at row 1, ahead of the announcement.
               Dim E As New DragEventArgs(New DataObject(DataFormats.FileDrop, {"/tmp/a picture.png", "/tmp/a clip.mp3", "/tmp/a film.avi"}), 0, Drop.X, Drop.Y, DragDropEffects.Move, DragDropEffects.None)
               Call_(Cue().MyListView, "MyListView_DragEnter", Lv, E)
               Call_(Cue().MyListView, "MyListView_DragDrop", Lv, E)
           End Sub)
        Assert.Equal({"Clear all", "Picture", "Audio", "Video", "Announcement", "Logo"}, Ui(Function() Cue().CueList.Select(Function(i) i.ItemType).ToArray()))
        NewList()
    End Sub

    <Fact>
    Public Sub ShowControlItemsAreAddedFromTheMenus()
        Dim Main = MainForm()
        NewList()
        Directory.CreateDirectory(Folder)
        Ui(Sub()
               ' Each menu click appends one item, so seven clicks give seven items in click
               ' order.
               For Each Name In {"mnuAddShowLogo", "mnuAddClearAll", "mnuAddClearToBackground", "mnuAddAudioPlaypauseToCue", "mnuAddVideoPlaypauseToCue", "mnuAddDVDPlayPauseToCue", "mnuAddCDPlayPauseToCue"}
                   Click(Main, Name)
               Next
           End Sub)
        Assert.Equal({"Logo", "Clear all", "Clear to background", "AudioPlayPause", "VideoPlayPause", "DVDPlayPause", "CDPlayPause"}, Ui(Function() Cue().CueList.Select(Function(i) i.ItemType).ToArray()))
        Assert.Equal(7, Ui(Function() Cue().MyListView.MyListView.Items.Count))
        ' A macro file chosen in the file dialog becomes a macro item named after it.
        Dim Macro = Folder & "Opening.mro"
        Ui(Sub()
               ' The macro is built from one recorded event and saved to a file, which the file
               ' dialog answer then picks.
               Cue().MyMacroController.MacroEventsList.Clear()
               Cue().MyMacroController.RecordEvent("Clear all", "", "", "", "", "")
               Cue().MyMacroController.SaveMacro(Macro)
           End Sub)
        AnswerFileDialog(Macro)
        Ui(Sub() Click(Main, "AddMacroToCueToolStripMenuItem"))
        ' The file-dialog answer is registered under "DialogForm", so it is removed by that name.
        Answers.Remove("DialogForm")
        ' The item title is the macro file name without ".mro".
        Assert.Equal("Macro:Opening", Ui(Function() Titles(Cue()).Last()))
        NewList()
    End Sub

    <Fact>
    Public Sub SavedCueListReopensWithTheSameItemsInOrder()
        Directory.CreateDirectory(Folder)
        Dim Main = MainForm()
        Dim FileName = Folder & "Round trip.cue"
        NewList()
        Ui(Sub()
               Main.lvwSongs.SelectedItems.Clear()
               ' The fixture song is picked from the song list and added like a user would; the
               ' other items are added directly with varied data.
               Main.lvwSongs.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Fixture song").Selected = True
               Click(Main, "cmdAddSongToCue")
               ' Chr(6) separates the verses inside a Bible item's ItemData, so the round trip
               ' must keep it.
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Bible", .Title = "John 3:16", .ItemData = "a" & Chr(6) & "b"})
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Announcement", .Title = "Notice", .ItemData = "x"})
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Audio", .Title = "Clip", .ItemData = "/tmp/clip.wav", .InPoint = 5, .OutPoint = 9})
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Picture", .Title = "Pic", .ItemData = "/tmp/pic.png"})
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Message", .Title = "Msg", .ItemData = "Parents of"})
               Click(Main, "mnuAddShowLogo")
               Click(Main, "mnuAddClearAll")
           End Sub)
        Dim Before = Ui(Function() Titles(Cue()))
        AnswerFileDialog(FileName)
        Ui(Sub() Click(Main, "mnuSaveCueAs"))
        Answers.Remove("DialogForm")
        Assert.True(File.Exists(FileName))
        ' Save As names the tab after the file and clears Dirty.
        Assert.Equal("Round trip", Ui(Function() Cue().MyTabPage.Text))
        Assert.False(Ui(Function() Cue().Dirty))
        ' Save writes again to the same file once the list has changed.
        Ui(Sub()
               Click(Main, "mnuAddClearToBackground")
               ' No file-dialog answer is registered here, so the save goes to the file already
               ' chosen.
               Click(Main, "cmdSave")
           End Sub)
        Dim Saved = Ui(Function() Titles(Cue()))
        NewList()
        Assert.Empty(Ui(Function() Cue().CueList))
        ' New empties the list and forgets its file name.
        Assert.Equal("", Ui(Function() Cue().CueListFilename))
        AnswerFileDialog(FileName)
        Ui(Sub() Click(Main, "cmdOpenCue"))
        Answers.Remove("DialogForm")
        Assert.Equal(Saved, Ui(Function() Titles(Cue())))
        Assert.Equal(Before.Concat({"Clear to background:Clear to background"}), Saved)
        ' The list view text is the part after the first colon, so a title such as "John 3:16"
        ' keeps its own colon.
        Assert.Equal(Saved.Select(Function(s) s.Substring(s.IndexOf(":") + 1)), Ui(Function() Cue().MyListView.MyListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        Ui(Sub()
               ' Index 3 is the audio clip (song, Bible, announcement, audio) and index 1 the
               ' Bible item, so their in point and separator survive saving.
               Assert.Equal(5, Cue().CueList(3).InPoint)
               Assert.Equal("a" & Chr(6) & "b", Cue().CueList(1).ItemData)
           End Sub)
        NewList()
    End Sub

    ''' <summary>Ticks the feed boxes that can be ticked, so the list sends to a feed.</summary>
    Private Shared Function TickAFeed() As clsProjector
        ' Only enabled, unticked boxes are ticked; the first feed of the controller is returned
        ' for the checks.
        Dim C = Cue()
        For Each Box In {C.chkFeed1, C.chkFeed2, C.chkFeed3, C.chkFeed4, C.chkFeed5}
            If Box.Enabled AndAlso Not Box.Checked Then Box.Checked = True
        Next
        Return C.Feeds.First()
    End Function

    <Fact>
    Public Sub RunningACueItemShowsItOnTheTickedFeedsAndHoverPreviewsIt()
        Dim Main = MainForm()
        NewList()
        Dim Feed = Ui(Function() TickAFeed())
        Ui(Sub()
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Message", .Title = "Car park", .ItemData = New clsMessage With {.Text = "Car park full", .Duration = 5}.ToString})
               Main.lvwSongs.SelectedItems.Clear()
               Main.lvwSongs.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Fixture song").Selected = True
               Click(Main, "cmdAddSongToCue")
               SelectOnly(0)
               ' Return on the selected row runs the message item, which shows the message window
               ' on the ticked feed.
               Call_(Cue().MyListView, "MyListView_KeyDown", Cue().MyListView.MyListView, New KeyEventArgs(Keys.Return))
           End Sub)
        Assert.True(Ui(Function() Feed.frmMessage.Visible))
        ' The message is ended so it does not stay on the feed.
        Ui(Sub() Cue().MyFeedController.EndMessage(Cue().Feeds))
        ' Double-click on the song loads it into the song controller and play order.
        Ui(Sub()
               SelectOnly(1)
               Call_(Cue().MyListView, "MyListView_MouseDoubleClick", Cue().MyListView.MyListView, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
           End Sub)
        Assert.Equal("Fixture song", Ui(Function() Cue().MySongController.MySong.Title))
        ' Loading the song fills its play order, so its maximum is above zero.
        Assert.True(Ui(Function() Cue().MyPlayOrder.Maximum) > 0)
        ' Moving onto the song with the keys previews it.
        Ui(Sub() Call_(Cue().MyListView, "MyListView_KeyUp", Cue().MyListView.MyListView, New KeyEventArgs(Keys.Down)))
        Assert.Equal("Fixture song", Ui(Function() Cue().MyListView.MySongView.CurrentItemTitle))
        ' With no feed ticked the prompt says so (single monitor demonstration mode, where the
        ' fixture runs, previews everything instead).
        Dim Prompted = False
        Answers("frmNoFeedsSelected") = Sub(f)
                                            Prompted = True
                                            Click(f, "cmdOK")
                                        End Sub
        Ui(Sub()
               For Each Box In {Cue().chkFeed1, Cue().chkFeed2, Cue().chkFeed3, Cue().chkFeed4, Cue().chkFeed5}
                   Box.Checked = False
               Next
               SelectOnly(0)
               ' Preview-everything mode is switched off only around the double-click, so the
               ' prompt for no ticked feed can appear, then turned back on.
               PreviewEverythingMode = False
               Cue().ListViewPerformDoubleClick()
               PreviewEverythingMode = True
           End Sub)
        Answers.Remove("frmNoFeedsSelected")
        Assert.True(Prompted)
        ' The feeds are ticked again so later tests can send to a feed.
        Ui(Sub() TickAFeed())
        NewList()
    End Sub

    <Fact>
    Public Sub NextAndPreviousStepThroughThePlayOrderAndTheCueList()
        Dim Main = MainForm()
        NewList()
        Ui(Sub()
               TickAFeed()
               Main.lvwSongs.SelectedItems.Clear()
               Main.lvwSongs.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Fixture song").Selected = True
               Click(Main, "cmdAddSongToCue")
               AddItems("Clear all", "Clear to background")
               SelectOnly(0)
               ' The song at row 0 is loaded, filling its play order before stepping starts.
               Cue().ListViewPerformDoubleClick()
           End Sub)
        Dim Max = Ui(Function() Cue().MyPlayOrder.Maximum)
        Assert.True(Max > 0)
        ' Next walks the play order, then moves on to the next cue item.
        For i = 1 To Max
            Ui(Sub() Click(Main, "cmdNextPlayOrder"))
        Next
        Assert.Equal(Max, Ui(Function() Cue().MyPlayOrder.Position))
        ' One more Next past the end moves the selection to the next cue row, index 1.
        Ui(Sub() Click(Main, "cmdNextPlayOrder"))
        Assert.Equal(1, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        ' Ctrl+NumPad2 and Ctrl+NumPad8 step the cue list; Ctrl+[ steps the play order back.
        Ui(Sub() Call_(Main, "frmMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.NumPad2)))
        Assert.Equal(2, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        ' Ctrl+NumPad8 steps up one row at a time, so two presses go from row 2 back to row 0.
        Ui(Sub() Call_(Main, "frmMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.NumPad8)))
        Ui(Sub() Call_(Main, "frmMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.NumPad8)))
        Assert.Equal(0, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        Ui(Sub()
               ' Two Next clicks on the song, then Ctrl+[ one step back, leave the play order at
               ' position 1.
               Click(Main, "cmdNextPlayOrder")
               Click(Main, "cmdNextPlayOrder")
               Call_(Main, "frmMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.OemOpenBrackets))
           End Sub)
        Assert.Equal(1, Ui(Function() Cue().MyPlayOrder.Position))
        ' Reset to top and clear.
        Ui(Sub() Click(Main, "mnuPlayOrderResetToTop"))
        Assert.Equal(0, Ui(Function() Cue().MyPlayOrder.Position))
        Ui(Sub() Click(Main, "mnuPlayOrderClear"))
        Assert.Equal(0, Ui(Function() Cue().MyPlayOrder.Maximum))
        NewList()
    End Sub

    <Fact>
    Public Sub CueListIsPrintedThroughThePrintPreview()
        Dim Main = MainForm()
        NewList()
        Ui(Sub() AddItems("Logo", "Clear all"))
        ' The print dialog is answered on a later tick; the preview it opens is answered by the
        ' entry below.
        Answers("frmCuePrint") = Sub(f) Later(Sub() Click(f, "cmdPrint"))
        Dim Printed As New List(Of String)
        Answers("frmPrintPreview") = Sub(f)
                                         ' The preview's private Sections list is copied before
                                         ' Close, so the printed text can be checked after the
                                         ' forms are gone.
                                         Printed.AddRange(CType(Member(f, "Sections"), List(Of String)))
                                         Click(f, "cmdClose")
                                     End Sub
        Ui(Sub() Click(Main, "mnuCueToolsPrint"))
        Answers.Remove("frmCuePrint")
        Answers.Remove("frmPrintPreview")
        Assert.Contains(Printed, Function(t) t.Contains("Logo item") AndAlso t.Contains("Clear all item"))
        NewList()
    End Sub

    <Fact>
    Public Sub AutorunStepsThroughTheTimedItemsPausesAndStops()
        Dim Main = MainForm()
        NewList()
        Ui(Sub()
               TickAFeed()
               AddItems("AudioPlayPause", "VideoPlayPause")
               Cue().MyListView.MyListView.Items(0).Selected = True
               Cue().MyListView.MyListView.Items(1).Selected = True
           End Sub)
        Answers("frmCueListAutorunTimePrompt") = Sub(f)
                                                      ' The default box is cleared so the chosen time of 1
                                                      ' applies; both selected items get it.
                                                      CType(Member(f, "chkDefault"), CheckBox).Checked = False
                                                      CType(Member(f, "udAutorunTime"), NumericUpDown).Value = 1
                                                      Click(f, "cmdOK")
                                                  End Sub
        Ui(Sub() Click(Main, "mnuSetCueListAutorunTime"))
        Answers.Remove("frmCueListAutorunTimePrompt")
        Assert.Equal({1, 1}, Ui(Function() Cue().CueList.Select(Function(i) i.AutorunTime).ToArray()))
        Answers("frmAutorunAndMacroPrompt") = Sub(f)
                                                   ' The primary-monitor box is cleared before Start.
                                                   CType(Member(f, "chkPrimMon"), CheckBox).Checked = False
                                                   Click(f, "cmdStart")
                                               End Sub
        Ui(Sub()
               SelectOnly(0)
               Click(Main, "mnuAutorunCueList")
           End Sub)
        Answers.Remove("frmAutorunAndMacroPrompt")
        Assert.True(Ui(Function() Cue().AutorunController.Running))
        Assert.True(Ui(Function() Main.cmdStopAutorun.Visible))
        ' After a second the timer moves to the next item, and loops back to the first.
        Thread.Sleep(1500)
        Assert.Equal(1, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        Thread.Sleep(1000)
        Assert.Equal(0, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        Ui(Sub() Click(Main, "cmdPauseAutorun"))
        Assert.True(Ui(Function() Cue().AutorunController.Paused))
        ' While paused, the same wait brings no step, so row 0 stays selected.
        Thread.Sleep(1500)
        Assert.Equal(0, Ui(Function() Cue().MyListView.MyListView.SelectedIndices(0)))
        Ui(Sub() Click(Main, "cmdStopAutorun"))
        Assert.False(Ui(Function() Cue().AutorunController.Running))
        Assert.False(Ui(Function() Main.cmdStopAutorun.Visible))
        NewList()
    End Sub

    <Fact>
    Public Sub OperatorNotesAreKeptWithTheSongAndTheCueItem()
        Dim Main = MainForm()
        ' The process id makes the title unique in the song database.
        Dim Title = "Notes song " & Process.GetCurrentProcess().Id
        NewList()
        Ui(Sub()
               SongData.AddSongToDatabase(NewSong(Title))
               ' The list is refilled from the database so the new song can be selected.
               Main.PopulateSongListAndSongListViewFromDatabase()
               Main.lvwSongs.SelectedItems.Clear()
               Main.lvwSongs.Items.Cast(Of ListViewItem).First(Function(i) i.Text = Title).Selected = True
               Click(Main, "cmdAddSongToCue")
               AddItems("Logo")
               SelectOnly(0)
               Cue().ListViewPerformDoubleClick()
               ' The notes text box is private, so it is reached with Member, and its LostFocus
               ' handler is called to store the song's note.
               Dim Box = CType(Member(Cue().MyOpNotes, "MyTextBox"), TextBox)
               Box.Text = "Key of G"
               Call_(Cue().MyOpNotes, "MyTextBox_LostFocus", Box, EventArgs.Empty)
               SelectOnly(1)
               Cue().ListViewPerformDoubleClick()
               ' No LostFocus call follows this text, yet the assert reads it from the cue item.
               Box.Text = "Before the sermon"
           End Sub)
        Assert.Equal("Before the sermon", Ui(Function() Cue().CueList(1).Notes))
        Dim Reloaded As New List(Of clsSong)
        ' The songs are reloaded from the database to show that the note was stored there.
        Ui(Sub() SongData.PopulateSongListWithAllSongsNew(Reloaded))
        Assert.Equal("Key of G", Reloaded.First(Function(s) s.Title = Title).Notes)
        NewList()
    End Sub

    <Fact>
    Public Sub ASongFoundOnlyInACueListIsImportedIntoTheSongDatabase()
        Dim Main = MainForm()
        Dim Title = "Cue only song " & Process.GetCurrentProcess().Id
        NewList()
        ' The item carries the whole song as text in ItemData, while the song is absent from the
        ' library.
        Ui(Sub() Cue().AddCueItem(New clsCueItem With {.ItemType = "Song", .Title = Title, .ItemData = SongTools.WholeSongToString(NewSong(Title))}))
        ' Clicking the song asks to import it; Yes adds it to the library.
        Answers("frmSongNotFoundInCue") = Sub(f) Later(Sub() Click(f, "cmdYes"))
        Ui(Sub()
               SelectOnly(0)
               ' A right click on the row brings up the import prompt, answered on a later tick.
               Call_(Cue().MyListView, "MyListView_MouseClick", Cue().MyListView.MyListView, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
           End Sub)
        Answers.Remove("frmSongNotFoundInCue")
        Assert.Contains(Title, Ui(Function() Main.SongList.Select(Function(s) s.Title).ToArray()))
        Assert.Contains(Title, Ui(Function() Main.lvwSongs.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        ' The menu item does the same; a second import of that title is refused with an error.
        Messages.Clear()
        Ui(Sub() Click(Main, "mnuCueListImportSong"))
        ' The title still appears once, and a message reports the refused second import.
        Assert.Equal(1, Ui(Function() Main.SongList.Where(Function(s) s.Title = Title).Count()))
        Assert.NotEmpty(Messages)
        NewList()
    End Sub

    <Fact>
    Public Sub CueItemLinesParseBackAndBadLinesFail()
        ' Eight fields are enough: Extra1 keeps its value, and empty or non-numeric points become -1.
        Dim Item As New clsCueItem With {.Extra1 = "kept"}
        ' Chr(5) separates the fields: title, type, data, notes, autorun time, player command, in
        ' point and out point. Here "" and "x" both become -1, and Extra1 keeps "kept".
        Item.LoadFromString(String.Join(Chr(5), {"T", "Logo", "D", "N", "7", "cmd", "", "x"}))
        Assert.Equal({"T", "Logo", "D", "N", "cmd", "kept"}, {Item.Title, Item.ItemType, Item.ItemData, Item.Notes, Item.AudioPlayerCommand, Item.Extra1})
        Assert.Equal({7, -1, -1}, {Item.AutorunTime, Item.InPoint, Item.OutPoint})
        Dim Copy As New clsCueItem
        Copy.LoadFromString(Item.ToString)
        ' Loading the written line gives the same line again, so all the fields round-trip.
        Assert.Equal(Item.ToString, Copy.ToString)
        ' Fewer than eight fields, or a time that isn't a number, throw.
        Assert.ThrowsAny(Of Exception)(Sub() Copy.LoadFromString("T" & Chr(5) & "Logo"))
        Assert.ThrowsAny(Of Exception)(Sub() Copy.LoadFromString(String.Join(Chr(5), {"T", "Logo", "D", "N", "soon", "", "", ""})))
        ' Bible verses travel inside ItemData and come back one by one.
        Dim Verses = Ui(Function() New clsCueItem With {.ItemData = "a" & Chr(6) & "b"}.ToBibleVerseList())
        Assert.Equal(2, Verses.Count)
    End Sub

    <Fact>
    Public Sub CueFilesThatAreMissingEmptyOrBrokenLoadAsTheRulesSay()
        Directory.CreateDirectory(Folder)
        Dim Empty = Folder & "empty.cue", Broken = Folder & "broken.cue"
        File.WriteAllText(Empty, "")
        ' The file holds one good item, the delimiter, then a line that cannot be parsed.
        File.WriteAllText(Broken, New clsCueItem With {.ItemType = "Logo", .Title = "Good"}.ToString & CueListItemDelimiter & "bad")
        NewList()
        Ui(Sub()
               ' A missing file is error 53 and leaves the list as it was.
               AddItems("Logo")
               Assert.False(Cue().LoadCueListFromFile(Folder & "none.cue"))
               ' Error 53 is the Visual Basic runtime's "File not found"; the item already in the
               ' list is kept.
               Assert.Equal(53, Cue().ErrorNumber)
               Assert.Single(Cue().CueList)
               ' An empty file is an empty list.
               Assert.True(Cue().LoadCueListFromFile(Empty))
               Assert.Empty(Cue().CueList)
               ' An empty file loads as an empty list and leaves it unchanged.
               Assert.False(Cue().Dirty)
               ' A broken line fails the load, keeping the items read before it.
               Assert.False(Cue().LoadCueListFromFile(Broken))
               ' Items read before the broken line stay in the list.
               Assert.Equal({"Logo:Good"}, Titles(Cue()))
               ' An item of an unknown type is not added.
               Cue().AddCueItem(New clsCueItem With {.ItemType = "Hologram", .Title = "x"})
               Assert.Single(Cue().CueList)
               ' Dirty is cleared so the list counts as unchanged when the menu opens the next
               ' file.
               Cue().Dirty = False
           End Sub)
        ' Opening through the menu reports the failure.
        Messages.Clear()
        AnswerFileDialog(Broken)
        Ui(Sub() Click(MainForm(), "mnuOpenCue"))
        Answers.Remove("DialogForm")
        ' The menu path reports the same broken file with a "Load error" message.
        Assert.Contains(Messages, Function(m) m.Contains("Load error"))
        ' Save As of an empty list is refused.
        NewList()
        Messages.Clear()
        Ui(Sub() Click(MainForm(), "mnuSaveCueAs"))
        ' Save As refuses an empty list with a message containing "empty".
        Assert.Contains(Messages, Function(m) m.Contains("empty"))
    End Sub

End Class
