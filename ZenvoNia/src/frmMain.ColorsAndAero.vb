' Applies icons and a colour scheme to the main form, sizes the mini-view bitmaps of the
' projection feeds, checks for desktop composition, and passes focus to a wireless presenter form.
' SetMyColors takes every icon from GetImage and every shade from the four colour helpers, then
' has each song controller recolour itself. CheckAero can set the shared NoFadeTransitions flag
' and can clear My.Settings.ShowAeroMessage, so it changes later transitions and whether the
' warning shows again. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports ZenvoNia.clsSongDatabase
Imports keyoti.rapidspell

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each icon comes from GetImage using a short key and an empty second argument. Many controls
    ''' share a key, such as "Tools" or "Projector", so changing what GetImage returns for a key
    ''' changes all of them. Colours come from GetLightLightColor, GetLightColor, GetDarkColor and
    ''' GetDarkDarkColor. Some controls are assigned more than once below, and only the last
    ''' assignment stays in effect.
    ''' </summary>
    Friend Sub SetMyColors()

        'Menus

        mnuVideoTutorials.Image = GetImage("Video", "")
        cmdNewCue.Image = GetImage("Plus", "")
        ' cmdOpenCue gets a BackgroundImage instead of an Image, so its placement follows
        ' BackgroundImageLayout rather than ImageAlign. cmdMessageStop and the volume picture
        ' boxes below are set the same way.
        cmdOpenCue.BackgroundImage = GetImage("Open", "")
        cmdSave.Image = GetImage("Save", "")
        cmdEditSongs.Image = GetImage("Edit", "")
        cmdSearchSongs.Image = GetImage("Search", "")
        cmdAddSongToCue.Image = GetImage("Plus", "")
        mnuCueListOpenCue.Image = GetImage("Open", "")
        mnuCueListSaveCue.Image = GetImage("Save", "")
        MnuSongListAddToCue.Image = GetImage("Plus", "")
        mnuSongListEdit.Image = GetImage("Edit", "")
        mnuOpenCue.Image = GetImage("Open", "")
        mnuSaveCue.Image = GetImage("Save", "")
        mnuNewCue.Image = GetImage("Plus", "")
        mnuCueListNewCue.Image = GetImage("Plus", "")
        mnuFile.Image = GetImage("Save", "")
        mnuBackupSongFile.Image = GetImage("Export", "")
        mnuRestoreSongFile.Image = GetImage("Import", "")
        mnuOptions.Image = GetImage("Tools", "")
        mnuImportSongsFromAnotherPridaTiaSongFile.Image = GetImage("Import", "")
        mnuImportGraphics.Image = GetImage("Picture", "")
        mnuEditProjectorDisplayTemplates.Image = GetImage("Projector", "")
        mnuFeed1On.Image = GetImage("Projector", "")
        mnuFeed2On.Image = GetImage("Projector", "")
        mnuFeed3On.Image = GetImage("Projector", "")
        mnuFeed4On.Image = GetImage("Projector", "")
        mnuFeed5On.Image = GetImage("Projector", "")
        mnuEditProjectorDisplayTemplates.Image = GetImage("Projector", "")
        mnuSongListSelectProjectorDisplayTemplates.Image = GetImage("Projector", "")
        mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Image = GetImage("Projector", "")
        mnuSongBrowser.Image = GetImage("Search", "")
        ToolStripButtonTools.Image = GetImage("Tools", "")
        cmdAddSongToCue.Image = GetImage("Plus", "")
        cmdEditSongs.Image = GetImage("Edit", "")
        tsButtonFeedToggle.Image = GetImage("No", "")
        cmdRemoveFromCue.Image = GetImage("Minus", "")
        cmdPauseAutorun.Image = GetImage("Pause", "")
        cmdStopAutorun.Image = GetImage("Stop", "")
        cmdRecorderSettings.Image = GetImage("Tools", "")
        cmdRecorderSave.Image = GetImage("Save", "")
        cmdRecorderRecord.Image = GetImage("Record", "")
        mnuHelp.Image = GetImage("Help", "")
        mnuWebsite.Image = GetImage("Web", "")
        mnuAbout.Image = GetImage("Info", "")
        mnuFeedOptions.Image = GetImage("Projector", "")
        cmdAudioRecorderInputLevel.Image = GetImage("Audio", "")
        cmdOpenRecordedAudioFolder.Image = GetImage("Open", "")
        mnuCueListSelectTemplates.Image = GetImage("Projector", "")
        mnuCueListRemoveFromCue.Image = GetImage("Minus", "")

        'Labels
        lblSpontaneous.Image = GetImage("Spont", "")
        lblBible4.Image = GetImage("Bible", "")
        lblVideos.Image = GetImage("Video", "")
        lblMessages.Image = GetImage("Message", "")
        lblAudio.Image = GetImage("Audio", "")
        cmdPrevPlayOrder.Image = GetImage("Reverse", "")
        cmdNextPlayOrder.Image = GetImage("Play", "")
        lblCDs.Image = GetImage("CD", "")
        lblDVDs.Image = GetImage("DVD", "")
        lblLaunchOther.Image = GetImage("Other", "")
        lblAnnouncement.Image = GetImage("Announcement", "")
        cmdShowWeb.Image = GetImage("Web", "")
        cmdShowPictures.Image = GetImage("Picture", "")
        cmdShowPowerPoint.Image = GetImage("PowerPoint", "")
        cmdShowOOImpress.Image = GetImage("OO", "")
        mnuBackupDataFolder.Image = GetImage("Export", "")
        mnuBackupGraphicsFolder.Image = GetImage("Export", "")
        mnuRestoreDataFolder.Image = GetImage("Import", "")
        mnuRestoreGraphics.Image = GetImage("Import", "")
        SongDatabaseStatsToolStripMenuItem.Image = GetImage("Stats", "")

        'Video Player
        cmdVideoPlayerPlay.Image = GetImage("Play", "")
        cmdVideoPlayerRewind.Image = GetImage("Rewind", "")
        picVideoPlayerVolume.BackgroundImage = GetImage("Audio", "")
        picAudioPlayerVolume.BackgroundImage = GetImage("Audio", "")
        cmdVideoOptions.Image = GetImage("Tools", "")

        'Add Controls
        mnuShowTitleAuthorCopyrightOn.Image = GetImage("ShowTitle", "")
        mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Image = GetImage("ShowTitle", "")

        mnuSongListSelectTransitions.Image = GetImage("Transition", "")
        mnuSelectTransitionsForHighlightedSongs.Image = GetImage("Transition", "")
        mnuCueListSelectTransitions.Image = GetImage("Transition", "")
        mnuCueListShowTitleAuthorCopyrightOn.Image = GetImage("ShowTitle", "")

        mnuAddClearAll.Image = GetImage("ClearAll", "")
        mnuAddClearToBackground.Image = GetImage("ClearToBackground", "")
        mnuAddShowLogo.Image = GetImage("Logo", "")
        mnuCueItemPaste.Image = GetImage("Paste", "")
        mnuCueCopyItem.Image = GetImage("Copy", "")
        mnuCueListEditItem.Image = GetImage("Edit", "")

        'cmd buttons
        cmdMessageStop.BackgroundImage = GetImage("Close", "")
        tsMessagePrevious.Image = GetImage("Message", "")

        'Wireless presenter
        mnuWirelessPresenterModeOptions.Image = GetImage("Tools", "")
        WirelessPresenterModeToolStripMenuItem.Image = GetImage("Wireless", "")
        mnuWirelessPresenterModeEnable.Image = GetImage("Wireless", "")
        mnuWirelessPresenterModeHelp.Image = GetImage("Help", "")

        'Cue List add controls
        mnuCueListAddPictures.Image = GetImage("Picture", "")
        mnuCueListAddPowerPoint.Image = GetImage("PowerPoint", "")
        mnuCueListAddClearAll.Image = GetImage("ClearAll", "")
        mnuCueListAddClearToBackground.Image = GetImage("ClearToBackground", "")
        mnuCueListAddShowLogo.Image = GetImage("Logo", "")
        mnuCueListAddWeb.Image = GetImage("Web", "")
        mnuCueListAddOO.Image = GetImage("OO", "")

        'DVD Tools
        cmdDVDPlay.Image = GetImage("Play", "")
        cmdDVDDown.Image = GetImage("Down", "")
        cmdDVDUp.Image = GetImage("Up", "")
        cmdDVDLeft.Image = GetImage("Left", "")
        cmdDVDRight.Image = GetImage("Right", "")
        cmdDVDFF.Image = GetImage("FastForward", "")
        cmdDVDRew.Image = GetImage("Rewind", "")
        cmdDVDSkipBack.Image = GetImage("Previous", "")
        cmdDVDSkipForward.Image = GetImage("Next", "")
        mnuDVDOptions.Image = GetImage("Tools", "")
        mnuDVDHelp.Image = GetImage("Help", "")
        mnuSaveCueAs.Image = GetImage("Save", "")

        cmdCueTools.Image = GetImage("Tools", "")
        mnuCueToolsCopy.Image = GetImage("Copy", "")
        mnuCueToolsPrint.Image = GetImage("Print", "")

        'CD Tools
        cmdCDPlay.Image = GetImage("Play", "")
        cmdCDPrev.Image = GetImage("Previous", "")
        cmdCDNext.Image = GetImage("Next", "")
        cmdCDRew.Image = GetImage("Rewind", "")
        cmdCDFF.Image = GetImage("FastForward", "")
        cmdCDTools.Image = GetImage("Tools", "")

        'Audio Player Tools
        cmdAudioPlayerPlay.Image = GetImage("Play", "")
        cmdAudioOptions.Image = GetImage("Tools", "")
        cmdAudioPlayerRewind.Image = GetImage("Rewind", "")

        'Announcement tools
        cmdAnnouncementTextBoxOptions.Image = GetImage("Tools", "")

        cmdAlarmTimer.Image = GetImage("Clock", "")
        mnuAlarmOptions.Image = GetImage("Tools", "")

        cmdSpontaneousPreviousTexts.Image = GetImage("Spont", "")

        cmdClearToBackgroundTransitions.Image = GetImage("ClearToBackground", "")
        cmdClearToBlackTransitions.Image = GetImage("ClearAll", "")
        cmdShowLogoTransitions.Image = GetImage("Logo", "")
        cmdRestoreVJ.Image = GetImage("Video", "")

        mnuAnnouncementSelectDisplayTemplates.Image = GetImage("Projector", "")
        mnuAnnouncementSelectTransitions.Image = GetImage("Transition", "")
        mnuAnnouncementOptions.Image = GetImage("Tools", "")

        cmdLogoOptions.Image = GetImage("Tools", "")

        cmdSongSelectDefaultPRJs.Image = GetImage("Projector", "")
        cmdSongSelectDefaultTemplates.Image = GetImage("Transition", "")
        cmdMoreSongOptions.Image = GetImage("Tools", "")

        tsSongOptions.Image = GetImage("Tools", "")
        mnuPackSuitcase.Image = GetImage("Pack", "")
        mnuUnpackSuitcase.Image = GetImage("Unpack", "")
        mnuAutorunCueList.Image = GetImage("Play", "")
        ' The autorun, macro play and macro record labels pair the light background with the
        ' darkest foreground shade. Keep the two together if either shade changes.
        lblAutorunInProgress.BackColor = GetLightColor()
        lblAutorunInProgress.ForeColor = GetDarkDarkColor()
        lblMacroPlayInProgress.BackColor = GetLightColor()
        lblMacroPlayInProgress.ForeColor = GetDarkDarkColor()
        lblMacroRecordInProgress.BackColor = GetLightColor()
        lblMacroRecordInProgress.ForeColor = GetDarkDarkColor()

        mnuSetCueListAutorunTime.Image = GetImage("Play", "")
        mnuSongControllerClearTextBoxes.Image = GetImage("ClearAll", "")

        mnuMacroPlay.Image = GetImage("Play", "")
        mnuMacroRecord.Image = GetImage("Record", "")
        mnuMacroHelp.Image = GetImage("Help", "")
        mnuMacros.Image = GetImage("Play", "")

        mnuCueListRenameItem.Image = GetImage("Rename", "")
        mnuCueListAddMacro.Image = GetImage("Play", "")

        picCDVolume.BackgroundImage = GetImage("Audio", "")
        picDVDMute.BackgroundImage = GetImage("Audio", "")

        'Network Remote Control
        mnuNetworkRemoteControlStartSlaveMode.Image = GetImage("Play", "")
        mnuNetworkRemoteControlHelp.Image = GetImage("Help", "")
        mnuNetworkRemoteControl.Image = GetImage("Play", "")

        mnuHelpContents.Image = GetImage("Help", "")
        mnuHelpGettingStarted.Image = GetImage("Help", "")
        mnuTutorials.Image = GetImage("Help", "")

        mnuPlayOrderClear.Image = GetImage("ClearAll", "")
        mnuPlayOrderResetToTop.Image = GetImage("Refresh", "")

        cmdDVDMessageClose.Image = GetImage("Close", "")
        gbDVDMustBeInDrive.BackColor = GetLightLightColor()

        cmdClearTransitions.Image = GetImage("Transition", "")

        mnuPurchase.Image = GetImage("Cart", "")
        mnuEnterKey.Image = GetImage("Key", "")
        cmdGetNow.Image = GetImage("Other", "")

        mnuAlarmOptions.Image = GetImage("Tools", "")
        mnuTimerPause.Image = GetImage("Pause", "")
        mnuTimerReset.Image = GetImage("Refresh", "")
        mnuTimerStart.Image = GetImage("Play", "")
        mnuCueToolsPackSuitcaseForCurrentCueList.Image = GetImage("Pack", "")
        mnuCueToolsUnpackASuitcase.Image = GetImage("Unpack", "")

        mnuControlAutoRunCueList.Image = GetImage("Play", "")
        mnuAudioRemoveSelectedItem.Image = GetImage("Minus", "")
        mnuCueListImportSong.Image = GetImage("Import", "")

        mnuTimerCountdownVideos.Image = GetImage("Video", "")
        mnuFeedStatusDisplay.Image = GetImage("Projector", "")

        mnuCueListSaveCueAs.Image = GetImage("Save", "")

        ' Each clsSongController colours its own controls through SetColors, so song-controller
        ' styling is not done in this method. An empty SongControllers collection just skips this
        ' step.
        Dim ctlr As clsSongController
        For Each ctlr In SongControllers
            ctlr.SetColors()
        Next

        'ToolStrips
        lvwSongs.BackColor = Color.White

        ' The tab pages use the lightest shade. lvwSongs, set just above, is fixed to white and
        ' does not follow the helpers.
        BiblePage.BackColor = GetLightLightColor()
        MessagePage.BackColor = GetLightLightColor()
        AnnouncementPage.BackColor = GetLightLightColor()
        SpontTextPage.BackColor = GetLightLightColor()
        VideoPage.BackColor = GetLightLightColor()
        AudioPage.BackColor = GetLightLightColor()
        DVDPage.BackColor = GetLightLightColor()
        CDPage.BackColor = GetLightLightColor()
        OtherPage.BackColor = GetLightLightColor()

        ' The inner parts of the three line-length indicators take the lightest shade. Their outer
        ' panels, set a few lines below, take the dark shade, so each indicator shows a dark frame
        ' around a light fill.
        pnlAnnouncementLineLengthIndicator.BackColor = GetLightLightColor()
        pnlBibleLineLengthInner.BackColor = GetLightLightColor()
        pnlSpontLineLength.BackColor = GetLightLightColor()
 
        ' Tool strips, the main table layout, the recorder status box and the song list menu use
        ' the light shade, one step darker than the tab pages.
        tsFeedToggle.BackColor = GetLightColor()
        ToolStrip1.BackColor = GetLightColor()
        ToolStrip2.BackColor = GetLightColor()
        TableLayoutPanel1.BackColor = GetLightColor()
        txtRecorderGoing.BackColor = GetLightColor()
        mnuSongList.BackColor = GetLightColor()

        pbRecorderLevel.ForeColor = GetDarkColor()
        pnlAnnouncementLineLengthOuter.BackColor = GetDarkColor()
        pnlSpontLineLengthOuter.BackColor = GetDarkColor()
        pnlBibleLineLengthOuter.BackColor = GetDarkColor()

        ' The two video position lines use the darkest shade for their borders, the same shade as
        ' the in-progress label text.
        LineVideoPlayerPositionIn.BorderColor = GetDarkDarkColor()
        LineVideoPlayerPositionOut.BorderColor = GetDarkDarkColor()

        ToolStrip3.BackColor = GetLightColor()
        tsSongTools.BackColor = GetLightColor()
        tsCueTools.BackColor = GetLightColor()
        ' These tool strips, and the audio, CD and message strips after them, take the lightest
        ' shade rather than the light one used by the strips just above.
        tsSpontaneousPreviousTexts.BackColor = GetLightLightColor()
        tsAnnouncementOptions.BackColor = GetLightLightColor()

        tsAudioOptions.BackColor = GetLightLightColor()
        tsCDTools.BackColor = GetLightLightColor()
        tsMessage.BackColor = GetLightLightColor()

        'Other buttons

        AudioListMenuRemoveSelectedItems.Image = GetImage("Minus", "")
        AudioListMenuSelectItems.Image = GetImage("Plus", "")
        mnuCDSelectCDDrive.Image = GetImage("CD", "")

        mnuGettingStartedManual.Image = GetImage("Help", "")

        mnuVJMode.Image = GetImage("Video", "")

        AddMacroToCueToolStripMenuItem.Image = GetImage("Play", "")

        mnuAddAudioPlaypauseToCue.Image = GetImage("Audio", "")
        mnuAddVideoPlaypauseToCue.Image = GetImage("Video", "")

        AddAudioPlaypauseToolStripMenuItem.Image = GetImage("Audio", "")
        AddVideoPlaypauseToolStripMenuItem.Image = GetImage("Video", "")

        mnuAddCDPlayPauseToCue.Image = GetImage("CD", "")
        mnuAddDVDPlayPauseToCue.Image = GetImage("DVD", "")

        cmdDVDTools.Image = GetImage("Tools", "")

        AddCDPlaypauseToolStripMenuItem.Image = GetImage("CD", "")
        AddDVDPlaypauseToolStripMenuItem.Image = GetImage("DVD", "")

        mnuUpgradeToPowerEdition.Image = GetImage("Other", "")
        mnuPowerUpgradeInfo.Image = GetImage("Info", "")

        mnuTrialRunsAs.Image = GetImage("PridaTia", "")

        ' This replaces the "Reverse" icon set earlier for cmdPrevPlayOrder, and the next
        ' assignment replaces "Play" on cmdNextPlayOrder. So "Previous" and "Next" are what the
        ' user sees.
        cmdPrevPlayOrder.Image = GetImage("Previous", "")

        cmdNextPlayOrder.Image = GetImage("Next", "")

        mnuSetWindowsWallpaperToProjectedImage.Image = GetImage("ClearToBackground", "")

        mnuAnnouncementsHelp.Image = GetImage("Help", "")

        mnuSerialPortProjectorControl.Image = GetImage("Projector", "")

    End Sub

    ''' <summary>
    ''' The target size is the width and height of the picMiniView box of the FeedList item at
    ''' ActiveCueListIndex, so that index must be valid in FeedList. Feed0 is resized first on its
    ''' own line, so it gets this size whether or not FeedList holds it.
    ''' </summary>
    Friend Sub ResizeMiniViewBMPs()

        'Resize the bmps used for minimiews if the ratio of width to height is much different

        Feed0.ResizebmpMiniView(FeedList.Item(ActiveCueListIndex).picMiniView.Width, FeedList.Item(ActiveCueListIndex).picMiniView.Height)

        ' Every feed in FeedList gets the same dimensions, including the feed whose box supplies
        ' them.
        Dim FeedLoopCounter As clsProjector
        For Each FeedLoopCounter In FeedList
            FeedLoopCounter.ResizebmpMiniView(FeedList.Item(ActiveCueListIndex).picMiniView.Width, FeedList.Item(ActiveCueListIndex).picMiniView.Height)
        Next

    End Sub

    ''' <summary>
    ''' Decides whether fade transitions should be turned off, and shows at most one warning per
    ''' call. A pre-Vista system gets the version message. A later system that is not compositing
    ''' gets the Aero message. Any exception goes to the Catch, which always turns fades off.
    ''' NoFadeTransitions is only ever set to True here, never back to False.
    ''' </summary>
    Friend Sub CheckAero()

        'Shows message if Windows does not have composition enabled

        Dim IsCompositing As Boolean = False

        ' IsCompositing starts as False, so if the call never fills it the code treats the system
        ' as not compositing.
        Try
            ' The returned value is turned into a string and thrown away. The code relies on the
            ' call writing the composition state into IsCompositing. If the call throws, control
            ' goes straight to the Catch and neither branch below is tested.
            DwmIsCompositionEnabled(IsCompositing).ToString()
            ' Not binds tighter than And, so this reads as (not at least Vista) And
            ' ShowAeroMessage. When ShowAeroMessage is False neither branch runs, so
            ' NoFadeTransitions keeps its value. For example, a Vista-or-later system with
            ' composition off and the message turned off leaves fades enabled.
            If Not WindowsVersionIsAtLeastVista And My.Settings.ShowAeroMessage Then  'If older than Vista
                'Don't attempt fade transitions if not compositing- it won't work
                NoFadeTransitions = True
                ' Initialize must run before ShowDialog so the title, text and icon name are in
                ' place before the form is displayed.
                Dim Msg As New frmMessage
                Msg.Initialize("Windows Vista or higher with Aero recommended for projection", "PridaTia's text over video with fade transitions require Windows Vista Home Premium or Windows 7 Home Premium (or higher) with Aero enabled to work properly. Windows XP and basic/starter versions of Vista and Seven will work fine for song editing and other administrative functions but are not recommended for projection.", True, "Exclamation")
                Msg.ShowDialog(Me)
                ' CheckBox1 works as a do-not-show-again box. Checked stores False, so later calls
                ' skip both messages, and with no exception they also leave NoFadeTransitions
                ' unchanged. Unchecked keeps the warning on.
                My.Settings.ShowAeroMessage = Not Msg.CheckBox1.Checked
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here, after CheckBox1 has been read.
                Msg.Dispose()
            ElseIf Not IsCompositing And My.Settings.ShowAeroMessage Then  'If not compositing do not show this again is NOT checked
                'Don't attempt fade transitions if not compositing- it won't work
                NoFadeTransitions = True
                ' This branch is reached only on Vista or later with no composition reported. Its
                ' text tells the user how to switch to an Aero theme instead of pointing to an
                ' older Windows version.
                Dim Msg As New frmMessage
                Msg.Initialize("Aero recommended for projection", "Windows Desktop Manager Composition (Aero) is currently disabled. PridaTia's text over video and fade transitions require Windows Desktop Manager Composition to work properly." & vbNewLine & vbNewLine & "To correct this, select an 'Aero' desktop theme by right-clicking an empty part of your Windows desktop and select 'Personalize'. Then chose a theme other than a 'Basic' or 'High contrast' theme. If you are running a 'Starter' or 'Basic' version of Windows you will have to upgrade to a version of Windows that supports Aero.", True, "Exclamation")
                Msg.ShowDialog(Me)
                My.Settings.ShowAeroMessage = Not Msg.CheckBox1.Checked
                Msg.Dispose()
            End If
        Catch ex As Exception
            'If not compositing 

            'Don't attempt fade transitions if not compositing- it won't work
            NoFadeTransitions = True

            ' The fade flag is set before the setting is checked, so an exception turns fades off
            ' even when the message is disabled. The message here is the same version text as the
            ' pre-Vista branch.
            If My.Settings.ShowAeroMessage Then
                Dim Msg As New frmMessage
                Msg.Initialize("Windows Vista or higher with Aero recommended for projection", "PridaTia's text over video with fade transitions require Windows Vista Home Premium or Windows 7 Home Premium (or higher) with Aero enabled to work properly. Windows XP and basic/starter versions of Vista and Seven will work fine for song editing and other administrative functions but are not recommended for projection.", True, "Exclamation")
                Msg.ShowDialog(Me)
                My.Settings.ShowAeroMessage = Not Msg.CheckBox1.Checked
                Msg.Dispose()

            End If

        End Try


    End Sub



    Private Sub frmMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        ' Whenever the main form gains focus while a wireless presenter form exists, focus moves
        ' on to that form, so keyboard input goes there. When WirelessPresenterForm is Nothing,
        ' the main form keeps focus.
        If WirelessPresenterForm IsNot Nothing Then WirelessPresenterForm.Focus()

    End Sub

End Class 'frmMain
