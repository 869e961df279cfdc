' Runs the scheduled alarm and timer actions and handles small media-tab interactions: audio
' option menus, a cue-list tab, and drag cursors on the media tabs. DoAlarmEvent and DoTimerEvent
' share one pattern: disable Timer1, parse a serialized action from settings into a clsAlarmEvent,
' dispatch on its Type string, then re-enable Timer1. Target feeds come from a pipe-separated
' settings string of True/False flags, read by FeedListFromBooleans and, for video, indexed
' directly into the five feed checkboxes. Option Compare Text makes the Type matching in each
' Select Case case-insensitive.
Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

    ''' <summary>
    ''' Runs the alarm's configured action. An empty setting or the literal "Do nothing" is not
    ''' parsed; the event is cleared instead. An exception outside the Try blocks, such as a bad CD
    ''' track number, leaves the method before Timer1 is turned back on.
    ''' </summary>
    Private Sub DoAlarmEvent()
        Timer1.Enabled = False
        Dim MyAlarmEvent As New clsAlarmEvent
        If ((My.Settings.AlarmCurrentAction <> "") And (My.Settings.AlarmCurrentAction <> "Do nothing")) Then
            MyAlarmEvent.LoadFromString(My.Settings.AlarmCurrentAction)
        Else
            MyAlarmEvent.Clear()
        End If
        With MyAlarmEvent
            ' Matching is case-insensitive under Option Compare Text, so a stored "show message"
            ' selects the same branch as "Show message".
            Select Case .Type
                Case "Show message"
                    Try
                        Dim tmpMessage As New clsMessage
                        ' The message itself is serialized inside Extra1 and rebuilt here before
                        ' being shown. Any parse or display error is swallowed by the empty Catch.
                        tmpMessage.LoadFromString(.Extra1)
                        FeedControllerAux.ShowMessage(FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False), tmpMessage)
                        cmdMessageStop.Visible = True
                    Catch
                    End Try
                Case "Play video", "Play countdown video"
                    If (FileIO.FileSystem.FileExists(.Filename)) Then
                        Me.TabMedia.SelectedTab = Me.TabMedia.TabPages("VideoPage")
                        ' The alarm's feeds are cleared to black before the file is opened and
                        ' again just before play starts.
                        FeedControllerAux.ClearAll(Color.Black, FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False), True, -1)
                        ' The setting must hold at least five pipe-separated parts; fewer throws
                        ' on the index, and this branch has no Try. For example,
                        ' "True|False|True|False|False" ticks only feeds 1 and 3.
                        Dim chk() As String = Split(My.Settings.AlarmFeedCheckBoxes, "|")
                        chkVideoPlayerFeed1.Checked = (chk(0) = "True")
                        chkVideoPlayerFeed2.Checked = (chk(1) = "True")
                        chkVideoPlayerFeed3.Checked = (chk(2) = "True")
                        chkVideoPlayerFeed4.Checked = (chk(3) = "True")
                        chkVideoPlayerFeed5.Checked = (chk(4) = "True")
                        OpenVideoFile(.Filename, False)
                        VideoPlayerCurrentClipFilename = .Filename
                        ' In/out points are reset through the button's own handler before the
                        ' markers and length label are refreshed, so both reflect the newly opened
                        ' clip.
                        cmdVideoPlayerResetInOutPoints.PerformClick()
                        SetVideoInAndOutMarkers()
                        UpdateVideoLengthLabel()
                        ' For alarm video actions the loop flag is read from Extra2, whereas the
                        ' timer version reads it from Extra1.
                        chkVideoPlayerLoop.Checked = (.Extra2 = "True")
                        FeedControllerAux.ClearAll(Color.Black, FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False), True, -1)
                        cmdVideoPlayerPlay.PerformClick()
                    End If
                Case "Play audio"
                    If (FileIO.FileSystem.FileExists(.Filename)) Then
                        TabMedia.SelectedTab = TabMedia.TabPages("AudioPage")
                        ' The flag is raised only around the Clear click and lowered right after,
                        ' so the playlist is emptied without a prompt and later manual clears
                        ' behave normally.
                        SuppressAudioClearPrompt = True
                        cmdAudioClear.PerformClick()
                        SuppressAudioClearPrompt = False
                        ' A bound of 1 gives two slots; only the first is filled, so the second is
                        ' passed as Nothing.
                        Dim sPath(1) As String
                        sPath(0) = .Filename
                        AudioAddFilesToPlayList(sPath)
                        cmdAudioPlayerPlay.PerformClick()
                    End If
                Case "Play CD track"
                    ' CInt throws if Extra1 is not numeric.
                    CDPlayTrack(CInt(.Extra1))
                Case "Show logo"
                    Try
                        ' Logo settings are reloaded from settings on every run, and the
                        ' controller back-reference is set before ShowLogo uses it.
                        FeedControllerAux.Logo.LoadFromString(My.Settings.LogoSettings)
                        FeedControllerAux.Logo.MyFeedController = FeedControllerAux
                        FeedControllerAux.Logo.ShowLogo(FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False))
                    Catch
                    End Try
                Case "Clear to black"
                    FeedControllerAux.ClearAll(Color.Black, FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False), True, -1)
                Case "Show picture"
                    Try
                        If (FileIO.FileSystem.FileExists(.Filename)) Then
                            FeedControllerAux.ShowPicture(.Filename, FeedListFromBooleans(My.Settings.AlarmFeedCheckBoxes, "|", False))
                        End If
                    Catch
                    End Try
            End Select
        End With
        ' Re-enabled on every path that reaches here, including actions that matched no case or
        ' whose errors were caught.
        Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Mirrors DoAlarmEvent for the timer action. The differences: it reads the Timer settings,
    ''' passes True as the third FeedListFromBooleans argument, and wraps the video, audio and CD
    ''' branches in Try.
    ''' </summary>
    Private Sub DoTimerEvent()
        Timer1.Enabled = False
        Dim MyAlarmEvent As New clsAlarmEvent
        If ((My.Settings.TimerCurrentAction <> "") And (My.Settings.TimerCurrentAction <> "Do nothing")) Then
            MyAlarmEvent.LoadFromString(My.Settings.TimerCurrentAction)
        Else
            MyAlarmEvent.Clear()
        End If
        With MyAlarmEvent
            Select Case .Type
                Case "Show message"
                    Try
                        Dim tmpMessage As New clsMessage
                        tmpMessage.LoadFromString(.Extra1)
                        FeedControllerAux.ShowMessage(FeedListFromBooleans(My.Settings.TimerFeedCheckBoxes, "|", True), tmpMessage)
                        cmdMessageStop.Visible = True
                    Catch
                    End Try
                Case "Play video", "Play countdown video"
                    If FileIO.FileSystem.FileExists(.Filename) Then
                        Try
                            Me.TabMedia.SelectedTab = Me.TabMedia.TabPages("VideoPage")
                            Dim chk() As String = Split(My.Settings.TimerFeedCheckBoxes, "|")
                            ' Unlike the alarm path, a feed whose checkbox is disabled stays
                            ' unchecked even when the setting says True.
                            chkVideoPlayerFeed1.Checked = (chk(0) = "True") And chkVideoPlayerFeed1.Enabled
                            chkVideoPlayerFeed2.Checked = (chk(1) = "True") And chkVideoPlayerFeed2.Enabled
                            chkVideoPlayerFeed3.Checked = (chk(2) = "True") And chkVideoPlayerFeed3.Enabled
                            chkVideoPlayerFeed4.Checked = (chk(3) = "True") And chkVideoPlayerFeed4.Enabled
                            chkVideoPlayerFeed5.Checked = (chk(4) = "True") And chkVideoPlayerFeed5.Enabled
                            ' Opens with True as the second argument, where the alarm path passes
                            ' False.
                            OpenVideoFile(.Filename, True)
                            VideoPlayerCurrentClipFilename = .Filename
                            cmdVideoPlayerResetInOutPoints.PerformClick()
                            SetVideoInAndOutMarkers()
                            UpdateVideoLengthLabel()
                            chkVideoPlayerLoop.Checked = (.Extra1 = "True")
                            ' Feeds are cleared to black only once here, after the clip is set up
                            ' and just before play.
                            FeedControllerAux.ClearAll(Color.Black, FeedListFromBooleans(My.Settings.TimerFeedCheckBoxes, "|", True), True, -1)
                            cmdVideoPlayerPlay.PerformClick()
                        Catch
                        End Try
                    End If
                Case "Play audio"
                    If FileIO.FileSystem.FileExists(.Filename) Then
                        Try
                            TabMedia.SelectedTab = TabMedia.TabPages("AudioPage")
                            SuppressAudioClearPrompt = True
                            cmdAudioClear.PerformClick()
                            SuppressAudioClearPrompt = False
                            Dim sPath(1) As String
                            sPath(0) = .Filename
                            AudioAddFilesToPlayList(sPath)
                            cmdAudioPlayerPlay.PerformClick()
                        Catch
                        End Try
                    End If
                Case "Play CD track"
                    Try
                        ' A non-numeric Extra1 is caught here, so the timer is still re-enabled.
                        CDPlayTrack(CInt(.Extra1))
                    Catch
                    End Try
                Case "Show logo"
                    Try
                        FeedControllerAux.Logo.LoadFromString(My.Settings.LogoSettings)
                        FeedControllerAux.Logo.MyFeedController = FeedControllerAux
                        FeedControllerAux.Logo.ShowLogo(FeedListFromBooleans(My.Settings.TimerFeedCheckBoxes, "|", True))
                    Catch
                    End Try
                Case "Clear to black"
                    FeedControllerAux.ClearAll(Color.Black, FeedListFromBooleans(My.Settings.TimerFeedCheckBoxes, "|", True), True, -1)
                Case "Show picture"
                    Try
                        If (FileIO.FileSystem.FileExists(.Filename)) Then
                            FeedControllerAux.ShowPicture(.Filename, FeedListFromBooleans(My.Settings.TimerFeedCheckBoxes, "|", True))
                        End If
                    Catch
                    End Try
            End Select
        End With
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The list's context-menu items simply trigger the matching button or menu item, so each
    ''' action keeps a single implementation.
    ''' </summary>
    Private Sub AudioListMenuSelectItems_Click(sender As Object, e As EventArgs) Handles AudioListMenuSelectItems.Click
        cmdAudioSelect.PerformClick()
    End Sub

    Private Sub AudioListMenuRemoveSelectedItems_Click(sender As Object, e As EventArgs) Handles AudioListMenuRemoveSelectedItems.Click
        mnuAudioRemoveSelectedItem.PerformClick()
    End Sub

    Private Sub AudioListMenuLoopSelectedItem_Click(sender As Object, e As EventArgs) Handles AudioListMenuLoopSelectedItem.Click
        mnuAudioLoopCurrentClip.PerformClick()
    End Sub

    Private Sub LoopListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AudioListMenuLoopList.Click
        mnuAudioLoopCurrentList.PerformClick()
    End Sub

    Private Sub AudioListMenuShuffleList_Click(sender As Object, e As EventArgs) Handles AudioListMenuShuffleList.Click
        mnuAudioShuffleList.PerformClick()
    End Sub

    ''' <summary>
    ''' Enables the options menu entries from the list state before the menu opens. Looping a clip
    ''' needs exactly one selected item, looping or shuffling the list needs more than one item, and
    ''' removing needs at least one selected. With three items and none selected, only loop-list and
    ''' shuffle are enabled.
    ''' </summary>
    Private Sub cmdAudioOptions_Click(sender As Object, e As EventArgs) Handles cmdAudioOptions.Click
        mnuAudioLoopCurrentClip.Enabled = lstAudioFiles.SelectedItems.Count = 1
        mnuAudioLoopCurrentList.Enabled = lstAudioFiles.Items.Count > 1
        mnuAudioShuffleList.Enabled = lstAudioFiles.Items.Count > 1
        mnuAudioRemoveSelectedItem.Enabled = lstAudioFiles.SelectedItems.Count > 0
    End Sub

    Private Sub tabCueList_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles tabCueList.Selected
        MyTabCueListClick()
    End Sub

    Private Sub mnuCueListImportSong_Click(sender As Object, e As EventArgs) Handles mnuCueListImportSong.Click
        ' The form is created but not shown; its Yes action is invoked directly.
        Dim SongNotFoundForm As New frmSongNotFoundInCue
        SongNotFoundForm.MycmdYesClick()
    End Sub

    Private Sub TabPage_MouseDown(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub Tabpage_MouseUp(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub TabPage_MouseMove(sender As Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Records the pressed tab as the drag source, but only when the selected tab has a non-empty
    ''' header rectangle. The sender is used late-bound as a TabControl.
    ''' </summary>
    Private Sub TabMedia_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TabMedia.MouseDown
        If (sender.SelectedTab IsNot Nothing) AndAlso Not sender.GetTabRect(sender.SelectedIndex).IsEmpty Then
            MediaSourceTabPage = sender.SelectedTab
        End If
    End Sub

    Private Sub TabMedia_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TabMedia.MouseMove
        ' Finds the tab under the pointer each time the mouse moves, and compares it with the
        ' recorded source tab.
        MediaCurrTabPage = GetTabPageFromXY(e.X, e.Y, TabMedia)
        ' Nothing happens until a mouse-down has set a source tab and the pointer is over a tab
        ' header.
        If (MediaCurrTabPage IsNot Nothing) And (MediaSourceTabPage IsNot Nothing) Then
            Dim TabRect As Rectangle = sender.GetTabRect(sender.TabPages.IndexOf(MediaCurrTabPage))
            ' The cursor points toward the hovered tab: PanWest when it lies left of the source,
            ' PanEast when it lies right, and the default cursor over the source itself. For
            ' example, with the source at index 2, hovering index 0 shows PanWest.
            If sender.TabPages.IndexOf(MediaCurrTabPage) < sender.TabPages.IndexOf(MediaSourceTabPage) Then
                sender.Cursor = Cursors.PanWest
            Else
                If sender.TabPages.IndexOf(MediaCurrTabPage) > sender.TabPages.IndexOf(MediaSourceTabPage) Then
                    sender.Cursor = Cursors.PanEast
                Else
                    sender.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

End Class
