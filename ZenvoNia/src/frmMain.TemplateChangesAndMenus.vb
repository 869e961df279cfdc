' Applies projector display template choices to songs, announcements, Bible verses and the saved
' song, announcement and Bible defaults, then refreshes cue controllers so shown and queued items
' pick up the change. It also handles main-window menus and buttons: opening and saving cue lists,
' opening the template editor or import dialogs, toggling five projector feeds, showing the logo,
' resizing, and Bible reference entry, which either parses a passage or runs a phrase search. Most
' handlers act on the active tab through ActiveCueListIndex, using it to index CueControllers,
' SongControllers, OpNotes and CurrentSelectedItems in parallel. Option Compare Text makes the =
' and <> string comparisons here case-insensitive.
Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private f As Integer

    ''' <summary>
    ''' Merges five template slots into each passed song: a non-empty entry in PassedTemplates or
    ''' PassedPRJDefaults replaces that slot, while an empty string keeps the song's current value.
    ''' For example, templates {"", X, "", "", ""} change only slot 1, to the symbol form of X. Both
    ''' passed lists need at least five entries, and every passed song must be found in SongList,
    ''' because IndexOf returns -1 otherwise and the indexer throws.
    ''' </summary>
    Friend Sub ApplyChangesToTemplatesSelectedSong(PassedSongList As List(Of clsSong), PassedTemplates As List(Of String), PassedPRJDefaults As List(Of String))

        For n = 0 To PassedSongList.Count - 1
            Dim SongPDTList = New List(Of String)
            Dim PDTDefaultList = New List(Of String)
            ' Kept slots are read from the song's existing lists while the new lists are still
            ' being built, so the old values must not be replaced before this loop ends.
            For m = 0 To 4
                If PassedTemplates(m) <> "" Then
                    ' Full template paths are stored in symbol form, matching what the settings
                    ' writes below store.
                    SongPDTList.Add(ConvertFullTemplateDataPathToSymbol(PassedTemplates(m), False))
                Else
                    ' A kept slot copies the song's own filename through
                    ' ProjectorDisplayTemplateFilenamesIgnoringUseDefaults rather than
                    ' ProjectorDisplayTemplateFilenames.
                    SongPDTList.Add(SongList(SongList.IndexOf(PassedSongList(n))).ProjectorDisplayTemplateFilenamesIgnoringUseDefaults(m))
                End If
                If PassedPRJDefaults(m) <> "" Then
                    PDTDefaultList.Add(PassedPRJDefaults(m))
                Else
                    PDTDefaultList.Add(SongList(SongList.IndexOf(PassedSongList(n))).PRJDefaults(m))
                End If
            Next
            ' The song receives freshly built lists rather than edited copies of its old ones, and
            ' only after all five slots are merged.
            SongList(SongList.IndexOf(PassedSongList(n))).ProjectorDisplayTemplateFilenames = SongPDTList
            SongList(SongList.IndexOf(PassedSongList(n))).PRJDefaults = PDTDefaultList
            ' Reflect any changes in any cues; Note that careful consideration of keeping one PDT off and one on needed to be done. 
            ' Previously the cue items were linked to the songs, so changes would automatically be reflected in cues, however now cue items have their own PDTs to cater for double PDT.
            For Each Cue In CueControllers
                ' Every cue controller is updated, not only the active one, because cue items hold
                ' their own template lists and do not follow the song automatically.
                Cue.UpdateSongDisplayTemplates(SongList(SongList.IndexOf(PassedSongList(n))), SongPDTList, PDTDefaultList)
            Next
            ' Update the song in the database:
            SongData.UpdateSongInDatabase(SongList(SongList.IndexOf(PassedSongList(n))))
        Next
    End Sub

    ''' <summary>
    ''' Same empty-means-keep merge as for songs, but against the form-level AnnouncementPDTs and
    ''' AnnouncementUseDefaultList. Only the active cue list is refreshed, through a temporary
    ''' clsAnnouncement that carries the new lists.
    ''' </summary>
    Friend Sub ApplyChangesToTemplatesAnnouncement(PassedTemplates As List(Of String), PassedPRJDefaults As List(Of String))
        Dim AnnouncementPDTList = New List(Of String)
        Dim PDTDefaultList = New List(Of String)
        For m = 0 To 4
            If PassedTemplates(m) <> "" Then
                AnnouncementPDTList.Add(ConvertFullTemplateDataPathToSymbol(PassedTemplates(m), False))
            Else
                AnnouncementPDTList.Add(AnnouncementPDTs(m))
            End If
            If PassedPRJDefaults(m) <> "" Then
                PDTDefaultList.Add(PassedPRJDefaults(m))
            Else
                PDTDefaultList.Add(AnnouncementUseDefaultList(m))
            End If
        Next
        ' Replaced only after the loop, so the kept slots read at the Else branches above still
        ' see the previous values.
        AnnouncementPDTs = AnnouncementPDTList
        AnnouncementUseDefaultList = PDTDefaultList
        Dim MyAnnouncement As New clsAnnouncement
        MyAnnouncement.ProjectorDisplayTemplates = AnnouncementPDTList
        MyAnnouncement.PRJDefaultList = PDTDefaultList
        CueControllers(ActiveCueListIndex).RefreshPDTsAfterSelectedNewForAnnouncement(MyAnnouncement)
    End Sub

    ''' <summary>
    ''' BiblePDTS takes the passed list itself with its full paths, while the five settings store
    ''' the symbol form. The list must hold at least five entries.
    ''' </summary>
    Friend Sub ApplyChangesToBibleTemplates(PassedTemplates As List(Of String))
        BiblePDTS = PassedTemplates
        My.Settings.BibleDefaultPDTFeed1 = ConvertFullTemplateDataPathToSymbol(BiblePDTS(0), False)
        My.Settings.BibleDefaultPDTFeed2 = ConvertFullTemplateDataPathToSymbol(BiblePDTS(1), False)
        My.Settings.BibleDefaultPDTFeed3 = ConvertFullTemplateDataPathToSymbol(BiblePDTS(2), False)
        My.Settings.BibleDefaultPDTFeed4 = ConvertFullTemplateDataPathToSymbol(BiblePDTS(3), False)
        My.Settings.BibleDefaultPDTFeed5 = ConvertFullTemplateDataPathToSymbol(BiblePDTS(4), False)
        ' update all cueControllers with new bible templates (for the selected item if it is a bible verse)
        For Each Cue In CueControllers
            ' Each cue controller refreshes, so the change shows wherever a Bible verse is the
            ' selected item.
            Cue.RefreshPDTsAfterSelectedNewForBible()
        Next
    End Sub

    ''' <summary>
    ''' Writes the five default song templates to settings in symbol form, then asks every cue
    ''' controller to refresh its current song, passing Nothing.
    ''' </summary>
    Friend Sub ApplyChangesToTemplatesDefaultSongs(PassedTemplates As List(Of String))
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed1 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(0), False)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed2 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(1), False)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed3 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(2), False)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed4 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(3), False)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed5 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(4), False)
        ' update all cueControllers with new song templates
        For Each Cue In CueControllers
            Cue.RefreshPDTsAfterSelectedNewForCurrentSong(Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Only the announcement defaults in settings are written; unlike the song and Bible versions,
    ''' no cue controller is refreshed here.
    ''' </summary>
    Friend Sub ApplyChangesToTemplatesDefaultAnnoucements(PassedTemplates As List(Of String))
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(0), False)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(1), False)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(2), False)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(3), False)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5 = ConvertFullTemplateDataPathToSymbol(PassedTemplates(4), False)
    End Sub

    ''' <summary>
    ''' Delegates to the Open Cue button so the menu and the button share one code path.
    ''' </summary>
    Private Sub OpenCueListToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles mnuCueListOpenCue.Click
        cmdOpenCue.PerformClick()
    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        ' Errors from the resize helpers are swallowed so the title width and notes font below are
        ' still updated.
        Try
            ResizeMiniViewBMPs()
            ResizeListViewColumns()
        Catch ex As Exception
        End Try
        ' The song controller title spans both text view panels.
        lblSongControllerTitle.Width = pnlTextViewOuter1.Width + pnlTextViewOuter2.Width

        ' Below 1440 pixels of form width the notes font is 10 pt; otherwise it is 12 pt. A new
        ' Font is created only when the required font differs from the current one.
        If Me.Width < 1440 Then
            If lblDVDPlayerNotes.Font.Name <> "Arial" OrElse lblDVDPlayerNotes.Font.Size <> 10 Then
                lblDVDPlayerNotes.Font = New Font("Arial", 10)
            End If
        Else
            If lblDVDPlayerNotes.Font.Name <> "Arial" OrElse lblDVDPlayerNotes.Font.Size <> 12 Then
                lblDVDPlayerNotes.Font = New Font("Arial", 12)
            End If
        End If
    End Sub

    Private Sub mnuOpenCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuOpenCue.Click
        MymnuOpenCue()
    End Sub

    ''' <summary>
    ''' Loads a cue list into the active tab; the default empty filename is passed straight to
    ''' LoadCue. Loading is refused while auto-run or macro playback is running on that tab, with a
    ''' message that depends on LightEdition. After loading, the first item is selected, the
    ''' operator notes lose their current cue item, and button and menu states are recalculated.
    ''' </summary>
    Friend Sub MymnuOpenCue(Optional PassedCueFilename As String = "")
        If CueControllers(ActiveCueListIndex).AutorunController.Running Or CueControllers(ActiveCueListIndex).MacroPlaying Then
            If LightEdition Then
                MsgBox(
               "Cannot open a cue list while cue list auto-run or macro playback is in progress. Power Edition is required for working with multiple cue lists on separate tabs.",
               MsgBoxStyle.Exclamation, "Cue list autorun or macro playback in progress")
            Else
                MsgBox(
               "You cannot open a cue list on a tab with cue list auto-run or macro playback in progress. Click the + plus button at top-right of the cue list area first to create a new cue list tab, then try again.",
               MsgBoxStyle.Exclamation, "Cue list autorun or macro playback in progress")
            End If
            Exit Sub
        End If
        ' The second argument to LoadCue is passed as True.
        CueControllers(ActiveCueListIndex).LoadCue(PassedCueFilename, True)
        ' The first item is selected only when the loaded list has items, so an empty cue list
        ' leaves nothing selected.
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Count > 0 Then
            CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Clear()
            CueControllers(ActiveCueListIndex).MyListView.MyListView.Items(0).Selected = True
        End If
        ' Cleared after the load, since the previous current item came from the list that has just
        ' been replaced.
        OpNotes(ActiveCueListIndex).CurrentCueItem = Nothing
        EnableDisableCueButtonsAndMenu()
    End Sub

    Private Sub mnuSaveCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuSaveCue.Click
        ' Nothing is written unless the active cue list is marked dirty; SaveCue is given False.
        If CueControllers(ActiveCueListIndex).Dirty Then
            CueControllers(ActiveCueListIndex).SaveCue(False)
            EnableDisableCueButtonsAndMenu()
        End If
    End Sub

    Private Sub mnuImportGraphics_Click(sender As Object, e As EventArgs) Handles mnuImportGraphics.Click
        ' ShowingPRJEditForm lets only one template editor open at a time. It is set here before
        ' the form is shown and is not cleared by these handlers.
        If ShowingPRJEditForm = False Then
            ShowingPRJEditForm = True
            Dim frmPRJD = New frmPRJEdit
            Dim PRJDPassed As String = ""
            ' The editor opens on the active song controller's first template; if that cannot be
            ' read, the exception is swallowed and an empty string is passed.
            Try
                PRJDPassed = SongControllers(ActiveCueListIndex).CurrentPDTFilenames(0)
            Catch
            End Try
            frmPRJD.InitializeForImport(PRJDPassed)
            ' DoingImport is set after InitializeForImport and before Show.
            frmPRJD.DoingImport = True
            frmPRJD.Show(Me)
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the import menu, but calls InitializeForEdit and sets DoingImport to False.
    ''' </summary>
    Private Sub mnuEditProjectorDisplayTemplates_Click(sender As Object, e As EventArgs) Handles mnuEditProjectorDisplayTemplates.Click
        If ShowingPRJEditForm = False Then
            ShowingPRJEditForm = True
            Dim frmPRJD = New frmPRJEdit
            Dim PRJDPassed As String = ""
            Try
                PRJDPassed = SongControllers(ActiveCueListIndex).CurrentPDTFilenames(0)
            Catch
            End Try
            frmPRJD.InitializeForEdit(PRJDPassed)
            frmPRJD.DoingImport = False
            frmPRJD.Show(Me)
        End If
    End Sub

    Private Sub mnuImportSongsFromAnotherPridaTiaSongFile_Click(sender As Object, e As EventArgs) Handles mnuImportSongsFromAnotherPridaTiaSongFile.Click
        ' The song browser is closed through its own Close button before the modal import dialog
        ' opens.
        If frmSongBrowser.Visible Then
            frmSongBrowser.cmdClose.PerformClick()
        End If
        Dim frmImport = New frmImport
        frmImport.DoingOldFormat = False
        frmImport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each of the five feed toggles works the same way: flip the menu check, blank the feed to
    ''' black if it is not already cleared (whichever way it is toggled), set its visibility through
    ''' the active tab's feed controller, then swap the menu icon between the projector and "No"
    ''' images.
    ''' </summary>
    Private Sub mnuFeed1On_Click(sender As System.Object, e As System.EventArgs) Handles mnuFeed1On.Click
        mnuFeed1On.Checked = Not mnuFeed1On.Checked
        If Feed1.Cleared = False Then
            Dim MyProjectorList = New List(Of clsProjector)
            MyProjectorList.Add(Feed1)
            ' ClearAll takes a list of projectors, so a one-item list is built just for this feed
            ' and then dropped.
            FeedControllerAux.ClearAll(Color.Black, MyProjectorList, False, -1)
            MyProjectorList.Clear()
            MyProjectorList = Nothing
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.SetFeedVisibility(mnuFeed1On.Checked, Feed1, False, True)
        If mnuFeed1On.Checked = True Then
            mnuFeed1On.Image = GetImage("Projector", "")
        Else
            mnuFeed1On.Image = GetImage("No", "")
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence as feed 1, applied to Feed2.
    ''' </summary>
    Private Sub mnuFeed2On_Click(sender As System.Object, e As System.EventArgs) Handles mnuFeed2On.Click
        mnuFeed2On.Checked = Not mnuFeed2On.Checked
        If Feed2.Cleared = False Then
            Dim MyProjectorList = New List(Of clsProjector)
            MyProjectorList.Add(Feed2)
            FeedControllerAux.ClearAll(Color.Black, MyProjectorList, False, -1)
            MyProjectorList.Clear()
            MyProjectorList = Nothing
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.SetFeedVisibility(mnuFeed2On.Checked, Feed2, False, True)
        If mnuFeed2On.Checked = True Then
            mnuFeed2On.Image = GetImage("Projector", "")
        Else
            mnuFeed2On.Image = GetImage("No", "")
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence as feed 1, applied to Feed3.
    ''' </summary>
    Private Sub mnuFeed3On_Click(sender As System.Object, e As System.EventArgs) Handles mnuFeed3On.Click
        mnuFeed3On.Checked = Not mnuFeed3On.Checked
        If Feed3.Cleared = False Then
            Dim MyProjectorList = New List(Of clsProjector)
            MyProjectorList.Add(Feed3)
            FeedControllerAux.ClearAll(Color.Black, MyProjectorList, False, -1)
            MyProjectorList.Clear()
            MyProjectorList = Nothing
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.SetFeedVisibility(mnuFeed3On.Checked, Feed3, False, True)
        If mnuFeed3On.Checked = True Then
            mnuFeed3On.Image = GetImage("Projector", "")
        Else
            mnuFeed3On.Image = GetImage("No", "")
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence as feed 1, applied to feed4.
    ''' </summary>
    Private Sub mnuFeed4On_Click(sender As System.Object, e As System.EventArgs) Handles mnuFeed4On.Click
        mnuFeed4On.Checked = Not mnuFeed4On.Checked
        If feed4.Cleared = False Then
            Dim MyProjectorList = New List(Of clsProjector)
            MyProjectorList.Add(feed4)
            FeedControllerAux.ClearAll(Color.Black, MyProjectorList, False, -1)
            MyProjectorList.Clear()
            MyProjectorList = Nothing
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.SetFeedVisibility(mnuFeed4On.Checked, feed4, False, True)
        If mnuFeed4On.Checked = True Then
            mnuFeed4On.Image = GetImage("Projector", "")
        Else
            mnuFeed4On.Image = GetImage("No", "")
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence as feed 1, applied to feed5.
    ''' </summary>
    Private Sub mnuFeed5On_Click(sender As System.Object, e As System.EventArgs) Handles mnuFeed5On.Click
        mnuFeed5On.Checked = Not mnuFeed5On.Checked
        If feed5.Cleared = False Then
            Dim MyProjectorList = New List(Of clsProjector)
            MyProjectorList.Add(feed5)
            FeedControllerAux.ClearAll(Color.Black, MyProjectorList, False, -1)
            MyProjectorList.Clear()
            MyProjectorList = Nothing
        End If
        CueControllers(ActiveCueListIndex).MyFeedController.SetFeedVisibility(mnuFeed5On.Checked, feed5, False, True)
        If mnuFeed5On.Checked = True Then
            mnuFeed5On.Image = GetImage("Projector", "")
        Else
            mnuFeed5On.Image = GetImage("No", "")
        End If
    End Sub

    Private Sub cmdShowLogo_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowLogo.Click
        ' Ignored while the active tab is playing a macro or auto-running; while a macro is
        ' recording, the action is added to it as a "Show logo" event.
        If CueControllers(ActiveCueListIndex).MacroPlaying = False And CueControllers(ActiveCueListIndex).AutorunController.Running = False Then
            If CueControllers(ActiveCueListIndex).MacroRecording Then
                CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Show logo", "", "", "", "", "")
            End If

            Me.Cursor = Cursors.WaitCursor
            CueControllers(ActiveCueListIndex).MyFeedController.Logo.ShowLogo(CueControllers(ActiveCueListIndex).Feeds)
            SelectedItemTimer(True, True)

            Me.Cursor = Cursors.Default
            ' Checked after the logo call: with no feeds selected and PreviewEverythingMode off,
            ' the user is told nothing was shown.
            If CueControllers(ActiveCueListIndex).Feeds.Count = 0 And PreviewEverythingMode = False Then
                ShowNoFeedsSelectedMessage()
            End If
            Try
                ' Focus is moved off the button to the zoom box; any failure is ignored.
                txtZoom.Focus()
            Catch ex As Exception
            End Try
            ' Recording the selection as "Show logo" with an empty title lets SetFormCaption
            ' describe what is on screen.
            CurrentSelectedItems(ActiveCueListIndex).Type = "Show logo"
            CurrentSelectedItems(ActiveCueListIndex).Title = ""
            SetFormCaption()
        End If
    End Sub

    Private Sub mnuOptions_Click(sender As System.Object, e As System.EventArgs) Handles mnuOptions.Click
        ' The options window is modeless: it is shown if hidden, otherwise only brought to the
        ' front.
        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        Else
            Try
                frmOptions.Focus()
            Catch
            End Try
        End If
    End Sub

    Private Sub cmdBibleDisplayOptions_Click(sender As System.Object, e As System.EventArgs) Handles cmdBibleDisplayOptions.Click
        If frmOptions.Visible = False Then
            frmOptions.Show(Me)
        End If
        ' Opens options at the Bible page; Nodes("NodeBible") looks up the node by its key.
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeBible")
        frmOptions.TreeView1.Nodes("NodeBible").EnsureVisible()
        frmOptions.Focus()
    End Sub

    Private Sub txtBibleReference_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBibleReference.KeyDown


        ' Enter is swallowed so the text box does not beep. Text containing a colon is treated as
        ' a passage reference; any other non-empty text runs a phrase search.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtBibleReference.Text <> "" Then
                Me.Cursor = Cursors.WaitCursor
                If InStr(txtBibleReference.Text, ":", CompareMethod.Text) > 0 Then
                    If ValidBibleReferenceChars(txtBibleReference.Text) Then
                        ' The version settings apply to every parsed passage, whatever book was
                        ' typed.
                        Dim MyPassage = PassageParse(txtBibleReference.Text, False)
                        MyPassage.Version = My.Settings.BibleVersion
                        MyPassage.AltLangVersion = My.Settings.BibleAltLangVersion
                        ' A version setting of the form "A|b" is reduced to its second part in
                        ' upper case, "B"; a value without a bar is used as is.
                        If InStr(MyPassage.Version, "|") > 0 Then MyPassage.Version = Split(MyPassage.Version, "|")(1).ToUpper
                        If InStr(MyPassage.AltLangVersion, "|") > 0 Then MyPassage.AltLangVersion = Split(MyPassage.AltLangVersion, "|")(1).ToUpper

                        With MyPassage
                            ' Builds the alternate-language title from the parsed parts. For "John
                            ' 3:16-18" with empty AltLangToBook and ToChapter, the result is the
                            ' alternate book name followed by "3:16 - 18"; a cross-chapter range
                            ' adds "chapter:" before the end verse.
                            .AltLangTitle = .AltLangFromBook & " " & .FromChapter & ":" & .FromVerse
                            If .ToVerse <> "" Then
                                .AltLangTitle += " - "
                                If .AltLangToBook <> "" Then .AltLangTitle += .AltLangToBook & " "
                                If .ToChapter <> "" Then .AltLangTitle += .ToChapter & ":"
                                .AltLangTitle += .ToVerse
                            End If
                        End With
                        ' The passage is loaded into the active cue list only when book, chapter
                        ' and verse all parsed to non-empty values.
                        If MyPassage.FromBook <> "" And MyPassage.FromChapter <> "" And MyPassage.FromVerse <> "" Then
                            CueControllers(ActiveCueListIndex).PopulateMyElementsFromBiblePassage(MyPassage, CreateVJPDTList(), CreateVJTransitionsList())
                        End If
                        MyPassage = Nothing
                        ' Enabled for any reference that passed the character check, whether or
                        ' not the passage was loaded above.
                        cmdBibleAddToCue.Enabled = True
                    Else
                        MsgBox(
                        "Bible reference must contain only letters, numbers, and a colon and a dash, like: 'John 3:16-18'", MsgBoxStyle.Information, "Invalid entry")
                    End If
                ElseIf cboBibleVersionsSource.SelectedIndex <> 0 Then
                    ' web versions do not work for search - force KJV for now
                    CurrentBibleSearchResults.Clear()
                    ' Results replace the previous list; each hit's Reference is listed and the
                    ' results group is shown only when there is at least one hit.
                    CurrentBibleSearchResults = BibleData.SearchForPhrase(txtBibleReference.Text, "King James")
                    If CurrentBibleSearchResults.Count > 0 Then
                        Dim MyVerse As clsBibleVerse
                        lbBibleSearchResults.Items.Clear()
                        For Each MyVerse In CurrentBibleSearchResults
                            lbBibleSearchResults.Items.Add(MyVerse.Reference)
                        Next
                        gbBibleSearchResults.Visible = True
                    Else
                        MsgBox("No bible verses found with that phrase. (Searching King James because web Bible versions do not support search.)", MsgBoxStyle.Information, "Search result:")
                    End If
                Else
                    CurrentBibleSearchResults.Clear()
                    ' With the first version source selected, the search passes an empty version
                    ' string instead of "King James".
                    CurrentBibleSearchResults = BibleData.SearchForPhrase(txtBibleReference.Text, "")
                    If CurrentBibleSearchResults.Count > 0 Then
                        Dim MyVerse As clsBibleVerse
                        lbBibleSearchResults.Items.Clear()
                        For Each MyVerse In CurrentBibleSearchResults
                            lbBibleSearchResults.Items.Add(MyVerse.Reference)
                        Next
                        gbBibleSearchResults.Visible = True
                    Else
                        MsgBox("No bible verses found with that phrase.", MsgBoxStyle.Information, "Search result:")
                    End If
                End If
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False if any character is not a letter, digit, colon, dash or space; for example
    ''' "John 3:16-18" passes and "John 3.16" fails on the period. The loop uses 1-based Mid and
    ''' checks every character without stopping early. Empty text returns True, though the caller
    ''' skips empty text before calling.
    ''' </summary>
    Private Function ValidBibleReferenceChars(PassedText) As Boolean
        Dim MyBool = True
        If Len(PassedText) > 0 Then
            For n = 1 To Len(PassedText)
                If Not Char.IsLetter(Mid(PassedText, n, 1)) And Not Char.IsNumber(Mid(PassedText, n, 1)) And
            Not Mid(PassedText, n, 1) = ":" And Not Mid(PassedText, n, 1) = "-" And Not Mid(PassedText, n, 1) = " " Then
                    MyBool = False
                End If
            Next
        End If
        Return MyBool
    End Function

    Private Sub cboBibleVersions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBibleVersions.SelectedIndexChanged
        ' Ignored while SettingOptions is True, and when removing a missing XML Bible's entry
        ' leaves no item selected.
        If SettingOptions = False And cboBibleVersions.SelectedItem IsNot Nothing Then BibleVersionSelectionChanged(False, False, False)

    End Sub
End Class
