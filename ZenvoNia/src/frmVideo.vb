' Shows a live capture device, a video file or a web page in a feed window by driving a VideoCapX
' ActiveX control and a WebBrowser. OpenVideoFile blanks and hides the browser, then either
' connects the capture device or opens a file, and finally sizes the picture to the control. The
' play, stop and close methods record a textual VideoPlayerPlayState. The 50 ms OutPointTimer
' reads that state to enforce a clip's out point, and PlayerEnd rewinds looping files. MyFeed
' names the owning feed: it selects the live video settings and, when it is "Feed 0", lets Escape
' or a click hide the preview.
Option Compare Text

Imports VIDEOCAPXLib

Public Class frmVideo
    Friend Filename As String = "" 'We will either use this to store the Live Video device name or the movie file that we want to play.
    Friend ProjectorWidth As Integer
    Friend ProjectorHeight As Integer
    Friend ErrorNumber As Integer
    Friend ErrorDescription As String
    ''' <summary>
    ''' Read by both OutPointTimer_Tick and AxVideoCapX1_PlayerEnd: when True they seek back to the
    ''' in point instead of stopping.
    ''' </summary>
    Friend LoopPlayback As Boolean = True
    ''' <summary>
    ''' Set to the player length by OpenVideoFile, and to out minus in whenever InPoint is assigned.
    ''' For example, out 9000 and in 2000 give 7000. PlayerEnd rewinds only once the position
    ''' reaches this value.
    ''' </summary>
    Friend ClipLength As Double
    Friend MyFeed As String = ""
    ''' <summary>
    ''' True from WebOpen until WebBrowser1_Navigated fires.
    ''' </summary>
    Friend WebBusy As Boolean = False
    Friend Temp As Integer
    Friend VideoPlayerPlayState As String = "Stopped" 'This will let us know the state of what the player should be doing.
    Private InternalClipInPoint As Double
    ''' <summary>
    ''' Holds the window that was active before a loop seek in PlayerEnd, so it can be reactivated
    ''' afterwards; -1 means nothing to restore.
    ''' </summary>
    Private ActiveWindowHandle As System.IntPtr
    ''' <summary>
    ''' Cleared at the start of the live video probing methods and filled with an exception message
    ''' when they fail; callers check it for "".
    ''' </summary>
    Friend ErrorMessage As String = ""
    Private InternalClipOutPoint As Double

    ''' <summary>
    ''' Only this setter recomputes ClipLength, using whatever out point is already stored, so
    ''' OutPoint must be assigned before InPoint for the length to reflect both.
    ''' </summary>
    Public Property InPoint() As Double
        Set(ByVal value As Double)
            InternalClipInPoint = value
            ClipLength = InternalClipOutPoint - InternalClipInPoint
        End Set
        Get
            InPoint = InternalClipInPoint
        End Get
    End Property

    Public Property OutPoint() As Double
        Set(ByVal value As Double)
            InternalClipOutPoint = value
        End Set
        Get
            OutPoint = InternalClipOutPoint
        End Get
    End Property

    ''' <summary>
    ''' Created enabled, so the out point is checked about twenty times a second from the moment the
    ''' form exists; playback can run up to one tick past the out point.
    ''' </summary>
    Private WithEvents OutPointTimer As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    ''' <summary>
    ''' A playing clip with an out point stops there, or goes back to its in point when it loops.
    ''' </summary>
    Private Sub OutPointTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutPointTimer.Tick
        ' OutPoint > 0 skips the check while no out point is set (OpenVideoFile leaves it at -1).
        ' Example: OutPoint 5000 and position 5010 while "Playing" seeks to InPoint, or to 0 when
        ' InPoint is -1.
        If VideoPlayerPlayState = "Playing" AndAlso OutPoint > 0 AndAlso AxVideoCapX1.PlayerGetPos >= OutPoint Then
            If LoopPlayback Then AxVideoCapX1.PlayerSetPos(Math.Max(InPoint, 0)) Else PlayerStop()
        End If
    End Sub

    Private Sub frmVideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form's size at load is taken as the projector size, and the video control is made
        ' one pixel larger than the form in each direction.
        ProjectorWidth = Me.Width
        ProjectorHeight = Me.Height
        Me.AxVideoCapX1.Width = Me.Width + 1
        Me.AxVideoCapX1.Height = Me.Height + 1
    End Sub

    'You could alternatively just remove the display form from the stream
    'While c1 makes is faster to move from website clip to live or clipas such clips do not continuousely re-download
    'The blank webpage provides a tidy solution and we can add a white screen fro pause behaviour
    Friend Sub WebBrowserToBlank()
        ' Loads Blank.htm from the folder returned by AppPath, replacing whatever page was
        ' showing.
        WebBrowser1.Navigate(New Uri(AppPath() & "Blank.htm"))
    End Sub

    Friend Function OpenVideoFile(ByVal PassedFilename As String, Optional ByVal PassedLiveVideoDeviceIndex As Int16 = -1) As Boolean
        ' Errors from the control do not stop the method; they accumulate in Err and are checked
        ' after SetVideoSize.
        On Error Resume Next
        'If we passed a Live Video device index of -1 we use the active output's default device
        If PassedLiveVideoDeviceIndex = -1 Then PassedLiveVideoDeviceIndex = GetFeedFromFeedName(MyFeed).Settings.LiveVideoDeviceIndex
        If PassedLiveVideoDeviceIndex = -1 Then PassedLiveVideoDeviceIndex = 0

        Filename = PassedFilename 'We either have to specify a "Live" or a valid video file name

        Dim varTemp As Integer
        ' CurrentVolumeLevel treats the result of SetAudioVolume(-1) as the current level; it is
        ' saved here and passed back once the open finishes.
        varTemp = Me.AxVideoCapX1.SetAudioVolume(-1)

        ' Discards any error raised by the device lookup or the volume read, so only failures from
        ' the opening steps below decide the result.
        Err.Clear()

        ' Marks the feed as no longer showing a web page and leaves the hidden browser on the
        ' blank page.
        GetFeedFromFeedName(MyFeed).ShowingWeb = False
        Me.WebBrowser1.Stop()
        WebBrowserToBlank()

        Me.WebBrowser1.Visible = False

        ' Option Compare Text makes this match "live" in any letter case.
        If PassedFilename = "Live" Then
            'LIVE VIDEO - DIRECT SHOW
            'Fix miss triggering - Has to be preview not capture
            If Not LightEdition Then
                ' Under LightEdition nothing is opened for "Live", yet the method still returns
                ' True unless an error occurred. Otherwise the capture rate is applied before
                ' connecting and the resolution after, then preview starts.
                AxVideoCapX1.VideoDeviceIndex = PassedLiveVideoDeviceIndex
                AxVideoCapX1.PlayerClose()
                ApplyLiveVideoSettings(True)
                AxVideoCapX1.Connected = True
                ApplyLiveVideoSettings()
                AxVideoCapX1.Preview = True
                If My.Settings.LiveVideoPauseSeconds > 0 Then
                    Dim TimeNow As Date = Now
                    ' Waits LiveVideoPauseSeconds after preview starts; DoEvents keeps the form
                    ' processing messages during the wait.
                    Do While DateDiff(DateInterval.Second, TimeNow, Now) < My.Settings.LiveVideoPauseSeconds
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                End If
            End If
        Else
            ''VIDEO FILE (wmv, avi, mpg - PLAYER)
            Me.AxVideoCapX1.PlayerOpen(PassedFilename)
        End If

        ' Runs for both branches so the picture fills the control.
        SetVideoSize()

        ' Any error raised since Err.Clear makes the result False and is copied to ErrorNumber and
        ' ErrorDescription.
        If Err.Description <> "" Then
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Err.Clear()
            OpenVideoFile = False
        Else
            OpenVideoFile = True
            ' -1 marks in and out points as unset; ClipLength is then taken from the player,
            ' because assigning the fields directly bypasses the InPoint setter.
            InternalClipInPoint = -1
            InternalClipOutPoint = -1
            ClipLength = Me.AxVideoCapX1.PlayerGetLenMS
        End If

        Me.AxVideoCapX1.SetAudioVolume(varTemp)

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' With True, only the capture rate is set: index 0, 1, 2 or 3 gives 15, 20, 30 or 60, and any
    ''' other index gives 15 (so 2 gives 30). With False, only the resolution index is passed to
    ''' SetVideoFormatEx.
    ''' </summary>
    Private Sub ApplyLiveVideoSettings(Optional ByVal CaptureRateOnly As Boolean = False)
        'All we can apply here is the LiveVideoSettings.
        Dim tempCaptureRate As Integer 'Used for translating from textual representation of options to numeric for capture
        With GetFeedFromFeedName(MyFeed).Settings
            If CaptureRateOnly Then
                Select Case .LiveVideoCaptureRateIndex
                    Case 0
                        tempCaptureRate = 15
                    Case 1
                        tempCaptureRate = 20
                    Case 2
                        tempCaptureRate = 30
                    Case 3
                        tempCaptureRate = 60
                    Case Else
                        tempCaptureRate = 15
                End Select
                Me.AxVideoCapX1.CaptureRate = tempCaptureRate
            Else
                Me.AxVideoCapX1.SetVideoFormatEx(.LiveVideoResolutionIndex)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Connects the chosen device without starting preview, reporting success both through the
    ''' return value and through ErrorMessage.
    ''' </summary>
    Private Function LiveVideoConnectOnly(ByVal PassedLiveVideoSettings As clsLiveVideoSettings) As Boolean
        ErrorMessage = ""
        Try
            With PassedLiveVideoSettings
                AxVideoCapX1.VideoDeviceIndex = .LiveVideoDeviceIndex
                AxVideoCapX1.PlayerClose()
                AxVideoCapX1.Connected = True
                LiveVideoConnectOnly = True
            End With
        Catch ex As Exception
            ErrorMessage = ex.Message
            LiveVideoConnectOnly = False
        End Try
    End Function

    ''' <summary>
    ''' On success the first entry is the device name, followed by one line per listed format. On
    ''' any failure the result is Nothing and ErrorMessage says why. With ProjectLiveVideo False the
    ''' device is left connected.
    ''' </summary>
    Friend Function GetLiveVideoInfo(ByVal PassedLiveVideoSettings As clsLiveVideoSettings, Optional ByVal ProjectLiveVideo As Boolean = True) As List(Of String)
        ErrorMessage = ""
        LiveVideoConnectOnly(PassedLiveVideoSettings)
        If ErrorMessage = "" Then
            Dim i As Integer
            Dim VideoCaps As Object
            Dim TimeNow As Date
            Try
                GetLiveVideoInfo = New List(Of String)
                GetLiveVideoInfo.Add(AxVideoCapX1.GetVideoDeviceName(PassedLiveVideoSettings.LiveVideoDeviceIndex))
                VideoCaps = AxVideoCapX1.GetVideoCaps()
                i = 0
                If VideoCaps IsNot Nothing Then
                    ' Takes every second row of the capabilities array (rows 0, 2, 4 and so on).
                    ' Each line joins columns 0 to 2 with " X " and appends column 3 after a
                    ' comma.
                    For i = LBound(VideoCaps, 1) To UBound(VideoCaps, 1) Step 2
                        GetLiveVideoInfo.Add(VideoCaps(i, 0).ToString & " X " & VideoCaps(i, 1).ToString & " X " & VideoCaps(i, 2).ToString & " , " & VideoCaps(i, 3).ToString)
                    Next
                    If ProjectLiveVideo Then
                        AxVideoCapX1.Preview = True
                        If My.Settings.LiveVideoPauseSeconds > 0 Then
                            TimeNow = Now
                            Do While DateDiff(DateInterval.Second, TimeNow, Now) < My.Settings.LiveVideoPauseSeconds
                                System.Windows.Forms.Application.DoEvents()
                            Loop
                        End If
                        SetVideoSize()
                        ' Closing also disconnects the device and ends preview.
                        PlayerClose()
                    End If
                Else
                    ErrorMessage = "Live video device resolution info unavailable."
                    GetLiveVideoInfo = Nothing
                End If
            Catch ex As Exception
                ErrorMessage = ex.Message
                GetLiveVideoInfo = Nothing
            End Try
        Else
            GetLiveVideoInfo = Nothing
        End If
    End Function

    Friend Function GetLiveVideoLimitsAndValues(ByVal PassedVideoProcAmpIndex As Integer) As List(Of Integer)
        ErrorMessage = ""
        Dim CurrentValue As Integer
        Dim DefaultValue As Integer
        Dim MaxValue As Integer
        Dim MinValue As Integer
        Dim StepValue As Integer
        Try
            ' Entries are always in the order minimum, maximum, step, default, current, so callers
            ' read them by position; the result is Nothing if the control throws.
            GetLiveVideoLimitsAndValues = New List(Of Integer)
            AxVideoCapX1.GetVideoProcAmpValueRange(PassedVideoProcAmpIndex, MinValue, MaxValue, StepValue, DefaultValue)
            CurrentValue = AxVideoCapX1.VideoProcAmp(PassedVideoProcAmpIndex)
            GetLiveVideoLimitsAndValues.Add(MinValue)
            GetLiveVideoLimitsAndValues.Add(MaxValue)
            GetLiveVideoLimitsAndValues.Add(StepValue)
            GetLiveVideoLimitsAndValues.Add(DefaultValue)
            GetLiveVideoLimitsAndValues.Add(CurrentValue)
        Catch ex As Exception
            ErrorMessage = ex.Message
            GetLiveVideoLimitsAndValues = Nothing
        End Try
    End Function

    Friend Sub PlayerClose()
        ' Tears down both file playback and live capture; the "Closed" state keeps OutPointTimer
        ' from acting.
        AxVideoCapX1.PlayerClose()
        AxVideoCapX1.Connected = False
        AxVideoCapX1.Preview = False
        VideoPlayerPlayState = "Closed"
    End Sub

    Friend Sub PlayerPlay(Optional ByVal PassedLocation As Double = -1)
        ' -1 means start from the current position.
        If PassedLocation <> -1 Then AxVideoCapX1.PlayerSetPos(PassedLocation)
        AxVideoCapX1.PlayerStart()
        VideoPlayerPlayState = "Playing"
    End Sub

    Friend Sub SetPlayerPosition(ByVal PassedPosition As Double)
        AxVideoCapX1.PlayerSetPos(PassedPosition)
    End Sub

    Friend Function PlayerPosition() As Integer
        ' The position is returned as an Integer, dropping any fraction the control reports.
        PlayerPosition = AxVideoCapX1.PlayerGetPos
    End Function

    Friend Sub PlayerStop()
        ' A failing stop is ignored; the state still becomes "Stopped".
        Try
            AxVideoCapX1.PlayerStop()
        Catch
        End Try
        VideoPlayerPlayState = "Stopped"
    End Sub

    Friend Sub SetVideoSize()
        ' Matches the picture to the control, which frmVideo_Load sized to just over the form.
        AxVideoCapX1.PlayerSetSize(AxVideoCapX1.Width, AxVideoCapX1.Height)
    End Sub

    Friend Sub SetVolume(ByVal PassedVolume As Integer)
        Try
            ' The value is inverted before it is passed on: 30 is sent as 70. Errors are ignored.
            AxVideoCapX1.SetAudioVolume(100 - PassedVolume)
        Catch
        End Try
    End Sub

    Friend Function CurrentVolumeLevel() As Integer
        CurrentVolumeLevel = Me.AxVideoCapX1.SetAudioVolume(-1)
    End Function

    Private Sub AxVideoCapX1_KeyDownEvent(ByVal sender As Object, ByVal e As AxVIDEOCAPXLib._DVideoCapXEvents_KeyDownEvent) Handles AxVideoCapX1.KeyDownEvent
        ' Key code 27 is Escape. Only the preview feed reacts: a running autorun is stopped first
        ' in preview everything mode, then the feed is hidden unless it is locked or busy.
        If e.keyCode = 27 Then
            If MyFeed = "Feed 0" Then
                'Removing the preview, as we do when we use the Escape key.
                If PreviewEverythingMode And frmMain.cmdStopAutorun.Visible Then frmMain.cmdStopAutorun.PerformClick()
                If Not frmMain.Feed0.Locked And Not frmMain.Feed0.Busy Then FeedControllerAux.SetFeedVisibility(False, frmMain.Feed0, False, True)
            End If
        End If
    End Sub

    Private Sub AxVideoCapX1_MouseDownEvent(ByVal sender As Object, ByVal e As AxVIDEOCAPXLib._DVideoCapXEvents_MouseDownEvent) Handles AxVideoCapX1.MouseDownEvent
        ' Any mouse button pressed on the preview feed dismisses it the same way Escape does.
        If MyFeed = "Feed 0" Then
            'Removing the preview, as we do when we use the Escape key.
            If PreviewEverythingMode And frmMain.cmdStopAutorun.Visible Then frmMain.cmdStopAutorun.PerformClick()
            If Not frmMain.Feed0.Locked And Not frmMain.Feed0.Busy Then FeedControllerAux.SetFeedVisibility(False, frmMain.Feed0, False, True)
        End If
    End Sub

    Friend Sub WebOpen(ByVal PassedWebpage As String)
        With WebBrowser1
            WebBusy = True
            .Visible = True

            If My.Settings.WebYouTubeFullScreen And Not PreviewEverythingMode Then

                ' When YouTube full screen is enabled outside preview everything mode, a YouTube
                ' address containing "watch?" is rewritten to use "watch_popup?", unless it
                ' already does.
                If InStr(1, LCase(PassedWebpage), "watch_popup?") < 1 And InStr(1, LCase(PassedWebpage), "youtube") > 0 Then
                    PassedWebpage = Replace(PassedWebpage, "watch?", "watch_popup?")
                End If
            End If

            ' False keeps the page in this browser rather than a new window. The player state
            ' becomes "Stopped" so OutPointTimer leaves the video alone.
            .Navigate(PassedWebpage, False)
            VideoPlayerPlayState = "Stopped"
        End With
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Navigated fires when the new page starts loading, which ends the busy flag set by
        ' WebOpen.
        WebBusy = False
    End Sub

    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        ' Gives Escape inside the browser the same effect as Escape on the video control for the
        ' preview feed.
        If e.KeyCode = Keys.Escape And MyFeed = "Feed 0" Then
            'Removing the preview, as we do when we use the Escape key.
            If PreviewEverythingMode And frmMain.cmdStopAutorun.Visible Then frmMain.cmdStopAutorun.PerformClick()
            If Not frmMain.Feed0.Locked And Not frmMain.Feed0.Busy Then FeedControllerAux.SetFeedVisibility(False, frmMain.Feed0, False, True)
        End If
    End Sub

    Private Sub AxVideoCapX1_MouseUpEvent(ByVal sender As Object, ByVal e As AxVIDEOCAPXLib._DVideoCapXEvents_MouseUpEvent) Handles AxVideoCapX1.MouseUpEvent
        'This fixes the bug in less capable computers that causes the still image or Message to be behind the preview after drawing over the live preview.
        If MyFeed <> "Feed 0" Then
            ' Errors are ignored if the feed or its still and message forms cannot be reached.
            Try
                GetFeedFromFeedName(MyFeed).frmStill.BringToFront()
                GetFeedFromFeedName(MyFeed).frmMessage.BringToFront()
            Catch
            End Try
        End If
    End Sub

    Private Sub AxVideoCapX1_PlayerEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxVideoCapX1.PlayerEnd
        ' Acts only for looping files, never for live video. The window that was active is
        ' captured before the seek (when the feed is not busy) and reactivated afterwards, and
        ' every error is swallowed.
        Try
            If LoopPlayback And Filename <> "Live" Then
                ' Rewinds only once the position has reached ClipLength, to the in point (0 when
                ' there is none).
                If AxVideoCapX1.PlayerGetPos >= ClipLength Then
                    'We may have to send it back to the presentation app
                    ActiveWindowHandle = -1

                    Try
                        If MyFeed <> "" Then
                            If Not GetFeedFromFeedName(MyFeed).Busy Then ActiveWindowHandle = GetActiveWindowHandle()
                        End If
                    Catch
                    End Try

                    AxVideoCapX1.PlayerSetPos(Math.Max(InPoint, 0))

                    If ActiveWindowHandle <> -1 Then
                        Try
                            If MyFeed <> "" Then
                                If Not GetFeedFromFeedName(MyFeed).Busy Then SetActiveWindow(ActiveWindowHandle)
                            End If
                        Catch
                        End Try
                    End If

                End If
            End If
        Catch
        End Try
    End Sub
End Class
