' Records user actions as a timed list of macro events, saves and loads that list as text, and
' replays it by handing each event to the cue controller, its feed controller or the main form.
' While recording, RecordEvent appends an event and gives the previous event its duration. That
' duration is the time until the next action, and EndRecording sets the duration of the last
' event. During playback, Play walks the list and calls ExecuteNextEvent, then WaitForTimer, for
' each event. WaitForTimer pumps window messages, so Pause, Unpause and StopPlaying can be called
' from the UI mid-run and change the shared Paused and Stopped flags that the loops poll. Option
' Compare Text makes every string comparison here case-insensitive, including the event-type
' dispatch and the "Playing" state checks.
Option Compare Text

Public Class clsMacroController

    ''' <summary>
    ''' Set by Initialize, which also creates MacroEventsList. Nearly every method dereferences
    ''' these, so Initialize has to run first.
    ''' </summary>
    Friend MyCueController As clsCueController

    ''' <summary>
    ''' Each event's EventDuration is the gap until the following event, and WaitForTimer treats it
    ''' as milliseconds.
    ''' </summary>
    Friend MacroEventsList As List(Of clsMacroEvent)
    ''' <summary>
    ''' Separates serialized events in files and in MacroToString output. An event whose ToString
    ''' contains the null character would split into extra events when loaded back.
    ''' </summary>
    Dim Delimiter As String = Chr(0)
    ''' <summary>
    ''' Most operations reset these at entry and fill them from a caught exception's message, so
    ''' callers test them after the call instead of catching.
    ''' </summary>
    Friend ErrorOccurred As Boolean = False
    Friend ErrorDescription As String = ""
    ''' <summary>
    ''' Set by RecordEvent and cleared by ClearEvents, SaveMacro and LoadMacro. EndRecording only
    ''' offers to save while it is true.
    ''' </summary>
    Friend Dirty As Boolean = False

    Dim EventIndex As Integer = 0
    ''' <summary>
    ''' Stopwatch times the gaps between recorded events, WaitStopWatch times the current playback
    ''' wait, and PauseStopwatch times how long a pause lasted.
    ''' </summary>
    Dim Stopwatch As New clsStopWatch
    Dim WaitStopWatch As New clsStopWatch
    Dim PauseStopwatch As New clsStopWatch
    Dim MillisecondsToWait
    ''' <summary>
    ''' Recomputed on every pass of WaitForTimer's countdown loop.
    ''' </summary>
    Friend MillisecondsLeftToWait As Long
    ''' <summary>
    ''' Paused and Stopped are changed by Pause, Unpause and StopPlaying while Play is still inside
    ''' WaitForTimer. The DoEvents calls there are what let those changes arrive.
    ''' </summary>
    Friend Paused As Boolean = False
    Dim WasPaused As Boolean = False
    Dim PausedDelay As Long = 0
    Dim Stopped As Boolean = False
    ''' <summary>
    ''' When true, Play restarts the list from the first event after the last one until Stopped is
    ''' set.
    ''' </summary>
    Friend LoopContinuously As Boolean = False

    'Flags for whether the macro is playing in each feed, in order to avoid handling video/cd/audio events in all feeds
    Friend MacroPlayingAudio As Boolean = False
    Friend MacroPlayingVideo As Boolean = False
    Friend MacroPlayingDVDCLip As Boolean = False
    Friend MacroPlayingCD As Boolean = False
    ''' <summary>
    ''' Pause sets each of these only for media it actually halted. Unpause restarts that media and
    ''' clears the flags.
    ''' </summary>
    Dim RestoreCDPlayAfterPause As Boolean = False
    Dim RestoreVideoPlayAfterPause As Boolean = False
    Dim RestoreAudioPlayAfterPause As Boolean = False
    Dim RestoreDVDPlayAfterPause As Boolean = False
    ''' <summary>
    ''' Set by a "Show message" event and cleared by "Show web". StopPlaying uses it to end a
    ''' message the macro left on screen.
    ''' </summary>
    Friend ShowingMessage As Boolean = False
    ''' <summary>
    ''' Kept by "Video play" so that Unpause can start the same file again after Pause stopped it.
    ''' </summary>
    Dim CurrentVideoFilename As String = ""

    ''' <summary>
    ''' Only the feed checkboxes that were enabled when playback began, so StopPlaying re-enables
    ''' just those and leaves the rest disabled.
    ''' </summary>
    Private EnabledFeedCheckboxes As New List(Of CheckBox)

    Friend Sub Initialize(ByVal PassedCueController As clsCueController)
        MyCueController = PassedCueController
        MacroEventsList = New List(Of clsMacroEvent)
        ErrorOccurred = False
        ErrorDescription = ""
        Dirty = False
    End Sub

    ''' <summary>
    ''' Runs synchronously: it returns only after the list has played once, or repeatedly with
    ''' LoopContinuously, or after StopPlaying sets Stopped. With an empty list it goes straight to
    ''' StopPlaying.
    ''' </summary>
    Friend Sub Play()
        MacroPlaybackInProgress = True
        Stopped = False
        Paused = False
        If MacroEventsList.Count > 0 Then
            MyCueController.MacroPlaying = True
            MyCueController.MyOpNotes.Enabled = False
            MyCueController.MyPlayOrder.Enabled = False
            MyCueController.MyListView.MyListView.Enabled = False
            MyCueController.MySongController.Enabled = False
            ' Marks every feed as running a macro and removes each feed's availability from the
            ' feed checkboxes before the checkboxes themselves are locked below.
            For Each CurrentProjector As clsProjector In MyCueController.Feeds
                CurrentProjector.MacroInProgress = True
                RemoveFeedAvailabilityFromAllCheckBoxes(CurrentProjector.Settings.FeedNumber, MyCueController)
            Next
            ' The enabled state of each checkbox is captured before it is disabled; reading it
            ' afterwards would record nothing.
            EnabledFeedCheckboxes.Clear()
            With MyCueController
                If .chkFeed1.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed1)
                .chkFeed1.Enabled = False
                If .chkFeed2.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed2)
                .chkFeed2.Enabled = False
                If .chkFeed3.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed3)
                .chkFeed3.Enabled = False
                If .chkFeed4.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed4)
                .chkFeed4.Enabled = False
                If .chkFeed5.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed5)
                .chkFeed5.Enabled = False
            End With
            ' The Do loop tests at the bottom, so the list always plays once and repeats only
            ' while LoopContinuously is set and Stopped is not.
            Do
                EventIndex = 0
                For Index As Integer = 0 To MacroEventsList.Count - 1
                    EventIndex = Index
                    MillisecondsToWait = MacroEventsList(Index).EventDuration
                    ' The wait clock starts before the event executes, so execution time counts
                    ' against the event's duration. For example, with a 3000 ms duration and 500
                    ' ms spent executing, about 2500 ms of waiting remain.
                    WaitStopWatch.StartTiming()
                    ' The Boolean result is not checked. An event that throws only sets
                    ' ErrorOccurred, and playback moves on to the next event.
                    ExecuteNextEvent()
                    WaitForTimer()
                    If Stopped Then Exit For
                Next
            Loop While Not Stopped And Me.LoopContinuously
        End If
        ' Reached both when the list finishes and when an earlier StopPlaying call has ended the
        ' loop, so the restore steps also run at the end of a stopped run.
        StopPlaying()
        If MyCueController.Visible Then
            frmMain.SetAutorunAndMacroControlsVisible()
            frmMain.EnableDisableMacroAutorunAndWirelessUIElements()
        End If
    End Sub

    ''' <summary>
    ''' Called from the UI to stop a run and by Play at its end. While an autorun is running, the
    ''' controls and checkboxes stay disabled and the feeds keep their macro state.
    ''' </summary>
    Friend Sub StopPlaying(Optional ByVal ClearAfterStop As Boolean = False)
        MyCueController.MacroPlaying = False
        MyCueController.MyOpNotes.Enabled = Not MyCueController.AutorunController.Running
        MyCueController.MyPlayOrder.Enabled = Not MyCueController.AutorunController.Running
        MyCueController.MyListView.MyListView.Enabled = Not MyCueController.AutorunController.Running
        MyCueController.MySongController.Enabled = Not MyCueController.AutorunController.Running
        Stopped = True
        If Not MyCueController.AutorunController.Running Then
            ' An exception abandons the rest of the feed loop, but the checkbox, message and clear
            ' steps below still run.
            Try
                For Each CurrentProjector As clsProjector In MyCueController.Feeds
                    CurrentProjector.MacroInProgress = False
                    RestoreFeedAvailabilityToAllCheckBoxes(CurrentProjector.Settings.FeedNumber, Nothing, False)
                Next
            Catch
            End Try
        End If
        For Each CurrentCheckbox As CheckBox In EnabledFeedCheckboxes
            CurrentCheckbox.Enabled = Not MyCueController.AutorunController.Running
        Next
        ' Ends a macro-shown message through the same button the user would press.
        If ShowingMessage Then frmMain.cmdMessageStop.PerformClick()
        ' The global flag stays true if NoFeedsPlayingMacros reports that some feed still has a
        ' macro in progress.
        MacroPlaybackInProgress = Not NoFeedsPlayingMacros()
        If ClearAfterStop Then MyCueController.MyFeedController.ClearAll(Color.Black, MyCueController.Feeds, True, -1)
    End Sub

    ''' <summary>
    ''' Busy-waits in 1 ms sleeps with DoEvents on each side so the UI keeps working. If the
    ''' countdown is interrupted by Pause, the pause is timed and added to the target, and the
    ''' countdown resumes. For example, pausing 2000 ms into a 5000 ms event for 10000 ms raises the
    ''' target to 15000. Because WaitStopWatch kept running, about 12000 ms have elapsed at resume,
    ''' which leaves about 3000 ms.
    ''' </summary>
    Private Sub WaitForTimer()
        MillisecondsLeftToWait = MillisecondsToWait
        Do
            Do While MillisecondsLeftToWait > 0 And Not Paused And Not Stopped
                Application.DoEvents()
                Threading.Thread.Sleep(1)
                Application.DoEvents()
                ' Each StopTiming call is used as the elapsed time since StartTiming, without
                ' restarting the watch, which this subtraction depends on.
                MillisecondsLeftToWait = MillisecondsToWait - WaitStopWatch.StopTiming()
            Loop
            If Paused Then
                PauseStopwatch.StartTiming()
                WasPaused = True
            End If
            Do While Paused And Not Stopped
                Application.DoEvents()
                Threading.Thread.Sleep(1)
                Application.DoEvents()
            Loop
            ' The outer loop repeats after every pause, so several pauses within one event each
            ' extend the wait.
            If Not WasPaused Then Exit Do
            MillisecondsToWait = MillisecondsToWait + PauseStopwatch.StopTiming()
            WasPaused = False
        Loop
    End Sub

    ''' <summary>
    ''' Sets Paused for WaitForTimer, then halts only media that this macro started and that is
    ''' currently playing. CD and audio get the same play command used to start them. Video is
    ''' checked on the first feed and stopped on all feeds.
    ''' </summary>
    Friend Sub Pause()
        Paused = True
        If MacroPlayingCD And frmMain.CDPlayState = "Playing" Then
            RestoreCDPlayAfterPause = True
            frmMain.MycmdCDPlay()
        End If
        If MacroPlayingVideo And MyCueController.Feeds(0).VideoForm.VideoPlayerPlayState = "Playing" Then
            RestoreVideoPlayAfterPause = True
            MyCueController.MyFeedController.VideoStop(MyCueController.Feeds, True)
        End If
        If MacroPlayingAudio And frmMain.AudioPlayerPlayState = "Playing" Then
            RestoreAudioPlayAfterPause = True
            frmMain.MycmdAudioPlayerPlay()
        End If
    End Sub

    ''' <summary>
    ''' Reverses Pause for each medium it recorded. Video is restarted from CurrentVideoFilename
    ''' with the same arguments the "Video play" event uses. Clearing Paused last lets WaitForTimer
    ''' resume its countdown.
    ''' </summary>
    Friend Sub Unpause()
        If RestoreAudioPlayAfterPause Then frmMain.MycmdAudioPlayerPlay()
        If RestoreCDPlayAfterPause Then frmMain.MycmdCDPlay()
        If RestoreVideoPlayAfterPause Then MyCueController.MyFeedController.VideoPlay(CurrentVideoFilename, MyCueController.Feeds, False, Nothing, False, False, "", False, False, -1.0, -1.0)
        RestoreAudioPlayAfterPause = False
        RestoreCDPlayAfterPause = False
        RestoreVideoPlayAfterPause = False
        PausedDelay = MillisecondsLeftToWait
        Paused = False
    End Sub

    ''' <summary>
    ''' Dispatches the event at EventIndex by its EventType string. What EventFilename and
    ''' EventData1 to EventData4 hold depends on the type. An unknown type does nothing and still
    ''' returns True. Any exception returns False and records its message.
    ''' </summary>
    Private Function ExecuteNextEvent() As Boolean
        ErrorOccurred = False
        ErrorDescription = ""
        ExecuteNextEvent = True
        Try
            ' Guards against an out-of-range EventIndex, which would otherwise throw inside the
            ' Try and count as a failed event.
            If EventIndex < MacroEventsList.Count Then
                With MacroEventsList(EventIndex)
                    Select Case .EventType
                        ' Each populate case rebuilds the cue controller's elements from the
                        ' serialized data in EventData1 and then empties the play order.
                        Case "Populate from announcement"
                            Dim CurrentAnnouncement As New clsAnnouncement
                            CurrentAnnouncement.LoadFromString(.EventData1)
                            MyCueController.PopulateMyElementsFromAnnouncements(CurrentAnnouncement)
                            MyCueController.MyPlayOrder.Clear()

                        Case "Populate from song"
                            Dim CurrentSong As clsSong
                            CurrentSong = SongTools.WholeSongFromString(.EventData1)
                            MyCueController.PopulateMyElementsFromSong(CurrentSong, Nothing, Nothing)
                            MyCueController.MyPlayOrder.Clear()

                        Case "Populate from bible verse list"
                            MyCueController.PopulateMyElementsFromBibleVerseList(BibleVerseListFromString(.EventData1), .EventData2, Nothing, Nothing)
                            MyCueController.MyPlayOrder.Clear()

                        Case "Populate from bible passage"
                            Dim CurrentBiblePassage As New clsBiblePassage
                            CurrentBiblePassage.LoadFromString(.EventData1)
                            MyCueController.PopulateMyElementsFromBiblePassage(CurrentBiblePassage, Nothing, Nothing)
                            MyCueController.MyPlayOrder.Clear()

                        Case "Populate from bible drag drop text"
                            MyCueController.PopulateMyElementsFromBibleDragDropText(.EventData1, .EventData2, .EventData3, .EventData4)
                            MyCueController.MyPlayOrder.Clear()

                        Case "Song controller textbox click"
                            ' Updates the item timer before selecting, resetting the time only
                            ' when the song controller reports a new song selected.
                            ResetTimeOnCurrentItem(True, MyCueController.MySongController.NewSongSelected)
                            MyCueController.MySongController.SelectItemByTitle(.EventData1, False, -1)

                        Case "Audio player play"
                            If Not frmMain.AudioPlayerPlayState = "Playing" Then 'Don't add +1 to time if the audio was already playing
                                ResetTimeOnCurrentItem()
                            End If
                            frmMain.MycmdAudioPlayerPlay()
                            ' Set from the player state after the command, so Pause acts on audio
                            ' only if this event really started it.
                            MacroPlayingAudio = frmMain.AudioPlayerPlayState = "Playing"

                        Case "Open audio clip"
                            Dim CurrentAudioClip As New clsAudioClip
                            CurrentAudioClip.LoadFromString(.EventData1)
                            Dim Filename As String = CurrentAudioClip.Filename
                            AllSymbolsToSpecialFolders(Filename)
                            CurrentAudioClip.Filename = Filename
                            ' An in point of -1 means start of clip; it becomes 0 before the seek
                            ' below.
                            If CurrentAudioClip.InPoint = -1 Then CurrentAudioClip.InPoint = 0
                            frmMain.ClearAudioList()
                            frmMain.OpenAudioClip(CurrentAudioClip)
                            ' The seek follows OpenAudioClip so that it applies to the clip just
                            ' opened.
                            frmMain.AxVideoCapX3AudioPlayer.PlayerSetPos(CurrentAudioClip.InPoint)

                        Case "Clear all"
                            MyCueController.MyFeedController.ClearAll(Color.Black, MyCueController.Feeds, True, -1)

                        Case "Clear to background"
                            ' With no song, Bible verse or announcement selected, each feed
                            ' reloads its template from that feed's default song template setting.
                            ' Otherwise each feed takes a clone from CurrentLoadedPDTs: Feed n
                            ' uses index n-1 (Feed 3 uses index 2), and Feed 0 uses the index of
                            ' the feed named by PrimaryMonitorFeed.
                            If MyCueController.MySongController.MySong Is Nothing And Not MyCueController.MySongController.BibleVerseSelected And Not MyCueController.MySongController.AnnouncementSelected Then
                                Dim TempPDTList As New List(Of clsPDT)
                                For Each CurrentProjector As clsProjector In MyCueController.Feeds
                                    With CurrentProjector
                                        Select Case .FeedName
                                            Case "Feed 0"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed0, 0, False, "")
                                            Case "Feed 1"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1, 0, False, "")
                                            Case "Feed 2"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2, 0, False, "")
                                            Case "Feed 3"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3, 0, False, "")
                                            Case "Feed 4"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4, 0, False, "")
                                            Case "Feed 5"
                                                .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5, 0, False, "")
                                        End Select
                                    End With
                                Next
                            Else
                                For Each CurrentProjector As clsProjector In MyCueController.Feeds
                                    With CurrentProjector
                                        Select Case .FeedName
                                            Case "Feed 0"
                                                .PDT = MyCueController.CurrentLoadedPDTs(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber).Clone()
                                            Case "Feed 1"
                                                .PDT = MyCueController.CurrentLoadedPDTs(0).Clone()
                                            Case "Feed 2"
                                                .PDT = MyCueController.CurrentLoadedPDTs(1).Clone()
                                            Case "Feed 3"
                                                .PDT = MyCueController.CurrentLoadedPDTs(2).Clone()
                                            Case "Feed 4"
                                                .PDT = MyCueController.CurrentLoadedPDTs(3).Clone()
                                            Case "Feed 5"
                                                .PDT = MyCueController.CurrentLoadedPDTs(4).Clone()
                                        End Select
                                    End With
                                Next
                            End If
                            ResetTimeOnCurrentItem()
                            MyCueController.MyFeedController.ClearToBackground(MyCueController.Feeds, False)

                        Case "Show logo"
                            ResetTimeOnCurrentItem()
                            MyCueController.MyFeedController.Logo.ShowLogo(MyCueController.Feeds)

                        Case "PowerPoint import"
                            Dim Filename As String = .EventFilename
                            AllSymbolsToSpecialFolders(Filename)
                            PowerPointImport(Filename, MyCueController.MyPictureBrowser, True, True, True)

                        Case "Show picture"
                            Dim Filename As String = .EventFilename
                            AllSymbolsToSpecialFolders(Filename)
                            ResetTimeOnCurrentItem()
                            MyCueController.MyFeedController.ShowPicture(Filename, MyCueController.Feeds)

                        Case "Video play"
                            Dim Filename As String = .EventFilename
                            AllSymbolsToSpecialFolders(Filename)
                            CurrentVideoFilename = Filename
                            ResetTimeOnCurrentItem()
                            ' EventData1 holds the start position as an integer string, and -1
                            ' means start at 0. A non-numeric value makes CInt throw, and the
                            ' event fails.
                            If CInt(.EventData1) <> -1 Then
                                MyCueController.MyFeedController.VideoSetPosition(MyCueController.Feeds, CInt(.EventData1), True)
                            Else
                                MyCueController.MyFeedController.VideoSetPosition(MyCueController.Feeds, 0, True)
                            End If
                            MyCueController.MyFeedController.VideoPlay(Filename, MyCueController.Feeds, False, Nothing, False, False, "", False, False, -1.0, -1.0)
                            MyCueController.MyOpNotes.CurrentSong = Nothing
                            MacroPlayingVideo = True

                        Case "Video stop"
                            MyCueController.MyFeedController.VideoStop(MyCueController.Feeds, True)

                        Case "Video rewind"
                            If CInt(.EventData1) <> -1 Then
                                MyCueController.MyFeedController.VideoSetPosition(MyCueController.Feeds, CInt(.EventData1), True)
                            Else
                                MyCueController.MyFeedController.VideoSetPosition(MyCueController.Feeds, 0, True)
                            End If

                        Case "DVD clip"
                            ' EventData1 is split on "|" into chapter then title. With no "|"
                            ' present, CurrentDVDClip(1) throws and the event fails. EventData2
                            ' goes to DVDPlayClip as its first argument.
                            Dim CurrentDVDClip() As String = Split(.EventData1, "|")
                            Dim Chapter As String = CurrentDVDClip(0)
                            Dim Title As String = CurrentDVDClip(1)
                            MyCueController.MyFeedController.DVDPlayClip(.EventData2, Chapter, Title)
                            ResetTimeOnCurrentItem()

                        Case "Show spontaneous text"
                            MyCueController.MyFeedController.UseBibleOverrides = False
                            MyCueController.MyFeedController.UseAnnouncementOverrides = False

                            ' The text uses the current song's transitions when a song is loaded,
                            ' and the default song transitions when none is.
                            If MyCueController.MySongController.MySong Is Nothing Then
                                Dim DefaultVerseStyles As New List(Of String)
                                Dim DefaultTrans As New List(Of clsTransition)
                                Dim TempSong As New clsSong

                                DefaultTrans = GetDefaultSongTransitions()
                                For A As Integer = 1 To 5
                                    DefaultVerseStyles.Add("Default")
                                Next

                                MyCueController.MyFeedController.ShowText(.EventData1, DefaultTrans, MyCueController.Feeds, "", "", "", "", "", "", "", Nothing, "")
                            Else
                                MyCueController.MyFeedController.ShowText(.EventData1, MyCueController.MySongController.MySong.Transitions, MyCueController.Feeds, "", "", "", "", "", "", "", Nothing, "")
                            End If

                        Case "Show message"
                            ResetTimeOnCurrentItem()
                            Dim CurrentMessage As New clsMessage
                            CurrentMessage.LoadFromString(.EventData1)
                            MyCueController.MyFeedController.ShowMessage(MyCueController.Feeds, CurrentMessage)
                            frmMain.cmdMessageStop.Visible = True
                            ShowingMessage = True

                        Case "Message stop"
                            ' Passes False for both timer flags, unlike the defaults used by the
                            ' other events.
                            ResetTimeOnCurrentItem(False, False)
                            MyCueController.MyFeedController.EndMessage(MyCueController.Feeds)

                        Case "Show web"
                            ResetTimeOnCurrentItem()
                            MyCueController.MyFeedController.ShowWeb(.EventFilename, MyCueController.Feeds, False, False)
                            ShowingMessage = False

                        Case "CD play track"
                            ResetTimeOnCurrentItem()
                            frmMain.CDPlayTrack(.EventData1)
                            MacroPlayingCD = True

                    End Select
                End With
            End If
        Catch ex As Exception
            ExecuteNextEvent = False
            ErrorOccurred = True
            ErrorDescription = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Forwards to the main form's item timer only while the cue controller is visible. The
    ''' defaults (True, True) are what most events use.
    ''' </summary>
    Private Sub ResetTimeOnCurrentItem(Optional ByVal PassedOn As Boolean = True, Optional ByVal ResetTime As Boolean = True)
        If MyCueController.Visible Then frmMain.SelectedItemTimer(PassedOn, ResetTime)
    End Sub

    ''' <summary>
    ''' Appends the action and closes the previous event's duration with the stopwatch, then
    ''' restarts it. Actions at 0, 4000 and 6500 ms give durations 4000 and 2500, and EndRecording
    ''' sets the third. StartRecording does not start the stopwatch, so the time before the first
    ''' action is not recorded.
    ''' </summary>
    Friend Sub RecordEvent(ByVal PassedEventType As String, Optional ByVal PassedEventFilename As String = "", _
        Optional ByVal PassedEventData1 As String = "", Optional ByVal PassedEventData2 As String = "", _
        Optional ByVal PassedEventData3 As String = "", Optional ByVal PassedEventData4 As String = "")
        ErrorOccurred = False
        ErrorDescription = ""
        Try
            Dim NewEvent As New clsMacroEvent

            With NewEvent
                .EventType = PassedEventType
                .EventFilename = PassedEventFilename
                .EventData1 = PassedEventData1
                .EventData2 = PassedEventData2
                .EventData3 = PassedEventData3
                .EventData4 = PassedEventData4
            End With

            MacroEventsList.Add(NewEvent)

            If MacroEventsList.Count > 1 Then
                ' Finds the event just added and steps back one to reach the event whose gap has
                ' just ended.
                MacroEventsList(MacroEventsList.IndexOf(NewEvent) - 1).EventDuration = Stopwatch.StopTiming()
            End If

            Stopwatch.StartTiming()
            Me.Dirty = True
        Catch ex As Exception
            ErrorOccurred = True
            ErrorDescription = ex.Message
        End Try
    End Sub

    Private Sub ClearEvents()
        MacroEventsList.Clear()
        Dirty = False
    End Sub

    ''' <summary>
    ''' Discards any events already in the list without prompting, then shows the recording window
    ''' at its saved position.
    ''' </summary>
    Friend Sub StartRecording()
        ClearEvents()
        MyCueController.MacroRecording = True
        MyCueController.MyMacroRecordingForm.Top = My.Settings.MacroRecordWindowTop
        MyCueController.MyMacroRecordingForm.Left = My.Settings.MacroRecordWindowLeft
        MyCueController.MyMacroRecordingForm.Show(frmMain)
    End Sub

    ''' <summary>
    ''' Stops the stopwatch to give the last event its duration, which is the time from the last
    ''' action to the end of recording. When nothing was recorded or DontPromptToSave is set, that
    ''' duration is left unchanged and nothing is saved.
    ''' </summary>
    Friend Sub EndRecording(Optional ByVal DontPromptToSave As Boolean = False)
        MyCueController.MacroRecording = False
        Dim TimeOfLastEvent As Long = Stopwatch.StopTiming()
        Dim Filename As String
        If Me.Dirty And Not DontPromptToSave Then
            MacroEventsList(MacroEventsList.Count - 1).EventDuration = TimeOfLastEvent
            Filename = InputFileSingle("Select filename for macro", GetMacroFolder, ".mro", False, "PridaTia macro files|*.mro", "Save", "")
            If Not Filename = "" Then
                ' Only the chosen file name is kept, so the macro is always written into the macro
                ' folder whatever folder the user picked.
                Filename = GetMacroFolder() & NoPath(Filename)
                Select Case MsgBoxResult.Yes
                    Case MsgBoxResult.Yes
                        If SaveMacro(Filename) Then MsgBox("Macro " & NoPath(Filename) & " saved Successfully.")

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins each event's ToString with Delimiter, with no delimiter after the last event, and
    ''' overwrites the file. Dirty is cleared only when the write succeeds.
    ''' </summary>
    Friend Function SaveMacro(ByVal PassedFilename As String) As Boolean
        SaveMacro = True
        ErrorOccurred = False
        ErrorDescription = ""
        Try
            Dim OutputString As String = ""
            For Eventindex As Integer = 0 To MacroEventsList.Count - 1
                OutputString = OutputString & MacroEventsList(Eventindex).ToString
                If Not Eventindex = MacroEventsList.Count - 1 Then OutputString &= Delimiter
            Next
            Using OutputStream As New IO.StreamWriter(PassedFilename)
                OutputStream.Write(OutputString)
            End Using
            Dirty = False
        Catch ex As Exception
            ErrorOccurred = True
            ErrorDescription = ex.Message
            SaveMacro = False
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file and replaces the list with one event per delimited piece. The list is
    ''' cleared only after the read, so a missing file leaves it intact. An event that fails to
    ''' parse leaves the list holding the events before it.
    ''' </summary>
    Friend Function LoadMacro(ByVal PassedFilename As String) As Boolean
        LoadMacro = True
        ErrorOccurred = False
        ErrorDescription = ""
        Try
            Dim EventStrings() As String
            Dim ThisEvent As clsMacroEvent
            Dim InputStream As New IO.StreamReader(PassedFilename)
            EventStrings = Split(InputStream.ReadToEnd, Delimiter)
            InputStream.Dispose()
            MacroEventsList.Clear()
            For Each CurrentString As String In EventStrings
                ThisEvent = New clsMacroEvent
                ThisEvent.LoadFromString(CurrentString)
                MacroEventsList.Add(ThisEvent)
            Next
            Dirty = False
        Catch ex As Exception
            ErrorOccurred = True
            ErrorDescription = ex.Message
            LoadMacro = False
        End Try
    End Function

    ''' <summary>
    ''' Produces the same delimited format as SaveMacro, so LoadFromString and LoadMacro accept
    ''' either output.
    ''' </summary>
    Public Function MacroToString() As String
        ErrorOccurred = False
        ErrorDescription = ""
        MacroToString = ""
        Try
            For Each CurrentEvent As clsMacroEvent In MacroEventsList
                MacroToString &= CurrentEvent.ToString()
                If MacroEventsList.IndexOf(CurrentEvent) < MacroEventsList.Count - 1 Then MacroToString &= Delimiter
            Next
        Catch ex As Exception
            ErrorOccurred = True
            ErrorDescription = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Clears the list before parsing, so an event that fails to parse leaves only the events
    ''' before it. ErrorOccurred is written only on failure, and Dirty is not touched.
    ''' </summary>
    Public Function LoadFromString(ByVal PassedString As String) As Boolean
        LoadFromString = True
        Dim MacroEvents() As String = Split(PassedString, Delimiter)
        MacroEventsList.Clear()
        Try
            For Index As Integer = 0 To MacroEvents.Count - 1
                Dim NewEvent As New clsMacroEvent
                NewEvent.LoadFromString(MacroEvents(Index))
                MacroEventsList.Add(NewEvent)
            Next
        Catch ex As Exception
            LoadFromString = False
            ErrorOccurred = True
            ErrorDescription = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Sums the recorded durations, which gives one pass's playback length excluding pauses and any
    ''' execution time beyond an event's duration.
    ''' </summary>
    Friend Function TotalRunningTime() As Long
        TotalRunningTime = 0
        For Each CurrentEvent As clsMacroEvent In MacroEventsList
            TotalRunningTime += CurrentEvent.EventDuration
        Next
    End Function

End Class
