' Drives every projector feed (text, pictures, video, web pages, the DVD window, messages and
' clocks) through a busy handshake with the feed objects. A routine waits until its listed feeds
' are idle, sets CurrentTask fields on each feed, raises Busy, then waits again before its next
' stage; the feed lowers Busy when its task is done. Most routines also forward the action to
' network receivers unless in slave mode, add Feed0 in preview-everything mode, hold Feed0.Locked
' while working and put the previously active window back at the end. The DVD routines send each
' call to the VLC window or to the MSVidCtlLib control, as UsingVLCForDVD chooses. Option Compare
' Text makes every string test here ignore case, so "live" matches "Live" and "feed 0" matches
' "Feed 0".
Option Compare Text

Imports System.Threading

Public Class clsFeedController

    ''' <summary>
    ''' Set by the caller before ShowText. While True, ShowText forwards the announcement region and
    ''' frame style to receivers and applies announcement region, frame and font-size overrides to
    ''' each feed. ShowText sets it back to False once its stages end, whether they ran to the end
    ''' or were cancelled after the first check.
    ''' </summary>
    Friend UseAnnouncementOverrides As Boolean = False
    ''' <summary>
    ''' A region description, not a region. ShowText and DoPRJPreview turn it into a region through
    ''' RegionFromDescription.
    ''' </summary>
    Friend AnnouncementDisplayRegionForProjection As String
    ''' <summary>
    ''' Frame style for announcement text. The value "None" makes OverrideTATransparantBackground
    ''' False; any other value makes it True.
    ''' </summary>
    Friend AnnouncementTextBoxStyleForProjection As String
    ''' <summary>
    ''' While True, ShowText draws with the Bible line spacing, left alignment and reference-line
    ''' centring from My.Settings. It is reset to False together with UseAnnouncementOverrides.
    ''' </summary>
    Friend UseBibleOverrides As Boolean = False
    ''' <summary>
    ''' While True, ShowText takes region, box colour, shadow colour, box style and font-size
    ''' adjustment from Logo. These are applied after the announcement overrides, so they win when
    ''' both flags are set.
    ''' </summary>
    Friend UseLogoOverrides As Boolean = False
    ''' <summary>
    ''' Source of the logo overrides that ShowText reads while UseLogoOverrides is True.
    ''' </summary>
    Friend Logo As New clsLogo

    ''' <summary>
    ''' Can be Nothing. In that case ClearAll, ClearToBackground, ClearToTransparant and ShowText
    ''' skip focus restoration entirely. Otherwise its autorun state decides whether focus returns
    ''' to the saved window.
    ''' </summary>
    Friend MyCueController As clsCueController
    ''' <summary>
    ''' ShowText polls this between its stages. Each check that finds it True sets it back to False
    ''' and stops the remaining stages, so a single cancel request stops only one ShowText call.
    ''' </summary>
    Friend CancelCurrentOperation As Boolean = False

    ''' <summary>
    ''' When True, each routine that reads it turns frmMain.Timer1 off while it works. It then puts
    ''' back the Enabled value it saw on entry, so a timer that was already off stays off.
    ''' </summary>
    Friend DisableMainTimer As Boolean = False

#Region "Network Slave Mode (Handles Preview Everything Mode)"
    ''' <summary>
    ''' Holds the PreviewEverythingMode value captured when slave mode was last switched on, so it
    ''' can be put back when slave mode is switched off.
    ''' </summary>
    Private SavedPreviewEverythingMode As Boolean = False
    ''' <summary>
    ''' Backing value for NetworkSlaveMode. While it is True, the show and clear routines do not
    ''' forward commands to network receivers.
    ''' </summary>
    Private InternalNetworkSlaveMode As Boolean = False
    ''' <summary>
    ''' Switching on saves PreviewEverythingMode and forces it off; switching off restores the saved
    ''' value. Example: preview on, slave on, preview becomes off, slave off, preview on again. Two
    ''' True assignments in a row save the already-forced False, so the later False leaves preview
    ''' off.
    ''' </summary>
    Public Property NetworkSlaveMode() As Boolean
        Get
            Return InternalNetworkSlaveMode
        End Get
        Set(ByVal value As Boolean)
            InternalNetworkSlaveMode = value
            If value Then
                SavedPreviewEverythingMode = PreviewEverythingMode
                PreviewEverythingMode = False
            Else
                PreviewEverythingMode = SavedPreviewEverythingMode
            End If
        End Set
    End Property
#End Region

#Region "DVD"

    ''' <summary>
    ''' Starts the DVD on PassedFeed. A different feed that currently owns the DVD is first cleared
    ''' to black. The window is then placed for preview or projection and playback starts at rate 1.
    ''' If the window was hidden while projecting, the feed gets a transition in. Finally ownership
    ''' is recorded in DVDCurrentFeedName and DVDPlayState.
    ''' </summary>
    Friend Sub DVDPlay(ByVal PassedFeed As clsProjector)
        frmMain.cmdDVDPlay.Image = GetImage("Pause", "")

        ' With an empty list no feed can be locked, so the lockout wait finishes after one pass:
        ' two DoEvents calls and about 10 ms of sleep.
        Dim MyFeedsCopy As New List(Of clsProjector)
        WaitForFeedControllerLockout(MyFeedsCopy)

        frmMain.Feed0.Locked = True

        Dim OtherFeeds As New List(Of clsProjector)
        Dim RestoreFeeds As Boolean = False

        ' Runs only when another feed owns the DVD. That feed gives it up, the window drops behind
        ' other windows, the feed is cleared to black without a network command, and the window is
        ' hidden before PassedFeed takes over.
        If DVDCurrentFeedName <> "" And DVDCurrentFeedName <> PassedFeed.FeedName Then
            OtherFeeds.Add(GetFeedFromFeedName(DVDCurrentFeedName))
            GetFeedFromFeedName(DVDCurrentFeedName).ShowingDVD = False
            SetDVDTopMost(False)
            SendDVDWindowToBack()

            ClearAll(Color.Black, OtherFeeds, True)
            WaitForFeedsBusy(OtherFeeds)
            SetDVDPlayWindowVisibility(False)
        End If
        ' The same list is reused so that the later clears and waits act only on PassedFeed.
        OtherFeeds.Clear()

        OtherFeeds.Add(PassedFeed)

        ' The VLC window is started and then paused before it is positioned; playback proper
        ' begins further down.
        If UsingVLCForDVD Then
            frmVLCWindow.Play()
            frmVLCWindow.Pause()
        End If
        ' InitDVDPlayWindow works on a visible window, so the window is shown for the call and
        ' then put back to its earlier visibility. At this point DVDPreview still holds the value
        ' from the previous call, because InitDVDPlayWindow is the routine that sets it.
        Dim StartingVisibility As Boolean = DVDPlayWindowVisible()
        SetDVDPlayWindowVisibility(True)
        InitDVDPlayWindow(PassedFeed, (DVDPreview And frmMain.chkDVDPreviewFullScreen.Checked))
        SetDVDPlayWindowVisibility(StartingVisibility)

        ' Here DVDPreview holds the value InitDVDPlayWindow just set. A window that was hidden
        ' while projecting means the feed must fade out first: it is cleared to black and
        ' RestoreFeeds queues a transition in after playback starts.
        If Not DVDPlayWindowVisible() And Not DVDPreview Then
            PassedFeed.ShowingDVD = False
            RestoreFeeds = True
            ClearAll(Color.Black, OtherFeeds, True)
            WaitForFeedsBusy(OtherFeeds)
        End If

        ' The rate is reset again further down after the backend rate is forced to 1, so both
        ' assignments leave DVDPlayRate at 1.
        DVDPlayRate = 1

        ' Resets the VB Err object, so no error left from the steps above is seen by code that
        ' reads Err later.
        Err.Clear()
        If Not DVDPlayWindowVisible() Then SetDVDPlayWindowVisibility(True)

        ' A preview window stays on top of the main form. A projected window is sent to the back,
        ' so the feed's own windows stay in front until the feed is cleared.
        If Not DVDPreview Then
            SetDVDTopMost(False)
            SendDVDWindowToBack()
        Else
            SetDVDTopMost(True)
            BringDVDPlayWindowToFront()
        End If

        ' With VLC, playback resumes and the picture is rescaled to the new window size; otherwise
        ' the MSVidCtlLib control is run.
        If UsingVLCForDVD Then
            frmVLCWindow.Play()
            DVDSetScaleVLC()
        Else
            frmDVD.oVideoControl.Run()
        End If

        ' Waits only for the web activity of PassedFeed's video form, or about 1000 polls at most.
        WaitForFeedsWebBusy(OtherFeeds)

        ' The feed first runs "Video prepare to transition in", shown in its mini view as playing
        ' DVD, and is waited for. It is then given its ShowDVDTransition as a "Transition In"
        ' task; this second task is not waited for here.
        If RestoreFeeds Then
            For Each MyFeed In OtherFeeds
                MyFeed.Busy = True
                MyFeed.picMiniView.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.PlayingDVD)
                MyFeed.CurrentTaskTitle = ""
                MyFeed.CurrentTaskType = "Video prepare to transition in"
            Next

            WaitForFeedsBusy(OtherFeeds)

            For Each MyFeed In OtherFeeds
                With MyFeed
                    .CurrentTaskTransition = .Settings.ShowDVDTransition
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Transition In"
                End With

            Next
        End If

        ' DVDStop sets DVDRestartFromBeginning when it stops a disc that was not already stopped.
        ' This branch rewinds to zero, and control errors are ignored. The flag is cleared in
        ' every case, so a later Play resumes from where playback was.
        If DVDRestartFromBeginning Then
            If UsingVLCForDVD Then
                frmVLCWindow.Time = New TimeSpan(0, 0, 0)
            Else
                Try
                    DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).CurrentPosition = 0
                Catch
                End Try
            End If
        End If
        DVDRestartFromBeginning = False

        ' Each start forces the rate back to normal speed. Any error from the control is ignored,
        ' and the rate is rewritten only when it differs.
        If UsingVLCForDVD Then
            frmVLCWindow.Rate = 1
        Else
            Try
                If DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).Rate <> 1 Then
                    DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).Rate = 1
                End If
            Catch
            End Try
        End If

        DVDPlayRate = 1

        ' Ownership is recorded here. The next DVDPlay on another feed reads DVDCurrentFeedName to
        ' know which feed to clear first.
        PassedFeed.ShowingDVD = True
        DVDPlayState = "Playing"
        DVDCurrentFeedName = PassedFeed.FeedName
        Try
            If DVDPreview Then
                If UsingVLCForDVD Then
                    frmVLCWindow.Focus()
                Else
                    frmDVD.Focus()
                End If
            End If
        Catch
        End Try

        ' Feed 0 is the preview feed, so its DVD window is brought in front of the main form.
        If PassedFeed.FeedName = "Feed 0" Then
            BringDVDPlayWindowToFront()
        End If

        ' Marks the feed as showing content and lets go of Feed0.
        PassedFeed.Cleared = False
        frmMain.Feed0.Locked = False
        frmMain.SetFeedTabStatus(PassedFeed.FeedName, FeedStatusTypes.ShowingDVD)
        ' Focus goes to the song editor when it is open, otherwise to the main form. This is
        ' skipped in preview-everything and wireless presenter modes, where focus is left where it
        ' is.
        If PreviewEverythingMode = False And WirelessPresenterMode = False Then
            Try
                If frmSongEdit.Visible Then
                    frmSongEdit.Focus()
                Else
                    frmMain.Focus()
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reports the visibility of whichever DVD window the selected backend uses.
    ''' </summary>
    Friend Function DVDPlayWindowVisible() As Boolean
        If UsingVLCForDVD Then
            Return frmVLCWindow.Visible
        Else
            Return frmDVD.Visible
        End If
    End Function

    ''' <summary>
    ''' Plays one title from an in point to an out point. With VLC, both points are "h:m:s" strings
    ''' turned into TimeSpans; for example "0:02:15" becomes 00:02:15. The out time is set first,
    ''' then the window seeks to the in time. The other backend hands the strings to the control as
    ''' they are, inside a Try that ignores every error.
    ''' </summary>
    Friend Sub DVDPlayClip(ByVal PassedTitle As Integer, ByVal PassedInPoint As String, ByVal PassedOutPoint As String)
        If UsingVLCForDVD Then
            ' The play button is clicked whenever the shared DVDPlayState is not "Playing", both
            ' before and after the title change.
            If DVDPlayState <> "Playing" Then
                frmMain.cmdDVDPlay.PerformClick()
            End If

            frmVLCWindow.Title = PassedTitle

            If DVDPlayState <> "Playing" Then
                frmMain.cmdDVDPlay.PerformClick()
            End If

            ' A point with fewer than three colon-separated fields makes the array index throw,
            ' and this VLC branch does not catch it. SpecialCInt turns each field into an Integer
            ' for the TimeSpan.
            Dim tempTimeSplit() As String = Split(PassedOutPoint, ":")
            Dim TempTime As New TimeSpan(SpecialCInt(tempTimeSplit(0)), SpecialCInt(tempTimeSplit(1)), SpecialCInt(tempTimeSplit(2)))
            frmVLCWindow.ClipOutTime = TempTime.ToString()

            ' Lets the window process the new clip end before the seek below.
            Application.DoEvents()

            ' The in point is parsed the same way. Setting Time seeks within the title selected
            ' above.
            tempTimeSplit = Split(PassedInPoint, ":")
            TempTime = New TimeSpan(SpecialCInt(tempTimeSplit(0)), SpecialCInt(tempTimeSplit(1)), SpecialCInt(tempTimeSplit(2)))
            frmVLCWindow.Time = TempTime
        Else
            ' For the MSVidCtlLib backend, ClipOutTime is stored on frmDVD as the raw string. Two
            ' DoEvents calls run before PlayAtTimeInTitle starts the title at the in point; any
            ' failure is ignored.
            Try
                If DVDPlayState <> "Playing" Then
                    frmMain.cmdDVDPlay.PerformClick()
                End If
                frmDVD.ClipOutTime = PassedOutPoint

                Application.DoEvents()
                Application.DoEvents()
                DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).PlayAtTimeInTitle(PassedTitle, PassedInPoint)
            Catch

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Saves the position before pausing, so SaveDVDPosition reads the live time. Clearing the
    ''' restart flag makes the next DVDPlay resume instead of rewinding.
    ''' </summary>
    Friend Sub DVDPause()
        SaveDVDPosition()
        DVDRestartFromBeginning = False
        If UsingVLCForDVD Then
            Try
                frmVLCWindow.Pause()
            Catch
            End Try
        Else
            Try
                frmDVD.oVideoControl.Pause()
            Catch
            End Try
        End If

        ' Play state and button image move together. DVDPlay later swaps the image to Pause.
        DVDPlayState = "Paused"
        frmMain.cmdDVDPlay.Image = modPublicFunctionsAndSubs.GetImage("Play", "")
    End Sub

    ''' <summary>
    ''' Stops the DVD and records whether the next DVDPlay must rewind.
    ''' </summary>
    Friend Sub DVDStop()
        SaveDVDPosition()
        ' Rewind is requested only when stopping from Playing or Paused. Stopping an already
        ' stopped disc clears the request. Example: Playing, then Stop, sets True; pressing Stop a
        ' second time sets False.
        DVDRestartFromBeginning = Not DVDPlayState = "Stopped"
        If UsingVLCForDVD Then
            Try
                frmVLCWindow.StopVLC()
            Catch
            End Try
        Else
            Try
                frmDVD.oVideoControl.Stop()
            Catch
            End Try
        End If
        DVDPlayState = "Stopped"

        frmMain.cmdDVDPlay.Image = modPublicFunctionsAndSubs.GetImage("Play", "")
    End Sub

    ''' <summary>
    ''' The window helpers below send each call to the VLC window or to frmDVD, as UsingVLCForDVD
    ''' chooses.
    ''' </summary>
    Friend Sub BringDVDPlayWindowToFront()
        If UsingVLCForDVD Then
            frmVLCWindow.BringToFront()
        Else
            frmDVD.BringToFront()
        End If
    End Sub

    Friend Sub SendDVDWindowToBack()
        If UsingVLCForDVD Then
            frmVLCWindow.SendToBack()
        Else
            frmDVD.SendToBack()
        End If
    End Sub

    Friend Sub SetDVDTopMost(ByVal PassedTopMost As Boolean)
        If UsingVLCForDVD Then
            frmVLCWindow.TopMost = PassedTopMost
        Else
            frmDVD.TopMost = PassedTopMost
        End If
    End Sub

    ''' <summary>
    ''' Menu navigation (up, down, left, right, select) always goes to the MSVidCtlLib control on
    ''' frmDVD, whichever backend is selected. Any exception is ignored.
    ''' </summary>
    Friend Sub DVDUpButton()
        Try
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).SelectUpperButton()
        Catch
        End Try
    End Sub

    Friend Sub DVDDownButton()
        Try
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).SelectLowerButton()
        Catch
        End Try
    End Sub

    Friend Sub DVDRightButton()
        Try
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).SelectRightButton()
        Catch
        End Try
    End Sub

    Friend Sub DVDLeftButton()
        Try
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).SelectLeftButton()
        Catch
        End Try
    End Sub

    Friend Sub DVDSelectButton()
        Try
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).ActivateButton()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' VLC has no root-menu call here, so the menu button stops and restarts VLC playback instead.
    ''' The control backend jumps to the disc's root menu.
    ''' </summary>
    Friend Sub DVDMenuButton()
        If UsingVLCForDVD Then
            Try
                frmVLCWindow.StopVLC()
                frmVLCWindow.Play()
            Catch
            End Try
        Else
            Try
                DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).ShowMenu(MSVidCtlLib.DVDMenuIDConstants.dvdMenu_Root)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Chapter skips go to whichever backend is active; errors are ignored.
    ''' </summary>
    Friend Sub DVDNextChapter()
        If UsingVLCForDVD Then
            Try
                frmVLCWindow.NextChapter()
            Catch
            End Try
        Else
            Try
                DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).PlayNextChapter()
            Catch
            End Try
        End If
    End Sub

    Friend Sub DVDPreviousChapter()
        If UsingVLCForDVD Then
            Try
                frmVLCWindow.PrevChapter()
            Catch
            End Try
        Else
            Try
                DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).PlayPrevChapter()
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Places the DVD window and sets DVDPreview, which DVDPlay reads afterwards. Feed 0 without
    ''' PrimaryMonitorFullScreen is a preview: docked, it fills frmMain's preview rectangle;
    ''' undocked, it uses the saved undocked bounds; in both cases it is top-most. Any other case
    ''' covers the feed's whole monitor, borderless and not top-most.
    ''' </summary>
    Friend Sub InitDVDPlayWindow(ByVal PassedFeed As clsProjector, Optional ByVal PrimaryMonitorFullScreen As Boolean = False)
        If Not UsingVLCForDVD Then
            ' The aspect ratio is kept unless the DVDStretch setting asks for the picture to fill
            ' the window.
            frmDVD.oVideoControl.MaintainAspectRatio = Not My.Settings.DVDStretch
            If PassedFeed.FeedName = "Feed 0" And Not PrimaryMonitorFullScreen Then
                ' In preview, the control's colour key is set to the transparent background colour
                ' used by the feeds.
                frmDVD.oVideoControl.ColorKey = TransparantBackgroundColor
                With frmDVD
                    DVDPreview = True
                    If My.Settings.frmDVDDocked Then
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Top = frmMain.DVDPreviewTop
                        .Left = frmMain.DVDPreviewLeft
                        .Width = frmMain.DVDPreviewWidth
                        .Height = frmMain.DVDPreviewHeight
                    Else
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                        .Top = My.Settings.frmDVDUnDockedTop
                        .Left = My.Settings.frmDVDUndockedLeft
                        .Width = My.Settings.frmDVDUndockedWidth
                        .Height = My.Settings.frmDVDUndockedHeight
                    End If
                    .ResizeVideo()
                    If .Visible Then
                        .BringToFront()
                    End If
                    If Not .TopMost Then
                        .TopMost = True
                    End If
                End With
            Else
                ' Projection: the window takes the exact bounds of the feed's monitor, and
                ' ResizeVideo fits the picture to them.
                DVDPreview = False
                With frmDVD
                    .TopMost = False
                    .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    .Top = PassedFeed.Monitor.Top
                    .Left = PassedFeed.Monitor.Left
                    .Width = PassedFeed.Monitor.Width
                    .Height = PassedFeed.Monitor.Height
                    .ResizeVideo()
                End With
            End If
        Else
            ' The VLC branch mirrors the one above but makes the window visible while it is sized.
            ' It does not resize the video itself; DVDPlay calls DVDSetScaleVLC after playback
            ' starts.
            With frmVLCWindow
                If PassedFeed.FeedName = "Feed 0" And Not PrimaryMonitorFullScreen Then
                    With frmVLCWindow
                        DVDPreview = True
                        ' The current visibility is kept and restored after the bounds change, so
                        ' sizing does not leave a hidden window showing.
                        Dim TempVisible As Boolean = DVDPlayWindowVisible()
                        SetDVDPlayWindowVisibility(True)
                        If My.Settings.frmDVDDocked Then
                            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                            .Top = frmMain.DVDPreviewTop
                            .Left = frmMain.DVDPreviewLeft
                            .Width = frmMain.DVDPreviewWidth
                            .Height = frmMain.DVDPreviewHeight
                        Else
                            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                            .Top = My.Settings.frmDVDUnDockedTop
                            .Left = My.Settings.frmDVDUndockedLeft
                            .Width = My.Settings.frmDVDUndockedWidth
                            .Height = My.Settings.frmDVDUndockedHeight
                        End If
                        SetDVDPlayWindowVisibility(TempVisible)
                        If DVDPlayWindowVisible() Then
                            .BringToFront()
                        End If
                        If Not .TopMost Then
                            .TopMost = True
                        End If
                    End With
                Else
                    DVDPreview = False
                    With frmVLCWindow
                        .TopMost = False
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Top = PassedFeed.Monitor.Top
                        .Left = PassedFeed.Monitor.Left
                        .Width = PassedFeed.Monitor.Width
                        .Height = PassedFeed.Monitor.Height
                    End With
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Passes the override flag straight to the VLC window's SetScale.
    ''' </summary>
    Friend Sub DVDSetScaleVLC(Optional ByVal PassedOverrideDontAllow As Boolean = False)
        frmVLCWindow.SetScale(PassedOverrideDontAllow)
    End Sub

    ''' <summary>
    ''' DVDPlay uses this to show the window for sizing and to restore it afterwards.
    ''' </summary>
    Friend Sub SetDVDPlayWindowVisibility(ByVal PassedVisible As Boolean)
        If UsingVLCForDVD Then
            frmVLCWindow.Visible = PassedVisible
        Else
            frmDVD.Visible = PassedVisible
        End If
    End Sub

    ''' <summary>
    ''' Fills DVDResumeTime and DVDResumeTitle for later resuming. For VLC, the time is taken only
    ''' when Time is not TimeSpan.MinValue, and the title is blanked. For the control, the time and
    ''' title are taken only when CurrentTime is not empty. Read failures are ignored and leave the
    ''' previous values.
    ''' </summary>
    Private Sub SaveDVDPosition()
        If UsingVLCForDVD Then
            Try
                If frmVLCWindow.Time <> TimeSpan.MinValue Then

                    DVDResumeTitle = ""
                    DVDResumeTime = frmVLCWindow.Position.ToString()
                End If
            Catch
            End Try
        Else
            Try
                If DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).CurrentTime <> "" Then
                    DVDResumeTime = DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).CurrentTime
                    DVDResumeTitle = DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).CurrentTitle
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike most DVD calls there is no Try here, so a control that rejects the rate raises the
    ''' error to the caller.
    ''' </summary>
    Friend Sub SetDVDPlayRate(ByVal PassedRate As Double)
        If UsingVLCForDVD Then
            frmVLCWindow.Rate = PassedRate
        Else
            DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).Rate = PassedRate
        End If
    End Sub

    ''' <summary>
    ''' Reads the rate from the active backend. Errors are passed to the caller.
    ''' </summary>
    Friend Function GetDVDPlayRate() As Double
        If UsingVLCForDVD Then
            Return frmVLCWindow.Rate
        Else
            Return DirectCast(frmDVD.oVidWebDVD, MSVidCtlLib.IMSVidWebDVD).Rate
        End If
    End Function
#End Region

#Region "Web"
    ''' <summary>
    ''' Shows a URL on the listed feeds. The steps are: wait for idle, forward "Show web", lock
    ''' Feed0, optionally fade to black, open the URL, wait for the page, run the prepare task, run
    ''' a web transition in (or none), and mark the feeds as showing web. An empty or invalid list
    ''' does nothing.
    ''' </summary>
    Friend Sub ShowWeb(ByVal PassedURL As String, ByVal PassedFeedList As List(Of clsProjector), Optional ByVal DontFadeToBlack As Boolean = False, Optional ByVal NoTransition As Boolean = False)
        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()
            WaitForFeedsBusy(PassedFeedList)

            ' Each feed with NetworkRemoteMasterEnable passes the URL to its own remote
            ' controller. A slave never forwards, so commands are not sent back out.
            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Show web"

                            MyCommand.CommandData = PassedURL

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            frmMain.Feed0.Locked = True

            ' Feed 0's transition is loaded with the web defaults before Feed0 can be added below.
            FeedZeroTransition.LoadDefaultForWeb(0)

            ' This adds Feed0 to the caller's own list, so Feed0 is still in it when the routine
            ' returns. This pattern is shared by most routines in this file.
            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            ' The fade to black passes AllowNetworkRemoteCommand False, because "Show web" has
            ' already been forwarded.
            If Not DontFadeToBlack Then
                ClearAll(Color.Black, PassedFeedList, False)
            End If

            WaitForFeedsBusy(PassedFeedList)

            ' The browser is sized to the form's client area. ShowingWeb is set before the URL
            ' opens, so the clear routines know to tear the browser down later.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                    .ShowingWeb = True
                    .VideoForm.WebBrowser1.Height = .VideoForm.ClientSize.Height
                    If My.Settings.WebHideScrollbar Then
                        ' Making the browser 18 pixels wider than the client area pushes its
                        ' right-hand edge, where the vertical scrollbar is drawn, out of view.
                        .VideoForm.WebBrowser1.Width = .VideoForm.ClientSize.Width + 18
                    Else
                        .VideoForm.WebBrowser1.Width = .VideoForm.ClientSize.Width
                    End If
                    .VideoForm.WebOpen(PassedURL)
                    .VideoForm.Opacity = 1
                End With
            Next

            ' Waits until every browser reports WebBusy False, or up to about 1000 polls, before
            ' anything is drawn over the page.
            WaitForFeedsWebBusy(PassedFeedList)

            ' Each feed runs "Video prepare to transition in" with the web status picture in its
            ' mini view. The two waits after the loop leave every feed idle before the transition
            ' in.
            For Each MyFeed In PassedFeedList
                MyFeed.Busy = True
                MyFeed.picMiniView.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.ShowingWeb)
                MyFeed.CurrentTaskTitle = ""
                MyFeed.CurrentTaskType = "Video prepare to transition in"
            Next

            WaitForFeedsBusy(PassedFeedList)
            WaitForFeedsBusy(PassedFeedList)

            ' NoTransition gives a transition set to none. Otherwise each feed loads its own web
            ' default by FeedNumber.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    Dim MyTran As New clsTransition
                    If NoTransition Then
                        MyTran.SetToNone()
                    Else
                        MyTran.LoadDefaultForWeb(.Settings.FeedNumber)
                    End If

                    .CurrentTaskTransition = MyTran
                    .Busy = True
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Transition In"
                End With

            Next

            ' The closing wait polls WebBusy, not Busy, so the transition in may still be running
            ' when the feeds are marked not cleared.
            WaitForFeedsWebBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                MyFeed.Cleared = False
                frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowWeb)
            Next

            frmMain.Feed0.Locked = False

            ' The window that was active on entry gets focus back, except in preview-everything
            ' and wireless presenter modes.
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Polls each feed's VideoForm.WebBusy about every 10 ms, pumping messages before and after
    ''' each check. After 1000 passes, at least about 10 seconds of sleep, it forces WebBusy False
    ''' on every listed feed and returns. An empty list returns after one pass.
    ''' </summary>
    Friend Sub WaitForFeedsWebBusy(ByVal PassedFeedList As List(Of clsProjector))
        Dim Counter As Integer
        Dim Wait As Boolean = True

        Do While Wait
            Counter += 1
            Try
                Application.DoEvents()
            Catch
            End Try

            Thread.Sleep(10)
            Wait = False

            For Each MyFeed In PassedFeedList
                If MyFeed.VideoForm.WebBusy Then Wait = True
            Next

            Try
                Application.DoEvents()
            Catch
            End Try

            If Counter >= 1000 Then
                For Each MyFeed In PassedFeedList
                    MyFeed.VideoForm.WebBusy = False
                Next

                Exit Do
            End If
        Loop
    End Sub


    ''' <summary>
    ''' Shows or hides the feed named in My.Settings.PrimaryMonitorFeed, with SetFeedVisibility's
    ''' default clearing.
    ''' </summary>
    Friend Sub SetPrimaryMonitorFeedVisible(ByVal PassedVisibility As Boolean)
        SetFeedVisibility(PassedVisibility, GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
    End Sub


    ''' <summary>
    ''' The caller must assign Monitor first. The video form is resized to that monitor, the video
    ''' is refitted, and the feed runs "Reinitialize" so its own windows follow. The routine returns
    ''' once that task ends or the wait times out.
    ''' </summary>
    Private Sub ReinitializeFeedForms(ByVal PassedFeed As clsProjector)
        With PassedFeed
            .VideoForm.Top = PassedFeed.Monitor.Top
            .VideoForm.Left = PassedFeed.Monitor.Left
            .VideoForm.Width = PassedFeed.Monitor.Width
            .VideoForm.Height = PassedFeed.Monitor.Height
            .VideoForm.SetVideoSize()
            .Busy = True
            .CurrentTaskTitle = ""
            .CurrentTaskType = "Reinitialize"

            Dim MyFeedList As New List(Of clsProjector)
            MyFeedList.Add(PassedFeed)

            WaitForFeedsBusy(MyFeedList)
        End With
    End Sub

    ''' <summary>
    ''' Moves the primary-monitor feed onto monitor 0. It hides and clears the feed first, so no
    ''' content is left on the old screen, then reinitializes and shows it.
    ''' </summary>
    Friend Sub PrimaryMonitorFeedToPrimaryMonitor()
        Dim TempFeed As clsProjector = GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)

        ' A disabled feed has no mini view of its own to update, so its status pictures are sent
        ' to the main form's primary-monitor mini view.
        If Not TempFeed.Settings.FeedEnabled Then
            TempFeed.picMiniView = frmMain.picPrimaryMonMiniView
        End If

        Dim TempFeedList As New List(Of clsProjector)
        TempFeedList.Add(TempFeed)

        SetFeedVisibility(False, TempFeed)
        WaitForFeedsBusy(TempFeedList)
        ClearAll(Color.Black, TempFeedList)

        WaitForFeedsBusy(TempFeedList)
        TempFeed.Monitor = TempFeed.Monitors.Monitor(0)
        ReinitializeFeedForms(TempFeed)
        WaitForFeedsBusy(TempFeedList)

        SetFeedVisibility(True, TempFeed)
    End Sub


    ''' <summary>
    ''' Sends the primary-monitor feed back to its configured output. If the feed's monitor is not
    ''' detected, the feed stays cleared and hidden.
    ''' </summary>
    Friend Sub PrimaryMonitorFeedToItsRegularMonitor()
        Dim TempFeed As clsProjector = GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)

        Dim TempFeedList As New List(Of clsProjector)
        TempFeedList.Add(TempFeed)

        ClearAll(Color.Black, TempFeedList)
        SetFeedVisibility(False, TempFeed)
        WaitForFeedsBusy(TempFeedList)

        If TempFeed.Settings.FeedDetected Then
            ' MonitorOutputNumber counts from 1 while Monitors counts from 0. For example, output
            ' 2 selects Monitor(1).
            TempFeed.Monitor = TempFeed.Monitors.Monitor(TempFeed.Settings.MonitorOutputNumber - 1)
            ReinitializeFeedForms(TempFeed)
            WaitForFeedsBusy(TempFeedList)

            SetFeedVisibility(True, TempFeed)
        End If
    End Sub

    ''' <summary>
    ''' Shows a message on the listed feeds, as the string form of PassedMessage. The feeds decode
    ''' it from CurrentTaskExtra1 during their "Show message" task.
    ''' </summary>
    Friend Sub ShowMessage(ByVal PassedFeedList As List(Of clsProjector), ByVal PassedMessage As clsMessage)
        ' Timer state is captured before it may be turned off, so the final restore gives back
        ' whatever the caller had.
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False

        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr

            SavedActiveWindowHandle = GetActiveWindowHandle()
            WaitForFeedsBusy(PassedFeedList)

            ' Receivers get the same string form of the message, carried in CommandText.
            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Show message"

                            MyCommand.CommandText = PassedMessage.ToString()

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            ' In preview-everything mode Feed0 is made visible and added to the caller's list, so
            ' the preview shows the message too.
            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            ' ShowingMessage is set before the task starts. CurrentTaskTitle is left empty; that
            ' is how ShowClock's "Clock" title keeps clock messages apart.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .ShowingMessage = True
                    .CurrentTaskExtra1 = PassedMessage.ToString
                    .CurrentTaskTitle = ""
                    .Busy = True
                    .CurrentTaskType = "Show message"
                End With

            Next

            WaitForFeedsBusy(PassedFeedList)

            ' If the song editor was the active window it gets a Focus call; any other window is
            ' reactivated by handle.
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    If SavedActiveWindowHandle = frmSongEdit.Handle Then
                        frmSongEdit.Focus()
                    Else
                        SetActiveWindow(SavedActiveWindowHandle)
                    End If
                Catch
                End Try
            End If
        End If


        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Shows the given time text as a boxed message on each listed feed, titled "Clock" so that
    ''' HideClock can end it separately. Location and size overrides apply when they are not empty,
    ''' and colour overrides when they are not -1; otherwise the feed's clock settings are used. For
    ''' example, PassedOverrideTextColor -1 gives Settings.ClockTextColor, and 255 gives 255.
    ''' Nothing is forwarded to receivers and Feed0 is not added.
    ''' </summary>
    Friend Sub ShowClock(ByVal PassedFeedlist As List(Of clsProjector), ByVal PassedTime As String, Optional ByVal PassedOverrideLocation As String = "", Optional ByVal PassedOverrideSize As String = "", Optional ByVal PassedIsOnScreenTimer As Boolean = False, Optional ByVal PassedOverrideTextColor As Integer = -1, Optional ByVal PassedOverrideBackColor As Integer = -1)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False

        If ValidateFeedList(PassedFeedlist) Then
            WaitForFeedsBusy(PassedFeedlist)

            ' Busy is raised before the message is built. The task type is assigned last, after
            ' every field the feed reads.
            For Each MyFeed In PassedFeedlist
                With MyFeed
                    .Busy = True
                    Dim MyMessage As New clsMessage

                    MyMessage.Text = PassedTime
                    MyMessage.TextColor = .Settings.ClockTextColor
                    MyMessage.BackColor = .Settings.ClockBackColor
                    MyMessage.Duration = 999
                    MyMessage.Style = "Box"

                    ' Without an override, the location comes from the feed's ClockStyle setting.
                    If PassedOverrideLocation <> "" Then
                        MyMessage.Location = PassedOverrideLocation
                    Else
                        MyMessage.Location = .Settings.ClockStyle
                    End If

                    If PassedOverrideSize <> "" Then
                        MyMessage.Size = PassedOverrideSize
                    Else
                        MyMessage.Size = .Settings.ClockSize
                    End If

                    If PassedOverrideBackColor <> -1 Then
                        MyMessage.BackColor = PassedOverrideBackColor
                    Else
                        MyMessage.BackColor = MyFeed.Settings.ClockBackColor
                    End If

                    If PassedOverrideTextColor <> -1 Then
                        MyMessage.TextColor = PassedOverrideTextColor
                    Else
                        MyMessage.TextColor = MyFeed.Settings.ClockTextColor
                    End If

                    ' The message travels to the feed as its string form in CurrentTaskExtra1, as
                    ' in ShowMessage.
                    .CurrentTaskExtra1 = MyMessage.ToString()
                    .CurrentTaskTitle = "Clock"
                    .ShowingClock = True
                    .CurrentTaskType = "Show message"
                    ' ShowingOnScreenTimer is only ever set here, never cleared. SetFeedVisibility
                    ' and ReactivateFeedStillForm reshow clocks through ShowingClock.
                    If PassedIsOnScreenTimer Then .ShowingOnScreenTimer = True
                End With
            Next

            WaitForFeedsBusy(PassedFeedlist)
        End If

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Ends the "Clock" message on each listed feed. The list is not validated, so Nothing raises
    ''' an error when the loop reads it.
    ''' </summary>
    Friend Sub HideClock(ByVal PassedFeedList As List(Of clsProjector))
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        WaitForFeedsBusy(PassedFeedList)

        For Each MyFeed In PassedFeedList
            With MyFeed
                .Busy = True
                .CurrentTaskTitle = "Clock"
                .CurrentTaskType = "End message"
            End With
        Next

        WaitForFeedsBusy(PassedFeedList)

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Single-feed form. Nothing is ignored entirely, without touching the timer.
    ''' </summary>
    Friend Sub HideClock(ByVal PassedFeed As clsProjector)
        If Not PassedFeed Is Nothing Then
            Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

            If DisableMainTimer Then frmMain.Timer1.Enabled = False
            Dim MyFeedList As New List(Of clsProjector)
            MyFeedList.Add(PassedFeed)

            WaitForFeedsBusy(MyFeedList)

            With PassedFeed
                .Busy = True
                .CurrentTaskTitle = "Clock"
                .CurrentTaskType = "End message"
            End With

            WaitForFeedsBusy(MyFeedList)
            If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
        End If
    End Sub

    ''' <summary>
    ''' Ends whatever message is showing on the listed feeds. CurrentTaskTitle is empty, not
    ''' "Clock". Receivers get "End message" with no data.
    ''' </summary>
    Friend Sub EndMessage(ByVal PassedfeedList As List(Of clsProjector))
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False

        If ValidateFeedList(PassedfeedList) Then
            WaitForFeedsBusy(PassedfeedList)

            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedfeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "End message"

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            ' Feed0 is appended to the caller's list here without a SetFeedVisibility call, unlike
            ' the show routines.
            If PreviewEverythingMode And Not (PassedfeedList.Contains(frmMain.Feed0)) Then PassedfeedList.Add(frmMain.Feed0)

            WaitForFeedsBusy(PassedfeedList)

            For Each MyFeed In PassedfeedList
                With MyFeed
                    .Busy = True
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "End message"
                End With
            Next
        End If

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Plays a file, or "Live" for the live input, on every listed feed. Feeds that show another
    ''' clip, another video background or a web page are first faded to black with the video default
    ''' transition; PassedForceRestart does this for every feed. A file is reopened only when it
    ''' differs or a restart is forced. In and out points of -1 both keep the form's current values.
    ''' </summary>
    Friend Sub VideoPlay(ByVal PassedVideoFile As String, ByVal PassedFeedList As List(Of clsProjector), Optional ByVal ResetToBeginning As Boolean = False, Optional ByVal PassedTransitions As List(Of clsTransition) = Nothing, Optional ByVal SetToLoop As Boolean = False, Optional ByVal PassedIncludeUIVideoPlayer As Boolean = True, Optional ByVal PassedVideoClipStretchOverride As String = "", Optional ByVal PassedMuteAudio As Boolean = False, Optional ByVal PassedForceRestart As Boolean = False, Optional ByVal PassedInPoint As Double = -1, Optional ByVal PassedOutPoint As Double = -1)
        ' The collections before and after release bitmaps and player objects dropped by the
        ' previous content.
        GC.Collect()
        Dim UseVideoClipStretch As Boolean = My.Settings.VideoClipStretch
        ' A non-empty override replaces the setting. Thanks to Option Compare Text, "true" and
        ' "TRUE" enable stretch, and any other non-empty value, such as "No", disables it.
        If PassedVideoClipStretchOverride <> "" Then
            UseVideoClipStretch = (PassedVideoClipStretchOverride = "True")
        End If

        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()
            frmMain.Feed0.Locked = True

            WaitForFeedsBusy(PassedFeedList)

            ' A matching file that is already playing as a clip or as a background is not faded,
            ' so repeating the same clip carries straight on.
            For Each MyFeed In PassedFeedList
                If (MyFeed.VideoClipPlaying And MyFeed.VideoForm.Filename <> PassedVideoFile) Or (MyFeed.VideoBackground And MyFeed.VideoForm.Filename <> PassedVideoFile) Or MyFeed.ShowingWeb Or PassedForceRestart Then
                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                    MyFeed.CurrentTaskColor = Color.Black
                    Dim MyTransition As New clsTransition
                    MyTransition.LoadDefaultForVideo(MyFeed.Settings.FeedNumber)
                    MyFeed.CurrentTaskTransition = MyTransition
                    MyFeed.Busy = True
                    MyFeed.CurrentTaskTitle = ""
                    MyFeed.CurrentTaskType = "Clear all"
                End If
            Next

            WaitForFeedsBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)

                ' Looping is switched off while a file may be reopened, and SetToLoop is applied
                ' only once playback starts.
                MyFeed.VideoForm.LoopPlayback = False

                If MyFeed.VideoForm.Filename <> PassedVideoFile Or PassedForceRestart Then
                    Try
                        Dim MyY As Single = -1
                        Dim MyX As Single = -1

                        Dim VideoWidth As Integer = 0
                        Dim VideoHeight As Integer = 0

                        With MyFeed.VideoForm
                            .AxVideoCapX1.PlayerClose()
                            ' Without stretch, the file is opened once only to read its size, and
                            ' the capture control is letterboxed inside the form. With stretch,
                            ' the control fills the form.
                            If Not UseVideoClipStretch Then
                                .AxVideoCapX1.PlayerOpen(PassedVideoFile)
                                .AxVideoCapX1.PlayerGetVideoSize(VideoWidth, VideoHeight)

                                ' Each ratio is video size over form size, and the larger one
                                ' decides which side touches the form edge. Example: video 640x480
                                ' on a 1920x1080 form gives RatioWidth 0.333 and RatioHeight
                                ' 0.444, so the Else branch runs: MyLeft is (1920 - 480/0.444)/2 =
                                ' 420, giving a 1080x1080 control at left 420.
                                Dim RatioWidth As Single = VideoWidth / .Width
                                Dim RatioHeight As Single = VideoHeight / .Height

                                ' Wider video: full width, bars top and bottom. Example: 1920x800
                                ' video on a 1920x1080 form gives RatioWidth 1, so MyTop is (1080
                                ' - 800)/2 = 140 and the control is 1920x800 at top 140.
                                If (RatioWidth > RatioHeight) Then
                                    Dim MyTop As Long = (.Height - VideoHeight / RatioWidth) / 2
                                    .AxVideoCapX1.Width = .Width
                                    .AxVideoCapX1.Height = .Height - MyTop * 2
                                    .AxVideoCapX1.Left = 0
                                    .AxVideoCapX1.Top = MyTop
                                Else
                                    Dim MyLeft As Long = (.Width - VideoWidth / RatioHeight) / 2
                                    .AxVideoCapX1.Width = .Width - MyLeft * 2
                                    .AxVideoCapX1.Height = .Height
                                    .AxVideoCapX1.Left = MyLeft
                                    .AxVideoCapX1.Top = 0
                                End If
                            Else
                                SetVideoControlSizeToVideoForm(MyFeed)
                            End If
                            ' The probing player is closed again. OpenVideoFile then opens the
                            ' file for playback, or the live device when the name is "Live".
                            .AxVideoCapX1.PlayerClose()
                            .OpenVideoFile(PassedVideoFile, MyFeed.Settings.LiveVideoDeviceIndex)
                        End With
                    Catch
                    End Try
                End If
                ' Opening a file clears its points, so they are set after it: out first, as the in
                ' point's setter works out ClipLength from both.
                If PassedInPoint <> -1 Or PassedOutPoint <> -1 Then
                    MyFeed.VideoForm.OutPoint = PassedOutPoint
                    MyFeed.VideoForm.InPoint = PassedInPoint
                End If

                ' Every listed feed is marked as having a video background, whether or not its
                ' file was reopened. ClearToBackground and ShowText read this flag.
                MyFeed.VideoBackground = True
            Next

            WaitForFeedsBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                MyFeed.Busy = True
                If PassedVideoFile <> "Live" Then
                    MyFeed.picMiniView.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.ShowingVideo)
                Else
                    MyFeed.picMiniView.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.ShowingLiveVideo)
                End If
                MyFeed.CurrentTaskTitle = ""
                MyFeed.CurrentTaskType = "Video prepare to transition in"
            Next

            WaitForFeedsBusy(PassedFeedList)

            If ResetToBeginning Then
                Try
                    ' Rewinds the first feed, or the main form's player when the list is empty.
                    ' When the UI player is included, it is rewound instead, because
                    ' VideoSyncFeeds later takes the start position from the UI player.
                    If PassedFeedList.Count > 0 And Not PassedIncludeUIVideoPlayer Then
                        PassedFeedList(0).VideoForm.SetPlayerPosition(0)
                    Else
                        frmMain.AxVideoCapX2VideoPlayer.PlayerSetPos(0)
                    End If
                Catch
                End Try
            End If

            ' Every feed starts at volume 100. Only the first listed feed, and only when the UI
            ' player is excluded, can take My.Settings.VideoPlayerVolume.
            For Each MyFeed In PassedFeedList
                MyFeed.VideoForm.LoopPlayback = SetToLoop
                Try
                    MyFeed.VideoForm.SetVolume(100)
                Catch
                End Try
                If Not PassedIncludeUIVideoPlayer Then
                    If PassedFeedList.IndexOf(MyFeed) = 0 Then
                        If PassedMuteAudio Then
                            Try
                                MyFeed.VideoForm.SetVolume(100)
                            Catch
                            End Try
                        Else
                            Try
                                MyFeed.VideoForm.SetVolume(My.Settings.VideoPlayerVolume)
                            Catch
                            End Try
                        End If
                    End If
                End If

                ' The in point goes to the player; -1 means no in point was given.
                MyFeed.VideoForm.PlayerPlay(PassedInPoint)
                MyFeed.VideoForm.Opacity = 1
                MyFeed.VideoClipPlaying = True
            Next

            ' Live input has no position to line up, so only files are synchronized.
            If Not PassedVideoFile = "Live" Then
                VideoSyncFeeds(PassedFeedList, PassedIncludeUIVideoPlayer)
            End If

            WaitForFeedsBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                With MyFeed
                    Dim MyTransition As New clsTransition
                    MyTransition.LoadDefaultForVideo(.Settings.FeedNumber)
                    .CurrentTaskTransition = MyTransition
                    .Busy = True
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Transition In"
                End With
            Next

            ' This wait polls WebBusy, so the routine does not wait for the transition-in tasks to
            ' clear Busy.
            WaitForFeedsWebBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowingVideo)
                MyFeed.Cleared = False
                MyFeed.VideoClipPlaying = True
            Next

            frmMain.Feed0.Locked = False

            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Stops and disconnects each feed's capture player at once, without waiting for busy feeds or
    ''' fading. The main form's UI player is stopped too unless DOntStopUIPlayer is set.
    ''' </summary>
    Friend Sub VideoStop(ByVal PassedFeedList As List(Of clsProjector), Optional ByVal DOntStopUIPlayer As Boolean = False)
        If ValidateFeedList(PassedFeedList) Then
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .VideoForm.AxVideoCapX1.PlayerStop()
                    .VideoForm.AxVideoCapX1.Connected = False
                End With
            Next

            If Not DOntStopUIPlayer Then frmMain.AxVideoCapX2VideoPlayer.PlayerStop()
        End If
    End Sub

    ''' <summary>
    ''' Writes a still from the video to TempPreview.jpg in the temp folder, using device index 0
    ''' and the default frame. It then draws that still, with the picture border colour, into each
    ''' listed feed's mini view. Any failure, including a missing file, is ignored and leaves the
    ''' mini views as they were.
    ''' </summary>
    Friend Sub VideoPreview(ByVal PassedVideoFile As String, ByVal PassedFeedList As List(Of clsProjector))
        Try
            If ValidateFeedList(PassedFeedList) Then
                CreateVideoPictureFileForPreview(PassedVideoFile, 0, GetTempFolder() & "TempPreview.jpg")

                Dim MyBitmap As Bitmap
                MyBitmap = LoadImageFromFile(GetTempFolder() & "TempPreview.jpg")

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        Try
                            .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                        Catch
                        End Try

                        Dim miniBMP As New Bitmap(.picMiniView.Width, .picMiniView.Height, Drawing.Imaging.PixelFormat.Format24bppRgb)
                        DrawImageUnscaled(miniBMP, MyBitmap, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))

                        ' The mini view gets a clone, so the working bitmap can be disposed at
                        ' once.
                        .picMiniView.BackgroundImage = miniBMP.Clone

                        miniBMP.Dispose()
                    End With
                Next

                MyBitmap.Dispose()
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Lines up the listed feeds' players on a single position. It stops them all, takes the
    ''' position from the main form's player when that is included, otherwise from the first feed,
    ''' seeks every player there, and restarts them if Playing is True. Empty list and no UI player:
    ''' the position stays -1 and no seek is made.
    ''' </summary>
    Friend Sub VideoSyncFeeds(ByVal PassedFeedList As List(Of clsProjector), Optional ByVal IncludeFormMainVideoPreview As Boolean = False, Optional ByVal Playing As Boolean = True)
        If ValidateFeedList(PassedFeedList) Then
            For Each MyFeed In PassedFeedList
                MyFeed.VideoForm.PlayerStop()
            Next

            If IncludeFormMainVideoPreview Then
                frmMain.AxVideoCapX2VideoPlayer.PlayerStop()
            End If

            ' -1 is the marker for "no source position", so no seek is made when it is -1.
            Dim MyStartLocation As Integer = -1

            If IncludeFormMainVideoPreview Then
                MyStartLocation = frmMain.AxVideoCapX2VideoPlayer.PlayerGetPos()
            ElseIf PassedFeedList.Count > 0 Then
                MyStartLocation = PassedFeedList(0).VideoForm.AxVideoCapX1.PlayerGetPos()
            End If

            ' Every feed, the first one included, is set to the same position, so all start
            ' together when PlayerPlay runs.
            For MyCount As Integer = 0 To PassedFeedList.Count - 1
                If MyStartLocation <> -1 Then
                    PassedFeedList(MyCount).VideoForm.SetPlayerPosition(MyStartLocation)
                End If

                Try
                Catch
                End Try
            Next

            ' The UI player is seeked only when it was the source and a position was read.
            If IncludeFormMainVideoPreview AndAlso MyStartLocation <> -1 Then
                frmMain.AxVideoCapX2VideoPlayer.PlayerSetPos(MyStartLocation)
            End If

            If Playing Then
                For Each MyFeed In PassedFeedList
                    MyFeed.VideoForm.PlayerPlay()
                Next

                If IncludeFormMainVideoPreview Then
                    frmMain.AxVideoCapX2VideoPlayer.PlayerStart()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Seeks the first feed and then calls VideoSyncFeeds with the UI player included. That sync
    ''' takes its start position from frmMain's player, not from the feed just seeked. An empty list
    ''' does nothing.
    ''' </summary>
    Friend Sub VideoSetPosition(ByVal PassedFeedList As List(Of clsProjector), ByVal PassedPosition As Integer, Optional ByVal Playing As Boolean = True)
        If PassedFeedList.Count > 0 Then
            If ValidateFeedList(PassedFeedList) Then
                WaitForFeedsBusy(PassedFeedList)
                PassedFeedList(0).VideoForm.SetPlayerPosition(PassedPosition)
            End If

            ' The sync runs even when ValidateFeedList rejects the list.
            VideoSyncFeeds(PassedFeedList, True, Playing)
        End If
    End Sub


    ''' <summary>
    ''' Shows an image file on the listed feeds. Receivers get a copy of the file, and the feeds
    ''' draw the picture with the picture transition. Only after the picture is up are video, web
    ''' and DVD layers on those feeds shut down, so the old content stays visible until the
    ''' transition ends. A missing file leaves the feeds unchanged.
    ''' </summary>
    Friend Sub ShowPicture(ByVal PassedFilename As String, ByVal PassedFeedList As List(Of clsProjector))
        GC.Collect()

        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()

            WaitForFeedsBusy(PassedFeedList)

            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Show picture"

                            ' Receivers are told a name derived from the file's extension, and the
                            ' file is copied there, overwriting any earlier copy.
                            MyCommand.CommandFilename = GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename))

                            FileIO.FileSystem.CopyFile(PassedFilename, GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename)), True)

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            frmMain.Feed0.Locked = True

            FeedZeroTransition.LoadDefaultForPictures(0)

            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            ' The existence check comes after the network command and the Feed0 addition, so
            ' receivers are told even when the file is missing here.
            If FileExists(PassedFilename) Then
                Dim MyBitmap As Bitmap
                MyBitmap = LoadImageFromFile(PassedFilename)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)

                        Try
                            .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                        Catch
                        End Try

                        ' The picture box is resized to the newly sized mini-view bitmap before
                        ' the thumbnail is drawn. ShowPictureStretchToFit chooses between
                        ' DrawImageUnscaled and DrawImageToScaleFromBMPToPictureBox.
                        .picMiniView.Height = .bmpMiniView.Height
                        .picMiniView.Width = .bmpMiniView.Width
                        Dim miniBMP As New Bitmap(.picMiniView.Width, .picMiniView.Height, Drawing.Imaging.PixelFormat.Format24bppRgb)
                        If My.Settings.ShowPictureStretchToFit Then
                            DrawImageUnscaled(miniBMP, MyBitmap, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                        Else
                            DrawImageToScaleFromBMPToPictureBox(miniBMP, MyBitmap, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                        End If
                        .picMiniView.BackgroundImage = miniBMP
                        ' Each feed gets its own clone, because the loaded bitmap is disposed once
                        ' the loop ends.
                        .CurrentTaskPicture = MyBitmap.Clone
                        Dim MyTransition As New clsTransition
                        MyTransition.LoadDefaultForPictures(.Settings.FeedNumber)
                        .CurrentTaskTransition = MyTransition
                        .Busy = True
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Show picture"
                    End With
                Next

                MyBitmap.Dispose()

                WaitForFeedsBusy(PassedFeedList)

                ' Teardown waits for the picture task. Clearing Filename makes the next VideoPlay
                ' or background reopen the file instead of assuming it is still loaded.
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        .VideoForm.Filename = ""
                        Try
                            .VideoForm.AxVideoCapX1.Connected = False
                            .VideoForm.AxVideoCapX1.Preview = False
                            .VideoForm.PlayerStop()
                            .VideoForm.AxVideoCapX1.PlayerClose()
                        Catch
                        End Try

                        .VideoForm.Opacity = 0
                        .VideoBackground = False
                        .VideoClipPlaying = False

                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If

                        If .ShowingDVD Then
                            SetDVDPlayWindowVisibility(False)
                            MyFeed.ShowingDVD = False
                        End If

                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowPicture)
                    End With
                Next
            End If

            frmMain.Feed0.Locked = False
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the file form, without forwarding to receivers and without the initial wait.
    ''' The bitmap is handed to every feed as CurrentTaskPicture without cloning and is not disposed
    ''' here, so the caller keeps ownership and must not dispose it while feeds use it. Nothing
    ''' shows nothing but still locks and unlocks Feed0.
    ''' </summary>
    Friend Sub ShowPicture(ByVal PassedBitmap As Bitmap, ByVal PassedFeedList As List(Of clsProjector))
        GC.Collect()

        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()
            frmMain.Feed0.Locked = True

            FeedZeroTransition.LoadDefaultForPictures(0)

            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            ' With Nothing, only the Feed0 lock, the optional Feed0 addition and the focus restore
            ' run.
            If Not PassedBitmap Is Nothing Then

                WaitForFeedsBusy(PassedFeedList)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)

                        Try
                            .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                        Catch
                        End Try

                        .picMiniView.Height = .bmpMiniView.Height
                        .picMiniView.Width = .bmpMiniView.Width
                        Dim miniBMP As New Bitmap(.picMiniView.Width, .picMiniView.Height, Drawing.Imaging.PixelFormat.Format24bppRgb)
                        If My.Settings.ShowPictureStretchToFit Then
                            DrawImageUnscaled(miniBMP, PassedBitmap, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                        Else
                            DrawImageToScaleFromBMPToPictureBox(miniBMP, PassedBitmap, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
                        End If
                        .picMiniView.BackgroundImage = miniBMP

                        ' All listed feeds share this one bitmap instance.
                        .CurrentTaskPicture = PassedBitmap
                        Dim MyTransition As New clsTransition
                        MyTransition.LoadDefaultForPictures(.Settings.FeedNumber)
                        .CurrentTaskTransition = MyTransition
                        .Busy = True
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Show picture"
                    End With
                Next

                WaitForFeedsBusy(PassedFeedList)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        .VideoForm.Filename = ""
                        Try
                            .VideoForm.AxVideoCapX1.Connected = False
                            .VideoForm.AxVideoCapX1.Preview = False
                            .VideoForm.PlayerStop()
                            .VideoForm.AxVideoCapX1.PlayerClose()
                        Catch
                        End Try

                        .VideoForm.Opacity = 0
                        .VideoBackground = False
                        .VideoClipPlaying = False

                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If

                        If .ShowingDVD Then
                            SetDVDPlayWindowVisibility(False)
                            MyFeed.ShowingDVD = False
                        End If
                    End With

                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowPicture)
                Next
            End If

            frmMain.Feed0.Locked = False
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Like the file form of ShowPicture, but with the PPT picture transitions and status. The mini
    ''' view takes a clone of the full image instead of a thumbnail drawn to size.
    ''' </summary>
    Friend Sub ShowPPTPicture(ByVal PassedFilename As String, ByVal PassedFeedList As List(Of clsProjector))
        GC.Collect()
        If ValidateFeedList(PassedFeedList) Then

            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()

            WaitForFeedsBusy(PassedFeedList)

            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Show PPTPicture"

                            MyCommand.CommandFilename = GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename))
                            FileIO.FileSystem.CopyFile(PassedFilename, GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename)), True)
                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            frmMain.Feed0.Locked = True
            FeedZeroTransition.LoadDefaultForPPTPictures(0)

            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            If FileExists(PassedFilename) Then
                Dim MyBitmap As Bitmap
                MyBitmap = LoadImageFromFile(PassedFilename)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                        .VideoForm.Filename = ""

                        Try
                            .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                        Catch
                        End Try

                        ' Two separate clones are made: one for the mini view and one for the
                        ' feed's task, because the loaded bitmap is disposed after the loop.
                        .picMiniView.BackgroundImage = MyBitmap.Clone
                        .CurrentTaskPicture = MyBitmap.Clone
                        Dim MyTransition As New clsTransition
                        MyTransition.LoadDefaultForPPTPictures(.Settings.FeedNumber)
                        .CurrentTaskTransition = MyTransition
                        .Busy = True
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Show PPT picture"
                    End With
                Next

                MyBitmap.Dispose()

                WaitForFeedsBusy(PassedFeedList)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        .VideoForm.Filename = ""
                        Try
                            .VideoForm.AxVideoCapX1.Connected = False
                            .VideoForm.AxVideoCapX1.Preview = False
                            .VideoForm.PlayerStop()
                            .VideoForm.AxVideoCapX1.PlayerClose()
                        Catch
                        End Try

                        .VideoForm.Opacity = 0
                        .VideoBackground = False
                        .VideoClipPlaying = False

                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If

                        If .ShowingDVD Then
                            SetDVDPlayWindowVisibility(False)
                            MyFeed.ShowingDVD = False
                        End If
                    End With

                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowPPTPicture)
                Next

            End If
            frmMain.Feed0.Locked = False
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a logo image with the logo transition. PassedSimpleStretch is passed to the feed as
    ''' CurrentTaskExtra1 "Stretch", or empty. Teardown matches the other picture routines, but the
    ''' tab status is left as Busy.
    ''' </summary>
    Friend Sub ShowLogoPicture(ByVal PassedFilename As String, ByVal PassedFeedList As List(Of clsProjector), ByVal PassedSimpleStretch As Boolean)
        If ValidateFeedList(PassedFeedList) Then

            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()

            WaitForFeedsBusy(PassedFeedList)

            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Show logo picture"

                            MyCommand.CommandFilename = GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename))
                            FileIO.FileSystem.CopyFile(PassedFilename, GetNetworkRemotePictureFilename(ExtentionOnly(PassedFilename)), True)
                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            frmMain.Feed0.Locked = True
            FeedZeroTransition.LoadDefaultForLogo(0)

            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            If FileExists(PassedFilename) Then
                Dim MyBitmap As Bitmap
                MyBitmap = LoadImageFromFile(PassedFilename)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                        .VideoForm.Filename = ""

                        Try
                            .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                        Catch
                        End Try

                        .picMiniView.BackgroundImage = MyBitmap.Clone
                        .CurrentTaskPicture = MyBitmap.Clone
                        Dim MyTransition As New clsTransition
                        MyTransition.LoadDefaultForLogo(.Settings.FeedNumber)
                        .CurrentTaskTransition = MyTransition
                        .Busy = True
                        If PassedSimpleStretch Then
                            .CurrentTaskExtra1 = "Stretch"
                        Else
                            .CurrentTaskExtra1 = ""
                        End If
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Show logo picture"
                    End With
                Next

                MyBitmap.Dispose()

                WaitForFeedsBusy(PassedFeedList)

                For Each MyFeed In PassedFeedList
                    With MyFeed
                        .VideoForm.Filename = ""
                        Try
                            .VideoForm.AxVideoCapX1.Connected = False
                            .VideoForm.AxVideoCapX1.Preview = False
                            .VideoForm.PlayerStop()
                            .VideoForm.AxVideoCapX1.PlayerClose()
                        Catch
                        End Try

                        .VideoForm.Opacity = 0
                        .VideoBackground = False
                        .VideoClipPlaying = False

                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If

                        If .ShowingDVD Then
                            SetDVDPlayWindowVisibility(False)
                            MyFeed.ShowingDVD = False
                        End If
                    End With
                Next
            End If
            frmMain.Feed0.Locked = False
            If PreviewEverythingMode = False And WirelessPresenterMode = False Then
                Try
                    SetActiveWindow(SavedActiveWindowHandle)
                Catch
                End Try
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fades the listed feeds to PassedColor, then closes every video player, the web browser and
    ''' the DVD window on them. OverrideSpeed replaces the fade's in speed only when it is above
    ''' zero; for example, 50 gives InTransitionSpeed 50, while 0 or -1 keep the feed default.
    ''' Callers that already forwarded their own command pass AllowNetworkRemoteCommand False.
    ''' </summary>
    Friend Sub ClearAll(ByVal PassedColor As Color, ByVal PassedFeedList As List(Of clsProjector), Optional ByVal AllowNetworkRemoteCommand As Boolean = True, Optional ByVal OverrideSpeed As Integer = -1)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        GC.Collect()
        Dim SavedActiveWindowHandle As IntPtr = GetActiveWindowHandle()

        If ValidateFeedList(PassedFeedList) Then
            WaitForFeedsBusy(PassedFeedList)

            ' Receivers get a bare "Clear all". The colour is not sent.
            If Not NetworkSlaveMode And AllowNetworkRemoteCommand Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Clear all"

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If
            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If
            WaitForFeedsBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                With MyFeed
                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                    .picMiniView.BackColor = PassedColor

                    .picMiniView.BackgroundImage = Nothing
                    Dim MyTran As New clsTransition
                    MyTran.LoadDefaultForFadeToBlack(.Settings.FeedNumber)
                    ' The override applies to the in speed of the fade-to-black default loaded
                    ' above.
                    If OverrideSpeed > 0 Then
                        MyTran.InTransitionSpeed = OverrideSpeed
                    End If
                    .CurrentTaskTransition = MyTran
                    .Busy = True
                    .CurrentTaskColor = PassedColor
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Clear all"
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            ' Teardown runs after the fade, so video and web stay visible until they are covered.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ClearAll)
                    .VideoForm.Filename = ""
                    Try
                        .VideoForm.AxVideoCapX1.Connected = False
                        .VideoForm.AxVideoCapX1.Preview = False
                        .VideoForm.PlayerStop()
                        .VideoForm.AxVideoCapX1.PlayerClose()
                        .VideoForm.SetVolume(100)
                    Catch
                    End Try

                    .VideoForm.Opacity = 0

                    .VideoBackground = False
                    .VideoClipPlaying = False

                    If .ShowingWeb Then
                        .ShowingWeb = False
                        .VideoForm.WebBrowser1.Stop()
                        .VideoForm.WebBrowserToBlank()
                        .VideoForm.WebBrowser1.Visible = False
                    End If

                    ' A DVD on a cleared feed is paused, so its position is saved, and the window
                    ' is hidden. Both frmDVD and the active backend's window are set invisible,
                    ' whichever backend is in use.
                    If .ShowingDVD Then

                        Try
                            With frmDVD
                                If DVDPlayState = "Playing" Then
                                    DVDPause()
                                End If
                                .Visible = False
                                MyFeed.ShowingDVD = False
                                SetDVDPlayWindowVisibility(False)
                            End With
                        Catch
                        End Try
                    End If
                End With
            Next

            ' Focus returns to the saved window unless in preview-everything or wireless presenter
            ' mode, or while autorun is showing on the primary monitor. In wireless presenter mode
            ' the presenter form gets focus.
            If MyCueController IsNot Nothing Then
                If PreviewEverythingMode = False And WirelessPresenterMode = False And (MyCueController.AutorunController.Running = False Or MyCueController.ShowingInPrimaryMonitor = False) Then
                    Try
                        SetActiveWindow(SavedActiveWindowHandle)
                    Catch
                    End Try
                ElseIf WirelessPresenterMode Then
                    frmMain.WirelessPresenterForm.Focus()
                End If
            End If
        End If

        GC.Collect()

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Replaces the listed feeds' content with their template background: a colour, an image, a
    ''' looping video file or the live input. Feeds that must swap video, or that show web or DVD,
    ''' are first cleared to black. Background videos that changed on more than one feed are
    ''' synchronized before the fade to background.
    ''' </summary>
    Friend Sub ClearToBackground(ByVal PassedFeedList As List(Of clsProjector), Optional ByVal DontAllowNetworkRemoteCommand As Boolean = False)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        GC.Collect()
        If ValidateFeedList(PassedFeedList) Then
            Dim SavedActiveWindowHandle As IntPtr
            SavedActiveWindowHandle = GetActiveWindowHandle()

            Dim LastFilename As String = ""

            WaitForFeedsBusy(PassedFeedList)

            If Not NetworkSlaveMode And Not DontAllowNetworkRemoteCommand Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandType = "Clear words"
                            ' The template file name is sent in its symbolic folder form. A loop
                            ' over several feeds sends each receiver its own feed's template.
                            LastFilename = .PDT.Filename
                            AllSpecialFoldersToSymbols(LastFilename)

                            MyCommand.CommandFilename = LastFilename

                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
            End If

            WaitForFeedsBusy(PassedFeedList)

            ' Mini views show the template background at once, except on feeds running an autorun
            ' or a macro.
            For Each MyFeed In PassedFeedList
                frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
                With MyFeed
                    If Not .AutorunInProgress And Not .MacroInProgress Then
                        .picMiniView.BackgroundImage = .PDT.bmpBackground
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            ' Collects feeds whose template background is a video file not already loaded; only
            ' these are synchronized later.
            Dim SyncVideoFeedList As New List(Of clsProjector)

            For Each MyFeed In PassedFeedList
                With MyFeed
                    If (isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) And .PDT.BackgroundFilename <> .VideoForm.Filename) Then
                        SyncVideoFeedList.Add(MyFeed)
                    End If


                    ' A feed is blacked out first when two things hold. First, it shows a video or
                    ' live background, or it shows web or DVD. Second, the background must change:
                    ' the file differs or the control is still letterboxed, and the background
                    ' exists (or is "Live") and the template uses background images. Example: a
                    ' feed showing web with template background "loop.mp4" fades to black before
                    ' loop.mp4 opens.
                    If (((isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Or .PDT.BackgroundFilename = "Live") And .VideoBackground) _
                    Or (.ShowingWeb Or .ShowingDVD)) _
                    AndAlso ((.VideoForm.Filename <> .PDT.BackgroundFilename Or (.VideoForm.AxVideoCapX1.Width <> .VideoForm.Width Or .VideoForm.AxVideoCapX1.Height <> .VideoForm.Height)) _
                    And (FileExists(.PDT.BackgroundFilename) Or .PDT.BackgroundFilename = "Live") And .PDT.UseBackgroundImage) Then
                        .Busy = True
                        .CurrentTaskColor = Color.Black
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Clear all"
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            ' The DVD window is hidden before backgrounds start, so it cannot cover the new video.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    If .ShowingDVD Then
                        SetDVDPlayWindowVisibility(False)
                    End If
                    ' A video or live background fills the form, loops, and is reopened only when
                    ' its name changed. A template without one drops VideoBackground, and also
                    ' stops a clip unless its back colour is the transparent colour, which lets a
                    ' clip keep playing behind a transparent template.
                    If (isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Or .PDT.BackgroundFilename = "Live") Then
                        SetVideoControlSizeToVideoForm(MyFeed)
                        .VideoBackground = True
                        .VideoForm.LoopPlayback = True
                        If .VideoForm.Filename <> .PDT.BackgroundFilename Then
                            .VideoForm.OpenVideoFile(.PDT.BackgroundFilename, -1)
                        End If
                        .VideoForm.SetVolume(100)
                        .VideoForm.PlayerPlay()
                        .VideoForm.Opacity = 1
                    Else
                        .VideoBackground = False
                        If ColorTranslator.FromOle(.PDT.BackColor) <> TransparantBackgroundColor Then
                            .VideoClipPlaying = False
                        End If
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            ' A single new background needs no partner to line up with, so synchronizing starts at
            ' two feeds.
            If SyncVideoFeedList.Count > 1 Then
                VideoSyncFeeds(SyncVideoFeedList)
            End If

            ' Every feed, changed or not, runs the fade-to-background transition from black.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .CurrentTaskColor = Color.Black
                    Dim MyTran As New clsTransition
                    MyTran.LoadDefaultForFadeToBackground(.Settings.FeedNumber)
                    MyFeed.Busy = True
                    .CurrentTaskTransition = MyTran
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Clear to background"
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            For Each MyFeed In PassedFeedList
                With MyFeed
                    frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ClearToBackground)
                    ' Web and DVD are shut down only under an opaque or video background. A
                    ' transparent template without video leaves them visible behind it.
                    If .PDT.BackColor <> ColorTranslator.ToOle(TransparantBackgroundColor) Or isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Then
                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If
                        If .ShowingDVD Then

                            Try
                                With frmDVD
                                    If DVDPlayState = "Playing" Then
                                        DVDPause()
                                    End If
                                    MyFeed.ShowingDVD = False
                                    SetDVDPlayWindowVisibility(False)
                                End With
                            Catch
                            End Try
                        End If
                    End If
                    ' With no background and no clip, the player is closed and the video form
                    ' hidden, except that the form stays visible while a web page is on it.
                    If Not .VideoBackground AndAlso Not .VideoClipPlaying Then
                        .VideoForm.Filename = ""
                        Try
                            .VideoForm.PlayerStop()
                            .VideoForm.PlayerClose()
                        Catch
                        End Try
                        If Not .ShowingWeb Then
                            .VideoForm.Opacity = 0
                        End If
                    End If
                End With
            Next
            If MyCueController IsNot Nothing Then
                If PreviewEverythingMode = False And WirelessPresenterMode = False And (MyCueController.AutorunController.Running = False Or MyCueController.ShowingInPrimaryMonitor = False) Then
                    Try
                        SetActiveWindow(SavedActiveWindowHandle)
                    Catch
                    End Try
                ElseIf WirelessPresenterMode Then
                    frmMain.WirelessPresenterForm.Focus()
                End If
            End If
        End If

        GC.Collect()

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub


    ''' <summary>
    ''' Fades the listed feeds with the fade-to-black transition into the feed's "Clear to
    ''' transparant" task. Unlike ClearAll, it sends no network command, does not add Feed0 and
    ''' leaves video, web and DVD state as it is.
    ''' </summary>
    Friend Sub ClearToTransparant(ByVal PassedFeedList As List(Of clsProjector))
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        Dim SavedActiveWindowHandle As IntPtr = GetActiveWindowHandle()

        If ValidateFeedList(PassedFeedList) Then
            WaitForFeedsBusy(PassedFeedList)

            ' Mini views go black, since nothing is drawn to them for a transparent clear.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .picMiniView.BackColor = Color.Black
                    .picMiniView.BackgroundImage = Nothing
                    .CurrentTaskColor = Color.Black
                    Dim MyTran As New clsTransition
                    MyTran.LoadDefaultForFadeToBlack(.Settings.FeedNumber)
                    .CurrentTaskTransition = MyTran
                    .Busy = True
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Clear to transparant"
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If MyCueController IsNot Nothing Then
                If PreviewEverythingMode = False And WirelessPresenterMode = False And (MyCueController.AutorunController.Running = False Or MyCueController.ShowingInPrimaryMonitor = False) Then
                    Try
                        SetActiveWindow(SavedActiveWindowHandle)
                    Catch
                    End Try
                ElseIf WirelessPresenterMode Then
                    frmMain.WirelessPresenterForm.Focus()
                End If
            End If
        End If

        GC.Collect()

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub


    ''' <summary>
    ''' Puts text on the listed feeds in stages, waiting for every feed between stages. The stages
    ''' are: forward to receivers; apply per-feed templates and overrides; clear feeds whose
    ''' background must change; remove web or DVD; transition out; draw the text; start background
    ''' videos and synchronize them; transition in; reset overrides. Transitions is indexed by
    ''' FeedNumber - 1, and Feed 0 uses its own transition, or the primary-monitor feed's in
    ''' preview-everything mode. Everything after EndOfStages runs whether the stages finish or a
    ''' later cancel skips them.
    ''' </summary>
    Friend Sub ShowText(ByVal PassedText As String, ByVal Transitions As List(Of clsTransition), ByVal PassedFeedList As List(Of clsProjector), Optional ByVal PassedTitle As String = "", Optional ByVal PassedAuthor As String = "", Optional ByVal PassedCopyright As String = "", Optional ByVal PassedKey As String = "", Optional ByVal PassedHymnalNumber As String = "", Optional ByVal PassedUpNextTitle As String = "", Optional ByVal PassedUpNextLine As String = "", Optional ByVal PassedPDTs As List(Of String) = Nothing, Optional ByVal PassedChords As String = "")
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        GC.Collect()

        ' One entry per feed, by position in PassedFeedList. "Cleared" marks feeds already blacked
        ' out in the clear stage, so the transition-out stage skips them.
        Dim SyncVideoFeedList As New List(Of String)
        ' Taken before Feed0 may be added below. When the caller's list already held Feed0, focus
        ' is not restored at the end.
        Dim Feed0IsInList As Boolean = PassedFeedList.Contains(frmMain.Feed0)
        Dim LastFilename As String = ""
        Dim SavedActiveWindowHandle As IntPtr
        Dim CurrentPDTList As List(Of clsPDT)
        Dim NewPDTList As List(Of clsPDT)
        Dim NewPDT As clsPDT         'The PDT in the list
        Dim MyTempTransition As clsTransition

        SavedActiveWindowHandle = GetActiveWindowHandle()

        If ValidateFeedList(PassedFeedList) Then
            ' Feed0 stays locked until EndOfStages or the first cancel check unlocks it.
            frmMain.Feed0.Locked = True

            WaitForFeedsBusy(PassedFeedList)

            ' A pending cancel is consumed here and at each later stage. The flag is reset and the
            ' remaining stages are skipped for this call, while Feed0, the timer, the cursor and
            ' any swapped templates are still put back.
            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                frmMain.Feed0.Locked = False
                If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
                Exit Sub
            End If

            ' Each receiver gets the text, its own template name in symbolic form, the override
            ' flags, the announcement region and style, the song details and a clone of its
            ' transition.
            If Not NetworkSlaveMode Then
                For Each MyFeed In PassedFeedList
                    With MyFeed
                        If .Settings.NetworkRemoteMasterEnable Then
                            Dim MyCommand As New clsNetworkRemoteCommand
                            MyCommand.CommandText = PassedText
                            MyCommand.CommandType = "Show text"

                            If PassedPDTs Is Nothing Then
                                LastFilename = .PDT.Filename
                            Else
                                ' PassedPDTs is indexed by FeedNumber - 1, so entry 0 belongs to
                                ' feed number 1.
                                LastFilename = PassedPDTs(.Settings.FeedNumber - 1)
                            End If

                            AllSpecialFoldersToSymbols(LastFilename)

                            MyCommand.CommandFilename = LastFilename
                            MyCommand.UseAnnouncementOverrides = UseAnnouncementOverrides
                            MyCommand.UseBibleOverrides = UseBibleOverrides
                            MyCommand.UseLogoOverrides = UseLogoOverrides
                            MyCommand.RegionOverride = Nothing
                            If UseAnnouncementOverrides Then
                                MyCommand.RegionOverride = RegionFromDescription(AnnouncementDisplayRegionForProjection)
                                MyCommand.OverrideTitleAuthorFrameStyle = AnnouncementTextBoxStyleForProjection
                            End If
                            MyCommand.Title = PassedTitle
                            MyCommand.Author = PassedAuthor
                            MyCommand.Copyright = PassedCopyright
                            MyCommand.Key = PassedKey
                            MyCommand.HymnalNumber = PassedHymnalNumber
                            MyCommand.UpNextTitle = PassedUpNextTitle
                            MyCommand.UpNextLine = PassedUpNextLine
                            ' The transition is chosen as in the later stages, by FeedNumber - 1,
                            ' with Feed 0 handled the same way as there.
                            If .Settings.FeedNumber = 0 Then
                                If PreviewEverythingMode Then
                                    MyCommand.Transition = Transitions(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1).Clone()
                                Else
                                    MyCommand.Transition = Feed0Transition().Clone()
                                End If
                            Else
                                MyCommand.Transition = Transitions(.Settings.FeedNumber - 1).Clone()
                            End If
                            .MyNetworkRemoteController.SendRemoteCommand(MyCommand)
                        End If
                    End With
                Next
            End If

            ' In preview-everything mode the primary-monitor feed is hidden and Feed0 shows the
            ' text instead. DoEvents lets the visibility change paint before drawing starts.
            If PreviewEverythingMode And Not (PassedFeedList.Contains(frmMain.Feed0)) Then
                SetFeedVisibility(False, GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
                PassedFeedList.Add(frmMain.Feed0)
                SetFeedVisibility(True, frmMain.Feed0)
                Try
                    Application.DoEvents()
                Catch
                End Try
            End If

            ' All tabs show Busy until the status is set after EndOfStages.
            For Each MyFeed In PassedFeedList
                frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.Busy)
            Next

            frmMain.Cursor = Cursors.WaitCursor
            Dim MyPresenterOpacity As Double
            ' The presenter form's opacity is saved and restored after EndOfStages. It is hidden
            ' meanwhile if it is shown on the primary monitor.
            If WirelessPresenterMode Then
                MyPresenterOpacity = frmMain.WirelessPresenterForm.Opacity
                MyPresenterOpacity = frmMain.WirelessPresenterForm.Opacity
                If My.Settings.WirelessPresenterShowInPrimaryMon Then
                    frmMain.WirelessPresenterForm.Opacity = 0
                End If
            End If
            ' The autorun overlay is made invisible while drawing. After EndOfStages it is set to
            ' 0.01, not back to its earlier value.
            If MyCueController IsNot Nothing AndAlso MyCueController.AutorunController.Running AndAlso MyCueController.ShowingInPrimaryMonitor Then
                frmMain.frmAutorunOverlay.Opacity = 0
            End If

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            CurrentPDTList = New List(Of clsPDT)
            NewPDTList = New List(Of clsPDT)
            ' With PassedPDTs, each feed gets a freshly loaded template for this call only. Feed 0
            ' loads Feed0PDTFilename; others load PassedPDTs(FeedNumber - 1). CurrentPDTList holds
            ' the loaded ones and NewPDTList holds the feeds' own templates; both follow
            ' PassedFeedList order, so the restore after EndOfStages can match by index.
            If Not PassedPDTs Is Nothing Then
                For Each MyFeed In PassedFeedList
                    NewPDT = New clsPDT
                    If MyFeed.Settings.FeedNumber = 0 Then
                        NewPDT.LoadFromPrj(Feed0PDTFilename, 0, False, MyFeed.Settings.DefaultRegion)
                    Else
                        NewPDT.LoadFromPrj(PassedPDTs(MyFeed.Settings.FeedNumber - 1), 0, False, MyFeed.Settings.DefaultRegion)
                    End If
                    CurrentPDTList.Add(NewPDT)
                Next

                ' The feed's own template object is kept by reference; the clsPDT made first is
                ' discarded.
                For Each MyFeed In PassedFeedList
                    NewPDT = New clsPDT
                    NewPDT = MyFeed.PDT
                    NewPDTList.Add(NewPDT)
                Next

                ' From here on, every .PDT read in this routine sees the loaded template.
                For Each MyFeed In PassedFeedList
                    MyFeed.PDT = CurrentPDTList(PassedFeedList.IndexOf(MyFeed))
                Next

            End If

            Dim MyLyricText() As String = New String() {"", ""}

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' A line holding only "*" splits main text from alternate-language text, at the first
            ' such line only. Example: "Amazing" & vbCrLf & "*" & vbCrLf & "Asombrosa" gives
            ' element 0 "Amazing" and element 1 "Asombrosa". Without the marker, both elements
            ' hold the whole text.
            If InStr(PassedText, vbCrLf & "*" & vbCrLf) > 0 Then
                MyLyricText = Split(PassedText, vbCrLf & "*" & vbCrLf, 2)
            Else
                MyLyricText(0) = PassedText
                MyLyricText(1) = PassedText
            End If

            For Each MyFeed In PassedFeedList
                With MyFeed
                    ' The overrides are set on the feed itself and stay active through drawing.
                    ' They are cleared in the last stage.
                    If UseBibleOverrides Then
                        .OverrideLineSpacing = My.Settings.BibleLineSpacing
                        .UseOverRideLineSpacing = True
                        .OverrideHorizCent = "Left"
                        .UseOverrideHorizCent = True
                        .UseOverrideBibleMasterFontSizeAdjust = True
                        .UseOverrideCenterFirstLine = My.Settings.BibleCenterReferenceLine
                    End If

                    ' The frame back colour and frame colour come from the template now in .PDT,
                    ' which is the swapped one when PassedPDTs was given.
                    If UseAnnouncementOverrides Then
                        .UseOverrideTATransparantBackground = True
                        .OverrideTATransparantBackground = Not (AnnouncementTextBoxStyleForProjection = "None")
                        .UseOverrideTitleAuthorBackColor = True
                        .UseOverrideTitleAuthorFrameStyle = True
                        .OverrideTitleAuthorBackColor = .PDT.TitleBackColor
                        .OverrideTitleAuthorFrameColor = .PDT.TitleAuthorFrameColor
                        .UseOverrideTitleAuthorFrameColor = True
                        .OverrideRegion = RegionFromDescription(AnnouncementDisplayRegionForProjection)
                        .UseOverrideRegion = True
                        .OverrideTitleAuthorFrameStyle = AnnouncementTextBoxStyleForProjection
                        .OverrideFontSizeAdjust = My.Settings.AnnouncementMasterFontSizeAdjust
                        .UseOverrideFontSizeAdjust = True
                    End If

                    ' Runs after the announcement block, so logo values overwrite the announcement
                    ' ones if both flags are set.
                    If UseLogoOverrides Then
                        .OverrideRegion = Logo.DisplayRegion
                        .OverrideTitleAuthorBackColor = Logo.ComplexBoxColor
                        .OverrideTitleAuthorFrameColor = Logo.ComplexShadowColor
                        .OverrideTitleAuthorFrameStyle = Logo.ComplexBoxstyle
                        .OverrideTATransparantBackground = Not (Logo.ComplexBoxstyle = "None")
                        .UseOverrideTATransparantBackground = True
                        .UseOverrideTitleAuthorBackColor = True
                        .UseOverrideTitleAuthorFrameColor = True
                        .UseOverrideTitleAuthorFrameStyle = True
                        .UseOverrideRegion = True
                        .OverrideFontSizeAdjust = Logo.FontSizeAdjust
                        .UseOverrideFontSizeAdjust = True
                    End If
                End With
            Next

            ' Feeds whose new template video file (not Live) is not loaded yet. They are
            ' synchronized only when there are at least two of them.
            Dim NewPDTSyncVideoFeedList As List(Of clsProjector) = New List(Of clsProjector)
            For Each MyFeed In PassedFeedList
                With MyFeed
                    SyncVideoFeedList.Add("")
                    If (isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) And .PDT.BackgroundFilename <> .VideoForm.Filename) AndAlso .PDT.BackgroundFilename <> "Live" Then
                        NewPDTSyncVideoFeedList.Add(MyFeed)
                    End If

                    ' A feed is blacked out first when it shows a video or live background that
                    ' changes, needs a new video background, shows web or DVD under an opaque
                    ' template or a background image, or uses Live. The change test is a different
                    ' file name, web or DVD on screen, or a control still letterboxed by
                    ' VideoPlay. Example: a feed showing a clip whose template has an opaque
                    ' colour fades to black and stops counting as a playing clip.
                    If (((isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Or .PDT.BackgroundFilename = "Live") And .VideoBackground) _
                    Or (isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) And Not .VideoBackground) _
                    Or ((.ShowingWeb Or .ShowingDVD) And Not (.PDT.BackColor = ColorTranslator.ToOle(TransparantBackgroundColor))) _
                    Or ((.ShowingWeb Or .ShowingDVD) And .PDT.BackgroundFilename <> "" And .PDT.UseBackgroundImage) _
                    Or .PDT.BackgroundFilename = "Live") _
                    AndAlso (.VideoForm.Filename <> .PDT.BackgroundFilename _
                    Or .ShowingWeb Or .ShowingDVD Or .VideoForm.AxVideoCapX1.Height <> .VideoForm.Height Or .VideoForm.AxVideoCapX1.Width <> .VideoForm.Width) Then
                        .Busy = True
                        .CurrentTaskTransition = New clsTransition
                        .CurrentTaskTransition.LoadDefaultForFadeToBackground(.Settings.FeedNumber)
                        .CurrentTaskColor = Color.Black
                        .CurrentTaskTitle = ""
                        .CurrentTaskType = "Clear all"
                        ' Marks the feed by position, so the transition-out stage does not fade it
                        ' a second time.
                        SyncVideoFeedList(PassedFeedList.IndexOf(MyFeed)) = "Cleared"
                        .VideoClipPlaying = False
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' Web and DVD are removed only under an opaque or video background. A transparent
            ' template lets them stay behind the text.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    If .PDT.BackColor <> ColorTranslator.ToOle(TransparantBackgroundColor) Or isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Then
                        If .ShowingDVD Then
                            If DVDPlayState = "Playing" Then
                                DVDPause()
                            End If
                            SetDVDPlayWindowVisibility(False)
                            .ShowingDVD = False
                        End If
                        If .ShowingWeb Then
                            .ShowingWeb = False
                            .VideoForm.WebBrowser1.Stop()
                            .VideoForm.WebBrowserToBlank()
                            .VideoForm.WebBrowser1.Visible = False
                        End If
                    End If

                    ' With no video background and no clip playing, Filename is blanked. The next
                    ' background or VideoPlay then sees a mismatch and reopens its file.
                    If Not isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) And .PDT.BackgroundFilename <> "Live" Then
                        If Not .VideoClipPlaying Then
                            .VideoForm.Filename = ""
                        End If
                    End If

                    ' The capture control is reset to fill the form on every feed, which undoes
                    ' any letterboxing left by VideoPlay.
                    SetVideoControlSizeToVideoForm(MyFeed)

                End With
            Next

            ' Transition-out stage. Numbered feeds clone Transitions(FeedNumber - 1); for example,
            ' feed 2 uses Transitions(1).
            For Each MyFeed In PassedFeedList
                With MyFeed
                    If .Settings.FeedNumber = 0 Then
                        If PreviewEverythingMode Then
                            MyTempTransition = Transitions(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1)
                        Else
                            MyTempTransition = Feed0Transition()
                        End If
                    Else
                        MyTempTransition = Transitions(MyFeed.Settings.FeedNumber - 1).Clone()
                    End If
                    .CurrentTaskTransition = MyTempTransition
                    ' No transition out runs for feeds cleared above, or when the out type is
                    ' "None" or "FadeSimultaneous".
                    If SyncVideoFeedList(PassedFeedList.IndexOf(MyFeed)) <> "Cleared" AndAlso MyTempTransition.OutTransitionType <> "None" And MyTempTransition.OutTransitionType <> "FadeSimultaneous" Then
                        .Busy = True
                        .CurrentTaskExtra1 = "Transitioning out"
                        .CurrentTaskTitle = ""
                        ' TransitionOutTo picks the target: the template background, black, or the
                        ' OLE colour stored in TransitionOutToColor.
                        Select Case MyTempTransition.TransitionOutTo
                            Case "Background"
                                .CurrentTaskType = "Clear to background"
                            Case "Black"
                                .CurrentTaskColor = Color.Black
                                .CurrentTaskType = "Clear all"
                            Case "Color"
                                .CurrentTaskColor = ColorTranslator.FromOle(MyTempTransition.TransitionOutToColor)
                                .CurrentTaskType = "Clear all"
                        End Select
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' Drawing stage. Each feed sizes its mini view, composes its title and lines, and runs
            ' "Display text".
            For Each MyFeed In PassedFeedList
                With MyFeed
                    Try
                        .ResizebmpMiniView(.picMiniView.Width, .picMiniView.Height)
                    Catch
                    End Try

                    ' The hymnal number goes in front and the key at the end, each only when the
                    ' feed's setting is on and the value is not empty. Example: "123", "Title",
                    ' "G" gives "123 Title G".
                    Dim MyTitle As String = PassedTitle
                    If .Settings.ShowSongHymnalNumber AndAlso PassedHymnalNumber <> "" Then
                        MyTitle = PassedHymnalNumber & " " & MyTitle
                    End If

                    If .Settings.ShowKey AndAlso PassedKey <> "" Then
                        MyTitle = MyTitle & " " & PassedKey
                    End If

                    .CurrentTaskTitle = MyTitle

                    .CurrentTaskAuthor = PassedAuthor
                    .CurrentTaskCopyright = PassedCopyright
                    If .Settings.FeedNumber = 0 Then
                        If PreviewEverythingMode Then
                            .CurrentTaskTransition = Transitions(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1)
                        Else
                            .CurrentTaskTransition = Feed0Transition()
                        End If
                    Else
                        .CurrentTaskTransition = Transitions(MyFeed.Settings.FeedNumber - 1)
                    End If

                    ' Feeds set to the alternate language get the part after the "*" marker, or
                    ' the whole text when there is no marker.
                    If .Settings.AltLanguage Then
                        .CurrentTaskText = MyLyricText(1)
                    Else
                        .CurrentTaskText = MyLyricText(0)
                    End If

                    .CurrentTaskChords = PassedChords

                    .CurrentTaskExtra1 = ""

                    ' Example with title "Psalm" and first line "Come": both settings give "Next:
                    ' Psalm: Come"; title only gives "Next: Psalm"; first line only gives "Next:
                    ' Come". An empty title with the title setting on falls back to the first
                    ' line, if that setting is on.
                    If .Settings.ShowNextPieceTitle Then
                        If PassedUpNextTitle <> "" Then
                            .CurrentTaskExtra1 &= "Next: " & PassedUpNextTitle
                            If .Settings.ShowNextPieceFirstLine Then .CurrentTaskExtra1 &= ": " & PassedUpNextLine
                        ElseIf .Settings.ShowNextPieceFirstLine AndAlso PassedUpNextLine <> "" Then
                            .CurrentTaskExtra1 &= "Next: " & PassedUpNextLine
                        End If
                    ElseIf .Settings.ShowNextPieceFirstLine AndAlso PassedUpNextLine <> "" Then
                        .CurrentTaskExtra1 &= "Next: " & PassedUpNextLine
                    End If

                    .Busy = True
                    .CurrentTaskType = "Display text"
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' Mini views take a clone of the bitmap each feed drew during "Display text".
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .picMiniView.BackgroundImage = .bmpMiniView.Clone
                End With
            Next

            ' Background videos start after the text is drawn and before the transition in. Live
            ' backgrounds are opened but never get PlayerPlay.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    .VideoBackground = False
                    If isVideoExtention(ExtentionOnly(.PDT.BackgroundFilename)) Or (.PDT.BackgroundFilename = "Live" And .PDT.UseBackgroundImage) Then
                        .VideoBackground = True
                        .VideoForm.LoopPlayback = True
                        If .VideoForm.Filename <> .PDT.BackgroundFilename Then
                            .VideoForm.OpenVideoFile(.PDT.BackgroundFilename, -1)
                        End If
                        .VideoForm.SetVolume(100)
                        ' A live source plays without PlayerPlay, so only files get it.
                        If (.PDT.BackgroundFilename <> "Live") Then
                            .VideoForm.PlayerPlay()
                        End If
                        .VideoForm.Opacity = 1
                    End If
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' At least two feeds must have just loaded a background file before they are lined up.
            If NewPDTSyncVideoFeedList.Count > 1 Then
                VideoSyncFeeds(NewPDTSyncVideoFeedList)
            End If

            ' Transition in. It is chosen as in the earlier stages, but numbered feeds use the
            ' shared Transitions entry here, not a clone.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    If .Settings.FeedNumber = 0 Then
                        If PreviewEverythingMode Then
                            MyTempTransition = Transitions(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1)
                        Else
                            MyTempTransition = Feed0Transition()
                        End If
                    Else
                        MyTempTransition = Transitions(MyFeed.Settings.FeedNumber - 1)
                    End If
                    MyFeed.Busy = True
                    .CurrentTaskTransition = MyTempTransition
                    .CurrentTaskTitle = ""
                    .CurrentTaskType = "Transition In"
                End With
            Next

            WaitForFeedsBusy(PassedFeedList)

            If CancelCurrentOperation Then
                CancelCurrentOperation = False
                GoTo EndOfStages
            End If

            ' Final stage. The feed's override flags are switched off so the next draw uses plain
            ' template settings. A cancel earlier in the routine skips this stage.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    MyFeed.Cleared = False

                    .UseOverrideBibleMasterFontSizeAdjust = False
                    .UseOverrideCenterFirstLine = False
                    .UseOverrideHorizCent = False
                    .UseOverRideLineSpacing = False
                    .UseOverrideRegion = False
                    .UseOverrideTitleAuthorBackColor = False
                    .UseOverrideTitleAuthorFrameColor = False
                    .UseOverrideTitleAuthorFrameStyle = False
                    .UseOverrideTATransparantBackground = False
                    .UseOverrideFontSizeAdjust = False
                    ' With no video background under an opaque template, the player is
                    ' disconnected, closed and hidden, and Filename is blanked so the next
                    ' background reopens it.
                    If Not .VideoBackground AndAlso ColorTranslator.FromOle(MyFeed.PDT.BackColor) <> TransparantBackgroundColor Then
                        Try
                            Try
                                .VideoForm.AxVideoCapX1.Connected = False
                                .VideoForm.AxVideoCapX1.Preview = False
                            Catch
                            End Try
                            .VideoForm.PlayerStop()
                            .VideoForm.AxVideoCapX1.PlayerClose()
                        Catch
                        End Try
                        .VideoForm.Opacity = 0
                        .VideoBackground = False
                        .VideoClipPlaying = False
                        .VideoForm.Filename = ""
                    End If
                End With
            Next

' Reached after the last stage or by a cancel after the first check. Everything below puts shared
' state back.
EndOfStages:
            ' NewPDTList is still Nothing when the cancel came before the templates were swapped;
            ' then nothing needs restoring.
            If Not PassedPDTs Is Nothing AndAlso NewPDTList IsNot Nothing Then
                For Each MyFeed In PassedFeedList
                    MyFeed.PDT = NewPDTList(PassedFeedList.IndexOf(MyFeed))
                Next
            End If

            ' The tab status is chosen in this order: announcement, Bible, logo, plain text.
            For Each MyFeed In PassedFeedList
                With MyFeed
                    If UseAnnouncementOverrides Then
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowAnnouncement)
                    ElseIf UseBibleOverrides Then
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowBible)
                    ElseIf UseLogoOverrides Then
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowLogo)
                    Else
                        frmMain.SetFeedTabStatus(MyFeed.FeedName, FeedStatusTypes.ShowText)
                    End If
                End With
            Next


            ' The override flags last for one call only, so a later ShowText without new setup
            ' shows plain text.
            UseBibleOverrides = False
            UseAnnouncementOverrides = False
            UseLogoOverrides = False

            ' MyPresenterOpacity was only filled in wireless presenter mode, and is only used in
            ' that mode.
            If WirelessPresenterMode Then
                frmMain.WirelessPresenterForm.Opacity = MyPresenterOpacity
            End If

            ' Focusing the nearly invisible overlay lets it keep receiving autorun input.
            If MyCueController IsNot Nothing AndAlso MyCueController.AutorunController.Running AndAlso MyCueController.ShowingInPrimaryMonitor Then
                frmMain.frmAutorunOverlay.Opacity = 0.01
                Try
                    frmMain.frmAutorunOverlay.Focus()
                Catch
                End Try
            End If
            frmMain.Cursor = Cursors.Default
            frmMain.Feed0.Locked = False
            ' Focus returns to the saved window unless in preview-everything or wireless presenter
            ' mode, Feed0 was in the caller's list, or autorun is showing on the primary monitor.
            If MyCueController IsNot Nothing Then
                If PreviewEverythingMode = False And WirelessPresenterMode = False And Feed0IsInList = False And (MyCueController.AutorunController.Running = False Or MyCueController.ShowingInPrimaryMonitor = False) Then
                    Try
                        SetActiveWindow(SavedActiveWindowHandle)
                    Catch
                    End Try
                ElseIf WirelessPresenterMode Then
                    frmMain.WirelessPresenterForm.Focus()
                End If
            End If
        End If

        GC.Collect()

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Places the capture control at 0,0 at the full size of the video form, then refits the video.
    ''' Other routines compare the control's size with the form's to detect letterboxing left by
    ''' VideoPlay.
    ''' </summary>
    Private Sub SetVideoControlSizeToVideoForm(ByVal PassedProjector As clsProjector)
        With PassedProjector.VideoForm.AxVideoCapX1
            .Top = 0
            .Left = 0
            .Height = PassedProjector.VideoForm.Height
            .Width = PassedProjector.VideoForm.Width
        End With
        PassedProjector.VideoForm.SetVideoSize()
    End Sub

    ''' <summary>
    ''' Shows or hides one feed. Feed0 is handled directly, optionally cleared first; any other feed
    ''' is always cleared to black and then given a "Set visibility" task. Afterwards the web page
    ''' is blanked unless ClearWeb is False. Hiding also ends the feed's message and marks the tab
    ''' Disabled; showing marks it Normal and brings the message form forward.
    ''' </summary>
    Friend Sub SetFeedVisibility(ByVal PassedVisible As Boolean, ByVal PassedFeed As clsProjector, Optional ByVal ClearFeed0 As Boolean = False, Optional ByVal ClearWeb As Boolean = True)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        Dim TempFeedList As New List(Of clsProjector)
        TempFeedList.Add(PassedFeed)
        WaitForFeedsBusy(TempFeedList)

        ' Feed0 lives inside the main form, so its windows are toggled here without a feed task.
        If PassedFeed Is frmMain.Feed0 Then
            If ClearFeed0 Then
                PassedFeed.Busy = True
                PassedFeed.CurrentTaskColor = Color.Black
                PassedFeed.CurrentTaskTitle = ""
                PassedFeed.CurrentTaskType = "Clear all"
                WaitForFeedsBusy(TempFeedList)
            End If
            ' The video form is toggled first, and the text window is raised over it afterwards.
            PassedFeed.VideoForm.Visible = PassedVisible
            PassedFeed.SetVisible(PassedVisible)
            Try
                If PassedVisible Then PassedFeed.VideoForm.BringToFront()
            Catch
            End Try
            ' The text window goes back over the display window, which X draws solid at opacity 0.
            PassedFeed.BringToFront()

            If PassedFeed.ShowingClock And PassedVisible Then
                ShowClock(TempFeedList, frmMain.CurrentFeedClockTime)
            End If
        Else
            ' Another feed is cleared to black first, so its screen goes dark before it is hidden
            ' or shown.
            PassedFeed.Busy = True
            PassedFeed.CurrentTaskColor = Color.Black
            PassedFeed.CurrentTaskTitle = ""
            PassedFeed.CurrentTaskType = "Clear all"
            WaitForFeedsBusy(TempFeedList)
            PassedFeed.VideoForm.Visible = PassedVisible
            ' The visibility goes to the feed as the text "True" or "False" from Boolean.ToString.
            PassedFeed.CurrentTaskText = PassedVisible.ToString()
            PassedFeed.CurrentTaskTitle = ""
            PassedFeed.CurrentTaskType = "Set visibility"
            WaitForFeedsBusy(TempFeedList)

            If PassedFeed.ShowingClock And PassedVisible Then
                ShowClock(TempFeedList, frmMain.CurrentFeedClockTime)
            End If
        End If

        ' Blanking the browser stops a hidden page from continuing to play sound or load content.
        If ClearWeb Then
            PassedFeed.VideoForm.WebBrowser1.Stop()
            PassedFeed.VideoForm.WebBrowserToBlank()
        End If
        ' Errors here, for example from a feed without a message form, are ignored, so the timer
        ' is still restored.
        Try
            If Not PassedVisible Then
                frmMain.SetFeedTabStatus(PassedFeed.FeedName, FeedStatusTypes.Disabled)
                PassedFeed.Busy = True
                PassedFeed.CurrentTaskTitle = ""
                PassedFeed.CurrentTaskType = "End message"
                WaitForFeedsBusy(TempFeedList)
            Else
                frmMain.SetFeedTabStatus(PassedFeed.FeedName, FeedStatusTypes.Normal)
                PassedFeed.frmMessage.BringToFront()
            End If
        Catch
        End Try

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Sets the top-most flag of one feed's display. Feed0 sets it on its still form directly;
    ''' other feeds get a "Set TopMost" task holding "True" or "False".
    ''' </summary>
    Friend Sub SetFeedTopMost(ByVal PassedValue As Boolean, ByVal PassedFeed As clsProjector)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        Dim TempFeedList As New List(Of clsProjector)
        TempFeedList.Add(PassedFeed)
        WaitForFeedsBusy(TempFeedList)
        If PassedFeed Is frmMain.Feed0 Then
            PassedFeed.frmStill.TopMost = PassedValue
        Else
            ' Busy is not raised for this task, so the wait that follows may return before the
            ' feed handles it.
            PassedFeed.CurrentTaskText = PassedValue.ToString()
            PassedFeed.CurrentTaskTitle = ""
            PassedFeed.CurrentTaskType = "Set TopMost"
            WaitForFeedsBusy(TempFeedList)
        End If

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Saves what one feed displays to PassedFilename. With a video background, it then composites
    ''' the current video frame under that image and saves the result over the same file.
    ''' </summary>
    Friend Sub DisplayImageToFile(ByVal PassedFeed As clsProjector, ByVal PassedFilename As String)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        Dim TempFeedList As New List(Of clsProjector)
        TempFeedList.Add(PassedFeed)
        WaitForFeedsBusy(TempFeedList)
        ' Feed0 renders itself directly. Other feeds render through a "DisplayImageToFile" task,
        ' with the file name in CurrentTaskText.
        If PassedFeed Is frmMain.Feed0 Then
            PassedFeed.DisplayImageToFile(PassedFilename)
        Else
            PassedFeed.CurrentTaskText = PassedFilename
            PassedFeed.CurrentTaskTitle = ""
            PassedFeed.CurrentTaskType = "DisplayImageToFile"
            WaitForFeedsBusy(TempFeedList)
        End If

        ' Compositing: the saved display is loaded as an overlay, and its transparent-colour
        ' pixels are made transparent. The file is then overwritten with a video frame, which is
        ' drawn scaled to the overlay size with the overlay on top, and the result is saved again.
        ' The overlay must be loaded before the frame overwrites the file. Any error leaves the
        ' display image as it was written.
        If PassedFeed.VideoBackground Then
            Try
                Dim MyCurrentVideoFile As String
                Dim MyCurrentVideoFrame As Integer
                Dim MyGraphics As Graphics
                MyCurrentVideoFile = PassedFeed.VideoForm.Filename
                ' Pixels in TransparantBackgroundColor become transparent, so the video frame
                ' shows through them.
                Using OverlayImage As Bitmap = LoadImageFromFile(PassedFilename)
                    OverlayImage.MakeTransparent(TransparantBackgroundColor)

                    ' For live input, the feed is first cleared to black through FeedControllerAux
                    ' with in speed 50, and the frame position stays 0. For a file, the current
                    ' player position is read.
                    If PassedFeed.VideoForm.Filename = "Live" Then
                        FeedControllerAux.ClearAll(Color.Black, TempFeedList, False, 50)
                        WaitForFeedsBusy(TempFeedList)
                    Else
                        MyCurrentVideoFrame = PassedFeed.VideoForm.AxVideoCapX1.PlayerGetPos()
                    End If

                    WaitForFeedsBusy(TempFeedList)

                    ' The frame is written into PassedFilename, replacing the display image that
                    ' is already held in OverlayImage.
                    CreateVideoPictureFileForPreview(MyCurrentVideoFile, PassedFeed.Settings.LiveVideoDeviceIndex, PassedFilename, , MyCurrentVideoFrame)

                    ' A 32-bit ARGB canvas at overlay size, so the frame can be scaled to match it
                    ' before the overlay is drawn over it.
                    Using NewImage As New Bitmap(OverlayImage.Width, OverlayImage.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)
                        MyGraphics = Graphics.FromImage(NewImage)
                        Using MyGraphics
                            Using FrameImage As Bitmap = LoadImageFromFile(PassedFilename)
                                MyGraphics.DrawImage(FrameImage, 0, 0, OverlayImage.Width, OverlayImage.Height)
                            End Using
                            MyGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                            MyGraphics.DrawImage(OverlayImage, 0, 0, OverlayImage.Width, OverlayImage.Height)
                            MyGraphics.Dispose()
                        End Using
                        NewImage.Save(PassedFilename)
                        OverlayImage.Dispose()
                        NewImage.Dispose()
                    End Using
                End Using
            Catch
            End Try
        End If

        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Queues "Reactivate still form" for a feed that is visible and enabled, and reshows its clock
    ''' afterwards. All errors are ignored.
    ''' </summary>
    Friend Sub ReactivateFeedStillForm(ByVal PassedFeed As clsProjector)
        Try
            If PassedFeed.Visible AndAlso PassedFeed.Settings.FeedEnabled Then
                Dim TempFeedList As New List(Of clsProjector)
                TempFeedList.Add(PassedFeed)
                WaitForFeedsBusy(TempFeedList)
                PassedFeed.Busy = True
                PassedFeed.CurrentTaskTitle = ""
                PassedFeed.CurrentTaskType = "Reactivate still form"
                WaitForFeedsBusy(TempFeedList)

                ' The clock is shown again with the main form's current clock text.
                If PassedFeed.ShowingClock AndAlso PassedFeed.Visible Then
                    ShowClock(TempFeedList, frmMain.CurrentFeedClockTime)
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The wait every stage relies on. It polls every listed feed's Busy, and always Feed0's too,
    ''' about every 10 ms, pumping messages before and after each check. Nothing means Feed0 plus
    ''' whichever of Feed1 to feed5 exist.
    ''' </summary>
    Friend Sub WaitForFeedsBusy(Optional ByVal PassedFeedList As List(Of clsProjector) = Nothing, Optional ByVal NoDoevents As Boolean = False)
        ' Feed0 comes first, then each later feed only if it is not Nothing.
        If PassedFeedList Is Nothing Then
            PassedFeedList = New List(Of clsProjector)
            PassedFeedList.Add(frmMain.Feed0)
            If Not frmMain.Feed1 Is Nothing Then PassedFeedList.Add(frmMain.Feed1)
            If Not frmMain.Feed2 Is Nothing Then PassedFeedList.Add(frmMain.Feed2)
            If Not frmMain.Feed3 Is Nothing Then PassedFeedList.Add(frmMain.Feed3)
            If Not frmMain.feed4 Is Nothing Then PassedFeedList.Add(frmMain.feed4)
            If Not frmMain.feed5 Is Nothing Then PassedFeedList.Add(frmMain.feed5)
        End If

        Dim Counter As Integer
        Dim Wait As Boolean = True

        Do While Wait
            Counter += 1
            Try
                Application.DoEvents()
            Catch
            End Try

            Thread.Sleep(10)
            Wait = False

            ' One busy feed keeps the whole list waiting.
            For Each MyFeed In PassedFeedList
                If MyFeed.Busy Then
                    Wait = True
                End If
            Next

            ' Feed0 is checked even when it is not in the list. This makes the routines that hold
            ' Feed0.Busy block every other wait.
            Try
                If frmMain.Feed0.Busy Then Wait = True
            Catch
            End Try

            Try
                Application.DoEvents()
            Catch
            End Try

            ' After 500 passes, at least about 5 seconds of sleep, every listed feed is forced to
            ' Busy False and Locked False, and Feed0 to Busy False. The caller then carries on as
            ' if the feeds were idle.
            If Counter >= 500 Then
                For Each MyFeed In PassedFeedList
                    MyFeed.Busy = False
                    MyFeed.Locked = False
                Next

                frmMain.Feed0.Busy = False
                Exit Do
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Polls FeedControllerLocked on the listed feeds about every 10 ms. After 2000 passes, at
    ''' least about 20 seconds of sleep, it clears the flag on them and on Feed0, even when Feed0 is
    ''' not listed.
    ''' </summary>
    Friend Sub WaitForFeedControllerLockout(ByVal PassedFeedList As List(Of clsProjector))
        Dim Counter As Integer
        Dim Wait As Boolean = True

        Do While Wait
            Counter += 1
            Try
                Application.DoEvents()
            Catch
            End Try

            Thread.Sleep(10)
            Wait = False

            For Each MyFeed In PassedFeedList
                If MyFeed.FeedControllerLocked Then
                    Wait = True
                End If
            Next

            Try
                Application.DoEvents()
            Catch
            End Try

            If Counter >= 2000 Then
                For Each MyFeed In PassedFeedList
                    MyFeed.FeedControllerLocked = False
                Next

                frmMain.Feed0.FeedControllerLocked = False
                Exit Do
            End If
        Loop
    End Sub

    'See DoPRJPreview (directly below)
    Friend Sub DoPRJPreview(ByVal ItemType As String, ByVal TemplateFilename As String, ByVal PassedPictureBox As PictureBox, Optional ByVal PassedText As String = "", Optional ByVal UsePassedPictureBoxSize As Boolean = False, Optional ByVal PassedTitle As String = "", Optional ByVal PassedAuthor As String = "", Optional ByVal PassedCopyright As String = "", Optional ByVal PassedAnnouncement As clsAnnouncement = Nothing, Optional ByVal PassedLiveVideoDeviceIndex As Short = 0)
        ' Draws a template preview into PassedPictureBox using Feed0. It first waits for every
        ' feed, then holds Feed0.Busy so other waits stay blocked while the sample is drawn.
        ' Feed0's PDT is replaced with the loaded template and is not put back.
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        WaitForFeedsBusy(frmMain.FeedList)
        frmMain.Feed0.Busy = True
        Dim MyPDT As New clsPDT

        With frmMain.Feed0
            .PDT = MyPDT
            .PDT.LoadFromPrj(TemplateFilename, PassedLiveVideoDeviceIndex)
            ' Without the passed-size option, the mini view copies the size of the active cue
            ' list's first feed. With neither, it keeps its current size.
            If UsePassedPictureBoxSize Then
                .ResizebmpMiniView(PassedPictureBox.Width, PassedPictureBox.Height)
            ElseIf frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds.Count > 0 Then
                .ResizebmpMiniView(frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds(0).picMiniView.Width, frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds(0).picMiniView.Height)
            End If

            ' Empty text and names are replaced by sample values. The sample's line starting with
            ' "#" shows the alternate font.
            Select Case ItemType
                Case "Song"
                    If PassedText = "" Then
                        .CurrentTaskText = "Preview of song" & vbCrLf & "Projector display template:" & vbCrLf & NoPath(TemplateFilename) & vbCrLf & "This is the main Font" & vbCrLf & "#This is the alternate font"
                    Else
                        .CurrentTaskText = PassedText
                    End If
                    If PassedTitle = "" Then
                        .CurrentTaskTitle = "Title"
                    Else
                        .CurrentTaskTitle = PassedTitle
                    End If
                    If PassedAuthor = "" Then
                        .CurrentTaskAuthor = "Author"
                    Else
                        .CurrentTaskAuthor = PassedAuthor
                    End If
                    If PassedCopyright = "" Then
                        .CurrentTaskCopyright = "Copyright"
                    Else
                        .CurrentTaskCopyright = PassedCopyright
                    End If

                Case "Bible"
                    If PassedText = "" Then
                        .CurrentTaskText = "Preview of Bible verse" & vbCrLf & "Projector display template:" & vbCrLf & NoPath(TemplateFilename) & vbCrLf & "This is the main Font" & vbCrLf & "#This is the alternate font"
                    Else
                        .CurrentTaskText = PassedText
                    End If
                    ' For Bible and announcement previews, the title comes from PassedTitle only
                    ' when PassedAuthor is not empty.
                    If PassedAuthor = "" Then
                        .CurrentTaskTitle = ""
                    Else
                        .CurrentTaskTitle = PassedTitle
                    End If
                    .CurrentTaskAuthor = ""
                    .CurrentTaskCopyright = ""

                Case "Announcement"
                    If PassedText = "" Then
                        .CurrentTaskText = "Preview of announcement" & vbCrLf & "Projector display template:" & vbCrLf & NoPath(TemplateFilename) & vbCrLf & "This is the main Font" & vbCrLf & "#This is the alternate font"
                    Else
                        .CurrentTaskText = PassedText
                    End If
                    If PassedAuthor = "" Then
                        .CurrentTaskTitle = ""
                    Else
                        .CurrentTaskTitle = PassedTitle
                    End If
                    .CurrentTaskAuthor = ""
                    .CurrentTaskCopyright = ""
                    ' With an announcement, its own region, colours and style are used. Otherwise
                    ' the projection region and style fields are used, with colours taken from the
                    ' template.
                    .UseOverrideTATransparantBackground = True
                    .OverrideTATransparantBackground = Not (AnnouncementTextBoxStyleForProjection = "None")
                    .UseOverrideRegion = True
                    .UseOverrideTitleAuthorBackColor = True
                    .UseOverrideTitleAuthorFrameColor = True
                    .UseOverrideTitleAuthorFrameStyle = True
                    If Not PassedAnnouncement Is Nothing Then
                        .OverrideRegion = PassedAnnouncement.DisplayRegion
                        .OverrideTitleAuthorBackColor = PassedAnnouncement.TextBoxColor
                        .OverrideTitleAuthorFrameColor = PassedAnnouncement.FrameColor
                        .OverrideTitleAuthorFrameStyle = PassedAnnouncement.TextBoxStyle
                    Else
                        .OverrideRegion = RegionFromDescription(AnnouncementDisplayRegionForProjection)
                        .OverrideTitleAuthorBackColor = .PDT.TitleBackColor
                        .OverrideTitleAuthorFrameColor = MyPDT.TitleAuthorFrameColor
                        .OverrideTitleAuthorFrameStyle = AnnouncementTextBoxStyleForProjection
                    End If
            End Select

            ' After drawing, only the override flags this routine may have set are switched off.
            .DrawText(True, "", PassedPictureBox)
            .UseOverrideRegion = False
            .UseOverrideTitleAuthorBackColor = False
            .UseOverrideTitleAuthorFrameColor = False
            .UseOverrideTitleAuthorFrameStyle = False
            .UseOverrideTATransparantBackground = False
        End With

        ' Releases Feed0, so the waits held up by its Busy flag can end.
        frmMain.Feed0.Busy = False
        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Writes a preview image of a template to the preview file name derived from the template's
    ''' path, with Feed0 drawing sample lyrics at 150x120 by default. Any failure is ignored, and
    ''' Feed0.Busy is released in every case.
    ''' </summary>
    Friend Sub CreatePreviewPicFileForPRJ(ByVal PassedTemplateFilename As String, Optional ByVal PicSizex As Integer = 150, Optional ByVal PicSizeY As Integer = 120)
        Dim ActiveMessageState As Boolean = frmMain.Timer1.Enabled

        If DisableMainTimer Then frmMain.Timer1.Enabled = False
        WaitForFeedsBusy(frmMain.FeedList)
        frmMain.Feed0.Busy = True
        Dim MyPDT As New clsPDT

        ' Symbolic folder names are expanded to a full path before loading, and the preview file
        ' name is derived from that path.
        PassedTemplateFilename = ConvertSymbolToFullDefaultDataPath(PassedTemplateFilename)

        Try
            With frmMain.Feed0
                .PDT = MyPDT
                .PDT.LoadFromPrj(PassedTemplateFilename)
                .ResizebmpMiniView(PicSizex, PicSizeY)
                .CurrentTaskText = "Amazing grace how sweet the sound" & vbCrLf & "That saved a wretch like me" & vbCrLf & "#I once was lost but now am found" & vbCrLf & "#Was blind but now I see"
                .CurrentTaskTitle = "Amazing Grace"
                .CurrentTaskAuthor = "John Newton"
                .CurrentTaskCopyright = "Public domain"
                .DrawText(True, ConvertprjFilenameToprjPreviewFilename(PassedTemplateFilename))
                Application.DoEvents()
            End With
        Catch
        End Try

        frmMain.Feed0.Busy = False
        If DisableMainTimer Then frmMain.Timer1.Enabled = ActiveMessageState
    End Sub

    ''' <summary>
    ''' Loads a template file into PassedPDT while Feed0.Busy is held, so no feed draws during the
    ''' load. A missing file leaves the object unchanged.
    ''' </summary>
    Friend Sub OpenPDT(ByRef PassedPDT As clsPDT, ByVal PassedPDTFilename As String, Optional ByVal NoDoevents As Boolean = False, Optional ByVal PassedLiveVideoDeviceIndex As Short = 0)
        WaitForFeedsBusy(frmMain.FeedList, NoDoevents)
        frmMain.Feed0.Busy = True

        If FileExists(PassedPDTFilename) Then
            PassedPDT.LoadFromPrj(PassedPDTFilename, PassedLiveVideoDeviceIndex)
        End If

        frmMain.Feed0.Busy = False
    End Sub

    ''' <summary>
    ''' Loads a preview image into the picture box while Feed0.Busy is held. If loading fails, the
    ''' error is ignored and the box keeps its previous image.
    ''' </summary>
    Friend Sub LoadPRJPreviewFileIntoPictureBox(ByVal PassedPreviewFile As String, ByVal PassedPictureBox As PictureBox)
        WaitForFeedsBusy(frmMain.FeedList)
        frmMain.Feed0.Busy = True
        Try
            PassedPictureBox.BackgroundImage = LoadImageFromFile(PassedPreviewFile)
            Application.DoEvents()
        Catch
        End Try

        frmMain.Feed0.Busy = False
    End Sub

#End Region

End Class
