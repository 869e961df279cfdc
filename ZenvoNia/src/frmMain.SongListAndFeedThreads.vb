' Handles the song list and the feed worker threads. Clicking, hovering or arrowing through the
' song list shows a floating song preview. Enter or a double-click loads the first selected song
' into the active cue controller. The preview hides once the mouse moves more than 15 pixels from
' where it appeared. The file also sets the DVD feed buttons from each feed's state, runs fade to
' black and opens the song browser. Each feed worker builds its projector on its own thread, then
' polls a task string set elsewhere, runs the task, clears it and pumps messages. Option Compare
' Text makes every = and Select Case string test here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.Media
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmMain


    ''' <summary>
    ''' Each DVD option is enabled only when four things hold: its feed object exists, no autorun or
    ''' macro is in progress, and the feed is both detected and enabled. VB identifiers ignore case,
    ''' so feed4 and feed5 are the same variables as Feed4 and Feed5.
    ''' </summary>
    Private Sub EnableDisableAllFeedCheckBoxes()

        Call EnableFeedCheckboxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5, True)
        Call EnableFeedCheckboxes(chkMessageFeed1, chkMessageFeed2, chkMessageFeed3, chkMessageFeed4, chkMessageFeed5, True)

        ' The Nothing test is needed because a feed worker sets its feed to Nothing when its loop
        ' ends. Without the test, the property reads below would throw.
        If Feed1 IsNot Nothing Then
            optDVDFeed1.Enabled = (Feed1.AutorunInProgress = False) And (Feed1.MacroInProgress = False) And Feed1Settings.FeedDetected And Feed1Settings.FeedEnabled
        Else
            optDVDFeed1.Enabled = False
        End If

        If Feed2 IsNot Nothing Then
            optDVDFeed2.Enabled = (Feed2.AutorunInProgress = False) And (Feed2.MacroInProgress = False) And Feed2Settings.FeedDetected And Feed2Settings.FeedEnabled
        Else
            optDVDFeed2.Enabled = False
        End If

        If Feed3 IsNot Nothing Then
            optDVDFeed3.Enabled = (Feed3.AutorunInProgress = False) And (Feed3.MacroInProgress = False) And Feed3Settings.FeedDetected And Feed3Settings.FeedEnabled

        Else
            optDVDFeed3.Enabled = False
        End If

        If feed4 IsNot Nothing Then
            optDVDFeed4.Enabled = (feed4.AutorunInProgress = False) And (feed4.MacroInProgress = False) And Feed4Settings.FeedDetected And Feed4Settings.FeedEnabled

        Else
            optDVDFeed4.Enabled = False
        End If

        If feed5 IsNot Nothing Then
            optDVDFeed5.Enabled = (feed5.AutorunInProgress = False) And (feed5.MacroInProgress = False) And Feed5Settings.FeedDetected And Feed5Settings.FeedEnabled

        Else
            optDVDFeed5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Move is allowed only for data that carries this exact format name, which is the type
    ''' lvwSongs_ItemDrag hands to DoDragDrop. Other data leaves Effect at its default.
    ''' String.Equals compares ordinally, so Option Compare Text does not apply to this test.
    ''' </summary>
    Private Sub lvwSongs_DragEnter(sender As Object, e As DragEventArgs) Handles lvwSongs.DragEnter

        For i = 0 To e.Data.GetFormats.Length - 1
            If e.Data.GetFormats(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    ''' <summary>
    ''' The selection and song list go to the active cue controller's list view before DoDragDrop.
    ''' DoDragDrop does not return until the drag ends, so these values are already in place when
    ''' the drop is handled.
    ''' </summary>
    Private Sub lvwSongs_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles lvwSongs.ItemDrag
        CueControllers(ActiveCueListIndex).MyListView.SongListSelectedItems = lvwSongs.SelectedItems
        CueControllers(ActiveCueListIndex).MyListView.SongList = SongList

        lvwSongs.DoDragDrop(lvwSongs.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub lvwSongs_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lvwSongs.KeyDown

        ' Enter loads the first selected song into the active cue controller and fades the preview
        ' out. There is no macro or autorun check here, and NoFadeTransitions is not consulted.
        If e.KeyCode = Keys.Enter Then
            If lvwSongs.SelectedItems.Count > 0 Then
                CueControllers(ActiveCueListIndex).PopulateMyElementsFromSong(SongList(lvwSongs.SelectedItems(0).Index), CreateVJPDTList, CreateVJTransitionsList)
                MySongView.IsVisible = False
                FadeFormOut(MySongView, 2, False)
            End If

        End If

    End Sub


    Private Sub lvwSongs_KeyUp(sender As Object, e As KeyEventArgs) Handles lvwSongs.KeyUp

        If lvwSongs.SelectedItems.Count > 0 Then
            ' Enter is skipped because KeyDown has already loaded that song and hidden the
            ' preview. Any other key, such as an arrow, previews the newly selected row.
            If e.KeyCode <> Keys.Enter Then
                PreviewSelectedSongInSongList()
            End If
        End If
    End Sub

    Private Sub lvwSongs_MouseClick(sender As Object, e As MouseEventArgs) Handles lvwSongs.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If lvwSongs.SelectedItems.Count > 0 Then
                PreviewSelectedSongInSongList()
            End If
        Else

            If MySongView.IsVisible Then
                MySongView.IsVisible = False
                FadeFormOut(MySongView, 2, False)
            End If

            lvwSongs.ContextMenuStrip.Show(lvwSongs, New Point(e.X, e.Y))
        End If

    End Sub

    ''' <summary>
    ''' Callers must make sure a row is selected, because SelectedItems(0) is read unguarded.
    ''' Nothing is shown if the preview is already visible with this same title. The first call
    ''' while AllowPreview is False shows nothing and only sets it True, so a later call previews.
    ''' </summary>
    Private Sub PreviewSelectedSongInSongList()

        NeedSongPreview = False

        If (MySongView.CurrentItemTitle <> SongList(lvwSongs.SelectedItems(0).Index).Title) Or (MySongView.IsVisible = False) Then
            If AllowPreview Then
                With MySongView

                    PreviewMousex = MousePosition.X
                    PreviewMousey = MousePosition.Y

                    ' Pending messages are processed before the preview is built, and the mouse
                    ' position is read again after that.
                    Application.DoEvents()

                    ' The preview is placed a quarter of the list's width to the right of the
                    ' cursor. For example, a 400-pixel-wide list with the cursor at screen x 500
                    ' puts it at x 600.
                    .PreviewSong(SongList(lvwSongs.SelectedItems(0).Index), MousePosition.X + (lvwSongs.Width / 4), MousePosition.Y)

                    .IsVisible = True

                    ' Focus is returned to this form after showing the preview window.
                    Me.Focus()

                    ' The mouse position is re-read after the preview is shown. This position is
                    ' the anchor that both MouseMove handlers test against, so the preview does
                    ' not hide the moment it appears.
                    PreviewMousex = MousePosition.X
                    PreviewMousey = MousePosition.Y
                End With

            End If
            AllowPreview = True
        End If

    End Sub

    Private Sub lvwSongs_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvwSongs.MouseDoubleClick
        lvwSongs_My_MouseDoubleClick()

    End Sub


    ''' <summary>
    ''' This is Friend and takes no event arguments, so it can be called without a mouse event.
    ''' Nothing loads while a macro is playing or autorun is running. Any exception beeps and
    ''' restores the cursor. GC.Collect runs on every call, even when nothing is selected.
    ''' </summary>
    Friend Sub lvwSongs_My_MouseDoubleClick()

        Try

            If lvwSongs.SelectedItems.Count > 0 Then

                If (CueControllers(ActiveCueListIndex).MacroPlaying = False) And (CueControllers(ActiveCueListIndex).AutorunController.Running = False) Then
                    ' The wait cursor is reset either at the end of this branch or in the Catch
                    ' block.
                    Cursor = Cursors.WaitCursor

                    CueControllers(ActiveCueListIndex).PopulateMyElementsFromSong(SongList(lvwSongs.SelectedItems(0).Index), CreateVJPDTList, CreateVJTransitionsList)

                    ' The song title, type "Song" and the on-the-fly flag are recorded in the
                    ' active cue list's current item.
                    CurrentSelectedItems(ActiveCueListIndex).Title = lvwSongs.SelectedItems(0).Text
                    CurrentSelectedItems(ActiveCueListIndex).Type = "Song"
                    CurrentSelectedItems(ActiveCueListIndex).LaunchedOnTheFly = True

                    MySongView.IsVisible = False

                    ' With NoFadeTransitions set, the preview is hidden at once instead of faded.
                    If NoFadeTransitions Then
                        MySongView.Opacity = 0
                        MySongView.Visible = False
                    Else
                        FadeFormOut(MySongView, 2, False)
                    End If

                    Cursor = Cursors.Default
                End If
            End If

        Catch
            Beep()
            Cursor = Cursors.Default
        End Try
        GC.Collect()
    End Sub

    ''' <summary>
    ''' PassedOn is always stored. The item start time restarts at Now only when
    ''' ResetSelectedItemTime is True.
    ''' </summary>
    Friend Sub SelectedItemTimer(PassedOn As Boolean, Optional ResetSelectedItemTime As Boolean = False)

        If ResetSelectedItemTime Then
            CurrentItemStartTime = Now
        End If

        TimeOnCurrentItemAdvance = PassedOn

    End Sub

    Private Sub lvwSongs_MouseLeave(sender As Object, e As EventArgs) Handles lvwSongs.MouseLeave

        ' Leaving the list hides the preview, using the same fade rule as a double-click.
        If MySongView.IsVisible Then
            MySongView.IsVisible = False

            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If

        End If
    End Sub

    Private Sub frmMain_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        ' The test uses screen coordinates against a box 15 pixels out from the preview anchor,
        ' and a point must be strictly beyond it. With an anchor of (100, 200), x 116 hides the
        ' preview and x 115 does not. This form handler fires only over the form's own surface,
        ' which is why the list view has a copy.
        If (MySongView.IsVisible) And _
           ((MousePosition.X > (PreviewMousex + 15)) Or _
            (MousePosition.X < (PreviewMousex - 15)) Or _
            (MousePosition.Y > (PreviewMousey + 15)) Or _
            (MousePosition.Y < (PreviewMousey - 15))) Then

            MySongView.IsVisible = False

            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If

        End If


    End Sub

    Private Sub lvwSongs_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwSongs.MouseMove

        ' This applies the same 15-pixel test while the mouse is over the list itself, since moves
        ' over a child control go to that control rather than the form.
        If (MySongView.IsVisible) And _
           ((MousePosition.X > (PreviewMousex + 15)) Or _
            (MousePosition.X < (PreviewMousex - 15)) Or _
            (MousePosition.Y > (PreviewMousey + 15)) Or _
            (MousePosition.Y < (PreviewMousey - 15))) Then

            MySongView.IsVisible = False

            If NoFadeTransitions Then
                MySongView.Opacity = 0
                MySongView.Visible = False
            Else
                FadeFormOut(MySongView, 2, False)
            End If

        End If

    End Sub

    Private Sub cmdFadeToBlack_Click(sender As Object, e As EventArgs) Handles cmdFadeToBlack.Click

        ' Fade to black is ignored while a macro plays or autorun runs. While recording, it is
        ' logged as a "Clear all" event before the feeds are cleared.
        If (CueControllers(ActiveCueListIndex).MacroPlaying = False) And (CueControllers(ActiveCueListIndex).AutorunController.Running = False) Then

            If CueControllers(ActiveCueListIndex).MacroRecording Then
                CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Clear all", "", "", "", "", "")
            End If

            ' All feeds of the active cue controller are cleared to black.
            Call CueControllers(ActiveCueListIndex).MyFeedController.ClearAll(Color.Black, CueControllers(ActiveCueListIndex).Feeds, True, -1)

            ' A warning appears only when the controller has no feeds and preview-everything mode
            ' is off.
            If (CueControllers(ActiveCueListIndex).Feeds.Count = 0) And (PreviewEverythingMode = False) Then
                Call ShowNoFeedsSelectedMessage()
            End If

            ' Focus moves to the zoom box, and any failure doing so is ignored so the fade still
            ' completes.
            Try
                txtZoom.Focus()
            Catch ex As Exception

            End Try

            ' The current item is recorded as "Fade to black" with an empty title, and the caption
            ' is rebuilt from it.
            CurrentSelectedItems(ActiveCueListIndex).Type = "Fade to black"
            CurrentSelectedItems(ActiveCueListIndex).Title = ""

            Call SetFormCaption()

        End If

    End Sub

    Private Sub mnuSongBrowser_Click(sender As Object, e As EventArgs) Handles mnuSongBrowser.Click
        ' The browser is filled and shown only when it is not already visible, with this form as
        ' its owner.
        If frmSongBrowser.Visible = False Then
            frmSongBrowser.CurrentBrowseSongList = SongList
            frmSongBrowser.Initialize()
            frmSongBrowser.Show(Me)
        End If
    End Sub


    ''' <summary>
    ''' The feed threads' message pump. Under Mono every thread that pumps messages reads the events
    ''' of the one X connection, and a text box, list or scroll bar that scrolls on the UI thread waits
    ''' in XplatUIX11.ScrollWindow for the expose event of that scroll: a feed thread that pumps then
    ''' can take it, and the UI thread waits for ever. So a feed thread pumps only while the UI thread
    ''' waits for messages (Mono's wake_waiting), and holds the X driver's lock meanwhile, which the UI
    ''' thread takes before it reads the next message. Where there are no such fields, the feeds pump
    ''' as before.
    ''' </summary>
    Private Shared ReadOnly XplatUIX11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
    ''' <summary>
    ''' Both fields are resolved once for the whole process. If the XplatUIX11 type does not exist,
    ''' ?. yields Nothing, and GetField also returns Nothing for a missing field. Either Nothing
    ''' sends FeedDoEvents down the plain path.
    ''' </summary>
    Private Shared ReadOnly UiThreadWaiting As Reflection.FieldInfo = XplatUIX11?.GetField("wake_waiting", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
    Private Shared ReadOnly XlibLock As Reflection.FieldInfo = XplatUIX11?.GetField("XlibLock", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)

    Private Shared Sub FeedDoEvents()
        If UiThreadWaiting Is Nothing OrElse XlibLock Is Nothing Then
            Application.DoEvents()
        Else
            ' GetValue(Nothing) reads the static fields, and the lock object is the driver's own
            ' lock instance. The wake_waiting test and the pump both happen under that lock, so
            ' the UI thread cannot start reading between them. When the UI thread is not waiting,
            ' the call returns without pumping.
            SyncLock XlibLock.GetValue(Nothing)
                If CBool(UiThreadWaiting.GetValue(Nothing)) Then Application.DoEvents()
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Feed 1's forms are created on this worker thread, and a window's messages go to the thread
    ''' that created it. So this loop must keep pumping for the feed windows to respond.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        If Feed1Initialized = False Then
            Feed1 = New clsProjector
            Feed1.frmMessage.MyFeed = Feed1
            Feed1.VideoForm = VideoFormForFeed1

            Feed1.Monitors.DetectMonitors()

            ' With more than one monitor, the configured output number is used; otherwise monitor
            ' 0 is used. Feed 2's threshold is more than 2 and feed 3's is more than 3.
            If Feed1.Monitors.TotalMonitors > 1 Then
                Feed1.InitializeFeed(Feed1.Monitors.Monitor(Feed1Settings.MonitorOutputNumber), picMiniProjView1, 1)
            Else

                Feed1.InitializeFeed(Feed1.Monitors.Monitor(0), picMiniProjView1, 1)
            End If

            ' Only enabled feeds join FeedList. A disabled feed is hidden, but its loop still
            ' runs.
            If Feed1.Settings.FeedEnabled Then
                FeedList.Add(Feed1)
            Else
                Feed1.SetVisible(False)
            End If

            Feed1.frmStill.MyFeed = Feed1

            Application.DoEvents()
            ' The flag is set last, after the feed is fully built and added.
            Feed1Initialized = True
        End If

        ' Other code sets CurrentTaskType, and CurrentTaskText, Color or Transition where a task
        ' needs them. The loop runs the matching method, then clears the type to "", which marks
        ' the task done, so one task runs at a time. An empty type matches no case, so idle passes
        ' just pump and sleep.
        Do
            Select Case Feed1.CurrentTaskType
                Case "Clear all"
                    Feed1.ClearAll(Feed1.CurrentTaskColor)
                    Feed1.CurrentTaskType = ""
                Case "Display text"
                    Feed1.DrawText(False, "", Nothing)
                    Feed1.CurrentTaskType = ""
                Case "Clear to background"
                    Feed1.ClearToBackground()
                    Feed1.CurrentTaskType = ""
                Case "Clear to transparant"
                    Feed1.ClearToTransparant()
                    Feed1.CurrentTaskType = ""

                Case "Bring to front"
                    Feed1.BringToFront()
                    Feed1.CurrentTaskType = ""
                Case "Transition in" 'Happens faster when on a thread
                    Feed1.TransitionIn()
                    Feed1.CurrentTaskType = ""
                Case "Show picture"
                    Feed1.ShowPicture()
                    Feed1.CurrentTaskType = ""
                Case "Show PPT picture"
                    Feed1.ShowPPTPicture()
                    Feed1.CurrentTaskType = ""
                Case "Show logo picture"
                    ' The logo transition is the first entry of the list parsed from the
                    ' ShowLogoTransitions setting. It is set before ShowLogoPicture runs.
                    Feed1.CurrentTaskTransition = (TransitionStringToList(My.Settings.ShowLogoTransitions)(0))
                    Feed1.ShowLogoPicture()
                    Feed1.CurrentTaskType = ""
                Case "Set visibility"
                    ' Any text but "True" (in any case), including an empty string, hides the
                    ' feed.
                    Select Case Feed1.CurrentTaskText
                        Case "True"
                            Feed1.SetVisible(True)
                        Case Else
                            Feed1.SetVisible(False)
                    End Select

                    Feed1.CurrentTaskType = ""
                Case "Set TopMost"
                    Select Case Feed1.CurrentTaskText
                        Case "True"
                            Feed1.SetTopMost(True)
                        Case Else
                            Feed1.SetTopMost(False)
                    End Select

                    Feed1.CurrentTaskType = ""
                Case "Video prepare to transition in"
                    Feed1.VideoPrepareToTransitionIn() 'OK, here we need to determine IF a video needs to be shown and then send it as a task.
                    Feed1.CurrentTaskType = ""
                Case "Show message"
                    Feed1.ShowMessage()
                    Feed1.CurrentTaskType = ""
                Case "End message"
                    Feed1.EndMessage()
                    Feed1.CurrentTaskType = ""
                Case "Reinitialize"
                    Feed1.Reinitialize()
                    Feed1.CurrentTaskType = ""
                Case "DisplayImageToFile"
                    Feed1.DisplayImageToFile(Feed1.CurrentTaskText)
                    Feed1.CurrentTaskType = ""
            End Select
            ' Messages are pumped twice on each side of a 1 ms sleep, so the feed windows stay
            ' responsive while the sleep keeps an idle loop from spinning without pause.
            FeedDoEvents()
            FeedDoEvents()

            Threading.Thread.Sleep(1)

            FeedDoEvents()
            FeedDoEvents()
        Loop While (Feed1.Settings.FeedDetected = True) Or (My.Settings.PrimaryMonitorFeed = "Feed 1")

        Feed1.frmTrans.Dispose()
        Feed1.frmStill.Dispose()
        Feed1.frmMessage.Dispose()
        Feed1.bmpMiniView.Dispose()

        ' Setting Feed1 to Nothing is what makes EnableDisableAllFeedCheckBoxes disable this
        ' feed's DVD option.
        Feed1 = Nothing
    End Sub

    ''' <summary>
    ''' This matches feed 1's worker, with feed 2's settings, mini view and primary-feed name.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        If Feed2Initialized = False Then
            Feed2 = New clsProjector
            Feed2.frmMessage.MyFeed = Feed2
            Feed2.VideoForm = VideoFormForFeed2

            Feed2.Monitors.DetectMonitors()

            ' Feed 2 uses its configured output only when there are at least three monitors. With
            ' two monitors, for example, it falls back to monitor 0 whatever its setting.
            If Feed2.Monitors.TotalMonitors > 2 Then
                Feed2.InitializeFeed(Feed2.Monitors.Monitor(Feed2Settings.MonitorOutputNumber), picMiniProjView2, 2)
            Else
                Feed2.InitializeFeed(Feed2.Monitors.Monitor(0), picMiniProjView2, 2)
            End If

            If Feed2.Settings.FeedEnabled Then
                FeedList.Add(Feed2)
            Else
                Feed2.SetVisible(False)
            End If

            Feed2.frmStill.MyFeed = Feed2

            Application.DoEvents()
            Feed2Initialized = True

        End If

        Do
            ' The same polling contract as feed 1 applies: run the named task, then clear the type
            ' to "".
            Select Case Feed2.CurrentTaskType

                Case "Clear all"
                    Feed2.ClearAll(Feed2.CurrentTaskColor)
                    Feed2.CurrentTaskType = ""
                Case "Display text"
                    Feed2.DrawText(False, "", Nothing)
                    Feed2.CurrentTaskType = ""
                Case "Clear to background"
                    Feed2.ClearToBackground()
                    Feed2.CurrentTaskType = ""
                Case "Clear to transparant"
                    Feed2.ClearToTransparant()
                    Feed2.CurrentTaskType = ""

                Case "Bring to front"
                    Feed2.BringToFront()
                    Feed2.CurrentTaskType = ""
                Case "Show picture"
                    Feed2.ShowPicture()
                    Feed2.CurrentTaskType = ""

                Case "Show PPT picture"
                    Feed2.ShowPPTPicture()
                    Feed2.CurrentTaskType = ""
                Case "Show logo picture"
                    Feed2.CurrentTaskTransition = (TransitionStringToList(My.Settings.ShowLogoTransitions)(0))
                    Feed2.ShowLogoPicture()
                    Feed2.CurrentTaskType = ""
                Case "Transition in"
                    Feed2.TransitionIn()
                    Feed2.CurrentTaskType = ""
                Case "Set visibility"
                    Select Case Feed2.CurrentTaskText
                        Case "True"
                            Feed2.SetVisible(True)
                        Case Else
                            Feed2.SetVisible(False)
                    End Select

                    Feed2.CurrentTaskType = ""

                Case "Set TopMost"
                    Select Case Feed2.CurrentTaskText
                        Case "True"
                            Feed2.SetTopMost(True)
                        Case Else
                            Feed2.SetTopMost(False)
                    End Select

                    Feed2.CurrentTaskType = ""


                Case "Video prepare to transition in"
                    Feed2.VideoPrepareToTransitionIn() 'OK, here we need to determine IF a video needs to be shown and then send it as a task.
                    Feed2.CurrentTaskType = ""
                Case "Show message"
                    Feed2.ShowMessage()
                    Feed2.CurrentTaskType = ""
                Case "End message"
                    Feed2.EndMessage()
                    Feed2.CurrentTaskType = ""
                Case "Reinitialize"
                    Feed2.Reinitialize()
                    Feed2.CurrentTaskType = ""
                Case "DisplayImageToFile"
                    Feed2.DisplayImageToFile(Feed2.CurrentTaskText)
                    Feed2.CurrentTaskType = ""
            End Select
            FeedDoEvents()
            FeedDoEvents()

            Threading.Thread.Sleep(1)

            FeedDoEvents()
            FeedDoEvents()
        Loop While (Feed2.Settings.FeedDetected = True) Or (My.Settings.PrimaryMonitorFeed = "Feed 2")
        Feed2.frmTrans.Dispose()

        Feed2.frmStill.Dispose()
        Feed2.frmMessage.Dispose()
        Feed2.bmpMiniView.Dispose()
        ' Setting Feed2 to Nothing disables its DVD option on the next refresh.
        Feed2 = Nothing
    End Sub

    ''' <summary>
    ''' This matches feed 1's worker, with feed 3's settings, mini view and primary-feed name.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker3.DoWork

        If Feed3Initialized = False Then
            Feed3 = New clsProjector
            Feed3.frmMessage.MyFeed = Feed3
            Feed3.VideoForm = VideoFormForFeed3

            Feed3.Monitors.DetectMonitors()

            ' Feed 3 uses its configured output only with four or more monitors; otherwise it uses
            ' monitor 0.
            If Feed3.Monitors.TotalMonitors > 3 Then
                Feed3.InitializeFeed(Feed3.Monitors.Monitor(Feed3Settings.MonitorOutputNumber), picMiniProjView3, 3)
            Else
                Feed3.InitializeFeed(Feed3.Monitors.Monitor(0), picMiniProjView3, 3)
            End If

            If Feed3.Settings.FeedEnabled Then
                FeedList.Add(Feed3)
            Else
                Feed3.SetVisible(False)
            End If

            Feed3.frmStill.MyFeed = Feed3

            Application.DoEvents()
            Feed3Initialized = True

        End If

        Do
            ' Task names are compared case-insensitively, and each handled task clears the type so
            ' it runs only once.
            Select Case Feed3.CurrentTaskType
                Case "Clear all"
                    Feed3.ClearAll(Feed3.CurrentTaskColor)
                    Feed3.CurrentTaskType = ""
                Case "Display text"
                    Feed3.DrawText(False, "", Nothing)
                    Feed3.CurrentTaskType = ""
                Case "Clear to background"
                    Feed3.ClearToBackground()
                    Feed3.CurrentTaskType = ""
                Case "Clear to transparant"
                    Feed3.ClearToTransparant()
                    Feed3.CurrentTaskType = ""

                Case "Bring to front"
                    Feed3.BringToFront()
                    Feed3.CurrentTaskType = ""
                Case "Show picture"

                    Feed3.ShowPicture()
                    Feed3.CurrentTaskType = ""
                Case "Show PPT picture"
                    Feed3.ShowPPTPicture()
                    Feed3.CurrentTaskType = ""
                Case "Show logo picture"
                    Feed3.CurrentTaskTransition = (TransitionStringToList(My.Settings.ShowLogoTransitions)(0))
                    Feed3.ShowLogoPicture()
                    Feed3.CurrentTaskType = ""
                Case "Transition in"
                    Feed3.TransitionIn()
                    Feed3.CurrentTaskType = ""
                Case "Set visibility"
                    Select Case Feed3.CurrentTaskText
                        Case "True"
                            Feed3.SetVisible(True)
                        Case Else
                            Feed3.SetVisible(False)
                    End Select

                    Feed3.CurrentTaskType = ""
                Case "Set TopMost"
                    Select Case Feed3.CurrentTaskText
                        Case "True"
                            Feed3.SetTopMost(True)
                        Case Else
                            Feed3.SetTopMost(False)
                    End Select

                    Feed3.CurrentTaskType = ""

                Case "Video prepare to transition in"
                    Feed3.VideoPrepareToTransitionIn() 'OK, here we need to determine IF a video needs to be shown and then send it as a task.
                    Feed3.CurrentTaskType = ""
                Case "Show message"
                    Feed3.ShowMessage()
                    Feed3.CurrentTaskType = ""
                Case "End message"
                    Feed3.EndMessage()
                    Feed3.CurrentTaskType = ""
                Case "Reinitialize"
                    Feed3.Reinitialize()
                    Feed3.CurrentTaskType = ""
                Case "DisplayImageToFile"
                    Feed3.DisplayImageToFile(Feed3.CurrentTaskText)
                    Feed3.CurrentTaskType = ""
            End Select
            FeedDoEvents()
            FeedDoEvents()

            Threading.Thread.Sleep(1)

            FeedDoEvents()
            FeedDoEvents()
        Loop While (Feed3.Settings.FeedDetected = True) Or (My.Settings.PrimaryMonitorFeed = "Feed 3")
        Feed3.frmTrans.Dispose()

        Feed3.frmStill.Dispose()
        Feed3.frmMessage.Dispose()
        Feed3.bmpMiniView.Dispose()
        ' Setting Feed3 to Nothing disables its DVD option on the next refresh.
        Feed3 = Nothing
    End Sub

End Class
