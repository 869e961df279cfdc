' Manages one cue list tab. It keeps an ordered list of cue items beside a list view that mirrors
' it row for row, and saves and loads that list as delimited text. It also loads a chosen song,
' announcement or Bible passage into the shared song controller, the play order, the notes and
' five per-feed template slots. Initialize has to run before anything else, because it links this
' instance into the song, feed, notes, picture-browser and macro objects and builds the tab's
' controls. Dirty tracks unsaved edits until a save or load clears it. Option Compare Text makes
' every = test and Select Case on strings below ignore letter case, including the item-type
' dispatch.
Option Compare Text
Friend Class clsCueController
    ''' <summary>
    ''' Feeds whose mini previews are redrawn when content is populated. Initialize fills it from
    ''' the feeds that qualify, and after that the five feed checkbox handlers add or remove
    ''' entries.
    ''' </summary>
    Friend Feeds As New List(Of clsProjector)
    ''' <summary>
    ''' Cue items in play order. Index n matches row n of MyListView.MyListView, because
    ''' AddToCueListSong, AddCueItem and removeItem apply each change to both at the same position.
    ''' The ListView helper methods further down touch only the view, so callers that use them must
    ''' make the matching CueList change themselves.
    ''' </summary>
    Friend CueList As New List(Of clsCueItem)
    Friend OwnerForm As Form
    Friend SongList As List(Of clsSong)
    Friend MyListView As New clsCueControllerListView
    ''' <summary>
    ''' Last error from SaveCueListToFile or LoadCueListFromFile. SaveCue, SaveCueAs and LoadCue
    ''' read it to build their message boxes, and the two save paths stay silent when the
    ''' description is 'Aborted'.
    ''' </summary>
    Friend ErrorNumber As Integer
    Friend ErrorDescription As String
    Friend MyTabPage As TabPage
    Friend WithEvents CloseButton As New Button
    Friend WithEvents chkFeed1 As New CheckBox
    Friend WithEvents chkFeed2 As New CheckBox
    Friend WithEvents chkFeed3 As New CheckBox
    Friend WithEvents chkFeed4 As New CheckBox
    Friend WithEvents chkFeed5 As New CheckBox
    Friend lblFeeds As New Label
    ''' <summary>
    ''' Set to True by any add, any removal, or any template or transition change to a song item. It
    ''' is reset by a successful write and by a successful load. LoadCue and the close button ask to
    ''' save while it is set.
    ''' </summary>
    Friend Dirty As Boolean = False
    ''' <summary>
    ''' Empty until the list is first saved or loaded. SaveCue asks for a name only while it is
    ''' empty. Once set, the file name becomes the tab caption through SetCueLabel.
    ''' </summary>
    Friend CueListFilename As String = ""
    Friend WithEvents FeedsButton As New Button
    Friend AutorunController As New clsCueListAutorun
    Friend MySongController As clsSongController
    Friend MyFeedController As clsFeedController
    Friend MyPlayOrder As clsPlayOrder
    Friend MyOpNotes As clsNotes
    Friend MyPictureBrowser As New frmPictureBrowser
    Friend MyMacroController As New clsMacroController
    Friend MyMacroRecordingForm As New frmMacroRecording
    Friend Visible As Boolean = False
    ''' <summary>
    ''' Five template slots created in Initialize. Slot i serves the feed named 'Feed i+1'. The
    ''' refresh methods index slots 0 to 4 directly, so the list has to keep five entries.
    ''' </summary>
    Friend CurrentLoadedPDTs As List(Of clsPDT)
    Private NewPDT As clsPDT
    Friend ShowingInPrimaryMonitor As Boolean = False
    Friend MacroRecording As Boolean = False
    Friend MacroPlaying As Boolean = False
    ''' <summary>
    ''' When set, adding, removing or loading first hides the four announcement and message edit
    ''' buttons on frmMain, then clears this flag.
    ''' </summary>
    Friend EditMode As Boolean = False
    Friend FirstWirelessPresenterItem As Boolean = False
    ''' <summary>
    ''' Last verse list and reference shown on this tab. The Bible populate methods replace them
    ''' only while autorun is not running.
    ''' </summary>
    Friend CurrentBibleVerseList As New List(Of clsBibleVerse)
    Friend CurrentBibleVerseListReference As String = ""
    Friend AllowPreview As Boolean = True
    ''' <summary>
    ''' Backing field for CurrentSelectedItem. AddCueItem points it at every item it receives, even
    ''' one whose type matches no case and is therefore never added.
    ''' </summary>
    Private InternalCurrentSelectedItem As clsCueItem

    ''' <summary>
    ''' Must run before the other members. It links the song, feed, notes, picture browser and macro
    ''' objects back to this instance and creates the five template slots. It then picks the
    ''' starting feeds and builds the list view, close button, feed label and feed checkboxes on the
    ''' passed tab page. Widths and heights are taken from the tab page's size at this moment;
    ''' anchoring then keeps them in step as the tab resizes.
    ''' </summary>
    Friend Sub Initialize(ByRef PassedOwnerForm As Form,
                          ByRef PassedSongList As List(Of clsSong),
                          ByVal PassedListViewContainer As TabPage,
                          ByRef PassedImageList As ImageList,
                          ByVal PassedFeedList As List(Of clsProjector),
                          ByVal PassedSongController As clsSongController,
                          ByVal PassedPlayOrder As clsPlayOrder,
                          ByVal PassedOpNotes As clsNotes)
        MySongController = PassedSongController
        MyFeedController = New clsFeedController
        ' The feed controller's logo restores its state from the saved LogoSettings string and
        ' receives a back reference to its feed controller before any content is shown.
        MyFeedController.Logo.LoadFromString(My.Settings.LogoSettings)
        MyFeedController.Logo.MyFeedController = MyFeedController
        MyFeedController.MyCueController = Me
        MySongController.MyCueController = Me
        MyPlayOrder = PassedPlayOrder
        MyOpNotes = PassedOpNotes
        MyOpNotes.MyCueController = Me
        MyPictureBrowser.chkAutoShow.Checked = True
        MyPictureBrowser.MyCueController = Me
        MyMacroController.Initialize(Me)
        MyMacroRecordingForm.MyCueController = Me
        CurrentLoadedPDTs = New List(Of clsPDT)
        ' Creates one template slot per feed: five slots, matching the five feed checkboxes and
        ' the 'Feed 1' to 'Feed 5' names used throughout.
        For i As Integer = 1 To 5
            NewPDT = New clsPDT
            CurrentLoadedPDTs.Add(NewPDT)
        Next
        ' In the full edition every feed checkbox starts unchecked and disabled, and only feeds
        ' picked by the loop below are enabled and checked again. In the light edition the
        ' checkboxes and their label are hidden instead, but the loop still sets their state and
        ' still fills Feeds.
        If Not LightEdition Then
            chkFeed1.Checked = False
            chkFeed2.Checked = False
            chkFeed3.Checked = False
            chkFeed4.Checked = False
            chkFeed5.Checked = False
            chkFeed1.Enabled = False
            chkFeed2.Enabled = False
            chkFeed3.Enabled = False
            chkFeed4.Enabled = False
            chkFeed5.Enabled = False
        Else
            chkFeed1.Visible = False
            chkFeed2.Visible = False
            chkFeed3.Visible = False
            chkFeed4.Visible = False
            chkFeed5.Visible = False
            lblFeeds.Visible = False
        End If
        ' Feeds is cleared after the checkbox resets above have already raised their
        ' CheckedChanged handlers. The list is then rebuilt only from the feeds that pass the test
        ' in the loop.
        Feeds.Clear()
        For Each Feed As clsProjector In PassedFeedList
            ' And binds tighter than Or. So a feed qualifies when it has no autorun, macro or
            ' network-slave work in progress and its monitor number is above 1. A feed also
            ' qualifies, as a separate test, when preview-everything mode is on and its name
            ' equals the saved primary-monitor feed. A feed on monitor 1 can only qualify through
            ' that second test.
            If Not Feed.AutorunInProgress And
            Not Feed.MacroInProgress And
            Not Feed.NetworkSlaveInProgress And
            Feed.Monitor.WHMonitorNumber > 1 Or
            PreviewEverythingMode And Feed.FeedName = My.Settings.PrimaryMonitorFeed Then
                Feeds.Add(Feed)
                ' Checking a box raises its CheckedChanged handler, which adds the matching
                ' frmMain feed only when Contains reports it absent. If that frmMain feed is the
                ' same object as the one just added, the handler adds nothing more.
                Select Case Feed.FeedName
                    Case "Feed 1"
                        chkFeed1.Enabled = True
                        chkFeed1.Checked = True
                    Case "Feed 2"
                        chkFeed2.Enabled = True
                        chkFeed2.Checked = True
                    Case "Feed 3"
                        chkFeed3.Enabled = True
                        chkFeed3.Checked = True
                    Case "Feed 4"
                        chkFeed4.Checked = True
                        chkFeed4.Enabled = True
                    Case "Feed 5"
                        chkFeed5.Enabled = True
                        chkFeed5.Checked = True
                End Select
            End If
        Next

        OwnerForm = PassedOwnerForm
        SongList = PassedSongList
        ' Each call creates a new ListView for the wrapper and gives the wrapper a back reference
        ' to this controller and to frmMain's song view before the view is configured.
        MyListView.MyListView = New ListView
        MyListView.MyCueController = Me
        MyTabPage = PassedListViewContainer
        MyListView.MySongView = frmMain.MySongView
        With MyListView.MyListView
            .ContextMenuStrip = frmMain.mnuCueList
            MyTabPage.Controls.Add(MyListView.MyListView)
            .Top = 0
            .Left = 0
            .Width = MyTabPage.Width
            ' In the full edition the list stops 33 pixels above the tab's bottom edge, which
            ' leaves a strip for the 'Feeds:' label and the 18-pixel checkboxes. In the light
            ' edition those controls are hidden and the list fills the whole tab.
            If LightEdition Then
                .Height = MyTabPage.Height
            Else
                .Height = MyTabPage.Height - 33
            End If

            ' A single column as wide as the tab, with headers hidden, so each row shows only the
            ' cue title and its small icon from the passed image list.
            .Columns.Add("Column1")
            .Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.None)
            .Columns(0).Width = PassedListViewContainer.Width
            .AllowDrop = True
            ' The tab takes the light theme colour while the list is white, so the bottom strip
            ' that holds the feed controls shows the tab colour.
            PassedListViewContainer.BackColor = GetLightLightColor()
            .BackColor = Color.White
            .BorderStyle = BorderStyle.None
            .CheckBoxes = False
            .Font = New Font("Arial", 10)
            .HeaderStyle = ColumnHeaderStyle.None
            .MultiSelect = True
            .Scrollable = True
            .ShowGroups = True
            .View = View.Details
            .SmallImageList = PassedImageList
            ' All four anchors let the list resize with the tab. Because the bottom edge follows
            ' the tab, the 33-pixel gap for the feed row is kept at any size.
            .Anchor = AnchorStyles.Top Or
                   AnchorStyles.Bottom Or
                   AnchorStyles.Left Or
                   AnchorStyles.Right
            .HideSelection = True
        End With

        ' An 18-pixel close button sits at the list's top edge, with its left edge at list width
        ' minus 36. For a 300-pixel list that puts it at 264, just inside the right border. The
        ' Top/Right anchor keeps it there as the tab resizes, it is hidden in the light edition,
        ' and BringToFront raises it above the list view that covers the same corner.
        With CloseButton
            .BackgroundImageLayout = ImageLayout.Stretch
            .Visible = Not LightEdition
            .ImageAlign = ContentAlignment.MiddleCenter
            .TextAlign = ContentAlignment.MiddleRight
            .Text = ""
            .Image = GetImage("Close")
            .Height = 18
            .Width = 18
            PassedListViewContainer.Controls.Add(CloseButton)
            .Top = MyListView.MyListView.Top
            .Left = MyListView.MyListView.Width - (.Width * 2)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Right
            .BringToFront()
            frmMain.ToolTip1.SetToolTip(CloseButton, "Close this cue tab")
        End With

        ' The bold 'Feeds:' label and the five checkboxes sit along the bottom of the tab's client
        ' area. For a client height of 400 each box's Top is 382, and the Left values 47, 71, 94,
        ' 117 and 140 space the boxes about 23 pixels apart after the label. Bottom/Left anchoring
        ' keeps the row pinned to the lower-left corner as the tab grows.
        lblFeeds.Text = "Feeds:"
        lblFeeds.Font = New System.Drawing.Font(lblFeeds.Font.Name, lblFeeds.Font.Size, System.Drawing.FontStyle.Bold)
        MyTabPage.Controls.Add(lblFeeds)
        lblFeeds.Left = 0
        lblFeeds.Top = MyTabPage.ClientSize.Height - 18
        lblFeeds.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblFeeds.BringToFront()
        ' AutoSize is switched off so the fixed 18 by 18 size set below holds. With empty text,
        ' each box shows only its check square, and the tooltips set next carry the feed names.
        chkFeed1.AutoSize = False
        chkFeed2.AutoSize = False
        chkFeed3.AutoSize = False
        chkFeed4.AutoSize = False
        chkFeed5.AutoSize = False
        chkFeed1.Text = ""
        chkFeed2.Text = ""
        chkFeed3.Text = ""
        chkFeed4.Text = ""
        chkFeed5.Text = ""
        chkFeed1.Width = 18
        chkFeed1.Height = 18
        chkFeed2.Width = 18
        chkFeed2.Height = 18
        chkFeed3.Width = 18
        chkFeed3.Height = 18
        chkFeed4.Width = 18
        chkFeed4.Height = 18
        chkFeed5.Width = 18
        chkFeed5.Height = 18
        ' The tooltips are built from frmMain's feeds as they stand now, before the checkboxes are
        ' added to the tab.
        SetMyCheckboxTooltips()
        MyTabPage.Controls.Add(chkFeed1)
        chkFeed1.Top = MyTabPage.ClientSize.Height - chkFeed1.Height
        chkFeed1.Left = 47
        chkFeed1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        MyTabPage.Controls.Add(chkFeed2)
        chkFeed2.Top = MyTabPage.ClientSize.Height - chkFeed2.Height
        chkFeed2.Left = 71
        chkFeed2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        MyTabPage.Controls.Add(chkFeed3)
        chkFeed3.Top = MyTabPage.ClientSize.Height - chkFeed3.Height
        chkFeed3.Left = 94
        chkFeed3.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        MyTabPage.Controls.Add(chkFeed4)
        chkFeed4.Top = MyTabPage.ClientSize.Height - chkFeed4.Height
        chkFeed4.Left = 117
        chkFeed4.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        MyTabPage.Controls.Add(chkFeed5)
        chkFeed5.Top = MyTabPage.ClientSize.Height - chkFeed5.Height
        chkFeed5.Left = 140
        chkFeed5.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        ' Brings the checkbox row in front of the tab's other controls, including the list view,
        ' which covers the whole tab in the light edition.
        chkFeed1.BringToFront()
        chkFeed2.BringToFront()
        chkFeed3.BringToFront()
        chkFeed4.BringToFront()
        chkFeed5.BringToFront()
    End Sub
    ''' <summary>
    ''' Saves to CueListFilename, asking for a name first when it is empty. The dialog starts in the
    ''' remembered folder only when that setting is on and the folder exists; otherwise it starts in
    ''' the data folder. Returns True only after a successful write, which also clears Dirty and
    ''' renames the tab. Cancelling the dialog leaves the name empty and returns False with no
    ''' message, which LoadCue and the close button treat as cancel.
    ''' </summary>
    Friend Function SaveCue(Optional ByVal SuppressSuccessPrompt As Boolean = False) As Boolean
        SaveCue = False
        If CueListFilename = "" Then
            If My.Settings.RememberCueListFolder And My.Computer.FileSystem.DirectoryExists(My.Settings.CueListFolder) Then
                CueListFilename = InputFileSingle("Enter a name for this cue list and click the 'Save' button.", My.Settings.CueListFolder, ".cue", False, "PridaTia cue list files (*.cue)|*.cue", "Save")
            Else
                CueListFilename = InputFileSingle("Enter a name for this cue list and click the 'Save' button.", GetDataFolder(), ".cue", False, "PridaTia cue list files (*.cue)|*.cue", "Save")
            End If
        End If
        If CueListFilename <> "" Then
            ' The chosen folder is stored before the write, so it is remembered even if the write
            ' then fails.
            My.Settings.CueListFolder = PathOnly(CueListFilename)
            If SaveCueListToFile(CueListFilename, False) Then
                If Not SuppressSuccessPrompt Then MsgBox("Cue list '" & NoPath(NoExt(CueListFilename)) & "' saved successfully", vbOKOnly, "Success")
                SetCueLabel(CueListFilename)
                SaveCue = True
                Dirty = False
            Else
                ' A failure shows the ErrorNumber and ErrorDescription set by SaveCueListToFile,
                ' unless the description is 'Aborted'. CueListFilename keeps the chosen name after
                ' a failed write, so the next SaveCue goes straight to writing without asking
                ' again.
                If ErrorDescription <> "Aborted" Then MsgBox("An error occured saving your cue list. Error: " & ErrorNumber & " " & ErrorDescription, vbExclamation Or vbOKOnly, "Save error")
            End If
        End If
    End Function
    ''' <summary>
    ''' Always asks for a name, starting in the data folder, and adopts that name only after the
    ''' write succeeds, so a failed Save As keeps the previous filename. Unlike SaveCue, it does not
    ''' update the remembered folder, always shows the success message, and returns no result for
    ''' callers to test.
    ''' </summary>
    Friend Sub SaveCueAs()
        Dim NewName As String = InputFileSingle("Enter a name for this cue list and click the 'Save' button.", GetDataFolder(), ".cue", False, "PridaTia cue list files (*.cue)|*.cue", "Save")
        If NewName <> "" Then
            If SaveCueListToFile(NewName, False) Then
                MsgBox("Cue list saved succesfully", vbOKOnly, "Success")
                CueListFilename = NewName
                SetCueLabel(CueListFilename)
                Dirty = False
            Else
                If ErrorDescription <> "Aborted" Then MsgBox("An error occured saving your cue list. Error: " & ErrorNumber & " " & ErrorDescription, vbExclamation Or vbOKOnly, "Save error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a cue list from PassedCueFilename when one is given, otherwise from a file picked in
    ''' an open dialog. RefreshSongs is passed on to LoadCueListFromFile. The stored filename and
    ''' the tab caption change only after a successful load.
    ''' </summary>
    Friend Sub LoadCue(Optional ByVal PassedCueFilename As String = "",
                       Optional ByVal RefreshSongs As Boolean = True)
        ' Result starts as vbNo, so a list with no unsaved changes goes straight to opening.
        ' Cancel on the prompt, or a save that does not complete, stops the load.
        Dim Result As Integer = vbNo
        Dim NewName As String = PassedCueFilename
        If Dirty Then
            Result = MsgBox("There are unsaved changes in this cue list. Would you like to save the changes first? Click 'Yes' to save changes, 'No' to discard changes, or 'Cancel' to abort", vbYesNoCancel, "Save changes first?")
            If Result = vbYes Then
                ' The load stops when SaveCue does not complete.
                If Not SaveCue() Then Result = vbCancel
            End If
        End If
        If Result <> vbCancel Then
            If NewName = "" Then
                If My.Settings.RememberCueListFolder And My.Computer.FileSystem.DirectoryExists(My.Settings.CueListFolder) Then
                    NewName = InputFileSingle("Select a cue list file to open then click the 'Open' button.", My.Settings.CueListFolder, ".cue", True, "PridaTia cue list files (*.cue)|*.cue", "Open")
                Else
                    NewName = InputFileSingle("Select a cue list file to open then click the 'Open' button.", GetDataFolder(), ".cue", True, "PridaTia cue list files (*.cue)|*.cue", "Open")
                End If
            End If
            If NewName <> "" Then
                ' The folder of the chosen file is remembered before loading, whether or not the
                ' load then succeeds.
                My.Settings.CueListFolder = PathOnly(NewName)
                If LoadCueListFromFile(NewName, RefreshSongs) Then
                    CueListFilename = NewName
                    SetCueLabel(CueListFilename)
                Else
                    MsgBox("An error occured loading your cue list. Error: " & ErrorNumber & " " & ErrorDescription, vbExclamation Or vbOKOnly, "Load error")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each cue item's ToString text to PassedFilename, joined by CueListItemDelimiter with
    ''' no delimiter after the last item, and replaces any existing contents. With items A, B and C
    ''' the file holds A, delimiter, B, delimiter, C. An empty list writes an empty file, which
    ''' LoadCueListFromFile reads back as no items. The overwrite prompt appears only when
    ''' PromptToOverwrite is True and the file exists; both callers here pass False.
    ''' </summary>
    Friend Function SaveCueListToFile(ByVal PassedFilename As String,
                                      ByVal PromptToOverwrite As Boolean) As Boolean
        Dim Result As Integer = vbYes
        If FileExists(PassedFilename) And PromptToOverwrite Then
            Result = MsgBox("The file: " & NoPath(PassedFilename) & "Already exists. Do you want to overwrite it? Click 'Yes' to overwrite or 'No' to cancel", vbYesNo, "Overwrite existing file?")
        End If
        If Result = vbYes Then
            Try
                ' Song items are refreshed through UpdateAllSongs before serialising, so the file
                ' carries the current version of each song from the song list rather than the copy
                ' stored when the item was added.
                UpdateAllSongs()
                Dim StringToSave As String = ""
                If CueList.Count > 0 Then
                    For i As Integer = 0 To CueList.Count - 1
                        StringToSave &= CueList(i).ToString
                        If i <> CueList.Count - 1 Then StringToSave &= CueListItemDelimiter
                    Next
                End If
                ' Using closes the writer even when Write throws. Dirty is cleared only after a
                ' complete write, so a failed write leaves it as it was.
                Using sw As New System.IO.StreamWriter(PassedFilename)
                    sw.Write(StringToSave)
                End Using
                SaveCueListToFile = True
                Dirty = False
            Catch ex As Exception
                ErrorNumber = Err.Number
                ErrorDescription = Err.Description
                SaveCueListToFile = False
            End Try
        Else
            SaveCueListToFile = False
        End If
    End Function
    ''' <summary>
    ''' Replaces the whole cue list with the file's items, in file order, and returns True on
    ''' success. A missing file returns False with ErrorNumber 53 and 'File not found.' and leaves
    ''' the current list untouched. A read or parse exception also returns False, but only after the
    ''' list and view were cleared, so only the items added before the failure remain.
    ''' </summary>
    Friend Function LoadCueListFromFile(ByVal PassedFilename As String,
                                        Optional ByVal RefreshSongs As Boolean = True) As Boolean
        If FileExists(PassedFilename) Then
            If EditMode Then
                frmMain.cmdAnnouncementEdit.Visible = False
                frmMain.cmdAnnouncementCancelEdit.Visible = False
                frmMain.cmdMessageCancelEdit.Visible = False
                frmMain.cmdMessageDoneEdit.Visible = False
                EditMode = False
            End If
            Try
                Dim sr As New System.IO.StreamReader(PassedFilename)
                CueList.Clear()
                MyListView.MyListView.Items.Clear()
                ' Splitting on the delimiter gives one entry per cue item. An empty file gives a
                ' single empty string, which the next line turns into Nothing so that no blank
                ' item is created.
                Dim StringToProcess() As String = Split(sr.ReadToEnd, CueListItemDelimiter)
                If StringToProcess.Count = 1 AndAlso StringToProcess(0) = "" Then StringToProcess = Nothing 'File was empty
                sr.Close()
                sr.Dispose()
                If Not IsNothing(StringToProcess) Then
                    For Each CueItem As String In StringToProcess
                        Dim NewCueItem As New clsCueItem
                        NewCueItem.ErrorDescription = ""
                        NewCueItem.ErrorNumber = 0
                        NewCueItem.LoadFromString(CueItem)
                        ' With RefreshSongs on, a Song item whose title is found in SongList has
                        ' its stored data replaced with that song's current data. A title with no
                        ' match keeps the data saved in the file.
                        If NewCueItem.ItemType = "Song" And RefreshSongs Then
                            Dim TmpSong As clsSong = FindSongByNameInList(NewCueItem.Title, SongList)
                            If TmpSong IsNot Nothing Then NewCueItem.ItemData = SongTools.WholeSongToString(TmpSong)
                        End If
                        ' AddCueItem sets Dirty and selects each new row, so Dirty is reset once
                        ' all items are in. The last item of a recognised type ends up as
                        ' CurrentSelectedItem and as the selected row.
                        AddCueItem(NewCueItem)
                    Next
                End If
                Dirty = False
                LoadCueListFromFile = True
            Catch ex As Exception
                ErrorNumber = Err.Number
                ErrorDescription = Err.Description
                LoadCueListFromFile = False
            End Try
        Else
            ErrorNumber = 53
            ErrorDescription = "File not found."
            LoadCueListFromFile = False
        End If
    End Function
    ''' <summary>
    ''' Applies a song's new template list and default flags to every Song item in this list with
    ''' the same title. Each match is deserialised, updated and serialised back, and the list is
    ''' marked dirty. The template slots are then reloaded if that song is the one now shown in the
    ''' song controller.
    ''' </summary>
    Friend Sub UpdateSongDisplayTemplates(ByVal PassedSong As clsSong,
                                          ByVal PassedTemplates As List(Of String),
                                          ByVal PassedTemplateDefaults As List(Of String))
        Dim SongToChange As clsSong
        For Each CueListItem As clsCueItem In CueList
            If CueListItem.Title = PassedSong.Title And CueListItem.ItemType = "Song" Then
                SongToChange = New clsSong
                SongToChange = SongTools.WholeSongFromString(CueListItem.ItemData)
                SongToChange.ProjectorDisplayTemplateFilenames = PassedTemplates
                SongToChange.PRJDefaults = PassedTemplateDefaults
                CueListItem.ItemData = SongTools.WholeSongToString(SongToChange)
                Dirty = True
                frmMain.EnableDisableCueButtonsAndMenu()
            End If
        Next
        RefreshPDTsAfterSelectedNewForCurrentSong(PassedSong)
    End Sub
    ''' <summary>
    ''' Re-reads each Song item's stored data, looks up the current version in the song list, and
    ''' stores that version back. When the lookup returns Nothing the item keeps its existing data;
    ''' items of other types are skipped.
    ''' </summary>
    Friend Sub UpdateAllSongs()
        For Each CueListItem As clsCueItem In CueList
            If CueListItem.ItemType = "Song" Then
                Dim TmpSong As clsSong = SongTools.WholeSongFromString(CueListItem.ItemData)
                TmpSong = GetCurrentVersionOfSongInSongList(TmpSong)
                If TmpSong IsNot Nothing Then CueListItem.ItemData = SongTools.WholeSongToString(TmpSong)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like UpdateSongDisplayTemplates but replaces the Transitions of every Song item with a
    ''' matching title. It then lets the song controller pick up the new transitions if that song is
    ''' the one shown.
    ''' </summary>
    Friend Sub UpdateSongTransitions(ByVal PassedSong As clsSong,
                                          ByVal PassedTransitions As List(Of clsTransition))
        Dim SongToChange As clsSong
        For Each CueListItem As clsCueItem In CueList
            If CueListItem.Title = PassedSong.Title And CueListItem.ItemType = "Song" Then
                SongToChange = SongTools.WholeSongFromString(CueListItem.ItemData)
                SongToChange.Transitions = PassedTransitions
                CueListItem.ItemData = SongTools.WholeSongToString(SongToChange)
                Dirty = True
                frmMain.EnableDisableCueButtonsAndMenu()
            End If
        Next
        RefreshTransitionsAfterSelectedNewForCurrentSong(PassedSong)
    End Sub
    ''' <summary>
    ''' Wraps a song in a new Song cue item and appends it, or inserts it at PassedPosition, in both
    ''' CueList and the list view. Unlike AddCueItem, it leaves the list view selection and
    ''' CurrentSelectedItem as they were. PassedPosition -1 means append; any other value is used as
    ''' the insert index for both lists.
    ''' </summary>
    Friend Sub AddToCueListSong(ByVal PassedSong As clsSong,
                                Optional ByVal PassedPosition As Integer = -1)
        If EditMode Then
            frmMain.cmdAnnouncementEdit.Visible = False
            frmMain.cmdAnnouncementCancelEdit.Visible = False
            frmMain.cmdMessageCancelEdit.Visible = False
            frmMain.cmdMessageDoneEdit.Visible = False
            EditMode = False
        End If
        Dirty = True
        Dim NewCueItem As New clsCueItem
        With NewCueItem
            .Title = PassedSong.Title
            .AudioPlayerCommand = ""
            .ItemType = "Song"
            .ItemData = SongTools.WholeSongToString(PassedSong)
        End With
        If PassedPosition = -1 Then
            CueList.Add(NewCueItem)
            ListViewAddItem(PassedSong.Title, getImageListName("Song"))
        Else
            CueList.Insert(PassedPosition, NewCueItem)
            ListViewInsertItem(PassedPosition, PassedSong.Title, getImageListName("Song"))
        End If
        frmMain.EnableDisableCueButtonsAndMenu()
    End Sub
    ''' <summary>
    ''' Adds a prepared cue item at the end when PassedPosition is -1, otherwise at PassedPosition.
    ''' It clears the selection, focuses and selects the new row, and picks the row icon from
    ''' ItemType. For example, a CDTrack item at position 2 is inserted at index 2 of CueList and
    ''' gets the 'CD' icon on row 2.
    ''' </summary>
    Friend Sub AddCueItem(ByVal PassedCueItem As clsCueItem,
                          Optional ByVal PassedPosition As Integer = -1)
        If EditMode Then
            frmMain.cmdAnnouncementEdit.Visible = False
            frmMain.cmdAnnouncementCancelEdit.Visible = False
            frmMain.cmdMessageCancelEdit.Visible = False
            frmMain.cmdMessageDoneEdit.Visible = False
            EditMode = False
        End If
        Dirty = True
        CurrentSelectedItem = PassedCueItem
        ' An ItemType that matches none of these cases is added to neither list, yet
        ' CurrentSelectedItem and Dirty have already been set above.
        Select Case PassedCueItem.ItemType
            Case "Song"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Song"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Song"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Bible"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Bible"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Bible"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            ' MIDI, Video, Audio, PowerPoint, Other, Picture and Impress items pass their ItemData
            ' through AllSpecialFoldersToSymbols before being stored. Every other type is stored
            ' with its data as given.
            Case "MIDI"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("MIDI"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("MIDI"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Announcement"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Announcement"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Announcement"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Video"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Video"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Video"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Audio"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Audio"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Audio"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "AudioPlayList"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("AudioPlayList"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("AudioPlayList"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "CDTrack"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("CD"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("CD"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "CDPlayList"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("CDPlayList"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("CDPlayList"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "DVDClip"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("DVD"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("DVD"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "PowerPoint"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    ' For PowerPoint items, an OutPoint of 1 selects the PowerPointImport icon
                    ' instead of the PowerPoint icon. OutPoint has no other effect in this method.
                    If PassedCueItem.OutPoint = 1 Then
                        MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("PowerPointImport"))
                    Else
                        MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("PowerPoint"))
                    End If
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    If PassedCueItem.OutPoint = 1 Then
                        MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("PowerPointImport"))
                    Else
                        MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("PowerPoint"))
                    End If
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Other"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Other"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Other"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Picture"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Picture"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Picture"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Picture slideshow"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("SlideShow"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("SlideShow"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Spontaneous"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Spont"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Spont"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Logo"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Logo"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Logo"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Clear all"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("ClearAll"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("ClearAll"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Clear to background"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("ClearToBackground"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("ClearToBackground"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Message"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Message"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Message"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Web"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Web"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Web"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Impress"
                AllSpecialFoldersToSymbols(PassedCueItem.ItemData)
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("OO"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("OO"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "Macro"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Play"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Play"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            ' The play/pause control types reuse the icon of their media type: Video, Audio, CD
            ' and DVD in turn.
            Case "VideoPlayPause"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Video"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Video"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "AudioPlayPause"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("Audio"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("Audio"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "CDPlayPause"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("CD"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("CD"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
            Case "DVDPlayPause"
                MyListView.MyListView.SelectedItems.Clear()
                If PassedPosition = -1 Then
                    CueList.Add(PassedCueItem)
                    MyListView.MyListView.Items.Add(PassedCueItem.Title, getImageListName("DVD"))
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Focused = True
                    MyListView.MyListView.Items(MyListView.MyListView.Items.Count - 1).Selected = True
                Else
                    CueList.Insert(PassedPosition, PassedCueItem)
                    MyListView.MyListView.Items.Insert(PassedPosition, PassedCueItem.Title, getImageListName("DVD"))
                    MyListView.MyListView.Items(PassedPosition).Focused = True
                    MyListView.MyListView.Items(PassedPosition).Selected = True
                End If
        End Select
        ' Runs after every case, including an unmatched type, so frmMain refreshes its cue buttons
        ' and menu state after each add attempt.
        frmMain.EnableDisableCueButtonsAndMenu()
    End Sub
    ''' <summary>
    ''' Shows or hides this list's controls. The macro recording form is shown only while
    ''' MacroRecording is set. The picture browser is always hidden first, then shown again only if
    ''' it is populated and neither autorun nor macro playback is running. Hiding always hides both
    ''' forms.
    ''' </summary>
    Friend Sub SetVisibility(ByVal PassedVisible As Boolean)
        MyListView.MyListView.Visible = PassedVisible
        If PassedVisible Then
            MyMacroRecordingForm.Visible = MacroRecording
        Else
            MyMacroRecordingForm.Visible = False
        End If
        CloseButton.Visible = PassedVisible
        MyPictureBrowser.Visible = False
        If MyPictureBrowser.Populated And Not AutorunController.Running And
        Not MacroPlaying Then
            MyPictureBrowser.Visible = PassedVisible
        End If
        Visible = PassedVisible
    End Sub
    ''' <summary>
    ''' These helpers change only the list view. They leave CueList, Dirty and EditMode alone, so
    ''' the caller has to make the matching CueList change to keep the two aligned.
    ''' </summary>
    Friend Sub ListViewInsertItem(ByVal PassedIndex As Integer, ByVal PassedText As String, ByVal PassedImageName As String)
        MyListView.MyListView.Items.Insert(PassedIndex, PassedText, PassedImageName)
    End Sub
    Friend Sub ListViewAddItem(ByVal PassedText As String, ByVal PassedImageName As String)
        MyListView.MyListView.Items.Add(PassedText, PassedImageName)
    End Sub
    Friend Sub ListViewRemoveItem(ByVal PassedIndex As Integer)
        MyListView.MyListView.Items.RemoveAt(PassedIndex)
    End Sub
    ''' <summary>
    ''' Removes the item at PassedIndex from both CueList and the list view and marks the list
    ''' dirty. PassedIndex has to be valid for both lists, or RemoveAt throws.
    ''' </summary>
    Friend Sub removeItem(ByVal PassedIndex As Integer)
        If EditMode Then
            frmMain.cmdAnnouncementEdit.Visible = False
            frmMain.cmdAnnouncementCancelEdit.Visible = False
            frmMain.cmdMessageCancelEdit.Visible = False
            frmMain.cmdMessageDoneEdit.Visible = False
            EditMode = False
        End If
        CueList.RemoveAt(PassedIndex)
        MyListView.MyListView.Items.RemoveAt(PassedIndex)
        Dirty = True
    End Sub
    Friend Sub ListViewSelectItem(ByVal PassedIndex As Integer)
        MyListView.MyListView.Items(PassedIndex).Selected = True
    End Sub
    Friend Sub ListViewPerformDoubleClick()
        MyListView.MyDoubleClick()
    End Sub
    Friend Sub ChangeListViewImageList(ByRef PassedImageList As ImageList)
        MyListView.MyListView.SmallImageList = PassedImageList
    End Sub
    Friend Sub ListViewDeselectAll()
        MyListView.MyListView.SelectedItems.Clear()
    End Sub

    Public Property CurrentSelectedItem As clsCueItem
        Get
            Return InternalCurrentSelectedItem
        End Get
        Set(value As clsCueItem)
            InternalCurrentSelectedItem = value
        End Set
    End Property
    Private Sub CloseButton_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles CloseButton.MouseClick
        ' Closing is refused while this is the only cue list. Cancel on the prompt keeps the tab;
        ' Yes saves and then removes it only when the save succeeds.
        If frmMain.CueControllers.Count > 1 Then
            ' Result starts as vbNo, so a list with no unsaved changes is removed without a
            ' prompt.
            Dim Result As Integer = vbNo
            If Dirty Then
                Result = MsgBox("There are unsaved changes in this cue list. Would you like to save the changes first? Click 'Yes' to save changes, 'No' to discard changes, or 'Cancel' to abort", vbYesNoCancel, "Save changes?")
                If Result = vbYes Then
                    If Not SaveCue() Then Result = vbCancel
                End If
            End If
            If Result <> vbCancel Then
                frmMain.RemoveCurrentCueList()
            End If
        Else
            MsgBox("You can't remove the only cue list. If you want to open a different cue click the 'Open cue list' button.", vbOKOnly, "Can't remove the only cue")
        End If
    End Sub
    ''' <summary>
    ''' Sets the tab caption from the filename with NoExt and then NoPath applied. Any exception is
    ''' swallowed, so a caption problem cannot turn a save or load that has already succeeded into
    ''' an error.
    ''' </summary>
    Private Sub SetCueLabel(ByVal PassedFilename As String)
        Try
            MyTabPage.Text = NoPath(NoExt(PassedFilename))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These five handlers keep Feeds in step with the checkboxes. Checking a box adds the matching
    ''' frmMain feed when it is absent, and unchecking removes it, so these handlers never add the
    ''' same feed twice. They also run when Initialize sets Checked in code.
    ''' </summary>
    Private Sub chkFeed1_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeed1.CheckedChanged
        If chkFeed1.Checked Then
            If Not Feeds.Contains(frmMain.Feed1) Then Feeds.Add(frmMain.Feed1)
        Else
            If Feeds.Contains(frmMain.Feed1) Then Feeds.Remove(frmMain.Feed1)
        End If
    End Sub
    Private Sub chkFeed2_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeed2.CheckedChanged
        If chkFeed2.Checked Then
            If Not Feeds.Contains(frmMain.Feed2) Then Feeds.Add(frmMain.Feed2)
        Else
            If Feeds.Contains(frmMain.Feed2) Then Feeds.Remove(frmMain.Feed2)
        End If
    End Sub
    Private Sub chkFeed3_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeed3.CheckedChanged
        If chkFeed3.Checked Then
            If Not Feeds.Contains(frmMain.Feed3) Then Feeds.Add(frmMain.Feed3)
        Else
            If Feeds.Contains(frmMain.Feed3) Then Feeds.Remove(frmMain.Feed3)
        End If
    End Sub
    Private Sub chkFeed4_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeed4.CheckedChanged
        If chkFeed4.Checked Then
            If Not Feeds.Contains(frmMain.feed4) Then Feeds.Add(frmMain.feed4)
        Else
            If Feeds.Contains(frmMain.feed4) Then Feeds.Remove(frmMain.feed4)
        End If
    End Sub
    Private Sub chkFeed5_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeed5.CheckedChanged
        If chkFeed5.Checked Then
            If Not Feeds.Contains(frmMain.feed5) Then Feeds.Add(frmMain.feed5)
        Else
            If Feeds.Contains(frmMain.feed5) Then Feeds.Remove(frmMain.feed5)
        End If
    End Sub

    ''' <summary>
    ''' Loads a song into the song controller, play order and notes, and updates frmMain's labels
    ''' when this list is visible. It then fills the five template slots and redraws previews on the
    ''' checked feeds. VJPDTs and VJTransitions override the song's own templates and transitions.
    ''' The song controller stays disabled throughout and gets its earlier Enabled value back at the
    ''' end. An exception anywhere in the outer Try skips the remaining steps but not that restore.
    ''' </summary>
    Friend Sub PopulateMyElementsFromSong(ByVal PassedSong As clsSong,
                                          Optional ByVal VJPDTs As List(Of String) = Nothing,
                                          Optional ByVal VJTransitions As List(Of clsTransition) = Nothing) 'VJ stands for 'Video jockey', it is controlled from the transitions chooser.
        Dim SongControllerEnabledStorage As Boolean = MySongController.Enabled
        Dim i As Integer = 0
        Try
            MySongController.Enabled = False 'To prevent thrashing repeated events and slowing the app down
            If MacroRecording Then MyMacroController.RecordEvent("Populate from song", "", SongTools.WholeSongToString(PassedSong))
            MySongController.PopulateWithSong(PassedSong, False, VJTransitions, My.Settings.SongControllerShowAltLanguage)
            MySongController.SetScrollbars()
            UpdateSongControllerScrollPositions()
            MyPlayOrder.PlayOrderPieces = PassedSong.PlayOrder
            MyPlayOrder.PopulateTextBox()
            ' The notes object is disabled while its song and text box are set, then given back
            ' its previous Enabled value.
            Dim TmpEnabled = MyOpNotes.Enabled
            MyOpNotes.Enabled = False
            MyOpNotes.CurrentSong = PassedSong
            MyOpNotes.PopulateTextBox()
            MyOpNotes.Enabled = TmpEnabled
            If Visible Then
                frmMain.SetOpNotesLabel()
                frmMain.lblNotes.Text = "Notes for: " & PassedSong.Title
                frmMain.SetSongControllerLabel("", -1, PassedSong)
                ' frmMain keeps a title and type for each cue list. This path writes the entry at
                ' ActiveCueListIndex, whereas the announcement path looks up this controller's own
                ' index.
                frmMain.CurrentSelectedItems(frmMain.ActiveCueListIndex).Title = PassedSong.Title
                frmMain.CurrentSelectedItems(frmMain.ActiveCueListIndex).Type = "Song"
                frmMain.SetFormCaption()
            End If

            'Load pdts to slots
            Dim TmpPDT As String
            Dim TmpPDTList As List(Of String) = ConvertDefaultsToPDTFilenames(PassedSong.ProjectorDisplayTemplateFilenames)
            ' Each VJPDTs entry other than 'None' replaces the template in the same slot. With
            ' VJPDTs of 'None' and 'X.prj', slot 0 keeps the song's template and slot 1 uses
            ' X.prj. A VJPDTs list longer than the slot list throws on indexing, which ends the
            ' method through the outer Catch.
            If Not VJPDTs Is Nothing Then
                For Each PDT As String In VJPDTs
                    If PDT <> "None" Then TmpPDTList(i) = PDT
                    i += 1
                Next
            End If
            Application.DoEvents()
            i = 0
            ' Each slot's template name is resolved in four steps. An empty or 'Default' name
            ' becomes the Feed 1 song default setting. Symbols are then expanded. A file sitting
            ' directly in the data folder is redirected into its 'Display Templates' subfolder.
            ' Finally, if the resulting file does not exist, the Feed 1 song default is used
            ' instead. The other populate methods and the song refresh repeat this same chain.
            For Each TmpPDT In TmpPDTList
                Dim Str As String = TmpPDT.Clone
                If Str = "" Or Str = "Default" Then Str = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                Str = ConvertSymbolToFullDefaultDataPath(Str)
                If PathOnly(Str) = GetDataFolder() Then Str = PathOnly(Str) & "Display Templates\" & NoPath(Str)
                If Not FileExists(ConvertSymbolToFullTemplateDataPath(Str)) Then
                    Str = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                End If
                Try
                    ' & binds more loosely than +, so 'Feed ' & i + 1.ToString adds first: slot 0
                    ' pairs with 'Feed 1' and slot 4 with 'Feed 5'. A failed load is ignored and
                    ' the steps below still run for that slot.
                    CurrentLoadedPDTs(i).LoadFromPrj(Str, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                Catch

                End Try
                ' A template whose background is 'Live' switches off frmMain's live video checkbox
                ' when it is checked.
                If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                    frmMain.chkVideoLive.Checked = False
                End If
                ' Only feeds currently in Feeds get their mini view resized, the slot's template
                ' assigned and a preview drawn. Unchecked feeds still have their slot loaded but
                ' show nothing new.
                If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                    GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                    GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                    MyFeedController.DoPRJPreview("Song", Str, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView, , , , , , , GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex)
                End If
                i += 1
            Next
        Catch
        End Try
        MySongController.Enabled = SongControllerEnabledStorage
    End Sub

    ''' <summary>
    ''' Reloads template slots after a song's templates change, and does nothing during autorun,
    ''' macro playback or VJ mode. With PassedSong, it acts only when that title matches the song
    ''' now in the song controller: it reloads all slots and draws previews on checked feeds only if
    ''' NewSongSelected. Without a song, each slot whose PRJDefaults flag reads 'True' is reloaded
    ''' from that feed's song default, with device 0.
    ''' </summary>
    Friend Sub RefreshPDTsAfterSelectedNewForCurrentSong(Optional ByVal PassedSong As clsSong = Nothing)
        Dim i As Integer = 0
        If Not AutorunInProgress And Not MacroPlaybackInProgress And Not VJModeEnabled Then
            If Not PassedSong Is Nothing Then
                If Not MySongController.MySong Is Nothing Then
                    If MySongController.MySong.Title = PassedSong.Title Then
                        Dim TmpPDTList As List(Of String) = PassedSong.ProjectorDisplayTemplateFilenames
                        TmpPDTList = ConvertDefaultsToPDTFilenames(PassedSong.ProjectorDisplayTemplateFilenames)
                        For Each TmpPDT As String In TmpPDTList
                            Dim Str As String = TmpPDT.Clone
                            If Str = "" Or Str = "Default" Then Str = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                            Str = ConvertSymbolToFullDefaultDataPath(Str)
                            If PathOnly(Str) = GetDataFolder() Then Str = PathOnly(Str) & "Display Templates\" & NoPath(Str)
                            If Not FileExists(ConvertSymbolToFullTemplateDataPath(Str)) Then
                                Str = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                            End If
                            Try
                                CurrentLoadedPDTs(i).LoadFromPrj(Str, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                            Catch

                            End Try
                            If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                                frmMain.chkVideoLive.Checked = False
                            End If
                            If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                                GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                                GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                                If MySongController.NewSongSelected Then
                                    MyFeedController.DoPRJPreview("Song", Str, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView, , , , , , , GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex)
                                End If
                            End If
                            i += 1
                        Next
                    End If
                End If
            Else
                If Not MySongController.MySong Is Nothing Then
                    ' PRJDefaults holds one string per feed, and only the text 'True' (in any case
                    ' here) counts. The five fixed indexes mean the list needs at least five
                    ' entries.
                    If MySongController.MySong.PRJDefaults(0) = "True" Then
                        CurrentLoadedPDTs(0).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1), 0, True, Feed1Settings.DefaultRegion)
                    End If
                    If MySongController.MySong.PRJDefaults(1) = "True" Then
                        CurrentLoadedPDTs(1).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2), 0, True, Feed2Settings.DefaultRegion)
                    End If
                    If MySongController.MySong.PRJDefaults(2) = "True" Then
                        CurrentLoadedPDTs(2).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3), 0, True, Feed3Settings.DefaultRegion)
                    End If
                    If MySongController.MySong.PRJDefaults(3) = "True" Then
                        CurrentLoadedPDTs(3).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4), 0, True, Feed4Settings.DefaultRegion)
                    End If
                    If MySongController.MySong.PRJDefaults(4) = "True" Then
                        CurrentLoadedPDTs(4).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5), 0, True, Feed5Settings.DefaultRegion)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the five Bible default templates, one per feed, but only when no song is loaded and a
    ''' Bible verse is selected, and never during autorun, macro playback or VJ mode. No previews
    ''' are drawn here.
    ''' </summary>
    Friend Sub RefreshPDTsAfterSelectedNewForBible()
        If Not AutorunInProgress And Not MacroPlaybackInProgress And Not VJModeEnabled Then
            If MySongController.MySong Is Nothing And MySongController.BibleVerseSelected Then
                CurrentLoadedPDTs(0).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.BibleDefaultPDTFeed1), 0, True, Feed1Settings.DefaultRegion)
                CurrentLoadedPDTs(1).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.BibleDefaultPDTFeed2), 0, True, Feed2Settings.DefaultRegion)
                CurrentLoadedPDTs(2).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.BibleDefaultPDTFeed3), 0, True, Feed3Settings.DefaultRegion)
                CurrentLoadedPDTs(3).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.BibleDefaultPDTFeed4), 0, True, Feed4Settings.DefaultRegion)
                CurrentLoadedPDTs(4).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.BibleDefaultPDTFeed5), 0, True, Feed5Settings.DefaultRegion)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does for transitions what the song template refresh does for templates. A matching
    ''' PassedSong hands its Transitions list to the song controller as CurrentTransitions. A call
    ''' without a song reloads the song default in each of the five slots whose UseDefault is set.
    ''' </summary>
    Friend Sub RefreshTransitionsAfterSelectedNewForCurrentSong(Optional ByVal PassedSong As clsSong = Nothing)
        If Not AutorunInProgress And Not MacroPlaybackInProgress And Not VJModeEnabled Then
            If Not PassedSong Is Nothing Then
                If Not MySongController.MySong Is Nothing Then
                    If MySongController.MySong.Title = PassedSong.Title Then
                        MySongController.CurrentTransitions = PassedSong.Transitions
                    End If
                End If
            Else
                If Not MySongController.MySong Is Nothing Then
                    If MySongController.MySong.Transitions(0).UseDefault Then
                        MySongController.CurrentTransitions(0).LoadDefaultForSongs(0)
                    End If
                    If MySongController.MySong.Transitions(1).UseDefault Then
                        MySongController.CurrentTransitions(1).LoadDefaultForSongs(1)
                    End If
                    If MySongController.MySong.Transitions(2).UseDefault Then
                        MySongController.CurrentTransitions(2).LoadDefaultForSongs(2)
                    End If
                    If MySongController.MySong.Transitions(3).UseDefault Then
                        MySongController.CurrentTransitions(3).LoadDefaultForSongs(3)
                    End If
                    If MySongController.MySong.Transitions(4).UseDefault Then
                        MySongController.CurrentTransitions(4).LoadDefaultForSongs(4)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the Bible default transition into all five slots under the same conditions as the
    ''' Bible template refresh: no song loaded, a verse selected, and no autorun, macro playback or
    ''' VJ mode.
    ''' </summary>
    Friend Sub RefreshTransitionsAfterSelectedNewForBible()
        If Not AutorunInProgress And Not MacroPlaybackInProgress And Not VJModeEnabled Then
            If MySongController.MySong Is Nothing And MySongController.BibleVerseSelected Then
                MySongController.CurrentTransitions(0).LoadDefaultForBible(0)
                MySongController.CurrentTransitions(1).LoadDefaultForBible(1)
                MySongController.CurrentTransitions(2).LoadDefaultForBible(2)
                MySongController.CurrentTransitions(3).LoadDefaultForBible(3)
                MySongController.CurrentTransitions(4).LoadDefaultForBible(4)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the song and Bible refreshes, this one still runs in VJ mode; only autorun or macro
    ''' playback blocks it. It also needs an announcement selected with no song loaded. A passed
    ''' announcement supplies all five templates. Otherwise only slots flagged 'True' in
    ''' PRJDefaultList reload from the announcement defaults. Regions are passed as empty strings.
    ''' </summary>
    Friend Sub RefreshPDTsAfterSelectedNewForAnnouncement(Optional ByVal PassedAnnouncement As clsAnnouncement = Nothing)
        If Not AutorunInProgress And Not MacroPlaybackInProgress Then
            If MySongController.MySong Is Nothing And MySongController.AnnouncementSelected Then
                If Not PassedAnnouncement Is Nothing Then
                    For i As Integer = 0 To 4
                        CurrentLoadedPDTs(i).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(PassedAnnouncement.ProjectorDisplayTemplates(i)), 0, True, "")
                        'Set pdt to display region if necessary - for backward compatibility
                        If frmMain.FeedList.Count > i Then
                            ' A slot whose loaded region name is 'Default' is given the feed's
                            ' configured default region, looked up by its description. This
                            ' happens only for feeds that exist in frmMain.FeedList and have
                            ' settings.
                            If Not frmMain.FeedList(i).Settings Is Nothing Then
                                If CurrentLoadedPDTs(i).DisplayRegion.RegionName = "Default" Then 'There was a bug in the version rolled out with 1.0.6.0, couldn't look up default correctly. Fix that here:
                                    CurrentLoadedPDTs(i).DisplayRegion = RegionFromDescription(frmMain.FeedList(i).Settings.DefaultRegion)
                                End If
                            End If
                        End If
                    Next
                Else
                    If MySongController.Announcement.PRJDefaultList(0) = "True" Then
                        CurrentLoadedPDTs(0).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1), 0, True, "")
                    End If
                    If MySongController.Announcement.PRJDefaultList(1) = "True" Then
                        CurrentLoadedPDTs(1).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2), 0, True, "")
                    End If
                    If MySongController.Announcement.PRJDefaultList(2) = "True" Then
                        CurrentLoadedPDTs(2).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3), 0, True, "")
                    End If
                    If MySongController.Announcement.PRJDefaultList(3) = "True" Then
                        CurrentLoadedPDTs(3).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4), 0, True, "")
                    End If
                    If MySongController.Announcement.PRJDefaultList(4) = "True" Then
                        CurrentLoadedPDTs(4).LoadFromPrj(ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5), 0, True, "")
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills all five transition slots from Clone of the passed announcement's transitions. With no
    ''' announcement, it loads each slot's announcement default instead, and a failure there stops
    ''' the remaining slots without any message. As with the template refresh, VJ mode does not
    ''' block it.
    ''' </summary>
    Friend Sub RefreshTransitionsAfterSelectedNewForAnnouncement(Optional ByVal PassedAnnouncement As clsAnnouncement = Nothing)
        If Not AutorunInProgress And Not MacroPlaybackInProgress Then
            If MySongController.MySong Is Nothing And MySongController.AnnouncementSelected Then
                If Not PassedAnnouncement Is Nothing Then
                    For i As Integer = 0 To 4
                        MySongController.CurrentTransitions(i) = PassedAnnouncement.Transitions(i).Clone
                    Next
                Else
                    Try
                        MySongController.CurrentTransitions(0).LoadDefaultForAnnouncements(0)
                        MySongController.CurrentTransitions(1).LoadDefaultForAnnouncements(1)
                        MySongController.CurrentTransitions(2).LoadDefaultForAnnouncements(2)
                        MySongController.CurrentTransitions(3).LoadDefaultForAnnouncements(3)
                        MySongController.CurrentTransitions(4).LoadDefaultForAnnouncements(4)
                    Catch

                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads an announcement much as the song path loads a song. It sets the feed controller's
    ''' announcement region and text-box style, fills the song controller, play order and labels,
    ''' and clears the notes' current song. It then loads and previews the five template slots.
    ''' There is no VJ override, and an empty or missing template still falls back to the Feed 1
    ''' song default setting.
    ''' </summary>
    Friend Sub PopulateMyElementsFromAnnouncements(ByVal PassedAnnouncement As clsAnnouncement)
        Dim SongControllerEnabledStorage As Boolean = MySongController.Enabled
        Try
            MySongController.Enabled = False 'To prevent thrashing repeated events and slowing the app down
            If MacroRecording Then MyMacroController.RecordEvent("Populate from announcement", "", PassedAnnouncement.ToString)
            ' The frmMain.CurrentSelectedItems entry written below is found by this controller's
            ' position in frmMain.CueControllers, rather than by ActiveCueListIndex as in the song
            ' path.
            Dim TmpCueIndex As Integer = frmMain.CueControllers.IndexOf(Me)
            MyFeedController.AnnouncementDisplayRegionForProjection = PassedAnnouncement.DisplayRegion.RegionName
            MyFeedController.AnnouncementTextBoxStyleForProjection = PassedAnnouncement.TextBoxStyle
            MySongController.PopulateWithAnnouncement(PassedAnnouncement)
            MySongController.SetScrollbars()
            UpdateSongControllerScrollPositions()
            MyPlayOrder.PlayOrderPieces = PassedAnnouncement.PlayOrder
            MyPlayOrder.PopulateTextBox()
            MyOpNotes.CurrentSong = Nothing
            If Visible Then
                frmMain.SetOpNotesLabel()
                frmMain.SetSongControllerLabel(PassedAnnouncement.Title)
                frmMain.lblNotes.Text = "Notes for: " & PassedAnnouncement.Title
                frmMain.CurrentSelectedItems(TmpCueIndex).Title = PassedAnnouncement.Title
                frmMain.CurrentSelectedItems(TmpCueIndex).Type = "Announcement"
                frmMain.SetFormCaption()
            End If

            Dim i As Integer = 0
            'Load pdts to slots
            Dim TmpPDT As String
            Dim Tmp As String

            ' ConvertDefaultsToPDTFilenames is called with True here; the song path leaves that
            ' argument at its default.
            Dim TmpPDTList As List(Of String) = ConvertDefaultsToPDTFilenames(PassedAnnouncement.ProjectorDisplayTemplates, True)
            i = 0
            For Each TmpPDT In TmpPDTList
                Tmp = TmpPDT.Clone
                If Tmp = "" Or Tmp = "Default" Then Tmp = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                Tmp = ConvertSymbolToFullDefaultDataPath(Tmp)
                If PathOnly(Tmp) = GetDataFolder() Then Tmp = PathOnly(Tmp) & "Display Templates\" & NoPath(Tmp)
                If Not FileExists(ConvertSymbolToFullTemplateDataPath(Tmp)) Then
                    Tmp = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                End If
                Try
                    CurrentLoadedPDTs(i).LoadFromPrj(Tmp, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                Catch

                End Try
                If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                    frmMain.chkVideoLive.Checked = False
                End If
                If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                    GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                    GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                    MyFeedController.DoPRJPreview("Announcement", Tmp, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView, , , , , , , GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex)
                End If
                i += 1
            Next
        Catch

        End Try
        MySongController.Enabled = SongControllerEnabledStorage
    End Sub
    ''' <summary>
    ''' Shows a prepared list of Bible verses. Outside autorun, it sets frmMain's book, chapter and
    ''' verse combos from the first and last verses and records the list and reference. It then
    ''' fills the song controller, play order and five template slots, starting from
    ''' frmMain.BiblePDTS. VJ templates apply only when the VJToBibleToo setting is on.
    ''' </summary>
    Friend Sub PopulateMyElementsFromBibleVerseList(ByVal PassedVerseList As List(Of clsBibleVerse),
                                                    Optional ByVal PassedReference As String = "",
                                                    Optional ByVal VJPDTs As List(Of String) = Nothing,
                                                    Optional ByVal VJTransitions As List(Of clsTransition) = Nothing)
        Dim SongControllerEnabledStorage As Boolean = MySongController.Enabled
        Dim i As Integer = 0
        Dim TmpEndIndex As Integer = 1
        Try
            MySongController.Enabled = False 'To prevent thrashing repeated events and slowing the app down
            If MacroRecording Then MyMacroController.RecordEvent("Populate from bible verse list", "", BibleVerseListToString(PassedVerseList), PassedReference)
            MyOpNotes.CurrentSong = Nothing
            If Not AutorunController.Running Then
                Try
                    ' Combo indexes are zero-based, so chapter 3 verse 16 selects indexes 2 and
                    ' 15. If any of these assignments throws, the rest are skipped and TmpEndIndex
                    ' keeps its starting value of 1, which is later applied to the to-verse combo.
                    frmMain.SetBibleBookComboFromName(frmMain.cboFromBook, PassedVerseList(0).BookTitle)
                    frmMain.SetBibleBookComboFromName(frmMain.cboToBook, PassedVerseList(PassedVerseList.Count - 1).BookTitle)
                    frmMain.cboFromChapter.SelectedIndex = PassedVerseList(0).ChapterNumber - 1
                    frmMain.cboToChapter.SelectedIndex = PassedVerseList(PassedVerseList.Count - 1).ChapterNumber - 1
                    frmMain.cboFromVerse.SelectedIndex = PassedVerseList(0).VerseNumber - 1
                    TmpEndIndex = PassedVerseList.Last.VerseNumber - 1
                Catch

                End Try
                CurrentBibleVerseList = PassedVerseList
                If PassedReference = "" Then
                    ' Without a passed reference, the first verse's own reference becomes the
                    ' recorded reference, and the label below uses it too.
                    CurrentBibleVerseListReference = PassedVerseList(0).Reference
                Else
                    CurrentBibleVerseListReference = PassedReference
                End If
            End If
            If Visible Then
                If PassedReference = "" Then
                    frmMain.SetSongControllerLabel(PassedVerseList(0).Reference)
                Else
                    frmMain.SetSongControllerLabel(PassedReference)
                End If
            End If
            ' The list returned by PopulateWithBibleVerses replaces PassedVerseList, and the
            ' play-order pieces below are built from it.
            PassedVerseList = MySongController.PopulateWithBibleVerses(PassedVerseList, frmMain.BiblePDTS, False)
            MySongController.SetScrollbars()
            UpdateSongControllerScrollPositions()
            If Not AutorunController.Running Then frmMain.cboToVerse.SelectedIndex = TmpEndIndex
            Dim TmpPlayorderPieces As New List(Of String)
            ' Each verse gives one trimmed play-order piece: its alternate-language reference when
            ' SongControllerShowAltLanguage is on, otherwise its primary reference.
            For Each VerseItem As clsBibleVerse In PassedVerseList
                If My.Settings.SongControllerShowAltLanguage Then
                    TmpPlayorderPieces.Add(Trim(VerseItem.AltLangReference))
                Else
                    TmpPlayorderPieces.Add(Trim(VerseItem.Reference))
                End If
            Next
            MyPlayOrder.PlayOrderPieces = TmpPlayorderPieces
            MyPlayOrder.PopulateTextBox()

            'Load pdts to slots
            Dim TmpPDT As String
            Dim TmpPDTList As New List(Of String)
            ' Templates start as entries copied into a new local list, so the VJ overrides below
            ' change only this list and not frmMain.BiblePDTS.
            For Each PDT As String In frmMain.BiblePDTS
                TmpPDTList.Add(PDT.Clone)
            Next
            If Not VJPDTs Is Nothing And My.Settings.VJToBibleToo Then
                For Each PDT As String In VJPDTs
                    If PDT <> "None" Then TmpPDTList(i) = PDT
                    i += 1
                Next
            End If
            i = 0
            Dim Tmp As String
            For Each TmpPDT In TmpPDTList
                Tmp = TmpPDT.Clone
                If Tmp = "" Or Tmp = "Default" Then Tmp = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                Tmp = ConvertSymbolToFullDefaultDataPath(Tmp)
                If PathOnly(Tmp) = GetDataFolder() Then Tmp = PathOnly(Tmp) & "Display Templates\" & NoPath(Tmp)
                If Not FileExists(ConvertSymbolToFullTemplateDataPath(Tmp)) Then
                    Tmp = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                End If
                Try
                    CurrentLoadedPDTs(i).LoadFromPrj(Tmp, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                Catch

                End Try
                If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                    frmMain.chkVideoLive.Checked = False
                End If
                If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                    GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                    GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                    ' This preview call passes no live video device index, unlike the other
                    ' populate paths.
                    MyFeedController.DoPRJPreview("Bible", Tmp, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView)
                End If
                i += 1
            Next
        Catch

        End Try
        MySongController.Enabled = SongControllerEnabledStorage
    End Sub
    ''' <summary>
    ''' Turns dropped Bible text into verse slides. Text with piece labels becomes one verse per
    ''' label, and alternate-language text is paired with those verses by label order. Plain text is
    ''' re-wrapped to the projector width and cut into slides of at most BibleMaxLinesPerSlide
    ''' lines; alternate text is cut the same way, and the two lists are padded to equal length.
    ''' Outside autorun the result is recorded, and it is always shown through the song controller,
    ''' template slots and play order.
    ''' </summary>
    Friend Sub PopulateMyElementsFromBibleDragDropText(ByVal PassedText As String,
                                                       ByVal PassedReference As String,
                                                       Optional ByVal PassedAltLangReference As String = "",
                                                       Optional ByVal PassedAltLangText As String = "")
        Dim SongControllerEnabledStorage As Boolean = MySongController.Enabled
        MySongController.Enabled = False 'To prevent thrashing repeated events and slowing the app down
        If MacroRecording Then MyMacroController.RecordEvent("Populate from bible drag drop text", "", PassedText, PassedReference, PassedAltLangReference, PassedAltLangText)
        MyOpNotes.CurrentSong = Nothing
        If Visible Then
            frmMain.SetSongControllerLabel(PassedReference)
        End If
        Dim TmpBibleVerse As clsBibleVerse

        Dim DifferentVerseCounter As Integer

        Dim TmpBibleVersesList As New List(Of clsBibleVerse)
        Dim TmpBibleVersesListAlt As New List(Of clsBibleVerse)

        Dim i As Integer
        Dim j As Integer

        i = 0
        j = 0

        ' Lines before the first label line are skipped. Each label starts a new verse whose
        ' Reference is the label without its angle brackets. Body lines are appended to the verse
        ' opened by the latest label.
        If SongTools.HasPieceLabel(PassedText) Then
            For Each LineItem As String In Split(PassedText, vbCrLf)

                If SongTools.IsPieceLabel(LineItem) Then 'Is new verse divider
                    If Not TmpBibleVerse Is Nothing Then
                        TmpBibleVersesList.Add(TmpBibleVerse)
                    End If
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.Reference = LineItem.Replace("<", "").Replace(">", "")
                ElseIf Not TmpBibleVerse Is Nothing Then
                    ' The first body line of a verse is preceded by that verse's reference, plus a
                    ' blank line when BibleBlankLineAfterReference is on, so each slide opens with
                    ' its heading.
                    If ("" & TmpBibleVerse.VerseText).Length = 0 Then
                        TmpBibleVerse.VerseText = TmpBibleVerse.Reference & vbCrLf
                        If My.Settings.BibleBlankLineAfterReference Then TmpBibleVerse.VerseText &= vbCrLf
                    End If
                    TmpBibleVerse.VerseText &= LineItem & vbCrLf
                End If
                j += 1
            Next
            If Not TmpBibleVerse Is Nothing Then
                TmpBibleVersesList.Add(TmpBibleVerse)
            End If
            i = 0
            j = 0
            For Each LineItem As String In Split(PassedAltLangText, vbCrLf)

                If SongTools.IsPieceLabel(LineItem) Then 'Is new verse divider
                    If j > 0 Then
                        i += 1
                    End If
                    If i > TmpBibleVersesList.Count - 1 Then Exit For
                    TmpBibleVersesList(i).AltLangReference = LineItem.Replace("<", "").Replace(">", "")
                Else
                    If ("" & TmpBibleVersesList(i).AltLangVerseText).Length = 0 Then
                        TmpBibleVersesList(i).AltLangVerseText = TmpBibleVersesList(i).AltLangReference & vbCrLf
                        If My.Settings.BibleBlankLineAfterReference Then TmpBibleVersesList(i).AltLangVerseText &= vbCrLf
                    End If
                    TmpBibleVersesList(i).AltLangVerseText &= LineItem + vbCrLf
                End If
                j += 1
            Next

            ' Trailing blank lines are removed from both the primary and the alternate text of
            ' every verse.
            For Each VerseItem As clsBibleVerse In TmpBibleVersesList
                VerseItem.VerseText = RemoveTrailingBlankLines(VerseItem.VerseText)
                VerseItem.AltLangVerseText = RemoveTrailingBlankLines(VerseItem.AltLangVerseText)
            Next
        Else
            'No pieces - process out PassedText and PassedAltLangText into several slddes if the're too them.
            Dim TmpTextString As String
            Dim TmpAltString As String
            TmpTextString = PassedReference & vbCrLf
            TmpAltString = PassedAltLangReference & vbCrLf
            If My.Settings.BibleBlankLineAfterReference Then
                TmpTextString &= vbCrLf
                TmpAltString &= vbCrLf
            End If
            ' Line breaks become spaces so that FitTextToProjectorWidth can re-wrap the text for
            ' Feed 1's current template. The reference heading, with an optional blank line, is
            ' added in front after fitting, so it counts toward the slide line limit.
            PassedText = Replace(PassedText, vbCrLf, " ")
            PassedText = TmpTextString & FitTextToProjectorWidth(PassedText, frmMain.FeedList(0).PDT.Filename, frmMain.FeedList(0), , , My.Settings.BibleMasterFontSizeAdjust)
            If PassedAltLangText <> "" Then
                PassedAltLangText = TmpAltString & FitTextToProjectorWidth(PassedAltLangText, frmMain.FeedList(0).PDT.Filename, frmMain.FeedList(0), , , My.Settings.BibleMasterFontSizeAdjust)
            End If

            TmpBibleVerse = New clsBibleVerse
            DifferentVerseCounter = 0
            j = 0
            If NumberOfLines(PassedText, vbCrLf) <= My.Settings.BibleMaxLinesPerSlide Then
                TmpBibleVerse.Reference = PassedReference
                TmpBibleVerse.VerseText = PassedText
                TmpBibleVerse.AltLangReference = PassedAltLangReference
                TmpBibleVerse.AltLangVerseText = PassedAltLangText
                TmpBibleVersesList.Add(TmpBibleVerse)
            Else
                Dim TmpLines() As String = Split(PassedText, vbCrLf)
                i = 0
                While TmpLines.Count - i > My.Settings.BibleMaxLinesPerSlide - 1
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.Reference = PassedReference & "-" & DifferentVerseCounter + 1.ToString
                    ' In this branch the alternate fields start empty. When alternate text exists,
                    ' the pairing step further down fills them.
                    TmpBibleVerse.VerseText = ""
                    TmpBibleVerse.AltLangVerseText = ""
                    For j = 0 To My.Settings.BibleMaxLinesPerSlide - 1
                        TmpBibleVerse.VerseText &= TmpLines(j + i)
                        If j <> My.Settings.BibleMaxLinesPerSlide - 1 Then TmpBibleVerse.VerseText &= vbCrLf
                    Next
                    i += My.Settings.BibleMaxLinesPerSlide
                    TmpBibleVersesList.Add(TmpBibleVerse)
                    DifferentVerseCounter += 1
                End While
                If i < TmpLines.Count Then
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.Reference = PassedReference & "-" & DifferentVerseCounter + 1.ToString
                    TmpBibleVerse.VerseText = ""
                    TmpBibleVerse.AltLangVerseText = ""
                    For j = i To TmpLines.Count - 1
                        TmpBibleVerse.VerseText &= TmpLines(j)
                        If j <> TmpLines.Count - 1 Then TmpBibleVerse.VerseText &= vbCrLf
                    Next
                    TmpBibleVersesList.Add(TmpBibleVerse)
                    DifferentVerseCounter += 1
                End If
            End If

            ' The alternate text goes through the same split into its own list. Only VerseText and
            ' Reference are set on those entries, and they are then copied onto the primary verses
            ' by position.
            If PassedAltLangText <> "" Then
                'Alt language
                If NumberOfLines(PassedAltLangText, vbCrLf) <= My.Settings.BibleMaxLinesPerSlide Then
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.Reference = PassedAltLangReference
                    TmpBibleVerse.VerseText = PassedAltLangText
                    TmpBibleVersesListAlt.Add(TmpBibleVerse)
                Else
                    Dim TmpLines() As String = Split(PassedAltLangText, vbCrLf)
                    i = 0
                    DifferentVerseCounter = 0
                    While TmpLines.Count - i > My.Settings.BibleMaxLinesPerSlide - 1
                        TmpBibleVerse = New clsBibleVerse
                        TmpBibleVerse.Reference = PassedAltLangReference & "-" & DifferentVerseCounter + 1.ToString
                        TmpBibleVerse.VerseText = ""
                        For j = 0 To My.Settings.BibleMaxLinesPerSlide - 1
                            TmpBibleVerse.VerseText &= TmpLines(j + i)
                            If j <> My.Settings.BibleMaxLinesPerSlide - 1 Then TmpBibleVerse.VerseText &= vbCrLf
                        Next
                        i += My.Settings.BibleMaxLinesPerSlide
                        TmpBibleVersesListAlt.Add(TmpBibleVerse)
                        DifferentVerseCounter += 1
                    End While
                    If i < TmpLines.Count Then
                        TmpBibleVerse = New clsBibleVerse
                        TmpBibleVerse.Reference = PassedAltLangReference & "-" & DifferentVerseCounter + 1.ToString
                        TmpBibleVerse.VerseText = ""
                        For j = i To TmpLines.Count - 1
                            TmpBibleVerse.VerseText &= TmpLines(j)
                            If j <> TmpLines.Count - 1 Then TmpBibleVerse.VerseText &= vbCrLf
                        Next
                        TmpBibleVersesListAlt.Add(TmpBibleVerse)
                        DifferentVerseCounter += 1
                    End If
                End If

                'Make sure both sets of text have the same number of verses.
                While TmpBibleVersesList.Count < TmpBibleVersesListAlt.Count
                    ' Padding entries show '-'. If the primary text makes 2 slides and the
                    ' alternate 3, the primary list gains a third slide showing '-'; the loop
                    ' after this one pads the alternate side the same way.
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.VerseText = "-"
                    TmpBibleVerse.Reference = "No more prim lang text"
                    TmpBibleVersesList.Add(TmpBibleVerse)
                End While
                While TmpBibleVersesListAlt.Count < TmpBibleVersesList.Count
                    TmpBibleVerse = New clsBibleVerse
                    TmpBibleVerse.VerseText = "-"
                    TmpBibleVerse.Reference = "No More Alt Lang Text"
                    TmpBibleVersesListAlt.Add(TmpBibleVerse)
                End While

                For Each VerseItem As clsBibleVerse In TmpBibleVersesList
                    ' Each primary verse's position comes from IndexOf, and the alternate entry at
                    ' that same position is copied across. The padding above ensures that position
                    ' exists.
                    VerseItem.AltLangVerseText = TmpBibleVersesListAlt(TmpBibleVersesList.IndexOf(VerseItem)).VerseText
                    VerseItem.AltLangReference = TmpBibleVersesListAlt(TmpBibleVersesList.IndexOf(VerseItem)).Reference
                Next
            End If

        End If
        ' Outside autorun, the built list and the dropped reference become the current verse list.
        If Not AutorunController.Running Then
            CurrentBibleVerseList = TmpBibleVersesList
            CurrentBibleVerseListReference = PassedReference
        End If
        ' True is passed as the third argument here, where the verse-list and passage paths pass
        ' False; the returned list is not used on this path.
        MySongController.PopulateWithBibleVerses(TmpBibleVersesList, frmMain.BiblePDTS, True)
        MySongController.SetScrollbars()
        UpdateSongControllerScrollPositions()
        Dim TmpPDT As String
        i = 0
        Dim TmpPDTList As New List(Of String)
        For Each PDT As String In frmMain.BiblePDTS
            TmpPDTList.Add(PDT.Clone)
        Next
        ' Only this template loop sits inside a Try. No VJ override is applied on this path, and
        ' the Feed 1 song default still stands in for empty or missing templates.
        Try
            For Each TmpPDT In TmpPDTList
                Dim Str As String = TmpPDT.Clone
                If Str = "" Or Str = "Default" Then Str = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                Str = ConvertSymbolToFullDefaultDataPath(Str)
                If PathOnly(Str) = GetDataFolder() Then Str = PathOnly(Str) & "Display Templates\" & NoPath(Str)
                If Not FileExists(ConvertSymbolToFullTemplateDataPath(Str)) Then
                    Str = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                End If
                Try
                    CurrentLoadedPDTs(i).LoadFromPrj(Str, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                Catch
                End Try
                If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                    frmMain.chkVideoLive.Checked = False
                End If
                If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                    GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                    GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                    MyFeedController.DoPRJPreview("Bible", Str, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView, , , , , , , GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex)
                End If
                i += 1
            Next
        Catch
        End Try
        ' The play order is built last, from the final verse list, using the same
        ' alternate-or-primary reference choice as the other Bible paths.
        Dim TmpPlayorderPieces2 As New List(Of String)
        For Each VerseItem As clsBibleVerse In TmpBibleVersesList
            If My.Settings.SongControllerShowAltLanguage Then
                TmpPlayorderPieces2.Add(Trim(VerseItem.AltLangReference))
            Else
                TmpPlayorderPieces2.Add(Trim(VerseItem.Reference))
            End If
        Next
        MyPlayOrder.PlayOrderPieces = TmpPlayorderPieces2
        MyPlayOrder.PopulateTextBox()
        MySongController.Enabled = SongControllerEnabledStorage
    End Sub
    ''' <summary>
    ''' Fetches a passage's verses from the configured source and optionally adds an
    ''' alternate-language version. It gives each verse a reference heading and shows the result
    ''' through the song controller, play order and five template slots. frmSongView is hidden
    ''' first. Source errors appear in message boxes but do not stop the method. If PassageVerseList
    ''' is still Nothing after the fetches, nothing more is displayed. Enabled is restored after the
    ''' outer Try whatever happens inside it.
    ''' </summary>
    Friend Sub PopulateMyElementsFromBiblePassage(ByVal PassedPassage As clsBiblePassage,
                                                  Optional ByVal VJPDTs As List(Of String) = Nothing,
                                                  Optional ByVal VJTransitions As List(Of clsTransition) = Nothing)
        frmSongView.Visible = False
        Dim Result As String = ""
        Dim Bible As New clsBibleWebService
        Dim BibleAltLang As New clsBibleWebService
        Dim SongControllerEnabledStorage As Boolean = MySongController.Enabled
        Dim i As Integer = 0
        Try
            MySongController.Enabled = False 'To prevent thrashing repeated events and slowing the app down
            If MacroRecording Then MyMacroController.RecordEvent("Populate from bible passage", "", PassedPassage.ToString)
            MyOpNotes.CurrentSong = Nothing
            'Related to AutorunController, clsFeedController.CycleThroughEntireSong, clsFeedControll.PresentNextBibleVerse, and clsSongController.PopulateFromBibleVerseList were converted to load the current selected verse in the Bible dropdowns so that the dropdowns track the current advancing verse when Bible verse autorun is running.
            Try
                ' Empty 'to' values fall back to the matching 'from' value. A single verse at
                ' chapter 3 verse 16 therefore selects chapter index 2 and verse index 15 in both
                ' the from and to combos. Any conversion or index error skips the remaining combo
                ' settings without a message.
                If Not AutorunController.Running Then
                    frmMain.SetBibleBookComboFromName(frmMain.cboFromBook, PassedPassage.FromBook)
                    If "" & PassedPassage.ToBook = "" Then
                        frmMain.SetBibleBookComboFromName(frmMain.cboToBook, PassedPassage.FromBook)
                    Else
                        frmMain.SetBibleBookComboFromName(frmMain.cboToBook, PassedPassage.ToBook)
                    End If
                    frmMain.cboFromChapter.SelectedIndex = CInt(PassedPassage.FromChapter) - 1
                    If "" & PassedPassage.ToChapter = "" Then
                        frmMain.cboToChapter.SelectedIndex = CInt(PassedPassage.FromChapter) - 1
                    Else
                        frmMain.cboToChapter.SelectedIndex = CInt(PassedPassage.ToChapter) - 1
                    End If
                    frmMain.cboFromVerse.SelectedIndex = CInt(PassedPassage.FromVerse) - 1
                    If "" & PassedPassage.ToVerse = "" Then
                        frmMain.cboToVerse.SelectedIndex = CInt(PassedPassage.FromVerse) - 1
                    Else
                        frmMain.cboToVerse.SelectedIndex = CInt(PassedPassage.ToVerse) - 1
                    End If
                End If
            Catch

            End Try

            ' When no alternate book is given, the alternate books come from the standard names at
            ' the selected combo indexes, and an alternate title is built. A passage from Book
            ' 3:16 to verse 18 reads 'Book 3:16 - 18'. With ToChapter 4 and ToVerse 2 it reads
            ' 'Book 3:16 - 4:2'. A different end book is placed in front of the end chapter.
            If PassedPassage.AltLangFromBook = "" Then
                PassedPassage.AltLangFromBook = frmMain.BibleData.StandardBookNames(frmMain.cboFromBook.SelectedIndex)
                PassedPassage.AltLangToBook = frmMain.BibleData.StandardBookNames(frmMain.cboToBook.SelectedIndex)
                With PassedPassage
                    .AltLangTitle = .AltLangFromBook & " " & .FromChapter & ":" & .FromVerse
                    If .ToVerse <> "" Then
                        .AltLangTitle &= " - "
                        If .AltLangToBook <> "" And .AltLangToBook <> .AltLangFromBook Then .AltLangTitle &= .AltLangToBook & " "
                        If .ToChapter <> "" AndAlso .ToChapter <> .FromChapter Then
                            .AltLangTitle &= .ToChapter & ":"
                        End If
                        If .ToVerse <> .FromVerse OrElse (.ToChapter <> "" AndAlso .ToChapter <> .FromChapter) Then
                            .AltLangTitle &= .ToVerse
                        End If
                    End If
                End With
            End If

            Dim PassageVerseList As List(Of clsBibleVerse) = Nothing
            ' BibleVersionsSourceSelectedIndex picks the source: 0 the installed database, 1 XML,
            ' anything else the web API. Each call returns 'OK' on success, and any other string
            ' is shown as the error text. The verses arrive in PassageVerseList, which starts as
            ' Nothing.
            Select Case My.Settings.BibleVersionsSourceSelectedIndex
                Case 0 'BibleDatabase
                    Result = GetPassageFromInstalled(PassedPassage, "Prim", PassageVerseList)
                    If Result = "OK" Then
                    Else
                        MsgBox(Result, vbExclamation, "Bible error")
                    End If
                Case 1 'Xml
                    Result = GetPassageFromXML(PassedPassage, "Prim", PassageVerseList)
                    If Result = "OK" Then
                    Else
                        MsgBox(Result, vbExclamation, "Bible error")
                    End If
                Case Else 'WebAPI
                    Result = GetPassageFromWebAPI(PassedPassage, WHBibleWebProviders.XMLBibleAPI, "Prim", PassageVerseList)
                    If Result = "OK" Then
                    Else
                        MsgBox(Result, vbExclamation, "Bible error")
                    End If
            End Select
            ' An alternate version is fetched only when BibleAltLangVersion is non-empty and, once
            ' trimmed, is not 'none' in any case. The alternate passage copies the chapter and
            ' verse bounds but uses the alternate title and books. It is fetched into the same
            ' PassageVerseList with 'Alt', and the installed and XML sources also receive the
            ' selected combo indexes.
            If My.Settings.BibleAltLangVersion <> "" And My.Settings.BibleAltLangVersion.ToUpper.Trim <> "NONE" Then
                Dim AltPassage As New clsBiblePassage
                With AltPassage
                    .Version = My.Settings.BibleAltLangVersion
                    .FromChapter = PassedPassage.FromChapter
                    .FromVerse = PassedPassage.FromVerse
                    .ToChapter = PassedPassage.ToChapter
                    .ToVerse = PassedPassage.ToVerse
                    .Title = PassedPassage.AltLangTitle
                    .FromBook = PassedPassage.AltLangFromBook
                    .ToBook = PassedPassage.AltLangToBook
                End With
                Select Case My.Settings.AltBibleVersionSourceIndex
                    Case 0 'BibleDatabase
                        Result = GetPassageFromInstalled(AltPassage, "Alt", PassageVerseList, frmMain.cboFromBook.SelectedIndex, frmMain.cboToBook.SelectedIndex)
                        If Result = "OK" Then
                        Else
                            MsgBox(Result, vbExclamation, "Alt language Bible error")
                        End If
                    Case 1 'Xml
                        Result = GetPassageFromXML(AltPassage, "Alt", PassageVerseList, frmMain.cboFromBook.SelectedIndex, frmMain.cboToBook.SelectedIndex)
                        If Result = "OK" Then
                        Else
                            MsgBox(Result, vbExclamation, "Alt language Bible error")
                        End If
                    Case Else
                        Result = GetPassageFromWebAPI(AltPassage, WHBibleWebProviders.XMLBibleAPI, "Alt", PassageVerseList)
                        If Result = "OK" Then
                        Else
                            MsgBox(Result, vbExclamation, "Alt-language Bible error")
                        End If
                End Select

            End If

            ' An AltLangVersion containing '|' is cut down to its second bar-separated part in
            ' upper case, so 'abc|def' becomes 'DEF'.
            If (PassedPassage.AltLangVersion & "").Contains("|") Then
                PassedPassage.AltLangVersion = Split(PassedPassage.AltLangVersion, "|")(1).ToUpper
            End If
            ' The display steps run only when some source produced a verse list. Outside autorun,
            ' that list and the passage title become the current verse list.
            If Not PassageVerseList Is Nothing Then
                If Not AutorunController.Running Then
                    CurrentBibleVerseList = PassageVerseList
                    CurrentBibleVerseListReference = PassedPassage.Title
                End If
                If Visible Then
                    frmMain.SetSongControllerLabel(PassedPassage.Title)
                End If

                ' With BibleEachVerseSeparateSlide on, each verse is fitted as plain text.
                ' Otherwise it is fitted with a six-space prefix and its verse number. Alternate
                ' text is fitted only when present, and always against the first Bible template
                ' and Feed 1.
                For Each VerseItem As clsBibleVerse In PassageVerseList
                    If My.Settings.BibleEachVerseSeparateSlide Then
                        VerseItem.VerseText = FitTextToProjectorWidth(VerseItem.VerseText, frmMain.BiblePDTS(0), frmMain.FeedList(0), , , My.Settings.BibleMasterFontSizeAdjust)
                        If VerseItem.AltLangVerseText <> "" Then
                            VerseItem.AltLangVerseText = FitTextToProjectorWidth(VerseItem.AltLangVerseText, frmMain.BiblePDTS(0), frmMain.FeedList(0), , , My.Settings.BibleMasterFontSizeAdjust)
                        End If
                    Else
                        VerseItem.VerseText = FitTextToProjectorWidth(VerseItem.VerseText, frmMain.BiblePDTS(0), frmMain.FeedList(0), "      ", VerseItem.VerseNumber.ToString, My.Settings.BibleMasterFontSizeAdjust)
                        If VerseItem.AltLangVerseText <> "" Then
                            VerseItem.AltLangVerseText = FitTextToProjectorWidth(VerseItem.AltLangVerseText, frmMain.BiblePDTS(0), frmMain.FeedList(0), "      ", VerseItem.VerseNumber.ToString, My.Settings.BibleMasterFontSizeAdjust)
                        End If
                    End If
                Next

                Dim PrimLangTitle As String
                Dim AltLangTitle As String
                ' Each verse then gets a heading made of book, chapter:verse and the abbreviated,
                ' cleaned version name. The heading is indented six spaces when verses share
                ' slides and followed by a blank line when that setting is on. The alternate
                ' heading uses the alternate book title and version, and is added only to verses
                ' that have alternate text.
                For Each VerseItem As clsBibleVerse In PassageVerseList
                    'Do bible reference
                    PrimLangTitle = ""
                    AltLangTitle = ""
                    If My.Settings.BibleEachVerseSeparateSlide = False Then
                        PrimLangTitle = "      "
                        AltLangTitle = PrimLangTitle
                    End If

                    'Get reference for prim lang
                    PrimLangTitle &= VerseItem.BookTitle & " " & VerseItem.ChapterNumber.ToString & ":" & VerseItem.VerseNumber.ToString & " " & BibleVersionNameToAbreviated(frmMain.BibleData.CleanVersionName(PassedPassage.Version)) & vbCrLf
                    'Get reference for alt lang
                    AltLangTitle &= "" & VerseItem.AltLangBookTitle & " " & VerseItem.ChapterNumber.ToString & ":" & VerseItem.VerseNumber.ToString & " " & BibleVersionNameToAbreviated(frmMain.BibleData.CleanVersionName("" & PassedPassage.AltLangVersion)) & vbCrLf

                    If My.Settings.BibleBlankLineAfterReference Then
                        PrimLangTitle &= vbCrLf
                        AltLangTitle &= vbCrLf
                    End If
                    VerseItem.VerseText = PrimLangTitle & VerseItem.VerseText
                    If VerseItem.AltLangVerseText <> "" Then
                        VerseItem.AltLangVerseText = AltLangTitle & VerseItem.AltLangVerseText
                    End If
                Next

                ' PopulateWithBibleVerses receives VJTransitions here. Its returned list replaces
                ' PassageVerseList and supplies the play-order pieces below.
                PassageVerseList = MySongController.PopulateWithBibleVerses(PassageVerseList, frmMain.BiblePDTS, False, VJTransitions)

                MySongController.SetScrollbars()
                UpdateSongControllerScrollPositions()
                Dim TmpPlayorderPieces As New List(Of String)
                For Each VerseItem As clsBibleVerse In PassageVerseList
                    If My.Settings.SongControllerShowAltLanguage Then
                        TmpPlayorderPieces.Add(Trim(VerseItem.AltLangReference))
                    Else
                        TmpPlayorderPieces.Add(Trim(VerseItem.Reference))
                    End If
                Next
                MyPlayOrder.PlayOrderPieces = TmpPlayorderPieces
                MyPlayOrder.PopulateTextBox()
                'Load pdts to slots
                i = 0
                Dim TmpPDTList As New List(Of String)
                For Each PDT As String In frmMain.BiblePDTS
                    TmpPDTList.Add(PDT.Clone)
                Next
                If Not VJPDTs Is Nothing And My.Settings.VJToBibleToo Then
                    For Each PDT As String In VJPDTs
                        If PDT <> "None" Then TmpPDTList(i) = PDT
                        i += 1
                    Next
                End If
                i = 0
                Dim Str As String
                For Each TmpPDT As String In TmpPDTList
                    Str = TmpPDT.Clone
                    If Str = "" Or Str = "Default" Then Str = My.Settings.DefaultProjectorDisplayTemplateSongsFeed1
                    Str = ConvertSymbolToFullDefaultDataPath(Str)
                    If PathOnly(Str) = GetDataFolder() Then Str = PathOnly(Str) & "Display Templates\" & NoPath(Str)
                    If Not FileExists(ConvertSymbolToFullTemplateDataPath(Str)) Then
                        Str = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
                    End If
                    Try
                        CurrentLoadedPDTs(i).LoadFromPrj(Str, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex, False, GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.DefaultRegion)
                    Catch

                    End Try
                    If CurrentLoadedPDTs(i).BackgroundFilename = "Live" And frmMain.chkVideoLive.Checked Then
                        frmMain.chkVideoLive.Checked = False
                    End If
                    If Feeds.Contains(GetFeedFromFeedName("Feed " & i + 1.ToString)) Then
                        GetFeedFromFeedName("Feed " & i + 1.ToString).ResizebmpMiniView()
                        GetFeedFromFeedName("Feed " & i + 1.ToString).PDT = CurrentLoadedPDTs(i)
                        MyFeedController.DoPRJPreview("Bible", Str, GetFeedFromFeedName("Feed " & i + 1.ToString).picMiniView, , , , , , , GetFeedFromFeedName("Feed " & i + 1.ToString).Settings.LiveVideoDeviceIndex)
                    End If
                    i += 1
                Next
            End If
        Catch

        End Try
        MySongController.Enabled = SongControllerEnabledStorage
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Moves the song controller's two inner panels up by frmMain's vertical scrollbar values. A
    ''' scrollbar value of 120 sets the panel's Top to -120, so the visible part of each panel
    ''' matches its scrollbar after new content is loaded.
    ''' </summary>
    Private Sub UpdateSongControllerScrollPositions()
        With MySongController
            .VerseInnerPanel.Top = 0 - frmMain.VScrollBar1.Value
            .OtherInnerPanel.Top = 0 - frmMain.VScrollBar2.Value
        End With
    End Sub

    ''' <summary>
    ''' Builds each feed checkbox's tooltip from the matching frmMain feed's user name, or from the
    ''' plain 'Feed n' name when that feed object is Nothing. Initialize calls it before adding the
    ''' checkboxes to the tab.
    ''' </summary>
    Friend Sub SetMyCheckboxTooltips()
        Dim TmpString As String = "Check this box to show songs, bible verses, announcements, spontaneous text, and pictures on "
        If frmMain.Feed1 Is Nothing Then
            TmpString &= "Feed 1"
        Else
            TmpString &= frmMain.Feed1.Settings.UserFeedName
        End If
        frmMain.ToolTip1.SetToolTip(chkFeed1, TmpString)
        TmpString = "Check this box to show songs, bible verses, announcements, spontaneous text, and pictures on "
        If frmMain.Feed2 Is Nothing Then
            TmpString &= "Feed 2"
        Else
            TmpString &= frmMain.Feed2.Settings.UserFeedName
        End If
        frmMain.ToolTip1.SetToolTip(chkFeed2, TmpString)
        TmpString = "Check this box to show songs, bible verses, announcements, spontaneous text, and pictures on "
        If frmMain.Feed3 Is Nothing Then
            TmpString &= "Feed 3"
        Else
            TmpString &= frmMain.Feed3.Settings.UserFeedName
        End If
        frmMain.ToolTip1.SetToolTip(chkFeed3, TmpString)
        TmpString = "Check this box to show songs, bible verses, announcements, spontaneous text, and pictures on "
        If frmMain.feed4 Is Nothing Then
            TmpString &= "Feed 4"
        Else
            TmpString &= frmMain.feed4.Settings.UserFeedName
        End If
        frmMain.ToolTip1.SetToolTip(chkFeed4, TmpString)
        TmpString = "Check this box to show songs, bible verses, announcements, spontaneous text, and pictures on "
        If frmMain.feed5 Is Nothing Then
            TmpString &= "Feed 5"
        Else
            TmpString &= frmMain.feed5.Settings.UserFeedName
        End If
        frmMain.ToolTip1.SetToolTip(chkFeed5, TmpString)
    End Sub
End Class
