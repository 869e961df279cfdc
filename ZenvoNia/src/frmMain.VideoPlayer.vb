' Drives the video-player tab of the main form and loads clips into the audio player.
' OpenVideoFile loads a file, or the "Live" capture source, into the tab's player control and sets
' up its position scroll bar. MyVideoPlayerPlayClick then toggles between handing the clip to the
' active cue list's feed controller and stopping it on those feeds. The code shares form-level
' state: VideoPlayerCLip, the string VideoPlayerPlayState ("Playing" or "Paused"),
' VideoPlayerClipLoaded, and the in/out points in milliseconds, where an out point of -1 means the
' end of the clip. Play does nothing useful until a clip has been opened, and the in/out markers
' are redrawn from that state after every change.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Timers
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports ZenvoNia.modPublicFunctionsAndSubs

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the five feed check states of the active cue list's controller onto the tab's own
    ''' feed checkboxes, so the tab targets the same feeds. The preview checkbox is left unchanged.
    ''' </summary>
    Private Sub VideoPlayerSelectCueListFeeds()
        chkVideoPlayerFeed1.Checked = CueControllers(ActiveCueListIndex).chkFeed1.Checked
        chkVideoPlayerFeed2.Checked = CueControllers(ActiveCueListIndex).chkFeed2.Checked
        chkVideoPlayerFeed3.Checked = CueControllers(ActiveCueListIndex).chkFeed3.Checked
        chkVideoPlayerFeed4.Checked = CueControllers(ActiveCueListIndex).chkFeed4.Checked
        chkVideoPlayerFeed5.Checked = CueControllers(ActiveCueListIndex).chkFeed5.Checked
    End Sub

    ''' <summary>
    ''' An empty filename does nothing except restore the default cursor. A countdown video still
    ''' opens, but it does not update the remembered video folder.
    ''' </summary>
    Friend Sub OpenVideoFile(ByVal PassedFilename As String, Optional ByVal CountDownVideo As Boolean = False)
        Dim e As Exception

        ' Under Option Compare Text, string tests here and below, such as "Playing" and "Live",
        ' match in any letter case.
        If PassedFilename <> "" Then
            ' The play button toggles, so clicking it while a clip plays pauses that clip on its
            ' feeds before the new one replaces it.
            If VideoPlayerPlayState = "Playing" Then cmdVideoPlayerPlay.PerformClick()
            ' MyVideoPlayerPlayClick reads this flag on the next play and then clears it.
            NewVideoClipSelected = True

            If FolderExists(PathOnly(PassedFilename)) And Not CountDownVideo Then
                My.Settings.VideoFolder = PathOnly(PassedFilename)
            End If
            ' The previous clip name is kept before the new name is stored. VideoPlayerCLip
            ' changes even if the open below fails.
            TempVideoClipFilename = VideoPlayerCLip
            VideoPlayerCLip = PassedFilename

            Try
                Me.Cursor = Cursors.WaitCursor
                ' "Live" is not a file: the file player is closed and the capture device is
                ' connected with preview on instead.
                If PassedFilename = "Live" Then
                    AxVideoCapX2VideoPlayer.PlayerClose()
                    AxVideoCapX2VideoPlayer.Connected = True
                    AxVideoCapX2VideoPlayer.Preview = True
                Else
                    AxVideoCapX2VideoPlayer.PlayerClose()
                    AxVideoCapX2VideoPlayer.Connected = False
                    AxVideoCapX2VideoPlayer.Preview = False
                    AxVideoCapX2VideoPlayer.PlayerOpen(VideoPlayerCLip)
                    ' The clip is started, moved to position 1.0 and stopped, so it ends up loaded
                    ' but not playing. Errors from these three calls are ignored, so a clip that
                    ' cannot be started still gets its length and scroll bar set up.
                    Try
                        AxVideoCapX2VideoPlayer.PlayerStart()
                        AxVideoCapX2VideoPlayer.PlayerSetPos(1.0)
                        AxVideoCapX2VideoPlayer.PlayerStop()
                    Catch
                    End Try
                End If

                ' The same resize to one pixel less than the control also runs on tab resize and
                ' after live playback stops.
                AxVideoCapX2VideoPlayer.PlayerSetSize(AxVideoCapX2VideoPlayer.Width - 1, AxVideoCapX2VideoPlayer.Height - 1)
                ' The clip length in milliseconds becomes the scroll bar maximum, so scroll values
                ' map one-to-one to player positions.
                VideoClipLength = AxVideoCapX2VideoPlayer.PlayerGetLenMS()
                HscrollVideoPlayerPosition.Maximum = VideoClipLength

                ' Clips over 80000 ms get fixed steps of 20000 and 10000 ms. Shorter clips use a
                ' fifth of their length for both steps; for example, 30000 ms gives 6000. A
                ' zero-length clip gets steps of 0.
                If VideoClipLength > 80000 Then
                    HscrollVideoPlayerPosition.LargeChange = 20000
                    HscrollVideoPlayerPosition.SmallChange = 10000
                Else
                    HscrollVideoPlayerPosition.LargeChange = CInt(VideoClipLength / 5)
                    HscrollVideoPlayerPosition.SmallChange = CInt(VideoClipLength / 5)
                End If

                HscrollVideoPlayerPosition.Value = HscrollVideoPlayerPosition.Minimum
                VideoPlayerClipLoaded = True
                SetVideoVolume(VideoPlayerMuted)
                ' Clicking the reset button sets the in point to 0 and the out point to -1,
                ' redraws the markers and updates the length label.
                cmdVideoPlayerResetInOutPoints.PerformClick()
                lblVideos.Text = NoPath(VideoPlayerCLip)
                UpdateVideoLengthLabel()

            Catch e
                DisplayErrorMessage(e, "Video open error")
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Acts only when a clip is loaded and the live checkbox is ticked. It then drops the capture
    ''' connection and its preview if they are active.
    ''' </summary>
    Friend Sub StopLiveVideo()
        If VideoPlayerClipLoaded And chkVideoLive.Checked Then
            If AxVideoCapX2VideoPlayer.Connected Then
                AxVideoCapX2VideoPlayer.Connected = False
                AxVideoCapX2VideoPlayer.Preview = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a cue clip into the audio player and writes the measured length back into PassedClip.
    ''' Reopening the clip that is already loaded only rewinds it.
    ''' </summary>
    Friend Sub OpenAudioClip(ByVal PassedClip As clsAudioClip)
        Dim e As Exception, e1 As Exception
        Dim SavedFilename As String
        Dim MacroPlaylistItem As clsAudioClip
        If PassedClip.Filename <> "" Then
            ' While a macro is recorded, the event stores a clone whose filename has gone through
            ' AllSpecialFoldersToSymbols. The path conversion below then works on the passed
            ' clip's own filename.
            If CueControllers(ActiveCueListIndex).MacroRecording Then
                MacroPlaylistItem = PassedClip.Clone
                SavedFilename = PassedClip.Filename
                AllSpecialFoldersToSymbols(SavedFilename)
                MacroPlaylistItem.Filename = SavedFilename
                CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Open audio clip", "", MacroPlaylistItem.ToString)
            End If

            ' Converts the stored form of the path back into a real path before it is compared
            ' with the loaded clip.
            AllSymbolsToSpecialFolders(PassedClip.Filename)
            If PassedClip.Filename <> AudioPlayerClip Then
                ' MycmdAudioPlayerPlay is called while audio is playing, before the current clip
                ' is replaced.
                If AudioPlayerPlayState = "Playing" Then
                    MycmdAudioPlayerPlay()
                End If

                If FolderExists(PathOnly(PassedClip.Filename)) Then
                    My.Settings.AudioFolder = PathOnly(PassedClip.Filename)
                End If
                AudioPlayerClip = PassedClip.Filename

                Try
                    Me.Cursor = Cursors.WaitCursor

                    ' Errors from closing are ignored, for example when nothing was open yet.
                    Try
                        AxVideoCapX3AudioPlayer.PlayerClose()
                    Catch
                    End Try

                    Try
                        ' When a debugger is attached, the open is skipped, so the length read
                        ' below is whatever the player already reports.
                        If Not System.Diagnostics.Debugger.IsAttached Then
                            AxVideoCapX3AudioPlayer.PlayerOpen(AudioPlayerClip)
                        End If
                    Catch e
                        DisplayErrorMessage(e, "Audio open error")
                        AudioPlayerClip = ""
                        AudioPlayerClipLoaded = False
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End Try

                    ' Both TotalLength and ClipLength of the passed clip are overwritten with the
                    ' measured length, so the caller's object changes.
                    AudioClipLength = AxVideoCapX3AudioPlayer.PlayerGetLenMS()
                    PassedClip.TotalLength = AudioClipLength
                    PassedClip.ClipLength = AudioClipLength

                    HscrollAudioPlayerPosition.Maximum = AudioClipLength
                    HscrollAudioPlayerPosition.Value = HscrollAudioPlayerPosition.Minimum

                    ' Scroll steps follow the same rule as video: a fixed 20000/10000 above 80000
                    ' ms, otherwise a fifth of the length.
                    If AudioClipLength > 80000 Then
                        HscrollAudioPlayerPosition.LargeChange = 20000
                        HscrollAudioPlayerPosition.SmallChange = 10000
                    Else
                        HscrollAudioPlayerPosition.LargeChange = CInt(AudioClipLength / 5)
                        HscrollAudioPlayerPosition.SmallChange = CInt(AudioClipLength / 5)
                    End If

                    AudioPlayerClipLoaded = True
                    Try
                        AxVideoCapX3AudioPlayer.PlayerSetPos(0)
                        SetAudioVolume(AudioPlayerMuted)
                    Catch
                    End Try

                    ' In/out points come from the clip. When the in point is above 0, the player
                    ' seeks there, while the scroll bar stays at its minimum.
                    AudioInPoint = PassedClip.InPoint
                    AudioOutPoint = PassedClip.OutPoint
                    UpdateAudioLengthLabel()
                    SetAudioInAndOutmarkers()
                    If AudioInPoint > 0 Then AxVideoCapX3AudioPlayer.PlayerSetPos(AudioInPoint)

                    UpdateAudioPositionLabels()
                Catch e1
                    DisplayErrorMessage(e1, "Audio open error")
                End Try
            Else
                ' The clip is already loaded, so clicking the rewind button replaces a reload.
                cmdAudioPlayerRewind.PerformClick()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuSaveCueAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCueAs.Click
        ' Saving is refused for an empty cue list. After a save, the cue buttons and menu are
        ' refreshed.
        If CueControllers(ActiveCueListIndex).CueList.Count > 0 Then
            CueControllers(ActiveCueListIndex).SaveCueAs()
            EnableDisableCueButtonsAndMenu()
        Else
            MsgBox("This cue list is empty. Add some items and try again.", MsgBoxStyle.Information, "Cue list empty")
        End If
    End Sub

    Private Sub cmdVideoPlayerPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerPlay.Click
        MyVideoPlayerPlayClick()
    End Sub

    ''' <summary>
    ''' Toggles playback. If the tab is not playing, it sends the clip to the checked feeds;
    ''' otherwise it stops the clip on the feeds that still show it.
    ''' </summary>
    Friend Sub MyVideoPlayerPlayClick()
        Dim i As Integer
        Dim SelectedFeedList As List(Of clsProjector)
        Dim PlayingFeedList As List(Of clsProjector)

        ' Live input may go to only one of the five feeds; the preview checkbox is not counted.
        ' For example, with feeds 1 and 3 ticked the count is 2 and the method exits. In wireless
        ' presenter mode it exits without the message.
        If VideoPlayerCLip = "Live" And VideoPlayerPlayState <> "Playing" Then
            SelectedFeedList = CreateFeedListFromCheckBoxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5)
            If SelectedFeedList.Count > 1 Then
                If Not WirelessPresenterMode Then
                    MsgBox("Live video played via the video player tab can only be shown on one feed at a time. Select one feed checkbox in the 'Show on feeds' checkboxes and try again")
                End If
                SelectedFeedList.Clear()
                SelectedFeedList = Nothing
                Exit Sub
            End If
            SelectedFeedList.Clear()
            SelectedFeedList = Nothing
        End If

        If VideoPlayerClipLoaded Then
            Me.Cursor = Cursors.WaitCursor
            ' The play and live controls are disabled while the feeds are switched. Play is
            ' re-enabled from VideoPlayerClipLoaded at the end.
            cmdVideoPlayerPlay.Enabled = False
            chkVideoLive.Enabled = False

            ' SelectedItemTimer learns whether a new clip was opened since the last click.
            ' Clearing the flag means only the first play after an open reports True.
            SelectedItemTimer(True, NewVideoClipSelected)
            NewVideoClipSelected = False
            If VideoPlayerPlayState <> "Playing" Then
                If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Video play", VideoPlayerCLip, VideoInPoint.ToString, VideoOutPoint.ToString)
                VideoPlayerPlayState = "Playing"
                ' The clip name at start is remembered, so the pause branch can find the feeds
                ' that are still showing it.
                VideoPlayerCurrentClipFilename = VideoPlayerCLip

                PlayingFeedList = CreateFeedListFromCheckBoxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5, chkVideoPlayerPreview)

                ' In wireless presenter mode with the setting on, the primary monitor's feed is
                ' added to the list. The IndexOf test keeps it from being added twice.
                If WirelessPresenterMode And My.Settings.WirelessPresenterShowInPrimaryMon Then
                    If PlayingFeedList.IndexOf(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)) < 0 Then PlayingFeedList.Add(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
                End If

                ' For live input the tab's own capture preview is released, and the device index
                ' is set from settings before the feeds take over.
                If VideoPlayerCLip = "Live" Then
                    AxVideoCapX2VideoPlayer.Connected = False
                    AxVideoCapX2VideoPlayer.Preview = False
                    AxVideoCapX2VideoPlayer.VideoDeviceIndex = My.Settings.VideoPlayerLiveDeviceIndex
                End If
                ' Jumps both the scroll bar and the player to the in point only when the current
                ' position is before it. A position the user has already scrolled past the in
                ' point is kept.
                If VideoInPoint > 0 AndAlso VideoInPoint > HscrollVideoPlayerPosition.Value Then
                    HscrollVideoPlayerPosition.Value = VideoInPoint
                    AxVideoCapX2VideoPlayer.PlayerSetPos(VideoInPoint)
                End If

                ' The tab's player is stopped after the volume is set, and errors are ignored.
                ' Playback itself runs on the feeds.
                Try
                    SetVideoVolume(VideoPlayerMuted)
                    AxVideoCapX2VideoPlayer.PlayerStop()
                Catch
                End Try

                ' The third argument is True only when the tab's player sits at position 0.
                CueControllers(ActiveCueListIndex).MyFeedController.VideoPlay(VideoPlayerCLip, PlayingFeedList, AxVideoCapX2VideoPlayer.PlayerGetPos = 0, Nothing, chkVideoPlayerLoop.Checked, PassedInPoint:=VideoInPoint, PassedOutPoint:=VideoOutPoint)
                cmdVideoPlayerPlay.Image = GetImage("Pause")
            Else
                If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Video stop")
                ' Pausing is recorded in the macro as "Video stop".
                VideoPlayerPlayState = "Paused"

                ' The feed list is rebuilt from the current checkboxes and narrowed to feeds whose
                ' video form still holds the clip started by this tab. Feeds showing another file
                ' are not stopped.
                PlayingFeedList = CreateFeedListFromCheckBoxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5, chkVideoPlayerPreview)
                SelectedFeedList = New List(Of clsProjector)
                For i = 0 To PlayingFeedList.Count - 1
                    If PlayingFeedList(i).VideoForm.Filename = VideoPlayerCurrentClipFilename Then
                        SelectedFeedList.Add(PlayingFeedList(i))
                    End If
                Next

                ' For live input the selected feeds are cleared to black before stopping. The
                ' tab's capture preview is then reconnected, and any error is shown as a message.
                If VideoPlayerCLip = "Live" Then
                    CueControllers(ActiveCueListIndex).MyFeedController.ClearAll(Color.Black, SelectedFeedList)
                End If
                CueControllers(ActiveCueListIndex).MyFeedController.VideoStop(SelectedFeedList)

                If VideoPlayerCLip = "Live" Then
                    Try
                        AxVideoCapX2VideoPlayer.VideoDeviceIndex = My.Settings.VideoPlayerLiveDeviceIndex
                        AxVideoCapX2VideoPlayer.Connected = True
                        AxVideoCapX2VideoPlayer.Preview = True
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Live video error")
                    End Try
                    ' The player is resized and the markers redrawn after the preview returns.
                    ' Errors here are ignored.
                    Try
                        AxVideoCapX2VideoPlayer.PlayerSetSize(AxVideoCapX2VideoPlayer.Width - 1, AxVideoCapX2VideoPlayer.Height - 1)
                        SetVideoInAndOutMarkers()
                    Catch
                    End Try
                End If
                cmdVideoPlayerPlay.Image = GetImage("Play")
            End If
            Me.Cursor = Cursors.Default
            cmdVideoPlayerPlay.Enabled = VideoPlayerClipLoaded
            chkVideoLive.Enabled = True
        Else
            MsgBox("Select a video clip file to play first, then try again.")
        End If
    End Sub

    ''' <summary>
    ''' Dragging the position bar pauses playback through the toggling play button. It then seeks
    ''' only the tab's player to the bar's value; errors are ignored.
    ''' </summary>
    Private Sub HscrollVideoPlayerPosition_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HscrollVideoPlayerPosition.Scroll
        Dim FeedList As List(Of clsProjector)

        Try
            FeedList = CreateFeedListFromCheckBoxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5, chkVideoPlayerPreview)
            If VideoPlayerPlayState = "Playing" Then cmdVideoPlayerPlay.PerformClick()
            AxVideoCapX2VideoPlayer.PlayerSetPos(HscrollVideoPlayerPosition.Value)
            UpdateVideoPositionLabels()
        Catch
        End Try
    End Sub

    Private Sub VScrollVideoPlayerVolume_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollVideoPlayerVolume.Scroll
        SetVideoVolume()
    End Sub

    ''' <summary>
    ''' Stores the mute state, so calling without an argument, as the volume scroll bar does, also
    ''' unmutes. When unmuted, the bar value is saved to settings.
    ''' </summary>
    Private Sub SetVideoVolume(Optional ByVal Mute As Boolean = False)
        VideoPlayerMuted = Mute
        If Mute Then
            Try
                picVideoPlayerVolume.BackgroundImage = GetImage("No")
                AxVideoCapX2VideoPlayer.SetAudioVolume(0)
            Catch

            End Try
        Else
            Try
                picVideoPlayerVolume.BackgroundImage = GetImage("Audio")
                My.Settings.VideoPlayerVolume = VScrollVideoPlayerVolume.Value
                ' Volume is inverted because a vertical scroll bar's value grows downward. For
                ' example, a bar value of 30 sets volume 70, so a higher thumb is louder.
                AxVideoCapX2VideoPlayer.SetAudioVolume(100 - VScrollVideoPlayerVolume.Value)
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rewinds to the in point, or to 0 when the in point is 0 or -1. The checked feeds get the
    ''' same position, plus whether playback is running.
    ''' </summary>
    Private Sub cmdVideoPlayerRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerRewind.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Video rewind", "", VideoInPoint)
        Dim FeedList As New List(Of clsProjector)

        FeedList = CreateFeedListFromCheckBoxes(chkVideoPlayerFeed1, chkVideoPlayerFeed2, chkVideoPlayerFeed3, chkVideoPlayerFeed4, chkVideoPlayerFeed5, chkVideoPlayerPreview)

        If VideoInPoint = -1 Or VideoInPoint = 0 Then
            AxVideoCapX2VideoPlayer.PlayerSetPos(0)
        Else
            AxVideoCapX2VideoPlayer.PlayerSetPos(VideoInPoint)
        End If
        If FeedList.Count > 0 Then CueControllers(ActiveCueListIndex).MyFeedController.VideoSetPosition(FeedList, If(VideoInPoint > 0, VideoInPoint, 0), VideoPlayerPlayState = "Playing")
        ' The scroll bar is synced from the position the player actually reports after the seek.
        HscrollVideoPlayerPosition.Value = AxVideoCapX2VideoPlayer.PlayerGetPos()
    End Sub

    ''' <summary>
    ''' Adds the current clip as a "Video" cue item with the current in and out points, passing -1
    ''' as the position argument.
    ''' </summary>
    Private Sub cmdVideoPlayerAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerAddToCue.Click
        Dim p As New clsCueItem

        p.ItemData = VideoPlayerCLip
        p.Title = NoPath(VideoPlayerCLip)
        p.ItemType = "Video"
        p.InPoint = VideoInPoint
        p.OutPoint = VideoOutPoint
        CueControllers(ActiveCueListIndex).AddCueItem(p, -1)
        SetNotesToCurrentCueItem()
    End Sub

    ''' <summary>
    ''' Sets the in point from the player position. If an out point is set and is not after it, the
    ''' out point moves to 500 ms past the in point.
    ''' </summary>
    Private Sub cmdVideoPlayerMarkBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerMarkBegin.Click
        VideoInPoint = AxVideoCapX2VideoPlayer.PlayerGetPos()

        If VideoOutPoint <> -1 And VideoInPoint >= VideoOutPoint Then VideoOutPoint = VideoInPoint + 500
        ' If that push passes the clip end, the out point goes back to -1 (end) and the in point
        ' to 500 ms before the end. For example, with a 10000 ms clip, out 6000 and mark at 9800,
        ' the out point becomes 10300, then -1, and the in point becomes 9500.
        If VideoOutPoint > VideoClipLength Then
            VideoOutPoint = -1
            VideoInPoint = VideoClipLength - 500
        End If

        SetVideoInAndOutMarkers()
        UpdateVideoLengthLabel()
    End Sub

    ''' <summary>
    ''' Sets the out point from the player position. An in point at or after it moves to 500 ms
    ''' before it; for example, with in 2000 and a mark at 1200, the in point becomes 700.
    ''' </summary>
    Private Sub cmdVideoPlayerMarkEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerMarkEnd.Click
        VideoOutPoint = AxVideoCapX2VideoPlayer.PlayerGetPos
        If VideoOutPoint <= VideoInPoint Then VideoInPoint = VideoOutPoint - 500
        ' In a single-line If, both statements after the colon belong to Then. A mark at 300 with
        ' in 2000 gives in -200, which becomes in -1 and out 500.
        If VideoInPoint < -1 Then VideoInPoint = -1 : VideoOutPoint = 500
        ' An out point within 100 ms of the end counts as the end; for example, 9950 in a 10000 ms
        ' clip becomes -1.
        If VideoOutPoint > (VideoClipLength - 100) Then VideoOutPoint = -1
        SetVideoInAndOutMarkers()
        UpdateVideoLengthLabel()
    End Sub

    Private Sub cmdVideoPlayerResetInOutPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoPlayerResetInOutPoints.Click
        VideoInPoint = 0
        VideoOutPoint = -1
        SetVideoInAndOutMarkers()
        UpdateVideoLengthLabel()
    End Sub

    ''' <summary>
    ''' Places the in/out marker lines between 19 and 6 pixels above the position bar. X is mapped
    ''' linearly between two buttons' X positions, as a share of the scroll maximum.
    ''' </summary>
    Friend Sub SetVideoInAndOutMarkers()
        Dim StartX As Double, StopX As Double
        Dim InPercentage As Double, OutPercentage As Double

        LineVideoPlayerPositionIn.Y1 = HscrollVideoPlayerPosition.Top - 19
        LineVideoPlayerPositionIn.Y2 = HscrollVideoPlayerPosition.Top - 6
        LineVideoPlayerPositionOut.Y1 = HscrollVideoPlayerPosition.Top - 19
        LineVideoPlayerPositionOut.Y2 = HscrollVideoPlayerPosition.Top - 6

        StartX = cmdVideoInMaxPosition.Location.X
        StopX = cmdVideoOutMaxPos.Location.X

        If VideoInPoint = 0 Or VideoInPoint = -1 Then
            InPercentage = 0
        Else
            ' 100 / (Maximum / In) equals In × 100 / Maximum. For example, in 15000 of 60000 gives
            ' 25%, and with StartX 100 and StopX 500 the line sits at x 200.
            InPercentage = 100 / (HscrollVideoPlayerPosition.Maximum / VideoInPoint)
        End If

        If VideoOutPoint = HscrollVideoPlayerPosition.Maximum Or VideoOutPoint = -1 Then
            OutPercentage = 0
        Else
            OutPercentage = 100 / (HscrollVideoPlayerPosition.Maximum / VideoOutPoint)
        End If

        If VideoInPoint = -1 Or VideoInPoint = 0 Or InPercentage <= 0 Then
            LineVideoPlayerPositionIn.X1 = CInt(StartX)
            LineVideoPlayerPositionIn.X2 = CInt(StartX)
        Else
            LineVideoPlayerPositionIn.X1 = CInt(StartX + (StopX - StartX) * (InPercentage / 100))
            LineVideoPlayerPositionIn.X2 = CInt(StartX + (StopX - StartX) * (InPercentage / 100))
        End If

        If VideoOutPoint = -1 Or VideoOutPoint = HscrollVideoPlayerPosition.Maximum Or OutPercentage <= 0 Then
            LineVideoPlayerPositionOut.X1 = CInt(StopX)
            LineVideoPlayerPositionOut.X2 = CInt(StopX)
        Else
            ' Subtracting the remaining share from StopX gives the same linear mapping as the in
            ' marker. For example, out 45000 of 60000 (75%) gives 500 − 400 × 0.25 = 400.
            LineVideoPlayerPositionOut.X1 = CInt(StopX - (StopX - StartX) * ((100 - OutPercentage) / 100))
            LineVideoPlayerPositionOut.X2 = CInt(StopX - (StopX - StartX) * ((100 - OutPercentage) / 100))
        End If
    End Sub

    ''' <summary>
    ''' Same placement rules as SetVideoInAndOutMarkers, applied to the audio position bar and the
    ''' audio in/out points.
    ''' </summary>
    Friend Sub SetAudioInAndOutmarkers()
        Dim StartX As Double, StopX As Double
        Dim InPercentage As Double, OutPercentage As Double

        LineAudioPlayerPositionIn.Y1 = HscrollAudioPlayerPosition.Top - 19
        LineAudioPlayerPositionIn.Y2 = HscrollAudioPlayerPosition.Top - 6
        LineAudioPlayerPositionOut.Y1 = HscrollAudioPlayerPosition.Top - 19
        LineAudioPlayerPositionOut.Y2 = HscrollAudioPlayerPosition.Top - 6

        StartX = cmdAudioInMaxPosition.Location.X
        StopX = cmdAudioOutMaxPosition.Location.X

        If AudioInPoint = 0 Or AudioInPoint = -1 Then
            InPercentage = 0
        Else
            InPercentage = 100 / (HscrollAudioPlayerPosition.Maximum / AudioInPoint)
        End If

        If AudioOutPoint = HscrollAudioPlayerPosition.Maximum Or AudioOutPoint = -1 Then
            OutPercentage = 0
        Else
            OutPercentage = 100 / (HscrollAudioPlayerPosition.Maximum / AudioOutPoint)
        End If

        If AudioInPoint = -1 Or AudioInPoint = 0 Or InPercentage <= 0 Then
            LineAudioPlayerPositionIn.X1 = CInt(StartX)
            LineAudioPlayerPositionIn.X2 = CInt(StartX)
        Else
            LineAudioPlayerPositionIn.X1 = CInt(StartX + (StopX - StartX) * (InPercentage / 100))
            LineAudioPlayerPositionIn.X2 = CInt(StartX + (StopX - StartX) * (InPercentage / 100))
        End If

        If AudioOutPoint = -1 Or AudioOutPoint = HscrollAudioPlayerPosition.Maximum Or OutPercentage <= 0 Then
            LineAudioPlayerPositionOut.X1 = CInt(StopX)
            LineAudioPlayerPositionOut.X2 = CInt(StopX)
        Else
            LineAudioPlayerPositionOut.X1 = CInt(StopX - (StopX - StartX) * ((100 - OutPercentage) / 100))
            LineAudioPlayerPositionOut.X2 = CInt(StopX - (StopX - StartX) * ((100 - OutPercentage) / 100))
        End If
    End Sub

    Private Sub VideoPage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VideoPage.MouseDown
        'Ignore
    End Sub

    ''' <summary>
    ''' Resizing the tab resizes the player and redraws the markers from the buttons' new positions.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub VideoPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles VideoPage.Resize
        Try
            AxVideoCapX2VideoPlayer.PlayerSetSize(AxVideoCapX2VideoPlayer.Width - 1, AxVideoCapX2VideoPlayer.Height - 1)
            SetVideoInAndOutMarkers()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows the options window owned by this form if it is hidden, then selects its "NodeVideo"
    ''' node. If that node is missing, the empty Catch absorbs the failure and focus still moves to
    ''' the window.
    ''' </summary>
    Private Sub cmdVideoOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoOptions.Click
        If Not My.Forms.frmOptions.Visible Then My.Forms.frmOptions.Show(Me)
        Try
            My.Forms.frmOptions.TreeView1.SelectedNode = My.Forms.frmOptions.TreeView1.Nodes("NodeVideo")
            My.Forms.frmOptions.TreeView1.SelectedNode.EnsureVisible()
        Catch
        End Try
        My.Forms.frmOptions.Focus()
    End Sub


    ''' <summary>
    ''' Appends a fixed "Logo" cue item to the active cue list. It has no data beyond its type and
    ''' title.
    ''' </summary>
    Private Sub mnuAddShowLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddShowLogo.Click
        Dim p As New clsCueItem
        With p
            .ItemType = "Logo"
            .Title = "Show logo"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(p, -1)
    End Sub

    ''' <summary>
    ''' Collects the songs behind the selected cue rows. A Nothing result does nothing, and an empty
    ''' list shows a message.
    ''' </summary>
    Private Sub mnuCueListShowTitleAuthorCopyrightOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCueListShowTitleAuthorCopyrightOn.Click
        Dim ff As frmShowTitleOn

        Dim SelectedSongList As List(Of clsSong)
        SelectedSongList = SelectedListViewSongsToList(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems)

        If Not SelectedSongList Is Nothing Then
            If SelectedSongList.Count > 0 Then
                ff = New frmShowTitleOn
                With ff
                    .Initialize(SelectedSongList)
                    .ShowDialog(Me)
                End With

                ' After the modal dialog closes, every song marked dirty is written to the
                ' database and marked clean again.
                For Each SelectedSong As clsSong In SelectedSongList
                    If SelectedSong.Dirty Then
                        SongData.UpdateSongInDatabase(SelectedSong)
                        SelectedSong.Dirty = False
                    End If
                Next
            Else
                MsgBox("No songs available to perform selected operation. Make sure the selected songs exist and have the same title in your song database and try again.", MsgBoxStyle.Exclamation, "Unable to perform selected operation")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a "Clear all" cue item, titled "Clear to black", to the active cue list.
    ''' </summary>
    Private Sub mnuAddClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddClearAll.Click
        Dim p As New clsCueItem
        With p
            .ItemType = "Clear all"
            .Title = "Clear to black"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(p, -1)
    End Sub

    ''' <summary>
    ''' Appends a "Clear to background" cue item to the active cue list.
    ''' </summary>
    Private Sub mnuAddClearToBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddClearToBackground.Click
        Dim p As New clsCueItem
        With p
            .ItemType = "Clear to background"
            .Title = "Clear to background"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(p, -1)
    End Sub

End Class
