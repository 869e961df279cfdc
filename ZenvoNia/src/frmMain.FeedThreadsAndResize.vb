' Runs the background loops that own projector feeds 4 and 5, and handles main-form work for
' cue-list tab switching, the song zoom search box and resize layout. Each DoWork handler builds a
' clsProjector, picks its monitor, adds it to FeedList if enabled, then polls CurrentTaskType.
' Other code sets a task string; the loop runs the matching clsProjector method and resets the
' string to "", and disposes the feed once the loop condition fails. Tab switching and most
' helpers here act on whichever per-cue-list controllers ActiveCueListIndex selects. Option
' Compare Text makes every string comparison in this file case-insensitive, including task names
' and the "True" checks.
Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Projector feeds 4 and 5
    Private Sub BackgroundWorker4_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        ' Setup runs only while Feed4Initialized is False; once it is set, entering the worker
        ' goes straight to the task loop with the existing feed4.
        If Feed4Initialized = False Then
            feed4 = New clsProjector
            ' The message form and the still form each get a back-reference to the feed that owns
            ' them.
            feed4.frmMessage.MyFeed = feed4
            feed4.VideoForm = VideoFormForFeed4
            ' DetectMonitors has to run before TotalMonitors or Monitor(...) are read.
            feed4.Monitors.DetectMonitors()
            ' Five or more detected monitors means feed 4 is placed on
            ' Feed4Settings.MonitorOutputNumber; with, say, three monitors it is placed on
            ' Monitor(0).
            If feed4.Monitors.TotalMonitors > 4 Then
                'Feed 4 is on an actual monitor hook it up there 
                feed4.InitializeFeed(feed4.Monitors.Monitor(Feed4Settings.MonitorOutputNumber), picMiniProjView4, 4)
            Else
                'Feed 4 is using handoffs just put it on the primary screen for processing and add it to the feedlist if it is enabled
                feed4.InitializeFeed(feed4.Monitors.Monitor(0), picMiniProjView4, 4)
            End If

            ' A disabled feed is still built and initialized, but it stays out of FeedList and is
            ' hidden.
            If feed4.Settings.FeedEnabled = True Then
                FeedList.Add(feed4)
            Else
                feed4.SetVisible(False)
            End If
            feed4.frmStill.MyFeed = feed4
            Application.DoEvents()
            ' Set only after the feed is registered or hidden, so code checking Feed4Initialized
            ' sees a fully set-up feed.
            Feed4Initialized = True
        End If
        ' Each pass handles at most one pending task. Every case clears CurrentTaskType after its
        ' call, so a task runs once. A string that matches no case, including "", is left as it is
        ' and nothing runs.
        Do
            Select Case feed4.CurrentTaskType
                Case "Clear all"
                    ' The colour comes from CurrentTaskColor, which has to be set along with the
                    ' task type.
                    feed4.ClearAll(feed4.CurrentTaskColor)
                    feed4.CurrentTaskType = ""
                Case "Display text"
                    feed4.DrawText()
                    feed4.CurrentTaskType = ""
                Case "Clear to background"
                    feed4.ClearToBackground()
                    feed4.CurrentTaskType = ""
                Case "Clear to transparant"
                    feed4.ClearToTransparant()
                    feed4.CurrentTaskType = ""
                Case "Bring to front"
                    feed4.BringToFront()
                    feed4.CurrentTaskType = ""
                Case "Show picture"
                    feed4.ShowPicture()
                    feed4.CurrentTaskType = ""
                Case "Show PPT picture"
                    feed4.ShowPPTPicture()
                    feed4.CurrentTaskType = ""
                Case "Show logo picture"
                    ' Index 0 of the list parsed from the ShowLogoTransitions setting becomes the
                    ' transition, so that setting must yield at least one entry.
                    feed4.CurrentTaskTransition = TransitionStringToList(My.Settings.ShowLogoTransitions)(0)
                    feed4.ShowLogoPicture()
                    feed4.CurrentTaskType = ""
                Case "Transition in"
                    feed4.TransitionIn()
                    feed4.CurrentTaskType = ""
                Case "Set visibility"
                    ' Only the text "True" (in any case) shows the feed; any other text, including
                    ' "", hides it.
                    Select Case feed4.CurrentTaskText
                        Case "True"
                            feed4.SetVisible(True)
                        Case Else
                            feed4.SetVisible(False)
                    End Select
                    feed4.CurrentTaskType = ""
                Case "Set TopMost"
                    ' Same rule as visibility: only "True" sets TopMost, and anything else clears
                    ' it.
                    Select Case feed4.CurrentTaskText
                        Case "True"
                            feed4.SetTopMost(True)
                        Case Else
                            feed4.SetTopMost(False)
                    End Select
                    feed4.CurrentTaskType = ""
                Case "Video prepare to transition in"
                    feed4.VideoPrepareToTransitionIn()
                    feed4.CurrentTaskType = ""
                Case "Show message"
                    feed4.ShowMessage()
                    feed4.CurrentTaskType = ""
                Case "End message"
                    feed4.EndMessage()
                    feed4.CurrentTaskType = ""
                Case "Reinitialize"
                    feed4.Reinitialize()
                    feed4.CurrentTaskType = ""
                Case "DisplayImageToFile"
                    ' CurrentTaskText is the argument handed to DisplayImageToFile.
                    feed4.DisplayImageToFile(feed4.CurrentTaskText)
                    feed4.CurrentTaskType = ""
            End Select
            ' The 1 ms sleep between the FeedDoEvents calls yields the thread, so polling does not
            ' run flat out between tasks.
            FeedDoEvents()
            FeedDoEvents()
            System.Threading.Thread.Sleep(1)
            FeedDoEvents()
            FeedDoEvents()
        Loop While feed4.Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 4"
        ' Teardown disposes the feed's forms and mini-view bitmap, then drops feed4.
        feed4.frmTrans.Dispose()
        feed4.frmStill.Dispose()
        feed4.frmMessage.Dispose()
        feed4.bmpMiniView.Dispose()
        feed4 = Nothing

    End Sub
    ''' <summary>
    ''' Same task protocol as BackgroundWorker4, but setup has no Initialized guard, so each run
    ''' builds a new clsProjector for feed 5.
    ''' </summary>
    Private Sub BackgroundWorker5_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork


        feed5 = New clsProjector
        feed5.frmMessage.MyFeed = feed5
        feed5.VideoForm = VideoFormForFeed5
        feed5.Monitors.DetectMonitors()
        ' Feed 5 uses its configured monitor only when six or more monitors are detected;
        ' otherwise it is placed on Monitor(0).
        If feed5.Monitors.TotalMonitors > 5 Then
            'Feed 5 is on an actual monitor hook it up there 
            feed5.InitializeFeed(feed5.Monitors.Monitor(Feed5Settings.MonitorOutputNumber), picMiniProjView5, 5)
        Else
            'Feed 5 is using handoffs just put it on the primary screen for processing and add it to the feedlist
            feed5.InitializeFeed(feed5.Monitors.Monitor(0), picMiniProjView5, 5)
        End If
        If feed5.Settings.FeedEnabled = True Then
            FeedList.Add(feed5)
        Else
            feed5.SetVisible(False)
        End If
        feed5.frmStill.MyFeed = feed5
        Application.DoEvents()
        ' Set after registration, as for feed 4.
        Feed5Initialized = True
        ' Same one-task-per-pass loop as feed 4. Each handled task is cleared to "".
        Do
            Select Case feed5.CurrentTaskType
                Case "Clear all"
                    feed5.ClearAll(feed5.CurrentTaskColor)
                    feed5.CurrentTaskType = ""
                Case "Display text"
                    feed5.DrawText()
                    feed5.CurrentTaskType = ""
                Case "Clear to background"
                    feed5.ClearToBackground()
                    feed5.CurrentTaskType = ""
                Case "Clear to transparant"
                    feed5.ClearToTransparant()
                    feed5.CurrentTaskType = ""
                Case "Bring to front"
                    feed5.BringToFront()
                    feed5.CurrentTaskType = ""
                Case "Show picture"
                    feed5.ShowPicture()
                    feed5.CurrentTaskType = ""
                Case "Show PPT picture"
                    feed5.ShowPPTPicture()
                    feed5.CurrentTaskType = ""
                Case "Show logo picture"
                    feed5.CurrentTaskTransition = TransitionStringToList(My.Settings.ShowLogoTransitions)(0)
                    feed5.ShowLogoPicture()
                    feed5.CurrentTaskType = ""
                Case "Transition in"
                    feed5.TransitionIn()
                    feed5.CurrentTaskType = ""
                Case "Set visibility"
                    Select Case feed5.CurrentTaskText
                        Case "True"
                            feed5.SetVisible(True)
                        Case Else
                            feed5.SetVisible(False)
                    End Select
                    feed5.CurrentTaskType = ""
                Case "Set TopMost"
                    Select Case feed5.CurrentTaskText
                        Case "True"
                            feed5.SetTopMost(True)
                        Case Else
                            feed5.SetTopMost(False)
                    End Select
                    feed5.CurrentTaskType = ""
                Case "Video prepare to transition in"
                    feed5.VideoPrepareToTransitionIn()
                    feed5.CurrentTaskType = ""
                Case "Show message"
                    feed5.ShowMessage()
                    feed5.CurrentTaskType = ""
                Case "End message"
                    feed5.EndMessage()
                    feed5.CurrentTaskType = ""
                Case "Reinitialize"
                    feed5.Reinitialize()
                    feed5.CurrentTaskType = ""
                Case "DisplayImageToFile"
                    feed5.DisplayImageToFile(feed5.CurrentTaskText)
                    feed5.CurrentTaskType = ""
            End Select
            FeedDoEvents()
            FeedDoEvents()
            System.Threading.Thread.Sleep(1)
            FeedDoEvents()
            FeedDoEvents()
        Loop While feed5.Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 5"
        ' Disposes feed 5's forms and bitmap and drops the reference.
        feed5.frmTrans.Dispose()
        feed5.frmStill.Dispose()
        feed5.frmMessage.Dispose()
        feed5.bmpMiniView.Dispose()
        feed5 = Nothing


    End Sub

    ''' <summary>
    ''' The ListViewItem.Index of each selected row is used as an index into SongList, so lvwSongs
    ''' rows must stay in SongList order.
    ''' </summary>
    Private Sub cmdAddSongToCue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddSongToCue.Click
        Dim AllSelectedItems As ListViewItem
        Dim ci As New clsCueItem
        For Each AllSelectedItems In lvwSongs.SelectedItems
            CueControllers.Item(ActiveCueListIndex).AddToCueListSong(SongList.Item(AllSelectedItems.Index), -1)
        Next
        ' Cue buttons and menu are refreshed after all additions.
        EnableDisableCueButtonsAndMenu()
    End Sub

    Private Sub tabCueList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCueList.Click
        MyTabCueListClick()
    End Sub
    ''' <summary>
    ''' Maps the selected tab to a cue-list index through CLIndex. Nothing changes if it is the same
    ''' list. Otherwise each per-list control is shown for the new index before the old one is
    ''' hidden.
    ''' </summary>
    Friend Sub MyTabCueListClick()
        Dim MyOldIndex As Integer
        MyOldIndex = ActiveCueListIndex
        ActiveCueListIndex = CLIndex(tabCueList.SelectedIndex)
        If MyOldIndex <> ActiveCueListIndex Then
            SetSongControllerLabel(SongControllers(ActiveCueListIndex).Title)
            CueControllers(ActiveCueListIndex).SetVisibility(True)
            ' Any exception from hiding the old list's control is swallowed, so the switch still
            ' completes.
            Try
                CueControllers(MyOldIndex).SetVisibility(False)
            Catch
            End Try
            ' Scrollbars are recalculated and the scroll offsets applied before the song
            ' controller becomes visible.
            SongControllers(ActiveCueListIndex).SetScrollbars()
            UpdateSongControllerScrollPositions()
            SongControllers(ActiveCueListIndex).SetVisibility(True)
            Try
                SongControllers(MyOldIndex).SetVisibility(False)
            Catch
            End Try
            PlayOrders(ActiveCueListIndex).SetVisible(True)
            Try
                PlayOrders(MyOldIndex).SetVisible(False)
            Catch
            End Try
            OpNotes(ActiveCueListIndex).SetVisible(True)
            Try
                OpNotes(MyOldIndex).SetVisible(False)
            Catch
            End Try
            ' Labels, caption and autorun/macro controls are refreshed for the newly active list.
            SetOpNotesLabel()
            SetFormCaption()
            SetAutorunAndMacroControlsVisible()
            SetAutorunAndMacroButtonImages()
            EnableDisableMacroAutorunAndWirelessUIElements()
        End If
    End Sub
    ''' <summary>
    ''' Changes the button image only while autorun runs or a macro plays. It shows "Play" when
    ''' paused and "Pause" otherwise, and leaves the image alone when idle.
    ''' </summary>
    Private Sub SetAutorunAndMacroButtonImages()
        If CueControllers(ActiveCueListIndex).AutorunController.Running = True Or CueControllers(ActiveCueListIndex).MacroPlaying = True Then
            If CueControllers(ActiveCueListIndex).AutorunController.Paused = True Then
                cmdPauseAutorun.Image = GetImage("Play")
            Else
                cmdPauseAutorun.Image = GetImage("Pause")
            End If
        End If
    End Sub
    Friend Sub SetAutorunAndMacroControlsVisible()
        Dim MyVal As Boolean
        ' Pause and stop buttons show when either autorun is running or a macro is playing.
        MyVal = CueControllers(ActiveCueListIndex).AutorunController.Running = True Or CueControllers(ActiveCueListIndex).MacroPlaying = True
        cmdPauseAutorun.Visible = MyVal
        cmdStopAutorun.Visible = MyVal
        lblAutorunInProgress.Visible = CueControllers(ActiveCueListIndex).AutorunController.Running
        lblMacroPlayInProgress.Visible = CueControllers(ActiveCueListIndex).MacroPlaying
        lblMacroRecordInProgress.Visible = CueControllers(ActiveCueListIndex).MacroRecording
    End Sub
    ''' <summary>
    ''' A current cue item takes precedence over a current song. With neither, the generic prompt is
    ''' shown.
    ''' </summary>
    Friend Sub SetOpNotesLabel()
        If OpNotes(ActiveCueListIndex).CurrentCueItem IsNot Nothing Then
            lblNotes.Text = "Notes for cue item: " & OpNotes(ActiveCueListIndex).CurrentCueItem.Title
        ElseIf OpNotes(ActiveCueListIndex).CurrentSong IsNot Nothing Then
            lblNotes.Text = "Notes for song: " & OpNotes(ActiveCueListIndex).CurrentSong.Title
        Else
            lblNotes.Text = "Notes for songs or cue list items"
        End If
    End Sub
    ''' <summary>
    ''' Empty text becomes "Nothing selected", and a passed song overrides the text with its
    ''' GetTitlePlus form. The label updates only for -1 or the active index; for example, index 2
    ''' while list 0 is active changes nothing.
    ''' </summary>
    Friend Sub SetSongControllerLabel(ByVal PassedText As String, Optional ByVal SongControllerIndex As Integer = -1, Optional ByVal PassedSong As clsSong = Nothing)
        If PassedText = "" Then PassedText = "Nothing selected"
        If PassedSong IsNot Nothing Then
            PassedText = SongTools.GetTitlePlus(PassedSong)
        End If
        If SongControllerIndex = -1 Or SongControllerIndex = ActiveCueListIndex Then
            ' Trailing spaces go on the label only; the stored Title keeps the plain text.
            lblSongControllerTitle.Text = PassedText & "       "
            SongControllers(ActiveCueListIndex).Title = PassedText
        End If
    End Sub
    ''' <summary>
    ''' Selects the first item whose text equals the name, compared case-insensitively. With no
    ''' match the current selection is left as it is.
    ''' </summary>
    Friend Sub SetBibleBookComboFromName(ByVal PassedBookComboBox As ComboBox, ByVal PassedName As String)
        Dim I As Integer
        For I = 0 To PassedBookComboBox.Items.Count - 1
            If PassedBookComboBox.Items.Item(I).ToString = PassedName Then
                PassedBookComboBox.SelectedIndex = I
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' With Type "Song" and Title "X", the caption becomes AppTitle &amp; " Song: X". With an empty
    ''' Type it becomes AppTitle &amp; " : X", and with both empty it is just AppTitle.
    ''' </summary>
    Friend Sub SetFormCaption()
        Me.Text = AppTitle
        If CurrentSelectedItems(ActiveCueListIndex).Type <> "" Or CurrentSelectedItems(ActiveCueListIndex).Title <> "" Then
            Me.Text = Me.Text & " " & CurrentSelectedItems(ActiveCueListIndex).Type
            If CurrentSelectedItems(ActiveCueListIndex).Title <> "" Then Me.Text = Me.Text & ": " & CurrentSelectedItems(ActiveCueListIndex).Title
        End If
    End Sub
    ''' <summary>
    ''' Items are removed by their list index. Any exception during removal is swallowed.
    ''' </summary>
    Private Sub cmdRemoveFromCue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveFromCue.Click
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count > 0 Then
            Dim myitem As ListViewItem
            Try
                For Each myitem In CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems
                    CueControllers(ActiveCueListIndex).removeItem(myitem.Index)
                Next
            Catch
            End Try
        End If
        EnableDisableCueButtonsAndMenu()
    End Sub
    ''' <summary>
    ''' Works with GotFocus: the first click after the box gains focus selects all its text once,
    ''' and later clicks place the caret normally.
    ''' </summary>
    Private Sub txtZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZoom.Click
        If txtZoomGotFocus Then
            txtZoomGotFocus = False
            txtZoom.SelectAll()
        End If
    End Sub

    Private Sub txtZoom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZoom.GotFocus
        ' A search match in TextChanged sets DontSelectAllIntxtZoom, so the next focus gain skips
        ' select-all and that flag resets.
        If DontSelectAllIntxtZoom Then
            DontSelectAllIntxtZoom = False
        Else
            txtZoomGotFocus = True
        End If
    End Sub

    ''' <summary>
    ''' Shift+Enter opens the song browser filtered by the zoom text. Plain Enter loads the first
    ''' selected song into the active cue controller. Either way the song preview is then hidden.
    ''' </summary>
    Private Sub txtZoom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZoom.KeyDown
        If e.KeyCode = Keys.Enter Then
            If e.Shift Then
                With My.Forms.frmSongBrowser
                    ' A browser already open is closed first, so Initialize starts from a fresh
                    ' state before it is shown again.
                    If .Visible = True Then
                        .cmdClose.PerformClick()
                    End If
                    .CurrentBrowseSongList = SongList
                    .Initialize()
                    .Show(Me)
                    .txtFilterContains.Text = txtZoom.Text
                    .cmdApplyFilter.PerformClick()
                End With
            Else
                If lvwSongs.SelectedItems.Count > 0 Then
                    CueControllers.Item(ActiveCueListIndex).PopulateMyElementsFromSong(SongList.Item(lvwSongs.SelectedItems.Item(0).Index), CreateVJPDTList, CreateVJTransitionsList)
                End If
            End If
            If MySongView.IsVisible Then
                MySongView.IsVisible = False
                ' With NoFadeTransitions the preview is hidden at once; otherwise it fades out.
                If NoFadeTransitions Then
                    MySongView.Opacity = 0
                    MySongView.Visible = False
                Else
                    FadeFormOut(MySongView)
                End If
            End If
        End If
    End Sub

    Private Sub txtZoom_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZoom.MouseLeave
        ' Leaving the box hides the preview the same way Enter does.
        If MySongView.IsVisible Then
            MySongView.IsVisible = False
            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView)
            End If
        End If
    End Sub
    Private Sub txtZoom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZoom.TextChanged
        If txtZoom.Text <> "" Then
            'see if the text is numeric
            If IsNumeric(txtZoom.Text) Then
                Dim I As Integer
                I = 0
                For Each CurSong As clsSong In SongList
                    If Trim(UCase(SongTools.ReturnPropertyByName("HymnalNumber", CurSong))) = Trim(UCase(txtZoom.Text)) Then
                        lvwSongs.SelectedItems.Clear()
                        lvwSongs.Items(I).Selected = True
                        lvwSongs.Items(I).EnsureVisible()
                        DontSelectAllIntxtZoom = True
                        ' Turning Timer1 off and on again restarts its countdown, so the preview
                        ' waits a full interval after the latest keystroke.
                        Timer1.Enabled = False
                        NeedSongPreview = True
                        Timer1.Enabled = True
                        Exit For
                    End If
                    I = I + 1
                Next
            Else
                Dim curItem As ListViewItem

                ' Non-numeric text selects the first list item whose text begins with the typed
                ' text.
                curItem = lvwSongs.FindItemWithText(txtZoom.Text)
                If curItem IsNot Nothing Then
                    lvwSongs.SelectedItems.Clear()
                    curItem.Selected = True
                    curItem.Focused = True
                    curItem.EnsureVisible()
                    DontSelectAllIntxtZoom = True
                    Timer1.Enabled = False
                    NeedSongPreview = True
                    Timer1.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any exception from focusing the box is ignored.
    ''' </summary>
    Friend Sub SetFocusToZoomBox()
        Try
            txtZoom.Focus()
        Catch

        End Try
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        UpdateSongControllerScrollPositions()
    End Sub
    ''' <summary>
    ''' Each inner panel moves up by its scrollbar value; a value of 120 puts its Top at -120.
    ''' </summary>
    Private Sub UpdateSongControllerScrollPositions()
        With SongControllers(ActiveCueListIndex)
            .VerseInnerPanel.Top = 0 - VScrollBar1.Value
            .OtherInnerPanel.Top = 0 - VScrollBar2.Value
        End With
    End Sub
    ''' <summary>
    ''' Risky steps each sit in their own Try, so a failure in video, audio markers or tab sizing
    ''' does not stop the rest. List layout is suspended while columns are resized.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SetDVDPreview(False)
        lvwSongs.SuspendLayout()
        ' Before any song controller exists, the scrollbar update is skipped.
        If SongControllers.Count > 0 Then
            SongControllers.Item(ActiveCueListIndex).SetScrollbars()
            UpdateSongControllerScrollPositions()
        End If
        Try
            AxVideoCapX2VideoPlayer.PlayerSetSize(AxVideoCapX2VideoPlayer.Width - 1, AxVideoCapX2VideoPlayer.Height - 1)
            SetVideoInAndOutMarkers()
        Catch
        End Try
        Try
            SetAudioInAndOutmarkers()
        Catch
        End Try
        ResizeListViewColumns()
        lvwSongs.ResumeLayout()
        Try
            ' Each tab page is sized 6 px inside the tab control and each preview 6 px inside its
            ' page. A 400-px-wide control gives 394-px pages and 388-px previews.
            TabProjView.TabPages(0).Height = TabProjView.Height - 6
            TabProjView.TabPages(1).Height = TabProjView.Height - 6
            TabProjView.TabPages(2).Height = TabProjView.Height - 6
            TabProjView.TabPages(3).Height = TabProjView.Height - 6
            TabProjView.TabPages(4).Height = TabProjView.Height - 6

            TabProjView.TabPages(0).Width = TabProjView.Width - 6
            TabProjView.TabPages(1).Width = TabProjView.Width - 6
            TabProjView.TabPages(2).Width = TabProjView.Width - 6
            TabProjView.TabPages(3).Width = TabProjView.Width - 6
            TabProjView.TabPages(4).Width = TabProjView.Width - 6

            picMiniProjView0.Width = TabProjView.TabPages(0).Width - 6
            picMiniProjView1.Width = TabProjView.TabPages(1).Width - 6
            picMiniProjView2.Width = TabProjView.TabPages(2).Width - 6
            picMiniProjView3.Width = TabProjView.TabPages(3).Width - 6
            picMiniProjView4.Width = TabProjView.TabPages(4).Width - 6
            ' Preview 5 is sized from page 4, as preview 4 is.
            picMiniProjView5.Width = TabProjView.TabPages(4).Width - 6

            picMiniProjView0.Height = TabProjView.TabPages(0).Height - 6
            picMiniProjView1.Height = TabProjView.TabPages(1).Height - 6
            picMiniProjView2.Height = TabProjView.TabPages(2).Height - 6
            picMiniProjView3.Height = TabProjView.TabPages(3).Height - 6
            picMiniProjView4.Height = TabProjView.TabPages(4).Height - 6
            picMiniProjView5.Height = TabProjView.TabPages(4).Height - 6
        Catch
        End Try
    End Sub
    Private Sub VScrollBar2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar2.Scroll
        UpdateSongControllerScrollPositions()
    End Sub
    ''' <summary>
    ''' Pages 1–4 are resized only when not LightEdition. Every preview is sized from page 0, so all
    ''' previews match page 0 whatever their own page.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        SetDVDPreview(False)
        ResizeListViewColumns()
        Try
            AxVideoCapX2VideoPlayer.PlayerSetSize(AxVideoCapX2VideoPlayer.Width - 1, AxVideoCapX2VideoPlayer.Height - 1)
        Catch
        End Try
        SetVideoInAndOutMarkers()
        SetAudioInAndOutmarkers()
        TabProjView.TabPages(0).Height = TabProjView.Height - 6
        TabProjView.TabPages(0).Width = TabProjView.Width - 6
        If Not LightEdition Then
            TabProjView.TabPages(1).Height = TabProjView.Height - 6
            TabProjView.TabPages(2).Height = TabProjView.Height - 6
            TabProjView.TabPages(3).Height = TabProjView.Height - 6
            TabProjView.TabPages(4).Height = TabProjView.Height - 6
            TabProjView.TabPages(1).Width = TabProjView.Width - 6
            TabProjView.TabPages(2).Width = TabProjView.Width - 6
            TabProjView.TabPages(3).Width = TabProjView.Width - 6
            TabProjView.TabPages(4).Width = TabProjView.Width - 6
        End If
        picMiniProjView0.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView1.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView2.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView3.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView4.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView5.Width = TabProjView.TabPages(0).Width - 6
        picMiniProjView0.Height = TabProjView.TabPages(0).Height - 6
        picMiniProjView1.Height = TabProjView.TabPages(0).Height - 6
        picMiniProjView2.Height = TabProjView.TabPages(0).Height - 6
        picMiniProjView3.Height = TabProjView.TabPages(0).Height - 6
        picMiniProjView4.Height = TabProjView.TabPages(0).Height - 6
        picMiniProjView5.Height = TabProjView.TabPages(0).Height - 6
        ' Forms narrower than 1440 px use 10-pt Arial for the DVD notes, wider ones 12-pt. A new
        ' Font is created only when name or size differ.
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
    ''' <summary>
    ''' Each first column is set 25 px narrower than its list, so a 300-px list gets a 275-px
    ''' column. An exception skips the remaining lists.
    ''' </summary>
    Private Sub ResizeListViewColumns()
        Try
            lvwSongs.Columns(0).Width = lvwSongs.Width - 25
            lstAudioFiles.Columns(0).Width = lstAudioFiles.Width - 25
            For Each cc As clsCueController In CueControllers
                cc.MyListView.MyListView.Columns(0).Width = cc.MyListView.MyListView.Width - 25
            Next
        Catch
        End Try

    End Sub


End Class
