' Event handlers and helpers for the main form: Video Jockey startup and cue refresh, DVD preview
' placement, mute toggles, feed tab status icons, cue-list additions, trial-edition switching and
' setting the desktop wallpaper from a feed's current picture. Most menu and toolbar handlers
' either forward to another item through PerformClick or add one clsCueItem to the active cue
' controller, so the real work stays in one handler. The shared state is
' CueControllers(ActiveCueListIndex), the five feed objects Feed1 to feed5, and My.Settings.
' Option Compare Text makes every string comparison and Select Case in this file case-insensitive,
' so "feed 3", "Live", "None" and "Default" also match other capitalisations.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports Keyoti.RapidSpell
Imports System.Drawing.Imaging


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Help handlers"
    ''' <summary>
    ''' The page is loaded before the show check, so a help window that is already open still jumps
    ''' to the new page; Show is only called when the window is hidden.
    ''' </summary>
    Private Sub cmdOtherHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdOtherHelp.Click
        frmHelp.GototHelpPage("LaunchOther.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub mnuGettingStartedManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGettingStartedManual.Click
        frmHelp.GototHelpPage("GettingStartedManual.mht")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

#End Region ' Help handlers

#Region "frmMain Menu Options"

    ''' <summary>
    ''' The video tab is selected first, so the clip selection that follows runs with the video page
    ''' showing.
    ''' </summary>
    Private Sub mnuTimerCountdownVideos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTimerCountdownVideos.Click
        TabMedia.SelectedTab = TabMedia.TabPages("VideoPage")
        SelectVideoClip(True)
    End Sub

    ''' <summary>
    ''' Each of these three handlers raises another menu item's Click through PerformClick, so the
    ''' logic stays in that item's handler and both menu entries behave the same.
    ''' </summary>
    Private Sub mnuSelectProjectorDisplayTemplatesForHighlightedSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Click
        mnuSongListSelectProjectorDisplayTemplates.PerformClick()
    End Sub

    Private Sub mnuSelectTransitionsForHighlightedSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectTransitionsForHighlightedSongs.Click
        mnuSongListSelectTransitions.PerformClick()
    End Sub

    Private Sub mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Click
        mnuShowTitleAuthorCopyrightOn.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the Video Jockey window only when preview-everything mode is off and Feed1 reports a
    ''' detected feed; otherwise it shows the one-monitor message. Both operands of And are
    ''' evaluated, so Feed1.Settings is read in either case.
    ''' </summary>
    Private Sub mnuVJMode_Click(sender As Object, e As System.EventArgs) Handles mnuVJMode.Click
        If Not PreviewEverythingMode And Feed1.Settings.FeedDetected Then
            ' The form is hidden before Show(Me) so that Show is only called on a hidden form,
            ' with this form as owner. The picture list is filled after it is shown. The mode is
            ' off until then: under Mono a minimized window still reads as minimized while it is
            ' shown again (the window manager restores it afterwards, with no Resize), so
            ' frmVJ_Resize would hide it again, and the restore button is put away here.
            frmVJ.Visible = False
            VJModeEnabled = False
            If frmVJ.WindowState = FormWindowState.Minimized Then
                frmVJ.WindowState = FormWindowState.Normal
            End If
            frmVJ.Show(Me)
            cmdRestoreVJ.Visible = False
            tsSepVidJockey.Visible = False
            frmVJ.PopulatePRJSelectPictures()
            VJModeEnabled = True
        Else
            ' Reached when either condition fails, including while preview-everything mode is on.
            MsgBox("Video Jockey mode requires at least one projector feed. See the 'Multiple Monitors Help' help topic for more information about Window's multiple monitor setup.", MsgBoxStyle.Information, "Only one monitor detected")
        End If
    End Sub
#End Region ' frmMain Menu options

#Region "Video Jockey"

    ''' <summary>
    ''' Rebuilds the active cue controller's loaded display templates and transitions in three
    ''' stages: reload the defaults for the current song or Bible verse, overlay the per-feed
    ''' templates chosen for VJ mode, then overlay any VJ transitions. The order matters because the
    ''' later stages overwrite the first; running the default reload last would discard the VJ
    ''' choices.
    ''' </summary>
    Friend Sub RefreshActiveCueControllersForVJMode()
        Dim x As Integer = 0
        ' With no song loaded, only a selected Bible verse triggers a reload; with neither, the
        ' defaults stage does nothing and only the VJ overlays below apply.
        With CueControllers(ActiveCueListIndex)
            If .MySongController.MySong Is Nothing Then
                If .MySongController.BibleVerseSelected Then
                    ' Templates are paired with BiblePDTS by position. A load failure, such as
                    ' BiblePDTS having fewer entries, is ignored and leaves that template as it
                    ' was, and x still advances so later pairs stay aligned.
                    For Each tmpPDT As clsPDT In .CurrentLoadedPDTs
                        Try
                            tmpPDT.LoadFromPrj(BiblePDTS(x), 0, False, "")
                        Catch
                        End Try
                        x += 1
                    Next
                    .MySongController.CurrentTransitions = getBibleVerseTransitions()
                End If
            Else
                ' The song is found again by title in SongList, so the refresh uses the list's
                ' entry for that title rather than the MySong object itself.
                CueControllers(ActiveCueListIndex).RefreshPDTsAfterSelectedNewForCurrentSong(FindSongByNameInList(.MySongController.MySong.Title, SongList))
                Try
                    ' Transitions are refreshed from the SongTools.Clone result; if cloning
                    ' throws, the exception is swallowed and the current transitions stay
                    ' unchanged.
                    CueControllers(ActiveCueListIndex).RefreshTransitionsAfterSelectedNewForCurrentSong(SongTools.Clone(FindSongByNameInList(.MySongController.MySong.Title, SongList)))
                Catch ex As Exception
                    'Unable to clone.
                End Try
            End If
        End With
        ' Entry x of the VJ list belongs to the template at position x and to FeedList(x), so the
        ' template list and the feed list are walked together with one counter.
        Dim tmpVJPDTList As List(Of String) = CreateVJPDTList()
        x = 0
        If tmpVJPDTList IsNot Nothing AndAlso CueControllers(ActiveCueListIndex).CurrentLoadedPDTs IsNot Nothing Then
            For Each p As clsPDT In CueControllers(ActiveCueListIndex).CurrentLoadedPDTs
                Try
                    ' "None" or a path to a missing file keeps whatever template the first stage
                    ' loaded for that position.
                    If tmpVJPDTList(x) <> "None" AndAlso FileIO.FileSystem.FileExists(tmpVJPDTList(x)) Then
                        p.LoadFromPrj(tmpVJPDTList(x), 0, False, "")
                    End If
                    ' A template still using the region named "Default" takes the default region
                    ' of its own feed, so each feed can place it differently. This runs even when
                    ' no VJ file was loaded for that position.
                    If FeedList(x).Settings IsNot Nothing AndAlso p.DisplayRegion.RegionName = "Default" Then
                        p.DisplayRegion = RegionFromDescription(FeedList(x).Settings.DefaultRegion)
                    End If
                Catch
                    'Failed to load file
                End Try
                ' The increment is outside the Try, so a failing position does not shift the
                ' pairing of the positions after it.
                x += 1
            Next
        End If
        x = 0
        ' x is reset because the transition overlay uses its own positional pairing, independent
        ' of the template loop above.
        Dim tmpVJTransitionList As List(Of clsTransition) = CreateVJTransitionsList()
        If tmpVJTransitionList IsNot Nothing AndAlso CueControllers(ActiveCueListIndex).MySongController.CurrentTransitions IsNot Nothing Then
            For Each t As clsTransition In tmpVJTransitionList
                If tmpVJTransitionList(x) IsNot Nothing Then
                    ' Only non-Nothing entries replace the current transition at the same index;
                    ' Nothing leaves the first-stage transition in place. For example, a list of
                    ' {Nothing, T} changes only CurrentTransitions(1).
                    CueControllers(ActiveCueListIndex).MySongController.CurrentTransitions(x) = tmpVJTransitionList(x)
                End If
                x += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the given direction by loading the "Red" image for its button and resets the other
    ''' button to the plain image. Any value other than "Prev" or "Next" (case ignored) leaves both
    ''' images unchanged.
    ''' </summary>
    Friend Sub HighlightPlayOrderButton(PassedPrevOrNext As String)
        Select Case PassedPrevOrNext
            Case "Prev"
                cmdNextPlayOrder.Image = GetImage("Next", "")
                cmdPrevPlayOrder.Image = GetImage("Previous", "Red")
            Case "Next"
                cmdPrevPlayOrder.Image = GetImage("Previous", "")
                cmdNextPlayOrder.Image = GetImage("Next", "Red")
        End Select
    End Sub

    ''' <summary>
    ''' Resets both play-order buttons to their plain images, undoing either highlight.
    ''' </summary>
    Friend Sub UnhighlightPlayOrderButtons()
        cmdPrevPlayOrder.Image = GetImage("Previous", "")
        cmdNextPlayOrder.Image = GetImage("Next", "")
    End Sub

    ''' <summary>
    ''' The restore button reopens the Video Jockey window by running the menu handler again, which
    ''' hides this button once the window is shown.
    ''' </summary>
    Private Sub cmdRestoreVJ_Click(sender As Object, e As System.EventArgs) Handles cmdRestoreVJ.Click
        mnuVJMode.PerformClick()
    End Sub

#End Region

#Region "Video Tutorials"

    Private Sub mnuVideoTutorials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVideoTutorials.Click
        Dim VideoTutorialsInfo As New ProcessStartInfo("http://www.videohelp.example/YouTube.htm")
        Process.Start(VideoTutorialsInfo)
    End Sub

#End Region

#Region "Preview the DVD window"

    ''' <summary>
    ''' Docking and undocking both call SetDVDPreview and differ only in name. The layout chosen
    ''' depends on the full-screen check box and My.Settings.frmDVDDocked, so that setting must
    ''' already hold the desired state before either method is called.
    ''' </summary>
    Friend Sub DockDVDVideoWindow(Optional PassedDoNotInitialize As Boolean = False)
        SetDVDPreview(PassedDoNotInitialize)
    End Sub

    Friend Sub UndockDVDVideoWindow(Optional PassedDoNotInitialize As Boolean = False)
        SetDVDPreview(PassedDoNotInitialize)
    End Sub

    ''' <summary>
    ''' Positions frmDVDCover for one of three layouts, then optionally reinitialises the DVD play
    ''' window on Feed0. Full screen takes precedence over the docked setting.
    ''' </summary>
    Private Sub SetDVDPreview(Optional ByVal DoNotInitialize As Boolean = False)
        If chkDVDPreviewFullScreen.Checked Then
            frmDVDCover.FullScreenPreview = True
            frmDVDCover.Top = 0
            frmDVDCover.Left = 0
            frmDVDCover.Height = Screen.PrimaryScreen.WorkingArea.Height
            frmDVDCover.Width = Screen.PrimaryScreen.WorkingArea.Width
        ElseIf My.Settings.frmDVDDocked Then
            ' Docked mode centres a cover 80% as wide as the DVD page. For example, a page width
            ' of 1000 gives a width of 800 and a left edge of Me.Left + 100. Top is measured down
            ' from the form's top past the toolbar and DVD label, and height runs to just above
            ' the DVD feeds group box.
            DVDPreviewWidth = DVDPage.Width * 0.8
            DVDPreviewLeft = Me.Left + (DVDPage.Width - DVDPreviewWidth) / 2
            DVDPreviewTop = Me.Top + ToolStrip1.Size.Height + lblDVDs.Height + 56
            DVDPreviewHeight = gbDVDFeeds.Top - (lblDVDs.Height + 2)
            frmDVDCover.Top = DVDPreviewTop
            frmDVDCover.Left = DVDPreviewLeft
            frmDVDCover.Height = DVDPreviewHeight
            frmDVDCover.Width = DVDPreviewWidth
        Else   'Undocked
            ' Undocked mode reuses the saved undocked bounds shifted by fixed offsets. For
            ' example, a saved top 100, left 200, height 500 and width 700 gives 130, 208, 465 and
            ' 684.
            frmDVDCover.Top = My.Settings.frmDVDUnDockedTop + 30
            frmDVDCover.Left = My.Settings.frmDVDUndockedLeft + 8
            frmDVDCover.Height = My.Settings.frmDVDUndockedHeight - 35
            frmDVDCover.Width = My.Settings.frmDVDUndockedWidth - 16
        End If
        Try
            ' The play window is only reinitialised when DVD preview is on and the caller did not
            ' pass DoNotInitialize; any exception from that call is swallowed so that placement
            ' still completes.
            If DVDPreview And Not DoNotInitialize Then
                CueControllers(ActiveCueListIndex).MyFeedController.InitDVDPlayWindow(Feed0, False)
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "Bible Module"

    Private Sub cboBibleVersionsSource_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBibleVersionsSource.SelectedIndexChanged
        ' SettingOptions suppresses the handler while the combo is being set from code, so the
        ' saved index is not overwritten and the versions are not repopulated. Otherwise the index
        ' is saved, the versions combo is refilled from the new source, and only then is the
        ' selection change announced, so it sees the new list.
        If Not SettingOptions Then
            My.Settings.BibleVersionsSourceSelectedIndex = cboBibleVersionsSource.SelectedIndex
            PopulateBibleVersions(cboBibleVersions, cboBibleVersionsSource.SelectedIndex, False)
            BibleVersionSelectionChanged(False, False, False)
        End If
    End Sub

#End Region ' Bible Module

#Region "DVD Module"
    Private Sub cmdDVDHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDHelp.Click
        frmHelp.GototHelpPage("DVD.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub picCDVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCDVolume.Click
        ' Each mute handler flips its own flag first and passes the new value to the matching
        ' volume setter, so every click alternates between muted and unmuted.
        CDMuted = Not CDMuted
        SetCDVolume(CDMuted)
    End Sub

    Private Sub picDVDMute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDVDMute.Click
        DVDMuted = Not DVDMuted
        SetDVDVolume(DVDMuted)
    End Sub
#End Region ' DVD Module

#Region "Audio and Video Module"
    Private Sub picAudioPlayerVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAudioPlayerVolume.Click
        AudioPlayerMuted = Not AudioPlayerMuted
        SetAudioVolume(AudioPlayerMuted)
    End Sub

    Private Sub picVideoPlayerVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picVideoPlayerVolume.Click
        VideoPlayerMuted = Not VideoPlayerMuted
        SetVideoVolume(VideoPlayerMuted)
    End Sub

#End Region ' Audio and Video Module

#Region "Message Module"
    Private Sub chkMessageTranspBack_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkMessageTranspBack.CheckedChanged
        My.Settings.MessageTransparantBackground = chkMessageTranspBack.Checked
    End Sub
#End Region ' Message Module

#Region "Feed Status Display"

    ''' <summary>
    ''' Sets the status icon on one feed tab. A hidden feed always shows the Disabled icon whatever
    ''' status is passed, and a name matching none of the five cases changes nothing.
    ''' </summary>
    Friend Sub SetFeedTabStatus(PassedFeedName As String, PassedStatus As FeedStatusTypes)
        Select Case PassedFeedName
            Case "Feed 1"
                If Feed1.Visible Then
                    TabFeedView1.ImageKey = GetFeedStatusImageKey(PassedStatus)
                Else
                    TabFeedView1.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.Disabled)
                End If
            Case "Feed 2"
                If Feed2.Visible Then
                    TabFeedView2.ImageKey = GetFeedStatusImageKey(PassedStatus)
                Else
                    TabFeedView2.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.Disabled)
                End If
            ' Option Compare Text lets these lower-case labels match "Feed 3", "Feed 4" and "Feed
            ' 5" as well.
            Case "feed 3"
                If Feed3.Visible Then
                    TabFeedView3.ImageKey = GetFeedStatusImageKey(PassedStatus)
                Else
                    TabFeedView3.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.Disabled)
                End If
            Case "feed 4"
                If feed4.Visible Then
                    TabFeedView4.ImageKey = GetFeedStatusImageKey(PassedStatus)
                Else
                    TabFeedView4.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.Disabled)
                End If
            Case "feed 5"
                If feed5.Visible Then
                    TabFeedView5.ImageKey = GetFeedStatusImageKey(PassedStatus)
                Else
                    TabFeedView5.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.Disabled)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Only shows the status window when it is hidden, so repeated clicks do not call Show on an
    ''' already visible window.
    ''' </summary>
    Private Sub mnuFeedStatusDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedStatusDisplay.Click
        If Not frmFeedStatus.Visible Then
            frmFeedStatus.Show(Me)
        End If
    End Sub

#End Region ' Feed Status Display

#Region "Resets"

    Private Sub mnuResetAllOptions_Click(sender As Object, e As System.EventArgs) Handles mnuResetAllOptions.Click
        ' The reset flag is written and saved before the program ends, because End stops the
        ' process at once, without running form closing handlers or the application's automatic
        ' settings save.
        If MsgBox("This will reset all PridaTia options to their default values. PridaTia will close and need to be restarted. Click 'Yes' to proceed or 'No' to cancel.", MsgBoxStyle.YesNo, "Confirm reset all settings") = MsgBoxResult.Yes Then
            My.Settings.ResetSettingsToDefault = True
            My.Settings.Save()
            MsgBox("PridaTia will now close to complete the options-reset. Once PridaTia has finished closing you may restart it again.", MsgBoxStyle.Information, "PridaTia must close")
            End
        End If
    End Sub

#End Region 'Resets

#Region "Add to cue list"

    Private Sub AddMacroToCueToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddMacroToCueToolStripMenuItem.Click
        mnuCueListAddMacro.PerformClick()
    End Sub

    ''' <summary>
    ''' Each play/pause cue item carries only a type and a display title, and no ItemData. It goes
    ''' to the active cue list with the same -1 position argument that every add handler here uses.
    ''' </summary>
    Private Sub mnuAddAudioPlayPause_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddAudioPlaypauseToCue.Click
        Dim tmpCueItem As New clsCueItem
        With tmpCueItem
            .ItemType = "AudioPlayPause"
            .Title = "Audio player play/pause"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(tmpCueItem, -1)
    End Sub

    Private Sub mnuAddVideoPlaypauseToCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddVideoPlaypauseToCue.Click
        Dim tmpCueItem As New clsCueItem
        With tmpCueItem
            .ItemType = "VideoPlayPause"
            .Title = "Video player play/pause"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(tmpCueItem, -1)
    End Sub

    ''' <summary>
    ''' These toolbar entries forward to the matching menu items through PerformClick, so each
    ''' play/pause cue type is built in one handler.
    ''' </summary>
    Private Sub AddAudioPlaypauseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddAudioPlaypauseToolStripMenuItem.Click
        mnuAddAudioPlaypauseToCue.PerformClick()
    End Sub

    Private Sub AddVideoPlaypauseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddVideoPlaypauseToolStripMenuItem.Click
        mnuAddVideoPlaypauseToCue.PerformClick()
    End Sub

    Private Sub AddDVDPlaypauseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddDVDPlaypauseToolStripMenuItem.Click
        mnuAddDVDPlayPauseToCue.PerformClick()
    End Sub

    Private Sub AddCDPlaypauseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddCDPlaypauseToolStripMenuItem.Click
        mnuAddCDPlayPauseToCue.PerformClick()
    End Sub

    Private Sub mnuAddDVDPlayPauseToCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddDVDPlayPauseToCue.Click
        Dim tmpCueItem As New clsCueItem
        With tmpCueItem
            .ItemType = "DVDPlayPause"
            .Title = "DVD player play/pause"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(tmpCueItem, -1)
    End Sub

    Private Sub mnuAddCDPlayPauseToCue_Click(sender As System.Object, e As System.EventArgs) Handles mnuAddCDPlayPauseToCue.Click
        Dim tmpCueItem As New clsCueItem
        With tmpCueItem
            .ItemType = "CDPlayPause"
            .Title = "CD player play/pause"
        End With
        CueControllers(ActiveCueListIndex).AddCueItem(tmpCueItem, -1)
    End Sub

#End Region ' Add to cue list

#Region "cue list save cue as"

    Private Sub mnuCueListSaveCueAs_Click(sender As System.Object, e As System.EventArgs) Handles mnuCueListSaveCueAs.Click
        mnuSaveCueAs.PerformClick()
    End Sub
#End Region

#Region "Power Edition upgrade handlers and registration"

    Private Sub mnuEnterPowerKey_Click(sender As System.Object, e As System.EventArgs)
        frmEnterKey.ShowDialog()
    End Sub

    Private Sub mnuEnterOtherKey_Click(sender As System.Object, e As System.EventArgs)
        frmEnterKey.ShowDialog()
    End Sub


    Private Sub mnuPowerUpgradeInfo_Click(sender As System.Object, e As System.EventArgs) Handles mnuPowerUpgradeInfo.Click
        frmPowerUpgradeInfo.ShowDialog(Me)
    End Sub

#End Region 'Power Edition upgrade handlers and registration

#Region "Trial Edition handlers"

    ''' <summary>
    ''' The two trial menu items act as a pair: the clicked one is checked and the other unchecked.
    ''' The setting changes, and the restart message appears, only when the choice actually differs
    ''' from the stored value.
    ''' </summary>
    Private Sub mnuTrialAsLiteEdition_Click(sender As System.Object, e As System.EventArgs) Handles mnuTrialAsLiteEdition.Click
        mnuTrialAsPowerEdition.Checked = False
        mnuTrialAsLiteEdition.Checked = True
        If My.Settings.DemoLite = False Then
            My.Settings.DemoLite = True
            MsgBox("You must close and restart PridaTia for the change to take effect. When you do, the 30 day trial version will now run as the Lite Edition.", MsgBoxStyle.Information, "Trial edition change")
        End If
    End Sub

    Private Sub mnuTrialAsPowerEdition_Click(sender As System.Object, e As System.EventArgs) Handles mnuTrialAsPowerEdition.Click
        mnuTrialAsPowerEdition.Checked = True
        mnuTrialAsLiteEdition.Checked = False
        If My.Settings.DemoLite = True Then
            My.Settings.DemoLite = False
            MsgBox("You must close and restart PridaTia for the change to take effect. When you do, the 30 day trial version will now run as the Power Edition.", MsgBoxStyle.Information, "Trial edition change")
        End If
    End Sub

#End Region 'Trial Edition handlers

#Region "MIDI in cues"

    Private Sub mnuAddMIDIToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MidiD As String, MidiFile As String
        MidiD = My.Settings.MIDIFolder
        If MidiD = "" Or Not FolderExists(MidiD) Then MidiD = GetDesktopFolder
        MidiFile = InputFileSingle("Select MIDI to add", MidiD, ".mro", True, "MIDI files|*.mid;*.midi;*.rmi", "Open", "")
        If FileExists(MidiFile) Then
            My.Settings.MIDIFolder = PathOnly(MidiFile)
            Dim tmpCueItem As New clsCueItem
            With tmpCueItem
                .ItemType = "MIDI"
                .Title = NoPath(MidiFile)
                .ItemData = MidiFile
            End With
            CueControllers(ActiveCueListIndex).AddCueItem(tmpCueItem, -1)
        End If
    End Sub

#End Region 'MIDI in cues

#Region "Wallpaper"

    Private Sub SetWindowsWallpaperToProjectedImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuSetWindowsWallpaperToProjectedImage.Click
        ' Asks for confirmation only when a visible feed is showing live video; answering No
        ' leaves before the cursor changes or anything is written.
        If AnyFeedPlayingLiveVideo() Then
            If MsgBox("One of your feeds is currently showing live video. It will be cleared to black if you proceed. Click 'Yes' to proceed or 'No' to abort", MsgBoxStyle.YesNo, "Live video will be cleared") = MsgBoxResult.No Then Exit Sub
        End If
        ' The wait cursor covers the capture of every visible feed to a bitmap, which happens
        ' before the selection dialog opens.
        Me.Cursor = Cursors.WaitCursor
        Dim tmpFN As String = GetWallPaperFolder() & "CurrentWallpaper.bmp"    'Get picture file in NOT UNICODE
        Dim PicFN As String, ctr As Integer
        Dim tmpForm As New frmWallpaperSelectFeed
        ctr = 1
        ' Every visible feed is rendered to FeedN.bmp in the wallpaper folder and loaded into the
        ' matching picture box of the selection form. One Try covers all five, so an exception on
        ' one feed skips the feeds after it, while the dialog still opens with whatever was
        ' captured.
        Try
            If Feed1 IsNot Nothing Then
                If Feed1.Visible Then
                    PicFN = GetWallPaperFolder() + "Feed1.bmp"
                    FeedControllerAux.DisplayImageToFile(Feed1, PicFN)
                    tmpForm.picFeed1.BackgroundImage = LoadImageFromFile(PicFN, False, -1, -1)
                End If
            End If


            If Feed2 IsNot Nothing Then
                If Feed2.Visible Then
                    PicFN = GetWallPaperFolder() + "Feed2.bmp"
                    FeedControllerAux.DisplayImageToFile(Feed2, PicFN)
                    tmpForm.picFeed2.BackgroundImage = LoadImageFromFile(PicFN, False, -1, -1)
                End If
            End If


            If Feed3 IsNot Nothing Then
                If Feed3.Visible Then
                    PicFN = GetWallPaperFolder() + "Feed3.bmp"
                    FeedControllerAux.DisplayImageToFile(Feed3, PicFN)
                    tmpForm.picFeed3.BackgroundImage = LoadImageFromFile(PicFN, False, -1, -1)
                End If
            End If


            If feed4 IsNot Nothing Then
                If feed4.Visible Then
                    PicFN = GetWallPaperFolder() + "Feed4.bmp"
                    FeedControllerAux.DisplayImageToFile(feed4, PicFN)
                    tmpForm.picFeed4.BackgroundImage = LoadImageFromFile(PicFN, False, -1, -1)
                End If
            End If


            If feed5 IsNot Nothing Then
                If feed5.Visible Then
                    PicFN = GetWallPaperFolder() + "Feed5.bmp"
                    FeedControllerAux.DisplayImageToFile(feed5, PicFN)
                    tmpForm.picFeed5.BackgroundImage = LoadImageFromFile(PicFN, False, -1, -1)
                End If
            End If

        Catch
        End Try

        tmpForm.Initialize()
        ' The cursor is reset before the modal dialog so the user picks with a normal pointer, and
        ' it is set to wait again only if a choice is confirmed.
        Me.Cursor = Cursors.Default
        tmpForm.ShowDialog(Me)
        If Not tmpForm.Cancelled Then
            Me.Cursor = Cursors.WaitCursor          'Do it again.
            ' The chosen picture box's name decides which captured bitmap is copied to the fixed
            ' wallpaper file name. For example, picking picFeed3 copies Feed3.bmp over
            ' CurrentWallpaper.bmp.
            Select Case tmpForm.SelectedPb.Name
                Case "picFeed1"
                    FileCopy(GetWallPaperFolder() + "Feed1.bmp", tmpFN)
                Case "picFeed2"
                    FileCopy(GetWallPaperFolder() + "Feed2.bmp", tmpFN)
                Case "picFeed3"
                    FileCopy(GetWallPaperFolder() + "Feed3.bmp", tmpFN)
                Case "picFeed4"
                    FileCopy(GetWallPaperFolder() + "Feed4.bmp", tmpFN)
                Case "picFeed5"
                    FileCopy(GetWallPaperFolder() + "Feed5.bmp", tmpFN)
            End Select

            ' Errors while applying the wallpaper are reported to the user, unlike capture errors,
            ' which are swallowed above.
            Try
                If FileExists(tmpFN) Then
                    Dim Wallpaper As New clsWallpaper
                    Wallpaper.SetWallpaper(tmpFN)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error setting wallpaper")
            End Try
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its Cancelled and SelectedPb values have been read.
        tmpForm.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the five feeds in order and returns True at the first visible one whose video form's
    ''' file name is "Live" (case ignored) and that has video as its background. Hidden or Nothing
    ''' feeds are skipped.
    ''' </summary>
    Private Function AnyFeedPlayingLiveVideo() As Boolean
        'Check to see if any feeds are displaying live video
        If Feed1 IsNot Nothing Then
            If Feed1.Visible Then
                If Feed1.VideoForm.Filename = "Live" And Feed1.VideoBackground Then Return True
            End If
        End If
        If Feed2 IsNot Nothing Then
            If Feed2.Visible Then
                If Feed2.VideoForm.Filename = "Live" And Feed2.VideoBackground Then Return True
            End If
        End If
        If Feed3 IsNot Nothing Then
            If Feed3.Visible Then
                If Feed3.VideoForm.Filename = "Live" And Feed3.VideoBackground Then Return True
            End If
        End If
        If feed4 IsNot Nothing Then
            If feed4.Visible Then
                If feed4.VideoForm.Filename = "Live" And feed4.VideoBackground Then Return True
            End If
        End If
        If feed5 IsNot Nothing Then
            If feed5.Visible Then
                If feed5.VideoForm.Filename = "Live" And feed5.VideoBackground Then Return True
            End If
        End If
        Return False
    End Function

#End Region 'Wallpaper

#Region "Announcement Help option"

    Private Sub mnuAnnouncementsHelp_Click(sender As System.Object, e As System.EventArgs) Handles mnuAnnouncementsHelp.Click
        frmHelp.GototHelpPage("Announcements.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

#End Region 'Announcement Help option

#Region "RS232ProjControl"

    Private Sub mnuSerialPortProjectorControl_Click(sender As Object, e As System.EventArgs) Handles mnuSerialPortProjectorControl.Click
        ' Starts an executable from the application folder as a separate process; nothing waits
        ' for it or checks whether it started.
        Dim SerialPortProjectorControlInfo As New ProcessStartInfo(AppPath() & "RS232ProjControl.exe")
        Process.Start(SerialPortProjectorControlInfo)
    End Sub

#End Region 'RS232ProjControl

    Private Sub chkCDEnableCDPlayer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCDEnableCDPlayer.CheckedChanged
        ' While the CD state reads "Playing", MycmdCDPlay is called before the buttons are enabled
        ' or disabled to match the check box.
        If CDPlayState = "Playing" Then MycmdCDPlay()
        EnableDisableCDButtons(chkCDEnableCDPlayer.Checked)
    End Sub

#Region "DVD"
    Private Sub DVDOptions_Click(sender As Object, e As System.EventArgs) Handles mnuDVDOptions.Click
        If Not frmOptions.Visible Then
            frmOptions.Show(Me)
        End If
        ' The DVD node is selected after the show check, so the options window opens on the DVD
        ' page whether it was just shown or already open, and Focus brings it forward in either
        ' case.
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeDVD")
        frmOptions.TreeView1.Nodes("NodeDVD").EnsureVisible()
        frmOptions.Focus()
    End Sub

    Private Sub mnuDVDHelp_Click(sender As Object, e As System.EventArgs) Handles mnuDVDHelp.Click
        frmHelp.GototHelpPage("DVD.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub
#End Region
End Class
