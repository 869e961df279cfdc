' Handles navigation through play order items and cues in the active cue list, creation and
' removal of cue lists, the clip length and position labels, song-list highlighting, fade to
' background, and song-list menu actions. CueControllers, SongControllers, PlayOrders, OpNotes and
' CurrentSelectedItems are parallel lists indexed by ActiveCueListIndex, so creating a cue list
' appends to each and removing one takes the same index out of each. Option Compare Text makes the
' string comparisons here case-insensitive, including the FeedName cases and the title lookups.
Option Compare Text

Imports System.Runtime.InteropServices
Imports Vlc.DotNet.Core
Imports System.Linq
Imports ICSharpCode.SharpZipLib
Imports Microsoft.VisualBasic.Devices
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Subs and functions"

    ''' <summary>
    ''' Steps forward one play order item, or moves on to the next cue once the play order is at its
    ''' end; holding Shift skips the play order and goes straight to the next cue.
    ''' </summary>
    Private Sub cmdNextPlayOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextPlayOrder.Click
        ' Play order, song controller and notes are re-enabled only when neither a macro nor
        ' autorun is driving the cue list.
        If Not CueControllers.Item(ActiveCueListIndex).MySongController.MyCueController.MacroPlaying And Not CueControllers.Item(ActiveCueListIndex).MySongController.MyCueController.AutorunController.Running Then
            CueControllers(ActiveCueListIndex).MyPlayOrder.Enabled = True
            CueControllers(ActiveCueListIndex).MySongController.Enabled = True
            CueControllers(ActiveCueListIndex).MyOpNotes.Enabled = True
        End If
        If (System.Windows.Forms.Control.ModifierKeys And Keys.Shift) <> 0 Then
            ' With a single cue, NextCue would do nothing because index 0 is already the last one,
            ' so the only cue is reselected and double-clicked to start it again.
            If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Item(0).Selected = True
                CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
            Else
                NextCue()
            End If
            Return
        End If
        If SongControllers(ActiveCueListIndex).Enabled Then
            ' Position counts from 1, so Position 3 with Maximum 5 advances within the song, while
            ' Position 5 of 5 falls through to the next cue. A visible picture browser in wireless
            ' presenter mode takes the step instead, whatever the position.
            If PlayOrders(ActiveCueListIndex).Position < PlayOrders(ActiveCueListIndex).Maximum Or
                (CueControllers(ActiveCueListIndex).MyPictureBrowser.Visible And modPublicFunctionsAndSubs.WirelessPresenterMode) Then
                If CueControllers(ActiveCueListIndex).MyPictureBrowser.Visible And modPublicFunctionsAndSubs.WirelessPresenterMode Then
                    CueControllers(ActiveCueListIndex).MyPictureBrowser.cmdSelectNext.PerformClick()
                    CueControllers(ActiveCueListIndex).MyPictureBrowser.Focus()
                Else
                    PlayOrders(ActiveCueListIndex).NextPlayOrderItem()
                End If
            Else
                If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                    CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Item(0).Selected = True
                    CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
                Else
                    NextCue()
                End If
                ' Position and Maximum are read again after the cue change, and the play order is
                ' advanced once more only if it still has room.
                If PlayOrders(ActiveCueListIndex).Position < PlayOrders(ActiveCueListIndex).Maximum Then PlayOrders(ActiveCueListIndex).NextPlayOrderItem()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the Next handler. Shift calls PrevCue(False) so the play order is left alone,
    ''' while stepping back from position 1 calls PrevCue(True) so the earlier cue opens at its last
    ''' play order item.
    ''' </summary>
    Private Sub cmdPrevPlayOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevPlayOrder.Click
        If Not CueControllers.Item(ActiveCueListIndex).MySongController.MyCueController.MacroPlaying And Not CueControllers.Item(ActiveCueListIndex).MySongController.MyCueController.AutorunController.Running Then
            CueControllers(ActiveCueListIndex).MyPlayOrder.Enabled = True
            CueControllers(ActiveCueListIndex).MySongController.Enabled = True
            CueControllers(ActiveCueListIndex).MyOpNotes.Enabled = True
        End If
        If (System.Windows.Forms.Control.ModifierKeys And Keys.Shift) <> 0 Then
            ' Same single-cue case as in the Next handler: PrevCue cannot move back from index 0,
            ' so the only cue is restarted instead.
            If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Item(0).Selected = True
                CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
            Else
                PrevCue(False)
            End If
            Return
        End If
        If SongControllers(ActiveCueListIndex).Enabled Then
            ' Position 1 is the first item, so any position above it can step back; at position 1
            ' control moves to the previous cue.
            If PlayOrders(ActiveCueListIndex).Position > 1 Or
                (CueControllers(ActiveCueListIndex).MyPictureBrowser.Visible And modPublicFunctionsAndSubs.WirelessPresenterMode) Then
                If CueControllers(ActiveCueListIndex).MyPictureBrowser.Visible And modPublicFunctionsAndSubs.WirelessPresenterMode Then
                    CueControllers(ActiveCueListIndex).MyPictureBrowser.cmdSelectPrev.PerformClick()
                    CueControllers(ActiveCueListIndex).MyPictureBrowser.Focus()
                Else
                    PlayOrders(ActiveCueListIndex).PreviousPlayOrderItem()
                End If
            Else
                If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                    CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Item(0).Selected = True
                    CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
                Else
                    PrevCue(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves selection to the item after the first selected one and double-clicks it to load it. At
    ''' the last item nothing happens; with nothing selected the first item is loaded, if there is
    ''' one.
    ''' </summary>
    Private Sub NextCue()
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count > 0 Then
            If CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0)) < CueControllers(ActiveCueListIndex).CueList.Count - 1 Then
                Dim i = CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0))
                CueControllers(ActiveCueListIndex).ListViewDeselectAll()
                CueControllers(ActiveCueListIndex).ListViewSelectItem(i + 1)
                CueControllers(ActiveCueListIndex).ListViewPerformDoubleClick()
            End If
        ElseIf CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Count > 0 Then
            CueControllers(ActiveCueListIndex).ListViewSelectItem(0)
            CueControllers(ActiveCueListIndex).ListViewPerformDoubleClick()
        End If
    End Sub
    ''' <summary>
    ''' Unlike NextCue, this does nothing when no item is selected or the first item is selected.
    ''' ProjectPiece chooses whether the newly loaded cue jumps to its last play order item.
    ''' </summary>
    Private Sub PrevCue(Optional ByVal ProjectPiece As Boolean = True)
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count > 0 Then
            If CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0)) > 0 Then
                Dim I = CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0))
                CueControllers(ActiveCueListIndex).ListViewDeselectAll()
                CueControllers(ActiveCueListIndex).ListViewSelectItem(I - 1)
                CueControllers(ActiveCueListIndex).ListViewPerformDoubleClick()
                ' Example: if the loaded cue's play order has Maximum 4, it goes to position 4, so
                ' repeated Prev presses walk backwards through the whole service.
                If PlayOrders(ActiveCueListIndex).Maximum > 0 And ProjectPiece Then PlayOrders(ActiveCueListIndex).GotoPosition(PlayOrders(ActiveCueListIndex).Maximum, False)
            End If
        End If
    End Sub
    Private Sub ShowAlarmTimerAlert()
        lblFeed1Alarm.Visible = True
    End Sub
    Private Sub UpdateVideoPositionLabels()
        ' The scrollbar value is in milliseconds; CInt rounds to whole seconds, so 125400 becomes
        ' 125 and displays as "2:5", with seconds not zero-padded.
        Dim TotalSeconds = CInt(HscrollVideoPlayerPosition.Value / 1000)
        lblVideoPositionMinutes.Text = Int(TotalSeconds / 60).ToString & ":" & (TotalSeconds Mod 60).ToString
    End Sub
    ''' <summary>
    ''' Clip length is the scrollbar range minus the part before the in point and the part after the
    ''' out point; -1 marks a point that is not set.
    ''' </summary>
    Friend Sub UpdateVideoLengthLabel()
        Dim TotalSeconds As Integer = HscrollVideoPlayerPosition.Maximum
        If VideoInPoint <> -1 Then TotalSeconds -= VideoInPoint
        ' Example: Maximum 300000, in 60000, out 240000 gives 300000 - 60000 - 60000 = 180000 ms,
        ' so 180 s and the label "3:0".
        If VideoOutPoint <> -1 Then TotalSeconds -= HscrollVideoPlayerPosition.Maximum - VideoOutPoint
        TotalSeconds = CInt(TotalSeconds / 1000)
        lblVideoClipLengthMin.Text = Int(TotalSeconds / 60).ToString & ":" & (TotalSeconds Mod 60).ToString
    End Sub
    Friend Sub UpdateAudioLengthLabel()
        ' Starts from AudioClipLength, while the tail after the out point is measured against the
        ' audio scrollbar's Maximum.
        Dim TotalSeconds As Integer = AudioClipLength
        ' Example: length 200000 with in point 20000 and no out point gives 180000 ms, shown as
        ' "3:0".
        If AudioInPoint <> -1 Then TotalSeconds -= AudioInPoint
        If AudioOutPoint <> -1 Then TotalSeconds -= HscrollAudioPlayerPosition.Maximum - AudioOutPoint
        TotalSeconds = CInt(TotalSeconds / 1000)
        lblAudioClipLength.Text = Int(TotalSeconds / 60).ToString & ":" & (TotalSeconds Mod 60).ToString
    End Sub
    ''' <summary>
    ''' Builds a new cue list with its own song controller, play order, notes and cue controller,
    ''' shows it and hides the previously active one. Nothing is created once MaxCueLists is
    ''' reached.
    ''' </summary>
    Private Sub cmdNewCue_Click(sender As Object, e As EventArgs) Handles cmdNewCue.Click
        If CueControllers.Count >= modPublicFunctionsAndSubs.MaxCueLists Then Exit Sub
        Dim OldCueControllerIndex As Integer
        ' CueListIndex is the counter used in CLIndex and in the temp folder name.
        ' ActiveCueListIndex becomes the index the new entries will get once they are appended.
        CueListIndex += 1
        OldCueControllerIndex = ActiveCueListIndex
        ActiveCueListIndex = CueControllers.Count
        Dim NewSongController As New clsSongController
        NewSongController.Initialize(VScrollBar1, VScrollBar2, pnlTextViewOuter1, pnlTextViewOuter2, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width)
        ' The song controller must be added first, because the play order below is initialized
        ' with SongControllers(ActiveCueListIndex), which only exists after this Add.
        SongControllers.Add(NewSongController)

        Dim NewCueController As New clsCueController
        ' Tab names come from CueListNameIndex, which is only ever incremented, so names keep
        ' rising even after cue lists are closed.
        tabCueList.TabPages.Add("Cue " & (CueListNameIndex + 1).ToString, "Cue " & (CueListNameIndex + 1).ToString & "    ")
        CLIndex.Add(CueListIndex)
        Dim NewPlayOrder As New clsPlayOrder
        NewPlayOrder.Initialize(pnlPlayOrder, Label1.Height + 7, cmdPrevPlayOrder.Top - Label1.Height - 15, SongControllers(ActiveCueListIndex))
        PlayOrders.Add(NewPlayOrder)
        NewCueController.AutorunController.Initialize(PlayOrders(ActiveCueListIndex), NewCueController)
        Dim NewOpNotes As New clsNotes
        NewOpNotes.InitializeTextBox(pnlNotes, lblNotes.Height + 3)
        OpNotes.Add(NewOpNotes)
        NewOpNotes.Enabled = True
        ' The tab page just added is the last one, and it is handed to the cue controller as its
        ' container.
        NewCueController.Initialize(Me, SongList, tabCueList.TabPages(tabCueList.TabPages.Count - 1), ilMenuAndToolbar, FeedList, NewSongController, NewPlayOrder, NewOpNotes)
        CueControllers.Add(NewCueController)
        ' Each cue list gets its own picture browser temp folder named from CueListIndex. Because
        ' removal lowers that counter, the folder may already exist, so it is only created when
        ' missing.
        NewCueController.MyPictureBrowser.MyTempFolder = modPublicFunctionsAndSubs.GetTempFolder & "Index" & CueListIndex.ToString & "\"
        If Not FileIO.FileSystem.DirectoryExists(NewCueController.MyPictureBrowser.MyTempFolder) Then
            FileIO.FileSystem.CreateDirectory(NewCueController.MyPictureBrowser.MyTempFolder)
        End If
        ' Caps the tab header width so the headers leave room for cmdNewCue beside them.
        If tabCueList.ItemSize.Width > tabCueList.Width - cmdNewCue.Width Then
            tabCueList.ItemSize = New System.Drawing.Size(tabCueList.Width - cmdNewCue.Width, tabCueList.ItemSize.Height)
        End If

        ' Empty placeholder entry that keeps CurrentSelectedItems the same length as the other
        ' parallel lists.
        Dim I As New clsWHItem
        I.Title = ""
        I.Type = ""
        I.LaunchedOnTheFly = False
        CurrentSelectedItems.Add(I)
        SetSongControllerLabel(SongControllers(ActiveCueListIndex).Title, -1, Nothing)
        SongControllers(ActiveCueListIndex).SetVisibility(True)
        PlayOrders(ActiveCueListIndex).SetVisible(True)
        OpNotes(ActiveCueListIndex).SetVisible(True)
        CueControllers(ActiveCueListIndex).SetVisibility(True)
        SetNewCueButtonPosition()

        ' OldCueControllerIndex still points at the previous cue list, so its controls are hidden
        ' after the new one is shown.
        SongControllers(OldCueControllerIndex).SetVisibility(False)
        PlayOrders(OldCueControllerIndex).SetVisible(False)
        OpNotes(OldCueControllerIndex).SetVisible(False)
        CueControllers(OldCueControllerIndex).SetVisibility(False)
        tabCueList.TabPages.Item(tabCueList.TabPages.Count - 1).Select()
        tabCueList.SelectedIndex = ActiveCueListIndex

        EnableDisableCueButtonsAndMenu()
        EnableDisableMacroAutorunAndWirelessUIElements()
        CueListNameIndex += 1
        SetAutorunAndMacroButtonImages()
        SetAutorunAndMacroControlsVisible()
        SetOpNotesLabel()
        ResizeListViewColumns()
    End Sub
    Private Sub SetNewCueButtonPosition()
        ' Puts the right edge of cmdNewCue on the right edge of the selected tab page.
        cmdNewCue.Left = tabCueList.SelectedTab.Left + tabCueList.SelectedTab.Width - cmdNewCue.Width
    End Sub
    ''' <summary>
    ''' Closes the active cue list, removing its entry from every parallel list and from the tabs,
    ''' and then shows a neighbouring list. It runs only when at least one other cue list will
    ''' remain.
    ''' </summary>
    Friend Sub RemoveCurrentCueList()
        If CueControllers.Count > 1 Then
            ' Autorun is stopped first, and DoEvents lets pending messages from that stop be
            ' processed before the controller is torn down; any exception from DoEvents is
            ' ignored.
            If CueControllers(ActiveCueListIndex).AutorunController.Running Then cmdStopAutorun.PerformClick()
            Try
                System.Windows.Forms.Application.DoEvents()
            Catch
            End Try

            ' Exit For right after Remove is required, because continuing a For Each over a list
            ' that has just changed would throw.
            For Each I In CLIndex
                If I = ActiveCueListIndex Then
                    CLIndex.Remove(I)
                    Exit For
                End If
            Next

            ' Entries above the removed index move down by one so they stay contiguous; for
            ' example, {0,1,2,3} with 1 removed becomes {0,2,3} and then {0,1,2}.
            For J = 0 To CLIndex.Count - 1
                If CLIndex.Item(J) > ActiveCueListIndex Then
                    CLIndex.Item(J) -= 1
                End If
            Next
            SongControllers(ActiveCueListIndex).SetVisibility(False)
            PlayOrders(ActiveCueListIndex).SetVisible(False)
            OpNotes(ActiveCueListIndex).SetVisible(False)
            CueControllers(ActiveCueListIndex).SetVisibility(False)
            CueControllers(ActiveCueListIndex).MyPictureBrowser.Dispose()
            ' Each of the five parallel lists loses its entry at ActiveCueListIndex, so they stay
            ' the same length and aligned with the tab pages.
            CueControllers(ActiveCueListIndex) = Nothing
            CueControllers.Remove(CueControllers(ActiveCueListIndex))
            SongControllers(ActiveCueListIndex) = Nothing
            SongControllers.Remove(SongControllers(ActiveCueListIndex))
            PlayOrders(ActiveCueListIndex) = Nothing
            PlayOrders.Remove(PlayOrders(ActiveCueListIndex))
            OpNotes(ActiveCueListIndex) = Nothing
            OpNotes.Remove(OpNotes(ActiveCueListIndex))
            CurrentSelectedItems(ActiveCueListIndex) = Nothing
            CurrentSelectedItems.Remove(CurrentSelectedItems(ActiveCueListIndex))
            ' Assumes the selected tab is the active cue list's tab.
            tabCueList.TabPages.RemoveAt(tabCueList.SelectedIndex)
            ' If the last list was closed, the index steps back; for example, closing index 2 of 3
            ' leaves 2 lists and the active index becomes 1. Otherwise the next list slides into
            ' the same index.
            If ActiveCueListIndex > CueControllers.Count - 1 Then
                ActiveCueListIndex -= 1
            End If
            If Me.ActiveCueListIndex < 0 Then ActiveCueListIndex = 0
            tabCueList.SelectedIndex = ActiveCueListIndex

            SongControllers(ActiveCueListIndex).SetVisibility(True)
            SongControllers(ActiveCueListIndex).SetScrollbars()
            PlayOrders(ActiveCueListIndex).SetVisible(True)
            OpNotes(ActiveCueListIndex).SetVisible(True)
            CueControllers(ActiveCueListIndex).SetVisibility(True)
            EnableDisableCueButtonsAndMenu()
            SetSongControllerLabel(SongControllers(ActiveCueListIndex).Title, -1, Nothing)
            SetAutorunAndMacroButtonImages() ' In case there was a macro running in the closed cuelist
            SetAutorunAndMacroControlsVisible()
            EnableDisableMacroAutorunAndWirelessUIElements()

            ' Keeps the counter in step with the removal, so the next new cue list reuses this
            ' number.
            CueListIndex -= 1
        End If
    End Sub
    ''' <summary>
    ''' Loads the first song whose RecordId matches into the active cue controller, passing freshly
    ''' built display template and transition lists. Nothing happens when no song matches.
    ''' </summary>
    Friend Sub SelectSongByRecordID(ByVal PassedRecordID As Long)
        Dim idx As Integer = 0
        Dim bFound As Boolean = False
        For Each Song As clsSong In SongList
            If Song.RecordId = PassedRecordID Then
                bFound = True
                CueControllers.Item(ActiveCueListIndex).PopulateMyElementsFromSong(Song,
                                                modPublicFunctionsAndSubs.CreateVJPDTList(),
                                                modPublicFunctionsAndSubs.CreateVJTransitionsList())
                Exit For
            End If
            idx += 1
        Next
    End Sub
#End Region
#Region "Events"

    Private Sub lvwSongs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSongs.SelectedIndexChanged
        Try
            ' SelectedIndexChanged also fires when the selection is cleared; Item(0) then throws
            ' and the Catch skips the enabling lines, so the buttons keep their earlier state.
            CurrentSelectedSongIndex = lvwSongs.SelectedItems.Item(0).Index
            cmdEditSongs.Enabled = True
            cmdAddSongToCue.Enabled = True
            mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Enabled = lvwSongs.SelectedItems.Count > 0
            mnuSelectTransitionsForHighlightedSongs.Enabled = lvwSongs.SelectedItems.Count > 0
            mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Enabled = lvwSongs.SelectedItems.Count > 0
            HighlightSpecial()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps a single highlighted song: the previously highlighted row gets the list's normal back
    ''' colour, the new selection gets the highlight colour, and every cue list's highlight is
    ''' cleared.
    ''' </summary>
    Private Sub HighlightSpecial()
        Try
            If lvwSongs.SelectedIndices.Count > 0 Then
                ' LastSelected may be -1 or past the end after the list shrinks, so it is
                ' range-checked before use.
                If LastSelected > -1 AndAlso LastSelected < lvwSongs.Items.Count Then
                    lvwSongs.Items(LastSelected).BackColor = lvwSongs.BackColor
                End If
                lvwSongs.Items(lvwSongs.SelectedIndices(0)).BackColor = modPublicFunctionsAndSubs.GetMediumDarkColor(True)
                LastSelected = lvwSongs.SelectedIndices(0)
                AllCueListsLastHighlightedItemToNormal(Nothing)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns each cue list's first selected item from the highlight colour to the normal colour.
    ''' The passed controller, if any, is skipped; with Nothing, ExceptIndex stays -1 and every list
    ''' is processed.
    ''' </summary>
    Friend Sub AllCueListsLastHighlightedItemToNormal(Optional ByVal PassedExceptController As clsCueController = Nothing)
        Try
            Dim ExceptIndex As Integer = -1

            Dim counter = 0
            If PassedExceptController IsNot Nothing Then
                ExceptIndex = CueControllers.IndexOf(PassedExceptController)
            End If
            For Each cntlr As clsCueController In CueControllers
                If counter <> ExceptIndex Then
                    With cntlr.MyListView.MyListView
                        ' Only items that currently carry the highlight colour are changed, so
                        ' other custom back colours are kept.
                        If .SelectedItems.Count > 0 AndAlso .SelectedItems.Item(0).BackColor = modPublicFunctionsAndSubs.GetMediumDarkColor(True) Then
                            .SelectedItems.Item(0).BackColor = modPublicFunctionsAndSubs.GetMediumDarkColor(False)
                        End If
                    End With
                End If
                counter += 1
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Song-list counterpart of AllCueListsLastHighlightedItemToNormal, used so only one list shows
    ''' the highlight.
    ''' </summary>
    Friend Sub SongListLastHighlightedItemToNormal()
        Try
            If lvwSongs.SelectedIndices.Count > 0 AndAlso lvwSongs.Items(lvwSongs.SelectedIndices(0)).BackColor = modPublicFunctionsAndSubs.GetMediumDarkColor(True) Then
                lvwSongs.Items(lvwSongs.SelectedIndices(0)).BackColor = modPublicFunctionsAndSubs.GetMediumDarkColor(False)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Clears every feed of the active cue list to its background, first choosing each feed's
    ''' display template. It does nothing while a macro or autorun is running, and it is recorded as
    ''' a macro step when recording.
    ''' </summary>
    Private Sub cmdFadeToBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFadeToBackground.Click
        If CueControllers(ActiveCueListIndex).MacroPlaying Or CueControllers(ActiveCueListIndex).AutorunController.Running Then Exit Sub
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Clear to background", "", "", "", "", "")
        ' With no song, Bible verse or announcement loaded, each feed loads the default songs
        ' template stored in settings for its feed name.
        If SongControllers(ActiveCueListIndex).MySong Is Nothing And Not SongControllers(ActiveCueListIndex).BibleVerseSelected And Not SongControllers(ActiveCueListIndex).AnnouncementSelected Then
            Dim FeedsUsed As New List(Of clsPDT)
            For Each existingFeed As clsProjector In CueControllers(ActiveCueListIndex).Feeds
                Select Case existingFeed.FeedName
                    Case "Feed 0"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed0, 0, False, "")
                    Case "Feed 1"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1, 0, False, "")
                    Case "Feed 2"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2, 0, False, "")
                    Case "Feed 3"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3, 0, False, "")
                    Case "Feed 4"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4, 0, False, "")
                    Case "Feed 5"
                        existingFeed.PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5, 0, False, "")
                End Select
            Next
        Else
            ' Otherwise the templates come from the loaded item. Feed n for n from 1 to 5 clones
            ' CurrentLoadedPDTs(n-1), so Feed 3 uses index 2, while Feed 0 uses the slot of the
            ' feed set as PrimaryMonitorFeed. Feeds with other names keep their template.
            For Each existingFeed As clsProjector In CueControllers(ActiveCueListIndex).Feeds
                Select Case existingFeed.FeedName
                    Case "Feed 0"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber).Clone()
                    Case "Feed 1"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(0).Clone()
                    Case "Feed 2"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(1).Clone()
                    Case "Feed 3"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(2).Clone()
                    Case "Feed 4"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(3).Clone()
                    Case "Feed 5"
                        existingFeed.PDT = CueControllers(ActiveCueListIndex).CurrentLoadedPDTs(4).Clone()
                End Select
            Next
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.ClearToBackground(CueControllers(ActiveCueListIndex).Feeds, False)
        ' The no-feeds message and the focus change are skipped in preview-everything mode.
        If CueControllers(ActiveCueListIndex).Feeds.Count = 0 And Not PreviewEverythingMode Then ShowNoFeedsSelectedMessage()
        If Not PreviewEverythingMode Then
            Try
                ' Focus moves to txtZoom; a failure to focus is ignored.
                txtZoom.Focus()
            Catch ex As Exception
            End Try
        End If

        ' Records the action as the active list's current item, so SetFormCaption can show it.
        CurrentSelectedItems(ActiveCueListIndex).Type = "Fade to background"
        CurrentSelectedItems(ActiveCueListIndex).Title = ""
        SetFormCaption()

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        mnuSaveCue.PerformClick()
    End Sub
    Private Sub cmdOpenCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenCue.Click
        mnuOpenCue.PerformClick()
    End Sub
    ''' <summary>
    ''' Turns the selected list rows into songs by matching row text to song titles; rows with no
    ''' match are left out, so the result can be shorter than the selection.
    ''' </summary>
    Private Function SelectedListViewSongsToList(ByVal PassedListBoxSelectedItems As System.Windows.Forms.ListView.SelectedListViewItemCollection) As List(Of clsSong)
        Dim RV As New List(Of clsSong)
        Dim I As clsSong
        For Each entry As ListViewItem In PassedListBoxSelectedItems
            I = FindSongByNameInSongList(entry.Text)
            If I IsNot Nothing Then
                RV.Add(I)
            End If
        Next
        Return RV
    End Function
    ''' <summary>
    ''' Returns the first song whose title matches, compared case-insensitively, or Nothing. With
    ''' duplicate titles, the earlier song always wins.
    ''' </summary>
    Private Function FindSongByNameInSongList(ByVal PassedName As String) As clsSong
        Dim I As clsSong = Nothing
        For Each J As clsSong In SongList
            If J.Title = PassedName Then
                I = J
                Exit For
            End If
        Next
        Return I
    End Function

    Private Sub MnuSongListAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSongListAddToCue.Click
        cmdAddSongToCue.PerformClick()
    End Sub
    Private Sub mnuSongListEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSongListEdit.Click
        cmdEditSongs.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the display template browser for the highlighted songs, modeless and owned by this
    ''' form. LightEdition only changes the instruction text.
    ''' </summary>
    Private Sub mnuSongListSelectProjectorDisplayTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSongListSelectProjectorDisplayTemplates.Click
        If lvwSongs.SelectedItems.Count > 0 Then
            Dim frmSelectPRJ As New frmPRJBrowser
            ' With several songs selected, no current templates or defaults are passed, since they
            ' may differ between songs.
            If lvwSongs.SelectedItems.Count > 1 Then
                If LightEdition Then
                    frmSelectPRJ.Initialize("Songs",
                                            "Selecting projector display template(s) for multiple songs", Nothing, SelectedListViewSongsToList(lvwSongs.SelectedItems), "To select a display template just click a template then click the 'OK' button.", False, "", Nothing)
                Else
                    frmSelectPRJ.Initialize("Songs",
                                            "Selecting projector display template(s) for multiple songs", Nothing, SelectedListViewSongsToList(lvwSongs.SelectedItems), "To select display templates, 1st click on a template then click on the feed(s) below.", False, "", Nothing)
                End If

            Else
                If LightEdition Then
                    ' Single selection reads SongList by the row's Index, which relies on lvwSongs
                    ' rows being in SongList order.
                    frmSelectPRJ.Initialize("Songs",
                                            "Selecting projector display template(s) for song: " & SongList(lvwSongs.SelectedItems(0).Index).Title, SongList(lvwSongs.SelectedItems(0).Index).ProjectorDisplayTemplateFilenamesIgnoringUseDefaults,
                                            SelectedListViewSongsToList(lvwSongs.SelectedItems), "To select a display template, just click a template then click the 'OK' button.", False, "", SongList(lvwSongs.SelectedItems(0).Index).PRJDefaults)
                Else
                    frmSelectPRJ.Initialize("Songs",
                                            "Selecting projector display template(s) for song: " & SongList(lvwSongs.SelectedItems(0).Index).Title, SongList(lvwSongs.SelectedItems(0).Index).ProjectorDisplayTemplateFilenamesIgnoringUseDefaults,
                                            SelectedListViewSongsToList(lvwSongs.SelectedItems), "To select display templates, 1st click on a template then click on the feed(s) below.", False, "", SongList(lvwSongs.SelectedItems(0).Index).PRJDefaults)
                End If
            End If
            ' PopulatePRJSelects and PositionPictureBoxes run after Initialize and before Show, so
            ' the form is filled and laid out before it appears.
            frmSelectPRJ.PopulatePRJSelects()
            frmSelectPRJ.PositionPictureBoxes()
            frmSelectPRJ.Show(Me)
        End If
    End Sub

#End Region

End Class
