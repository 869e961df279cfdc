' Handles the main window's transition editing, default display template selection, suitcase
' packing and unpacking, and autorun and macro control. Most transition handlers follow one
' pattern: build or fetch a List(Of clsTransition), hand it to frmTransitionSelect through
' OriginalTransitionList, call Initialize and then ShowDialog, and on OK save that same list
' object and push it to every clsCueController. Because the same object is saved, the dialog's
' edits must land in the list it was given. Suitcase handlers insist the active cue list is saved
' before working and hide MySongView while they run. Autorun and macro handlers act on
' CueControllers(ActiveCueListIndex), then recompute the global progress flags and refresh the
' autorun controls.
Option Compare Text
Imports System.Threading
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Subs"
    ''' <summary>
    ''' Rebuilds the previous-texts drop-down from the "|"-delimited setting. An empty setting
    ''' leaves the existing items untouched. Any exception is swallowed after Clear has run, so a
    ''' bad setting can leave the menu partly filled.
    ''' </summary>
    Private Sub PopulatePreviousSpontaneous()

        If My.Settings.PreviousSpontaneous <> "" Then
            Try
                cmdSpontaneousPreviousTexts.DropDownItems.Clear()
                Dim PreviousItems() As String
                PreviousItems = Split(My.Settings.PreviousSpontaneous, "|", -1, CompareMethod.Text)
                For I As Integer = 0 To PreviousItems.Count - 1
                    Dim AddItem As String
                    ' Each line break inside a stored text becomes Chr(4), so a multi-line entry
                    ' shows as one menu item.
                    AddItem = Replace(PreviousItems(I), vbCrLf, Chr(4), 1, -1, CompareMethod.Text)
                    cmdSpontaneousPreviousTexts.DropDownItems.Add(AddItem)
                Next
                ' Drops the final split element, which assumes the stored string ends with a
                ' separator: "A|B|" splits to "A", "B", "" and only "A" and "B" remain.
                cmdSpontaneousPreviousTexts.DropDownItems.RemoveAt(cmdSpontaneousPreviousTexts.DropDownItems.Count - 1)
            Catch
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Edits the transitions of songs selected in the song library. Exactly one selection edits
    ''' that song's own list. Any other count, including zero, takes the multiple-songs path, so
    ''' with nothing selected the dialog still opens but no song is changed.
    ''' </summary>
    Private Sub mnuSongListSelectTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            mnuSongListSelectTransitions.Click

        With New frmTransitionSelect

            If lvwSongs.SelectedItems.Count = 1 Then
                ' The song's own Transitions list is handed over, not a copy, so the dialog edits
                ' the song object directly.
                .OriginalTransitionList = SongList(lvwSongs.SelectedItems(0).Index).Transitions
                .Initialize("Single song", SongList(lvwSongs.SelectedItems(0).Index).Title)
                If .ShowDialog = DialogResult.OK Then
                    ' update database with new transitions for this song
                    SongData.UpdateSongInDatabase(SongList(lvwSongs.SelectedItems(0).Index))
                    ' An error from the database update is only reported; the cue lists below are
                    ' still updated from the in-memory song.
                    If SongData.ErrorDescription <> "" Then
                        MsgBox(SongData.ErrorDescription)
                    End If
                    ' Every cue controller is told, so each open cue list holding this song picks
                    ' up the new transitions.
                    For Each CueController As clsCueController In CueControllers
                        'need to also update transitions in any cue lists that contain this song
                        CueController.UpdateSongTransitions(SongList(lvwSongs.SelectedItems(0).Index), SongList(lvwSongs.SelectedItems(0).Index).Transitions)
                    Next
                End If
            Else
                'create a dummy array for the form.  Don't set these to clsTransition because if the routine is cancelled, 
                'the original array must not be changed.  We will only change the original array if it is OKd
                Dim NewTransitions As New List(Of clsTransition)

                ' Five placeholder slots, the same count used for announcement transitions and the
                ' five feed templates below.
                For T = 0 To 4
                    Dim NewTransition As New clsTransition

                    ' "Unchanged" is the sentinel meaning "keep each song's own type for this
                    ' slot". With Option Compare Text the later test ignores letter case.
                    NewTransition.InTransitionType = "Unchanged"
                    NewTransitions.Add(NewTransition)
                Next
                .OriginalTransitionList = NewTransitions
                .Initialize("Multiple songs", "")
                If .ShowDialog = DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    ' For each selected song, every slot whose placeholder was changed is applied,
                    ' and the song is saved and pushed to all cue controllers.
                    For S As Integer = 0 To lvwSongs.SelectedItems.Count - 1
                        Dim Transitions As List(Of clsTransition)
                        Transitions = SongList(lvwSongs.SelectedItems(S).Index).Transitions

                        ' Type and speeds are applied separately. For example, if slot 2 stays
                        ' "Unchanged" with InTransitionSpeed 5, each song keeps its own slot 2
                        ' type but gets speed 5. A speed of 0 leaves the song's speed alone.
                        ' Indexing by T requires each song's list to have at least
                        ' NewTransitions.Count entries.
                        For T = 0 To NewTransitions.Count - 1
                            If NewTransitions(T).InTransitionType <> "Unchanged" Then
                                ' Each song gets its own clone, so songs changed together do not
                                ' share one clsTransition object.
                                SongList(lvwSongs.SelectedItems(S).Index).Transitions(T) = NewTransitions(T).Clone
                            End If
                            If NewTransitions(T).InTransitionSpeed <> 0 Then
                                SongList(lvwSongs.SelectedItems(S).Index).Transitions(T).InTransitionSpeed = NewTransitions(T).InTransitionSpeed
                            End If
                            If NewTransitions(T).OutTransitionSpeed <> 0 Then
                                SongList(lvwSongs.SelectedItems(S).Index).Transitions(T).OutTransitionSpeed = NewTransitions(T).OutTransitionSpeed
                            End If

                            ' update database with new transitions for this song
                            SongData.UpdateSongInDatabase(SongList(lvwSongs.SelectedItems(S).Index))
                        Next
                        Transitions = Nothing
                        For Each CueController In CueControllers
                            'need to also update transitions in any cue lists that contain this song
                            CueController.UpdateSongTransitions(SongList(lvwSongs.SelectedItems(S).Index), SongList(lvwSongs.SelectedItems(S).Index).Transitions)
                        Next
                    Next S
                    Me.Cursor = Cursors.Default
                End If
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Edits the fade-to-black transitions held as a string setting. The string is parsed into a
    ''' list, the dialog edits that list, and it is written back only on OK. On Cancel the list is
    ''' discarded and the setting is unchanged.
    ''' </summary>
    Private Sub cmdClearToBlackTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
             cmdClearToBlackTransitions.Click

        With New frmTransitionSelect
            Dim ClearToBlackTransitions As List(Of clsTransition) = TransitionStringToList(My.Settings.FadeToBlackTransitions)

            .OriginalTransitionList = ClearToBlackTransitions
            .Initialize("Fade to black", "")
            If .ShowDialog = DialogResult.OK Then
                My.Settings.FadeToBlackTransitions = TransitionListToString(ClearToBlackTransitions)
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Same pattern as fade-to-black, but for the transitions used when showing the logo.
    ''' </summary>
    Private Sub cmdShowLogoTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
         cmdShowLogoTransitions.Click

        With New frmTransitionSelect
            Dim ShowLogoTransitions As List(Of clsTransition) = TransitionStringToList(My.Settings.ShowLogoTransitions)

            .OriginalTransitionList = ShowLogoTransitions
            .Initialize("Logo", "")
            If .ShowDialog = DialogResult.OK Then
                My.Settings.ShowLogoTransitions = TransitionListToString(ShowLogoTransitions)
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Same pattern as fade-to-black, but for the fade-to-background transitions setting.
    ''' </summary>
    Private Sub cmdClearToBackgroundTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmdClearToBackgroundTransitions.Click

        With New frmTransitionSelect
            Dim ClearToBackgroundTransitions As List(Of clsTransition) = TransitionStringToList(My.Settings.FadeToBackgroundTransitions)

            .OriginalTransitionList = ClearToBackgroundTransitions
            .Initialize("Fade to background", "")
            If .ShowDialog = DialogResult.OK Then
                My.Settings.FadeToBackgroundTransitions = TransitionListToString(ClearToBackgroundTransitions)
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Edits the shared AnnouncementTransitions list in place, since the local variable only
    ''' aliases it. On OK, only the active cue controller is refreshed.
    ''' </summary>
    Private Sub mnuAnnouncementSelectTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            mnuAnnouncementSelectTransitions.Click

        With New frmTransitionSelect
            Dim ThisAnnouncementTransitions As List(Of clsTransition) = AnnouncementTransitions
            .OriginalTransitionList = ThisAnnouncementTransitions
            .Initialize("Announcement", txtAnnouncementTitle.Text)
            If .ShowDialog = DialogResult.OK Then
                ' The announcement passed on gets clones of the five slots, so later edits to the
                ' shared list do not reach it.
                Dim ThisAnnouncement As New clsAnnouncement

                ThisAnnouncement.Transitions = New List(Of clsTransition)
                For T = 0 To 4
                    ThisAnnouncement.Transitions.Add(AnnouncementTransitions(T).Clone)
                Next

                CueControllers(ActiveCueListIndex).RefreshTransitionsAfterSelectedNewForAnnouncement(ThisAnnouncement)
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Opens the options window without blocking, owned by the main form, or brings it forward if
    ''' already open. It then selects the node keyed "NodeLogo" and scrolls to it.
    ''' </summary>
    Private Sub cmdLogoOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLogoOptions.Click

        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        End If
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeLogo")
        frmOptions.TreeView1.Nodes("NodeLogo").EnsureVisible()
        frmOptions.Focus()
    End Sub
    ''' <summary>
    ''' Picks default projector display templates for songs, one per feed. List positions 0 to 4 map
    ''' to settings Feed1 to Feed5. The browser edits PRJList in place, and values are written back
    ''' only when it reports Dirty and not Cancelled.
    ''' </summary>
    Private Sub cmdSongSelectDefaultPRJs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSongSelectDefaultPRJs.Click

        With New frmPRJBrowser
            Dim PRJList As New List(Of String)
            PRJList.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
            PRJList.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2)
            PRJList.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3)
            PRJList.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4)
            PRJList.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5)

            ' The light edition differs only in its instruction text. Both calls pass five "False"
            ' flags split on "*".
            If LightEdition Then
                .Initialize("Songs default", "Selecting projector default display templates for songs",
                PRJList, Nothing, "To select the default song template, just click a template then click the 'OK' button.", False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
            Else
                .Initialize("Songs default", "Selecting projector default display templates for songs",
                            PRJList, Nothing, "To select the default song template for each feed, 1st click on a template then click on the feed(s) below.",
                            False, "", ProjDisplayTemplateOrTransitionStringToList("False*False*False*False*False", "*"))
            End If
            ' PopulatePRJSelects and PositionPictureBoxes run after Initialize and before the
            ' dialog is shown.
            .PopulatePRJSelects()
            .PositionPictureBoxes()
            .ShowDialog(Me)

            If .Dirty And Not .Cancelled Then
                My.Settings.DefaultProjectorDisplayTemplateSongsFeed1 = PRJList(0)
                My.Settings.DefaultProjectorDisplayTemplateSongsFeed2 = PRJList(1)
                My.Settings.DefaultProjectorDisplayTemplateSongsFeed3 = PRJList(2)
                My.Settings.DefaultProjectorDisplayTemplateSongsFeed4 = PRJList(3)
                My.Settings.DefaultProjectorDisplayTemplateSongsFeed5 = PRJList(4)
            End If
            ' Every cue controller is refreshed whether or not anything was saved.
            For Each CueController As clsCueController In CueControllers
                CueController.RefreshPDTsAfterSelectedNewForCurrentSong(Nothing)
            Next

            .Dispose()
        End With


    End Sub
    ''' <summary>
    ''' Edits the default song transitions setting. Unlike the template picker, cue controllers are
    ''' refreshed only when the dialog returns OK.
    ''' </summary>
    Private Sub cmdSongSelectDefaultTemplates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                cmdSongSelectDefaultTemplates.Click

        With New frmTransitionSelect
            Dim Transitions As List(Of clsTransition) = TransitionStringToList(My.Settings.DefaultTransitionsSongs)

            .OriginalTransitionList = Transitions
            .Initialize("Songs default", "")
            If .ShowDialog() = DialogResult.OK Then
                My.Settings.DefaultTransitionsSongs = TransitionListToString(Transitions)
                For Each CueController In CueControllers
                    CueController.RefreshTransitionsAfterSelectedNewForCurrentSong(Nothing)
                Next
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Same as the logo options button, but selects the "NodeEdit" node.
    ''' </summary>
    Private Sub cmdMoreSongOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmdMoreSongOptions.Click

        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        End If
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeEdit")
        frmOptions.TreeView1.Nodes("NodeEdit").EnsureVisible()
        frmOptions.Focus()
    End Sub

    Private Sub mnuPackSuitcase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        mnuPackSuitcase.Click

        MymnuPackSuitcase_Click()

    End Sub

    ''' <summary>
    ''' Packs the active cue list into a .pes suitcase file. The user must agree to save first, and
    ''' the save must succeed. When the list is not dirty, SaveAnswer keeps its Ok default, so
    ''' SaveCue(True) is still called without a prompt. Declining the prompt or a failed save stops
    ''' before any file dialog appears.
    ''' </summary>
    Private Sub MymnuPackSuitcase_Click()
        'If you change this sub, you may need to change clsCueController.DoEverythingCommand()
        Dim SaveOKed As Boolean = True
        Dim DisplayProgress As Boolean = True
        Dim SaveAnswer As MsgBoxResult = MsgBoxResult.Ok
        If CueControllers(ActiveCueListIndex).Dirty Then
            SaveAnswer = MsgBox("You must save the cue list first. Save now?", MsgBoxStyle.OkCancel, "Cue list not saved")
        End If
        If SaveAnswer = MsgBoxResult.Ok Then
            SaveOKed = CueControllers(ActiveCueListIndex).SaveCue(True)
        End If
        If SaveOKed And SaveAnswer = MsgBoxResult.Ok Then
            Dim Suitcase As New clsSuitcase
            Dim PackOK As Boolean
            Dim SuitcaseFilename As String
            Dim SuitcaseInitialPath As String = My.Settings.SuitcasePath
            ' Falls back to the desktop when the remembered suitcase folder no longer exists.
            If FolderExists(SuitcaseInitialPath) = False Then
                SuitcaseInitialPath = GetDesktopFolder()
            End If
            ' An empty filename is treated as the user cancelling the save dialog.
            SuitcaseFilename = InputFileSingle("Select suitcase filename", SuitcaseInitialPath, "pes", False, "WHPE suitcase files|*.pes", "Save", "")
            If SuitcaseFilename <> "" Then
                ' The pack call sits inside this block, so DisplayProgress gates the packing
                ' itself, not just the progress window.
                If DisplayProgress Then
                    With New frmProgress
                        .lblWaitMessage.Font = New Font("Arial", 12)
                        .Initialize("Packing suitcase. " & vbCrLf & "This could take a minute, please standby...", "", False, 100, Me)
                        .VertCenterWaitLabel()
                        ' The pack runs synchronously on the UI thread, so there is no progress to
                        ' show and nothing a cancel button could interrupt.
                        .ProgressBar1.Visible = False
                        .cmdCancel.Visible = False
                        .Show(Me)
                        Me.Cursor = Cursors.WaitCursor
                        .Cursor = Cursors.WaitCursor
                        ' The song view's visibility is saved here and restored after packing.
                        Dim MySongViewPreviousVisible As Boolean = MySongView.Visible
                        MySongView.Visible = False
                        ' Lets the progress form and cursor changes paint before the blocking pack
                        ' call starts.
                        Application.DoEvents()
                        ' The folder is remembered before packing, so it is kept even if the pack
                        ' fails.
                        My.Settings.SuitcasePath = PathOnly(SuitcaseFilename)
                        PackOK = Suitcase.PackSuitcase(CueControllers(ActiveCueListIndex).CueListFilename, My.Settings.SuitcaseIncludeBackgrounds, SuitcaseFilename)
                        ' The progress form is closed before either result message box, so the
                        ' boxes are not hidden behind it.
                        .Dispose()
                        Me.Cursor = Cursors.Default
                        MySongView.Visible = MySongViewPreviousVisible
                        If PackOK = True Then
                            MsgBox("Suitcase file: " & NoPath(SuitcaseFilename) & " successfully created.", MsgBoxStyle.Information,
                               "Suitcase pack successful")
                        Else
                            MsgBox(Suitcase.ErrorMessage, MsgBoxStyle.Information, "Suitcase pack error")
                        End If
                    End With

                End If
            End If
        End If
    End Sub

    Private Sub mnuUnpackSuitcase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            mnuUnpackSuitcase.Click
        MymnuUnpackSuitcase_Click("")
    End Sub
    ''' <summary>
    ''' Unpacks a suitcase. Callers may pass a filename to skip the open dialog. For a dirty cue
    ''' list, Yes saves with SaveCue(False), No continues without saving, and Cancel stops. A failed
    ''' save is turned into Cancel. A clean list keeps the Yes default and goes straight on.
    ''' </summary>
    Friend Sub MymnuUnpackSuitcase_Click(Optional ByVal SelectedFilename As String = "")
        Dim SaveBackgroundText As MsgBoxResult = MsgBoxResult.Yes
        Dim SuitcaseInitialPath As String = My.Settings.SuitcasePath

        If CueControllers(ActiveCueListIndex).Dirty Then
            SaveBackgroundText = MsgBox("There are unsaved changes in cue list: " & Trim(CueControllers(ActiveCueListIndex).MyTabPage.Text) & ". Would you like to save the changes first?", MsgBoxStyle.YesNoCancel, "Save changes?")
            If SaveBackgroundText = MsgBoxResult.Yes Then
                If Not CueControllers(ActiveCueListIndex).SaveCue(False) Then SaveBackgroundText = MsgBoxResult.Cancel
            End If
        End If
        If SaveBackgroundText <> MsgBoxResult.Cancel Then
            If FolderExists(SuitcaseInitialPath) = False Then
                SuitcaseInitialPath = GetDesktopFolder()
            End If
            ' Only an empty argument opens the file picker; an empty result from the picker then
            ' ends the routine.
            If SelectedFilename = "" Then
                SelectedFilename = InputFileSingle("Select suitcase filename", SuitcaseInitialPath, "pes", True, "WHPE suitcase files|*.pes", "Open", "")
            End If
            If SelectedFilename <> "" Then
                UnPackSuitcase(SelectedFilename)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the unpack with the song view hidden, then reports the outcome. Visibility is restored
    ''' afterwards whether or not the unpack succeeded.
    ''' </summary>
    Private Sub UnPackSuitcase(ByVal PassedFilename As String)

        Dim MySongViewPreviousVisible As Boolean = MySongView.Visible
        MySongView.Visible = False

        With New clsSuitcase

            If .UnPackSuitcase(PassedFilename, My.Settings.SuitcaseIncludeBackgrounds) Then
                ' Focusing the main form is attempted so the message box appears over it; a
                ' failure to focus is ignored so the result is still reported.
                Try
                    Me.Focus()
                Catch
                End Try
                MsgBox("Suitcase file: " & NoPath(PassedFilename) & " unpacked successfully.", MsgBoxStyle.Information, "Suitcase unpack successful")
            Else
                Try
                    Me.Focus()
                Catch
                End Try
                MsgBox(.ErrorMessage, MsgBoxStyle.Information, "Suitcase unpack error")
            End If
        End With
        MySongView.Visible = MySongViewPreviousVisible
    End Sub
    ''' <summary>
    ''' Same transition editing as the song library menu, but driven by selections in the active cue
    ''' list. Each cue item is matched to the library by finding an lvwSongs row with the same title
    ''' (non-prefix search, subitems included). That row's index is then used in SongList, which
    ''' relies on lvwSongs rows lining up with SongList.
    ''' </summary>
    Private Sub mnuCueListSelectTransitions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        mnuCueListSelectTransitions.Click
        With New frmTransitionSelect
            Dim SongIndex As Integer = -1
            If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count = 1 Then
                ' only one song selected, set its transitions for editing
                Dim FoundSong As ListViewItem = lvwSongs.FindItemWithText(CueControllers(ActiveCueListIndex).CueList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0).Index).Title, True, 0, False)
                If FoundSong IsNot Nothing Then
                    SongIndex = FoundSong.Index
                End If
                ' A cue item whose title has no library match is skipped silently and the dialog
                ' is never shown.
                If SongIndex <> -1 Then
                    .OriginalTransitionList = SongList(SongIndex).Transitions
                    .Initialize("Single song", SongList(SongIndex).Title)
                    If .ShowDialog = DialogResult.OK Then
                        ' update database with new transitions for this song
                        SongData.UpdateSongInDatabase(SongList(SongIndex))
                        If SongData.ErrorDescription <> "" Then
                            Try
                                Me.Focus()
                            Catch
                            End Try
                            MsgBox(SongData.ErrorDescription, , "Error updating song in database")
                        End If
                        For Each CueController As clsCueController In CueControllers
                            ' need to also update transitions in any cue lists that contain this song
                            CueController.UpdateSongTransitions(SongList(SongIndex), SongList(SongIndex).Transitions)
                        Next
                    End If
                End If
            Else
                ' multiple songs selected, set transitions to unchanged
                Dim NewTransitions As New List(Of clsTransition)
                ' Same five "Unchanged" placeholders as the song library handler. A zero-item
                ' selection also lands here, so the dialog opens but no song changes.
                For T = 0 To 4
                    Dim NewTransition As New clsTransition
                    NewTransition.InTransitionType = "Unchanged"
                    NewTransitions.Add(NewTransition)
                Next
                .OriginalTransitionList = NewTransitions
                .Initialize("Multiple songs", "")
                If .ShowDialog = DialogResult.OK Then
                    For S As Integer = 0 To CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count - 1
                        SongIndex = -1
                        Dim FoundSong As ListViewItem = lvwSongs.FindItemWithText(CueControllers(ActiveCueListIndex).CueList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(S).Index).Title, True, 0, False)
                        If FoundSong IsNot Nothing Then
                            SongIndex = FoundSong.Index
                        End If
                        ' Unmatched titles are skipped; matched songs get the same type and speed
                        ' merge as in the song library handler.
                        If SongIndex <> -1 Then
                            Dim Transitions As List(Of clsTransition)
                            Transitions = SongList(SongIndex).Transitions

                            For T = 0 To NewTransitions.Count - 1
                                If NewTransitions(T).InTransitionType <> "Unchanged" Then
                                    SongList(SongIndex).Transitions(T) = NewTransitions(T).Clone
                                End If
                                If NewTransitions(T).InTransitionSpeed <> 0 Then
                                    SongList(SongIndex).Transitions(T).InTransitionSpeed = NewTransitions(T).InTransitionSpeed
                                End If
                                If NewTransitions(T).OutTransitionSpeed <> 0 Then
                                    SongList(SongIndex).Transitions(T).OutTransitionSpeed = NewTransitions(T).OutTransitionSpeed
                                End If

                                ' update database with new transitions for this song
                                SongData.UpdateSongInDatabase(SongList(SongIndex))
                            Next
                            Transitions = Nothing
                            For Each CueController In CueControllers
                                ' need to also update transitions in any cue lists that contain this song
                                CueController.UpdateSongTransitions(SongList(SongIndex), SongList(SongIndex).Transitions)
                            Next
                        End If
                    Next S
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub mnuAutorunCueList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutorunCueList.Click
        MymnuAutorunCueList_Click()
    End Sub
    ''' <summary>
    ''' Asks for autorun options, then starts autorun on the active cue list. If the primary monitor
    ''' option is checked, it first routes the primary monitor feed to the primary screen and hides
    ''' the main window behind an overlay. The prompt is disposed only after its DialogResult and
    ''' check boxes have been read.
    ''' </summary>
    Private Sub MymnuAutorunCueList_Click()

        Dim frmAutorunAndMacroPromptInstance As New frmAutorunAndMacroPrompt
        With frmAutorunAndMacroPromptInstance
            .chkLoop.Checked = True
            .udAutorunTime.Visible = True
            .lblAutorunTime.Visible = True
            .Text = "Cue List auto-run options"
            ' A FeedList count of 0 means only the primary feed exists. The box is then locked,
            ' and checked only when Feed0 has no macro or autorun running.
            If FeedList.Count = 0 Then
                ' only one feed so default the check box to checked and unclickable
                If Feed0.MacroInProgress = False And Feed0.AutorunInProgress = False Then
                    .chkPrimMon.Checked = True
                Else
                    .chkPrimMon.Checked = False
                End If
                .chkPrimMon.Enabled = False
            Else
                ' more than one feed therefore default check box to enabled
                .chkPrimMon.Enabled = Feed0.MacroInProgress = False And Feed0.AutorunInProgress = False
            End If
            ' Preview-everything mode overrides both cases above and forces the box off.
            If PreviewEverythingMode Then
                ' don't let the user choose to put autorun into primary monitor during preview everything mode
                .chkPrimMon.Checked = False
                .chkPrimMon.Enabled = False
            End If
            .ShowDialog(Me)
        End With
        If frmAutorunAndMacroPromptInstance.DialogResult = DialogResult.OK Then
            If frmAutorunAndMacroPromptInstance.chkPrimMon.Checked Then
                ' we are sending an automatic primary monitor feed to primary monitor
                TempPreviewEverythingMode = PreviewEverythingMode
                PreviewEverythingMode = False
                CueControllers(ActiveCueListIndex).MyFeedController.PrimaryMonitorFeedToPrimaryMonitor()
                GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = True

                ' The primary monitor feed is added to the active cue list's feeds only if it is
                ' not already there, avoiding a duplicate entry.
                If CueControllers(ActiveCueListIndex).Feeds.Contains(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)) = False Then
                    CueControllers(ActiveCueListIndex).Feeds.Add(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
                End If
                CueControllers(ActiveCueListIndex).ShowingInPrimaryMonitor = True
                GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).AutoruningInPrimaryMonitor = True
                ' "invisibly" (Opacity = 0) cover the other "cues in" on that screen with a full screen form then activate it
                Me.Opacity = 0
                ' The overlay covers the primary screen's working area at opacity 0.01, nearly
                ' invisible but still a window that can be shown and focused on top.
                frmAutorunOverlay = New frmAutorunAndMacroOverlay
                With frmAutorunOverlay
                    .Top = Screen.PrimaryScreen.WorkingArea.Top
                    .Left = Screen.PrimaryScreen.WorkingArea.Left
                    .Width = Screen.PrimaryScreen.WorkingArea.Width
                    .Height = Screen.PrimaryScreen.WorkingArea.Height
                    .Opacity = 0.01
                    .Show()
                    .Focus()
                End With
                AutorunOrMacroInPrimaryMonitor = True
            End If
            ' The controller is initialized with this cue list's play order before the loop option
            ' is set and AutorunStart is called.
            With CueControllers(ActiveCueListIndex).AutorunController
                .Initialize(PlayOrders(ActiveCueListIndex), CueControllers(ActiveCueListIndex))
                .LoopContinuously = frmAutorunAndMacroPromptInstance.chkLoop.Checked
                .AutorunStart()
            End With
            AutorunInProgress = True
            cmdPauseAutorun.Image = GetImage("Pause", "")
            SetAutorunAndMacroControlsVisible()
            EnableDisableMacroAutorunAndWirelessUIElements()
        End If
        frmAutorunAndMacroPromptInstance.Dispose()
    End Sub

    ''' <summary>
    ''' A paused macro is first resumed through the pause button's own handler. DoEvents lets that
    ''' click finish before the stop logic runs.
    ''' </summary>
    Private Sub cmdStopAutorun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStopAutorun.Click
        If CueControllers(ActiveCueListIndex).MacroPlaying And CueControllers(ActiveCueListIndex).MyMacroController.Paused Then
            cmdPauseAutorun.PerformClick()
            Application.DoEvents()
        End If
        MycmdStopAutorun_Click()
    End Sub
    ''' <summary>
    ''' Stops any macro and any autorun on the active cue list and resets the controls. The global
    ''' flags are then recomputed across all feeds, so they stay True while another cue list is
    ''' still running.
    ''' </summary>
    Private Sub MycmdStopAutorun_Click()
        If CueControllers(ActiveCueListIndex).MacroPlaying Then
            'stop executing a macro
            CueControllers(ActiveCueListIndex).MyMacroController.StopPlaying(False)
        End If
        If CueControllers(ActiveCueListIndex).AutorunController.Running Then
            CueControllers(ActiveCueListIndex).AutorunController.AutorunStop(False)
        End If
        SetAutorunAndMacroControlsVisible()
        EnableDisableMacroAutorunAndWirelessUIElements()
        cmdPauseAutorun.Image = GetImage("Pause", "")
        MacroPlaybackInProgress = Not (NoFeedsPlayingMacros())
        AutorunInProgress = Not (NoFeedsAutoruning())
    End Sub
    ''' <summary>
    ''' Toggles pause for the active cue list's macro and its autorun independently, so one click
    ''' can pause one and resume the other. The button image reflects whichever was handled last.
    ''' For example, with the macro paused and autorun running, the macro resumes, autorun pauses,
    ''' and the image ends as "Play".
    ''' </summary>
    Private Sub cmdPauseAutorun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPauseAutorun.Click

        If CueControllers(ActiveCueListIndex).MacroPlaying Then
            If CueControllers(ActiveCueListIndex).MyMacroController.Paused Then
                cmdPauseAutorun.Image = GetImage("Pause", "")
                CueControllers(ActiveCueListIndex).MyMacroController.Unpause()
            Else
                cmdPauseAutorun.Image = GetImage("Play", "")
                CueControllers(ActiveCueListIndex).MyMacroController.Pause()
            End If
        End If

        If CueControllers(ActiveCueListIndex).AutorunController.Running Then
            If CueControllers(ActiveCueListIndex).AutorunController.Paused = False Then
                CueControllers(ActiveCueListIndex).AutorunController.AutorunPause()
                cmdPauseAutorun.Image = GetImage("Play", "")
            Else
                CueControllers(ActiveCueListIndex).AutorunController.AutorunUnPause()
                cmdPauseAutorun.Image = GetImage("Pause", "")
            End If
        End If
    End Sub
#End Region

End Class
