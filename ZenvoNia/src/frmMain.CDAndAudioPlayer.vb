' Option Compare Text makes every string comparison in this file ignore case, so the play-state
' checks against "Playing" and the "Past" check match whatever casing the values hold. The code
' handles three players on the main form. DVD clips are marked by storing in and out points as
' strings and then added to the active cue list. An audio CD is driven by MCI command strings,
' with CDPlayState as the shared play/pause flag. An audio file playlist keeps lstAudioFiles and
' AudioPlayList in step by index and is played through the VideoCapX player control.
Option Compare Text

Partial Public Class frmMain
    Inherits Form

#Region "DVD Functions"
    ''' <summary>
    ''' Records the out point from whichever DVD engine is active. VLC gives its title and time
    ''' directly. The other engine reads the current title and time from the DVD form's player
    ''' object.
    ''' </summary>
    Private Sub cmdDVDMarkEnd_Click(sender As Object, e As EventArgs) Handles cmdDVDMarkEnd.Click
        'whether using VLC or MSDVD, use VLC uses absolute milliseconds since start of DVD in titleout, and get the title using oVidWebDVD.CurrentTitle for MSDVD.

        Try
            If UsingVLCForDVD Then
                DVDOutTitle = frmVLCWindow.Title
                DVDOutPoint = frmVLCWindow.Time.ToString
            Else
                DVDOutTitle = frmDVD.oVidWebDVD.CurrentTitle
                DVDOutPoint = frmDVD.oVidWebDVD.CurrentTime
            End If

        Catch ex As Exception
            MsgBox("Start playing the DVD and try again.", MsgBoxStyle.OkOnly, "DVD not started")
        End Try
        ' This runs even after an error, so Add stays enabled only while both points hold
        ' non-empty strings.
        cmdDVDAddClipToCue.Enabled = (Not DVDInPoint = "") And (Not DVDOutPoint = "")
    End Sub
    ''' <summary>
    ''' Clears both marks and titles, which disables Add until new in and out points are set.
    ''' </summary>
    Private Sub cmdDVDReset_Click(sender As Object, e As EventArgs) Handles cmdDVDReset.Click
        DVDInPoint = ""
        DVDOutPoint = ""
        DVDInTitle = 0
        DVDOutTitle = 0
        cmdDVDAddClipToCue.Enabled = (Not DVDInPoint = "") And (Not DVDOutPoint = "")
    End Sub
    ''' <summary>
    ''' InputBox returns an empty string on Cancel, so an empty title adds nothing.
    ''' </summary>
    Private Sub cmdDVDAddClipToCue_Click(sender As Object, e As EventArgs) Handles cmdDVDAddClipToCue.Click
        Dim sTitle As String
        sTitle = InputBox("Enter title for DVD clip:")
        If Not sTitle = "" Then
            Dim oNewCue As New clsCueItem
            With oNewCue
                ' The clip is stored as "in|out" in one string, and the in title goes into
                ' InPoint. The out title is not kept on the cue.
                .ItemData = DVDInPoint + "|" + DVDOutPoint
                .Title = sTitle
                .ItemType = "DVDClip"
                .InPoint = DVDInTitle
                ' An index of -1 is passed for the new item's position in the active cue list, and
                ' then the notes view is pointed at the current item.
                CueControllers(ActiveCueListIndex).AddCueItem(oNewCue, -1)
                SetNotesToCurrentCueItem()
            End With
        End If
    End Sub
    Private Sub chkDVDPreview_Click(sender As Object, e As EventArgs) Handles chkDVDPreview.Click
        ' While a macro is being recorded, the new checkbox state is logged as text such as "True"
        ' so the click can be replayed.
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD chkDVDPreview checkbox", "", chkDVDPreview.Checked.ToString, "", "", "")
        Try
            ' Errors from focusing or raising the DVD window are ignored, so the checkbox still
            ' toggles when no playback window exists.
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If

        Catch
        End Try
        ' If none of the five feed options is checked, the first one is checked, provided it is
        ' enabled.
        If Not optDVDFeed1.Checked And Not optDVDFeed2.Checked And Not optDVDFeed3.Checked And Not optDVDFeed4.Checked And Not optDVDFeed5.Checked Then
            If optDVDFeed1.Enabled Then optDVDFeed1.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Works like the preview checkbox handler but leaves the feed options alone.
    ''' </summary>
    Private Sub chkDVDPreviewFullScreen_Click(sender As Object, e As EventArgs) Handles chkDVDPreviewFullScreen.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD chkDVDPreviewFullScreen checkbox", "", chkDVDPreviewFullScreen.Checked.ToString, "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the label unchanged when no in point exists. With only an in point, it shows the time
    ''' from the in point to the current player time, read from the DVD form's player object. With
    ''' both points, it shows the span only when the comparison reports "Past"; otherwise it shows a
    ''' generic caption.
    ''' </summary>
    Sub DVDSetClipLengthLabel()
        If Not DVDInPoint = "" Then
            If DVDOutPoint = "" Then
                lblDVDClipLength.Text = "Length: " + DVDElapsedTime(DVDInPoint, frmDVD.oVidWebDVD.CurrentTime)
            Else
                If DVDClipCompareTime(DVDInPoint, DVDOutPoint) = "Past" Then
                    lblDVDClipLength.Text = DVDElapsedTime(DVDInPoint, DVDOutPoint)
                Else
                    lblDVDClipLength.Text = "Clip length"
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the shared print/copy dialog in Print mode. The separate-page checkbox is shown only
    ''' for printing, and the caption names the selected cue list tab.
    ''' </summary>
    Private Sub mnuCueToolsPrint_Click(sender As Object, e As EventArgs) Handles mnuCueToolsPrint.Click
        Dim frm As New frmCuePrint
        frm.DoingPrintOrCopy = "Print"
        frm.chkSepPage.Visible = True
        frm.Text = "Print cue list: " + tabCueList.SelectedTab.Text
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the same dialog in Copy mode without the separate-page option.
    ''' </summary>
    Private Sub mnuCueToolsCopy_Click(sender As Object, e As EventArgs) Handles mnuCueToolsCopy.Click
        Dim frm As New frmCuePrint
        frm.DoingPrintOrCopy = "Copy"
        frm.Text = "Copy cue list: " + tabCueList.SelectedTab.Text
        frm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Hides the song view while the database is compacted, then restores whatever visibility it
    ''' had before.
    ''' </summary>
    Private Sub mnuCompactrepairSongDatabaseFile_Click(sender As Object, e As EventArgs) Handles mnuCompactrepairSongDatabaseFile.Click
        Dim SongViewWasVisible As Boolean
        SongViewWasVisible = MySongView.Visible
        MySongView.Visible = False

        CompactDatabase()

        MySongView.Visible = SongViewWasVisible
    End Sub

#End Region

#Region "CD Player Functions"
    ''' <summary>
    ''' Shows the drive selection dialog modally, owned by this form.
    ''' </summary>
    Private Sub mnuCDSelectCDDrive_Click(sender As Object, e As EventArgs) Handles mnuCDSelectCDDrive.Click
        Dim frm As New frmCDSelectDrive
        With frm
            .ShowDialog(Me)
        End With
    End Sub
    Private Sub cmdCDPlay_Click(sender As Object, e As EventArgs) Handles cmdCDPlay.Click
        MycmdCDPlay()
    End Sub

    ''' <summary>
    ''' Turns all five transport buttons on or off together. Disabling also clears the CD info text.
    ''' </summary>
    Private Sub EnableDisableCDButtons(PassedEnabled As Boolean)
        cmdCDFF.Enabled = PassedEnabled
        cmdCDNext.Enabled = PassedEnabled
        cmdCDPlay.Enabled = PassedEnabled
        cmdCDPrev.Enabled = PassedEnabled
        cmdCDRew.Enabled = PassedEnabled
        If Not PassedEnabled Then
            txtCDInfo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Toggles between play and pause. It clears CDStopAtEndOfTrack first so a manual play runs on
    ''' past the end of the track. The button image always shows the action the next click will
    ''' take.
    ''' </summary>
    Friend Sub MycmdCDPlay()
        CDStopAtEndOfTrack = False
        If CDPresent() Then
            If CDPlayState <> "Playing" Then
                CDPlayState = "Playing"
                cmdCDPlay.Image = GetImage("Pause", "")
                SendMCIString("play cd", True)
            Else
                CDPlayState = "Paused"
                cmdCDPlay.Image = GetImage("Play", "")
                SendMCIString("pause cd", True)
            End If
        Else
            MsgBox("Make sure CD is inserted and try again.", MsgBoxStyle.OkOnly, "Could not initialze CD player")
        End If
    End Sub
    Private Sub cmdCDPrev_Click(sender As Object, e As EventArgs) Handles cmdCDPrev.Click
        MycmdCDPrev()
    End Sub
    ''' <summary>
    ''' Works like a typical previous button. Within the first five seconds of a track it goes back
    ''' one track, and from track 1 it wraps to the last track. Later in a track it restarts the
    ''' current track instead.
    ''' </summary>
    Friend Sub MycmdCDPrev()

        Try
            If CDPresent() Then
                If CDCurrentMinutesIntoTrack = 0 And CDCurrentSecondsIntoTrack < 5 Then
                    ' Jumping tracks cancels loop and stop-at-end, so the new track plays on
                    ' normally.
                    CDLoopTrack = False
                    CDStopAtEndOfTrack = False
                    If CDCurrentTrack > 1 Then
                        ' MCI starts playing on "play", so when the CD was paused, a "pause" is
                        ' sent right after to keep it paused at the new position.
                        SendMCIString("play cd from " & (CDCurrentTrack - 1.ToString), True)
                        If CDPlayState <> "Playing" Then
                            SendMCIString("pause cd", True)
                        Else
                        End If
                    Else
                        SendMCIString("play cd from " + CDNumberOfTracks.ToString, True)
                        If CDPlayState <> "Playing" Then
                            SendMCIString("pause cd", True)
                        Else
                        End If
                    End If
                Else
                    SendMCIString("play cd from " + CDCurrentTrack.ToString, True)
                    If CDPlayState <> "Playing" Then
                        SendMCIString("pause cd", True)
                    Else
                    End If
                End If
            Else
                MsgBox("Make sure CD is inserted and try again.", MsgBoxStyle.OkOnly, "Could not initialze CD player")
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdCDRew_Click(sender As Object, e As EventArgs) Handles cmdCDRew.Click
        MycmdCDRew()
    End Sub

    ''' <summary>
    ''' Steps back CDFastForwardSpeed seconds. The time format is switched to milliseconds so the
    ''' reported position and the target are both in milliseconds. For example, a position of 65000
    ''' with a speed of 5 gives 60000.
    ''' </summary>
    Friend Sub MycmdCDRew()

        Try
            If CDPresent() Then
                SendMCIString("set cd time format milliseconds", True)
                ' mciSendString writes its reply into a preallocated buffer, so the string is
                ' filled with 30 spaces first. Trim strips the padding before CDbl converts it.
                s = Space(30)
                mciSendString("status cd position wait", s, Len(s), 0)

                ' When the CD is playing, "play from" keeps it playing at the new spot. When it is
                ' paused, "seek" moves the position without starting playback.
                If CDPlayState = "Playing" Then
                    SendMCIString("play cd from " + CInt((CDbl(Trim(s)) - (CDFastForwardSpeed * 1000))).ToString, True)
                Else
                    SendMCIString("seek cd to " + CInt((CDbl(Trim(s)) - (CDFastForwardSpeed * 1000))).ToString, True)
                End If
            Else
                MsgBox("Make sure CD is inserted and try again.", MsgBoxStyle.OkOnly, "Could not initialze CD player")
            End If
        Catch
        End Try
        ' The tmsf format is restored in its own Try so it happens even if the seek failed. Under
        ' tmsf, commands such as "play cd from 3" take track numbers.
        Try
            SendMCIString("set cd time format tmsf", True)
        Catch
        End Try

    End Sub


    Private Sub cmdCDFF_Click(sender As Object, e As EventArgs) Handles cmdCDFF.Click
        MycmdCDFF()
    End Sub

    ''' <summary>
    ''' Mirror of the rewind routine but adds the offset instead. For example, 65000 ms with a speed
    ''' of 5 gives 70000 ms.
    ''' </summary>
    Friend Sub MycmdCDFF()

        Try
            If CDPresent() Then
                SendMCIString("set cd time format milliseconds", True)
                s = Space(30)
                mciSendString("status cd position wait", s, Len(s), 0)

                If CDPlayState = "Playing" Then
                    SendMCIString("play cd from " + CInt((CDbl(Trim(s)) + (CDFastForwardSpeed * 1000))).ToString, True)
                Else
                    SendMCIString("seek cd to " + CInt((CDbl(Trim(s)) + (CDFastForwardSpeed * 1000))).ToString, True)
                End If
            Else
                MsgBox("Make sure CD is inserted and try again.", MsgBoxStyle.OkOnly, "Could not initialze CD player")
            End If
        Catch
        End Try
        Try
            SendMCIString("set cd time format tmsf", True)
        Catch
        End Try
    End Sub

    Private Sub cmdCDNext_Click(sender As Object, e As EventArgs) Handles cmdCDNext.Click
        MycmdCDNext()
    End Sub

    ''' <summary>
    ''' Advances one track and wraps from the last track back to track 1. Loop and stop-at-end are
    ''' cleared first, and a paused CD stays paused at the new track.
    ''' </summary>
    Friend Sub MycmdCDNext()
        CDLoopTrack = False
        CDStopAtEndOfTrack = False
        Try
            If CDPresent() Then
                If CDCurrentTrack < CDNumberOfTracks Then
                    SendMCIString("play cd from " & (CDCurrentTrack + 1), True)
                    If CDPlayState <> "Playing" Then
                        SendMCIString("pause cd", True)
                    Else
                    End If
                Else
                    SendMCIString("play cd from 1", True)
                    If CDPlayState <> "Playing" Then
                        SendMCIString("pause cd", True)
                    Else
                    End If
                End If
            Else
                MsgBox("Make sure CD is inserted and try again.", MsgBoxStyle.OkOnly, "Could not initialze CD player")
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' The menu check mark is the source of truth; the flag is copied from it after each toggle.
    ''' </summary>
    Private Sub mnuCDLoopCD_Click(sender As Object, e As EventArgs) Handles mnuCDLoopCD.Click
        mnuCDLoopCD.Checked = Not mnuCDLoopCD.Checked
        CDLoopCD = mnuCDLoopCD.Checked

    End Sub

    Private Sub mnuCDLoopCurrentTrack_Click(sender As Object, e As EventArgs) Handles mnuCDLoopCurrentTrack.Click
        mnuCDLoopCurrentTrack.Checked = Not mnuCDLoopCurrentTrack.Checked
        CDLoopTrack = mnuCDLoopCurrentTrack.Checked
    End Sub


    ''' <summary>
    ''' Plays one track for a cue. If the CD was not playing, clicking Play switches the state and
    ''' sends "play cd", which continues from the new track. CDStopAtEndOfTrack is set last because
    ''' the Play routine resets it to False.
    ''' </summary>
    Friend Sub CDPlayTrack(PassedTrackNumber As Integer)
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("CD play track", "", PassedTrackNumber.ToString, "", "", "")

        If CDPresent() Then
            SendMCIString("play cd from " + PassedTrackNumber.ToString, True)
            ' Lets pending window messages be processed before the play state is checked and the
            ' button is clicked.
            System.Windows.Forms.Application.DoEvents()
            If CDPlayState <> "Playing" Then
                cmdCDPlay.PerformClick()
            Else
            End If
            CDStopAtEndOfTrack = True
        End If
    End Sub
#End Region

#Region "AudioPlayer"
    ''' <summary>
    ''' Opens the file picker in the saved audio folder, or in My Music when that folder no longer
    ''' exists.
    ''' </summary>
    Private Sub cmdAudioSelect_Click(sender As Object, e As EventArgs) Handles cmdAudioSelect.Click
        Dim FilePath As String
        If Not FolderExists(My.Settings.AudioFolder) Then
            FilePath = GetMyMusicFolder
        Else
            FilePath = My.Settings.AudioFolder
        End If
        Dim Filenames() As String
        Filenames = InputAudioMulti(FilePath)

        ' An empty first entry is treated as no selection, so nothing is added.
        If Filenames.Count > 0 Then
            If Not Filenames(0) = "" Then
                AudioAddFilesToPlayList(Filenames)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds each file with an audio extension as both a list row showing the name without its path
    ''' and a clip in AudioPlayList. Both are added together, so the row index and the clip index
    ''' stay equal.
    ''' </summary>
    Friend Sub AudioAddFilesToPlayList(PassedFilenames() As String)
        Dim AudioClip As clsAudioClip
        Dim NewFilename As String
        For Each Filename As String In PassedFilenames
            If IsAudioExtention(ExtentionOnly(Filename)) Then
                ' The extension is checked ignoring case, so ".m4p" files are refused with a
                ' message and are added to neither collection.
                If ("" + ExtentionOnly(Filename)).ToUpper = ".M4P" Then
                    MsgBox(".m4p audio files are copy protected and cannot be played outside of Itunes. Try converting to mp3 or downloading the file from the Itunes Store in another format.", 0 + 0 + 0, NoPath(Filename))
                Else
                    lstAudioFiles.Items.Add(NoPath(Filename))

                    AudioClip = New clsAudioClip
                    With AudioClip
                        NewFilename = Filename
                        ' The list shows the name without its path. The clip stores the path after
                        ' it has been passed through AllSpecialFoldersToSymbols.
                        AllSpecialFoldersToSymbols(NewFilename)
                        .Filename = NewFilename
                        ' In and out points of -1 mean no mark, so the whole file plays.
                        .InPoint = -1
                        .OutPoint = -1
                    End With
                    AudioPlayList.Add(AudioClip)
                End If
            End If
        Next
        EnableDisableAudioButtons()
        ' When no clip is loaded yet, the first row is selected and its clip is opened, so a fresh
        ' list is ready to play.
        If AudioPlayerClip = "" Then
            If lstAudioFiles.Items.Count > 0 Then
                lstAudioFiles.Items.Item(0).Selected = True
                OpenAudioClip(AudioPlayList(0))
            End If
        End If
    End Sub


    ''' <summary>
    ''' The prompt is skipped when SuppressAudioClearPrompt is set, and nothing happens on an empty
    ''' list.
    ''' </summary>
    Private Sub cmdAudioClear_Click(sender As Object, e As EventArgs) Handles cmdAudioClear.Click
        Dim result As MsgBoxResult
        result = MsgBoxResult.Yes
        If lstAudioFiles.Items.Count > 0 Then
            If Not SuppressAudioClearPrompt Then
                result = MsgBox("Are you sure you want to clear the list of selected audio files?", MsgBoxStyle.YesNo, "Confirm clear")
            End If
            If result = MsgBoxResult.Yes Then
                ClearAudioList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the list and the playlist together so indexes stay aligned. The player is stopped
    ''' only when it is playing, and the state is reset to Paused with no clip loaded.
    ''' </summary>
    Friend Sub ClearAudioList()
        lstAudioFiles.Items.Clear()
        AudioPlayList.Clear()
        If AudioPlayerPlayState = "Playing" Then
            Try
                AxVideoCapX3AudioPlayer.PlayerStop()
            Catch
            End Try
        End If
        AudioPlayerPlayState = "Paused"
        cmdAudioPlayerPlay.Image = GetImage("Play", "")
        EnableDisableAudioButtons()
        AudioPlayerClip = ""
        AudioPlayerClipLoaded = False
    End Sub


    Private Sub cmdAudioPlayerPlay_Click(sender As Object, e As EventArgs) Handles cmdAudioPlayerPlay.Click
        MycmdAudioPlayerPlay()
    End Sub

    ''' <summary>
    ''' Toggles playback, using PlayerStop as the pause action. The state and button image change
    ''' only when the control call does not throw. Starting reapplies the volume with the current
    ''' mute setting.
    ''' </summary>
    Friend Sub MycmdAudioPlayerPlay()

        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("Audio player play", "", "", "", "", "")

        If AudioPlayerPlayState = "Playing" Then
            Try
                AxVideoCapX3AudioPlayer.PlayerStop()
                AudioPlayerPlayState = "Paused"
                cmdAudioPlayerPlay.Image = GetImage("Play", "")
            Catch
            End Try
        Else
            Try
                AxVideoCapX3AudioPlayer.PlayerStart()
                AudioPlayerPlayState = "Playing"
                cmdAudioPlayerPlay.Image = GetImage("Pause", "")

                SetAudioVolume(AudioPlayerMuted)

            Catch
            End Try
        End If
    End Sub
    Private Sub VScrollAudioPlayerVolume_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollAudioPlayerVolume.Scroll
        SetAudioVolume()
    End Sub


    ''' <summary>
    ''' The vertical scroll bar is inverted: the control gets 100 minus the bar value. For example,
    ''' a value of 30 gives a volume of 70. The raw bar value is saved to settings, and moving the
    ''' bar calls this with the default False, which unmutes.
    ''' </summary>
    Private Sub SetAudioVolume(Optional Muted As Boolean = False)
        AudioPlayerMuted = Muted
        If Muted Then
            Try
                picAudioPlayerVolume.BackgroundImage = GetImage("No", "")
                AxVideoCapX3AudioPlayer.SetAudioVolume(0)

            Catch
            End Try
        Else
            Try
                picAudioPlayerVolume.BackgroundImage = GetImage("Audio", "")
                My.Settings.AudioPlayerVolume = VScrollAudioPlayerVolume.Value
                AxVideoCapX3AudioPlayer.SetAudioVolume(100 - VScrollAudioPlayerVolume.Value)
            Catch
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The bar value goes straight to the player as a position, and the label treats it as
    ''' milliseconds.
    ''' </summary>
    Private Sub HscrollAudioPlayerPosition_Scroll(sender As Object, e As ScrollEventArgs) Handles HscrollAudioPlayerPosition.Scroll
        Try
            AxVideoCapX3AudioPlayer.PlayerSetPos(HscrollAudioPlayerPosition.Value)
            UpdateAudioPositionLabels()
        Catch
        End Try
    End Sub

    Private Sub UpdateAudioPositionLabels()
        Dim CurPosInSeconds As Integer
        ' Assigning the Double quotient to an Integer rounds it. For example, 61500 gives 61.5,
        ' which rounds to 62 and shows as "1:2", because seconds are not zero-padded.
        CurPosInSeconds = HscrollAudioPlayerPosition.Value / 1000
        lblAudioPosition.Text = Int(CurPosInSeconds / 60).ToString & ":" & (CurPosInSeconds Mod 60).ToString
    End Sub

    ''' <summary>
    ''' Takes the in point from the player position. If an out point exists and is not after it, the
    ''' out point is moved 500 ms past the in point. For example, in at 10000 with out at 8000 gives
    ''' out 10500. If that passes the clip length, both marks are cleared.
    ''' </summary>
    Private Sub cmdAudioMarkBeginning_Click(sender As Object, e As EventArgs) Handles cmdAudioMarkBeginning.Click
        AudioInPoint = AxVideoCapX3AudioPlayer.PlayerGetPos()
        If (Not AudioOutPoint = -1) And AudioInPoint >= AudioOutPoint Then AudioOutPoint = AudioInPoint + 500
        If AudioOutPoint > AudioClipLength Then
            AudioInPoint = -1
            AudioOutPoint = -1
        End If
        SetAudioInAndOutmarkers()
        UpdateAudioLengthLabel()
        ' Writes the marks to the clip at the selected row's index. This relies on a row being
        ' selected and on the row and clip indexes matching.
        AudioPlayList(lstAudioFiles.SelectedItems(0).Index).InPoint = AudioInPoint
        AudioPlayList(lstAudioFiles.SelectedItems(0).Index).OutPoint = AudioOutPoint
    End Sub

    ''' <summary>
    ''' Repositions the markers and sizes the single column 25 pixels narrower than the list. Any
    ''' error here is ignored.
    ''' </summary>
    Private Sub AudioPage_Resize(sender As Object, e As EventArgs) Handles AudioPage.Resize
        Try
            SetAudioInAndOutmarkers()
            lstAudioFiles.Columns(0).Width = lstAudioFiles.Width - 25
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Takes the out point from the player position. If the in point is not before it, the in point
    ''' is set 500 ms earlier. For example, out at 300 with in at 500 gives in -200, which is below
    ''' -1, so both marks are cleared.
    ''' </summary>
    Private Sub cmdAudioMarkEnding_Click(sender As Object, e As EventArgs) Handles cmdAudioMarkEnding.Click
        AudioOutPoint = AxVideoCapX3AudioPlayer.PlayerGetPos()
        If AudioOutPoint <= AudioInPoint Then AudioInPoint = AudioOutPoint - 500
        If AudioInPoint < -1 Then
            AudioInPoint = -1
            AudioOutPoint = -1
        End If
        ' An out point within 100 ms of the clip end becomes -1, meaning play to the end.
        If AudioOutPoint > AudioClipLength - 100 Then AudioOutPoint = -1
        SetAudioInAndOutmarkers()
        UpdateAudioLengthLabel()
        AudioPlayList(lstAudioFiles.SelectedItems(0).Index).InPoint = AudioInPoint
        AudioPlayList(lstAudioFiles.SelectedItems(0).Index).OutPoint = AudioOutPoint
    End Sub

    ''' <summary>
    ''' An in point of 0 with an out point of -1 covers the whole clip. Only the markers and the
    ''' length label are refreshed here.
    ''' </summary>
    Private Sub cmdAudioResetInOut_Click(sender As Object, e As EventArgs) Handles cmdAudioResetInOut.Click
        AudioInPoint = 0
        AudioOutPoint = -1
        SetAudioInAndOutmarkers()
        UpdateAudioLengthLabel()
    End Sub

    ''' <summary>
    ''' Creates a cue that stores the current track number as text in ItemData.
    ''' </summary>
    Private Sub cmdCDTrackAddToCue_Click(sender As Object, e As EventArgs) Handles cmdCDTrackAddToCue.Click
        Dim NewItem As New clsCueItem
        With NewItem
            .ItemType = "CDTrack"
            .ItemData = CDCurrentTrack.ToString
            .Title = "Cd track " + CDCurrentTrack.ToString
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(NewItem, -1)
    End Sub

    ''' <summary>
    ''' A drag started inside the list reorders rows; any other drop is read as a file list from
    ''' outside and added through the same path as the picker.
    ''' </summary>
    Private Sub lstAudioFiles_DragDrop(sender As Object, e As DragEventArgs) Handles lstAudioFiles.DragDrop


        If DoingDragFromlstAudioFiles Then
            If lstAudioFiles.SelectedItems.Count > 0 Then
                Dim iSourceIndex As Integer = lstAudioFiles.SelectedItems(0).Index
                Dim SelList As System.Windows.Forms.ListView.SelectedListViewItemCollection = lstAudioFiles.SelectedItems
                Dim lvi As ListViewItem
                ' Retrieve the client coordinates of the drop location.
                Dim targetPoint As Point = lstAudioFiles.PointToClient(New Point(e.X, e.Y))

                Dim TargetItem As ListViewItem = lstAudioFiles.GetItemAt(targetPoint.X, targetPoint.Y)
                Dim iTargetIndex As Integer
                ' Dropping onto empty space below the rows returns without changing anything.
                If TargetItem Is Nothing Then Return
                iTargetIndex = TargetItem.Index

                If Not iTargetIndex = iSourceIndex Then
                    ' The selected items are copied into an array first, because inserting and
                    ' removing rows changes the live selection collection.
                    Dim itemsToMove(SelList.Count) As ListViewItem
                    Dim i As Integer

                    For i = 0 To SelList.Count - 1
                        itemsToMove.SetValue(SelList.Item(i), i)
                    Next

                    Dim move As Integer
                    For i = 0 To SelList.Count - 1
                        Dim itm As ListViewItem = itemsToMove(i)
                        move = iTargetIndex
                        If iTargetIndex = itm.Index Then
                            Return
                        End If
                        ' Each clone is inserted before its original is removed. For an item above
                        ' the target, insertion goes at target+1 so the removal shifts the clone
                        ' onto the target: [A,B,C] with A dropped on 2 becomes [A,B,C,A'], then
                        ' [B,C,A']. For an item below, the clone goes at target+i and the original
                        ' is removed later in the list.
                        If itm.Index < iTargetIndex Then
                            move += 1
                        Else
                            move = iTargetIndex + i
                        End If
                        Dim idx As Integer = itm.Index
                        lvi = itm.Clone
                        lstAudioFiles.Items.Insert(move, lvi)
                        lstAudioFiles.Items.Remove(itm)
                    Next


                    Dim FilePath As String

                    Dim newAudioClip As clsAudioClip


                    ' Only the clip at the first selected index is moved in AudioPlayList. A new
                    ' clip is built by passing the old clip's ToString result to LoadFromString,
                    ' and it is placed at the target index.
                    If iTargetIndex > iSourceIndex Then
                        FilePath = AudioPlayList.Item(iSourceIndex).ToString()
                        newAudioClip = New clsAudioClip
                        newAudioClip.LoadFromString(FilePath)
                        AudioPlayList.RemoveAt(iSourceIndex)
                        ' After removal the playlist is one shorter. For example, with 3 clips and
                        ' clip 0 dropped on 2, the count becomes 2, which equals the target, so
                        ' the clip is appended.
                        If iTargetIndex = AudioPlayList.Count Then
                            AudioPlayList.Add(newAudioClip)
                        Else
                            AudioPlayList.Insert(iTargetIndex, newAudioClip)
                        End If
                    Else
                        FilePath = AudioPlayList.Item(iSourceIndex).ToString()
                        newAudioClip = New clsAudioClip
                        newAudioClip.LoadFromString(FilePath)
                        AudioPlayList.RemoveAt(iSourceIndex)
                        AudioPlayList.Insert(iTargetIndex, newAudioClip)
                    End If
                    Try
                        ' Reselects the moved row. Errors from an index that no longer exists are
                        ' ignored.
                        lstAudioFiles.Items.Item(iTargetIndex).Selected = True
                    Catch
                    End Try
                Else
                End If
                DoingDragFromlstAudioFiles = False
            End If
        Else
            ' Explorer drops provide their paths as a FileDrop string array. Non-audio extensions
            ' are filtered out by the add routine.
            AudioAddFilesToPlayList(CType(e.Data.GetData(DataFormats.FileDrop), String()))
        End If

    End Sub

#End Region


End Class
