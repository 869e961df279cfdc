Option Compare Text
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports ZenvoNia.clsProjector
Imports ZenvoNia.BibleData
Imports AxVIDEOCAPXLib
Imports System.Threading
Imports System.Net.WebRequestMethods
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup runs strictly in order: settings migration and reset, edition, media setup, Bible,
    ''' controllers, monitors and feeds, then cue lists. The process is ended outright for a reset
    ''' request, a version error and an expired demo.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Log.WriteEntry(Me.Name & " Load event entry")

        '=================================================================================================
        'If necessary, bring over all user settings from the last time this version was run.
        'Also, determine whether in demo mode
        If My.Settings.NeedToUpgradeSettings Then
            Try
                My.Settings.Upgrade()
                Log.WriteEntry(Me.Name & " My.Settings upgraded")
            Catch ex As Exception
                DisplayErrorMessage(ex, "Old My.Settings could not be imported")
            End Try
            ' The flag is cleared even when Upgrade throws. A failing upgrade is therefore
            ' reported once and not retried on every start.
            My.Settings.NeedToUpgradeSettings = False
            My.Settings.Save()
        Else
            Log.WriteEntry(Me.Name & " My.Settings upgrade skipped (not needed)")
        End If

        'Reset all settings to default if this has been specified.
        If My.Settings.ResetSettingsToDefault = True Then
            ' Reset returns every setting to its default. dintr and aedt are read before the reset
            ' and written back after it, so they survive.
            Dim lcy As String = My.Settings.dintr 'Date installed
            Dim ldw As Integer = My.Settings.aedt 'serial
            'reset all settings
            My.Settings.Reset()
            'Put back the data that should not be lost
            My.Settings.dintr = lcy
            My.Settings.aedt = ldw
            'Set NeedToUpgradeSettings to false so that values saved here are not blasted after cancellation
            My.Settings.NeedToUpgradeSettings = False
            My.Settings.Save()
            Log.WriteEntry(Me.Name & "My.Settings have been reset to default.")
        End If

        'Allow for a command line launch to perform a settings reset
        For Each arg As String In My.Application.CommandLineArgs
            ' A "Reset only" launch without quotes arrives as two arguments, "Reset" and "only".
            ' The first one matches here. The reset itself happens on the next launch, in the
            ' ResetSettingsToDefault block above; End stops this run immediately.
            If arg = "" Then Continue For
            'can be "Reset" or "Reset only"
            If LCase(arg) = "reset" Then
                Log.WriteEntry(Me.Name & "Shutting down for My.Settings reset.")
                My.Settings.ResetSettingsToDefault = True
                My.Settings.Save()
                MsgBox("Resetting all options to default and closing. Restart PridaTia to complete the reset process.", MsgBoxStyle.OkOnly, "Performing settings reset")
                End
            End If
        Next

        ' Older timer type names are mapped to their current equivalents. Under Option Compare
        ' Text, these comparisons ignore case.
        If My.Settings.TimerType = "Count down" Then My.Settings.TimerType = "Count-down, off-screen"
        If My.Settings.TimerType = "Count up" Then My.Settings.TimerType = "Count-up, off-screen"
        '=========================================================================
        'Configure everything to be the demo version if this is still in demo mode

        Log.WriteEntry(Me.Name & "Determining version")
        Try


            If IsDemo = True Then
                RegisteredState = "Demo"
                RegisteredDaysLeft = DemoDaysRemaining().ToString
                If My.Settings.FirstRun Then
                    frmPowerOrLite.ShowDialog()
                End If
                LightEdition = My.Settings.DemoLite
                mnuUpgradeToPowerEdition.Visible = False
            Else 'is NOT in demo mode
                RegisteredState = "Registered"
                RegisteredDaysLeft = "" 'registered, so no days left in demo
                mnuTrialRunsAs.Visible = False
                If Not LightEdition Then
                    mnuUpgradeToPowerEdition.Visible = False
                End If
            End If

            ' The upgrade divider stays visible in demo mode and in Lite. It is hidden only for a
            ' registered Power edition.
            If IsDemo = False And LightEdition = False Then mnuUpgradeDivider.Visible = False

        Catch ex As Exception
            MsgBox("An error occurred launching PridaTia. Contact support@presenter-vendor.example with error code: 7896." & vbCrLf & ex.Message)
            End
        End Try
        'Now the menu item may need to be checked.
        If LightEdition Then
            AppTitle = "PridaTia Lite Edition"
            mnuTrialAsLiteEdition.Checked = True
            mnuTrialAsPowerEdition.Checked = False
        Else
            AppTitle = "ZenvoNia Edition"
            mnuTrialAsLiteEdition.Checked = False
            mnuTrialAsPowerEdition.Checked = True
        End If

        Log.WriteEntry(Me.Name & "Checking version")
        If LightEdition Then 'Must reconfigure all items not found in the light edition. 
            'Turn off all items that don't apply
            My.Settings.AutoIdentifyFeedsAtStartup = False

            'No Message/Feeds or DVD/Feeds in light
            gbMessageFeeds.Visible = False
            gbVideoFeeds.Visible = False
            gbDVDFeeds.Visible = False
            optDVDFeed1.Checked = True

            'Turn off feeds 2, 3, 4, and 5 and make their tabs invisible
            TabFeedView2.Visible = False
            ' Each RemoveAt(1) shifts the later pages down by one. Four calls therefore remove the
            ' pages that started at positions 1 to 4, leaving only page 0. The resizing of pages 1
            ' to 4 near the end of Load runs only outside Lite for this reason.
            TabProjView.TabPages.RemoveAt(1)
            TabProjView.TabPages.RemoveAt(1)
            TabProjView.TabPages.RemoveAt(1)
            TabProjView.TabPages.RemoveAt(1)
            TabFeedView4.Visible = False
            TabFeedView5.Visible = False
            mnuFeed2On.Visible = False
            mnuFeed3On.Visible = False
            mnuFeed4On.Visible = False
            mnuFeed5On.Visible = False

            'No macros or remote control in Light
            AddMacroToCueToolStripMenuItem.Visible = False
            MacroToolStripSeparator.Visible = False
            mnuCueListAddMacro.Visible = False
            mnuAutorunCueList.Visible = False
            CueListAutorunSeparator1.Visible = False
            mnuControlAutoRunCueList.Visible = False
            MacrosSeparator2.Visible = False
            mnuNetworkRemoteControl.Visible = False
            NetworkRemoteSeparator1.Visible = False
            mnuMacros.Visible = False
            MacrosSeparator2.Visible = False
            CueListAutoRunSeparator2.Visible = False

            'reset and VJ not in light
            mnuRelocate.Visible = False
            mnuResetPridaTiaFoldersToDefault.Visible = False
            mnuVJMode.Visible = False
            VJModeSeparator.Visible = False

            'Modify the spot song text area for light
            tabSpontSongText.TabPages.RemoveAt(1)
            tabSpontSongText.TabPages(0).Text = "Spontaneous text"

            'Modify the announcement text area for light
            TabAnnouncements.TabPages.RemoveAt(1)
            TabAnnouncements.TabPages(0).Text = "Announcement text"

            'proper initialization of project text
            My.Settings.BibleAltLangVersion = "None"
            TabBibleCopyPaste.TabPages.RemoveAt(1)
            ' One flag per feed, 1 to 5, separated by pipes; only Feed 1 is on.
            My.Settings.TimerOnScreenFeedCheckBoxes = "True|False|False|False|False"
            My.Settings.TimerFeedCheckBoxes = "True|False|False|False|False"
        End If

        Log.WriteEntry(Me.Name & " Populating feed status image list")
        ' The order of these Add calls fixes each image's position in the list. Image.FromFile
        ' throws if a file is missing, and nothing here catches it, so Load would stop.
        ilFeedStatus.Add(Image.FromFile(AppPath() & "Feed disabled.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "FeedInit.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "NotEnoughDisplays.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "PlayingDVD.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "ShowingLiveVideo.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "ShowingVideo.jpg"))
        ilFeedStatus.Add(Image.FromFile(AppPath() & "ShowingWeb.jpg"))

        Log.WriteEntry(Me.Name & " Populating standard Bible book names")
        BibleData.PopulateStandardBookNames("King James")

        '=========================================================================
        'Determine whether to use VLC or original code for dvd playback
        Log.WriteEntry(Me.Name & " Determining DVD playback method")
        ' "UseCodec" skips VLC detection entirely; every other value detects VLC. A stored
        ' "UseVLC" with no VLC present is downgraded to "AutoDetect", so the next start detects
        ' again.
        Select Case My.Settings.DVDMethod
            Case "UseCodec" 'no use of VLC
                UsingVLCForDVD = False
            Case Else 'detection is required
                UsingVLCForDVD = IsVLCInstalled()
                If UsingVLCForDVD = False And My.Settings.DVDMethod = "UseVLC" Then My.Settings.DVDMethod = "AutoDetect"
        End Select


        If UsingVLCForDVD = True Then
            Try
                ' The library and plugin paths and the log options are set before Initialize,
                ' which loads libvlc from those paths.
                Vlc.DotNet.Core.VlcContext.LibVlcDllsPath = GetVLCPath()
                Vlc.DotNet.Core.VlcContext.LibVlcPluginsPath = GetVLCPluginsPath()
                Vlc.DotNet.Core.VlcContext.StartupOptions.LogOptions.LogInFile = False
                Vlc.DotNet.Core.VlcContext.StartupOptions.LogOptions.ShowLoggerConsole = False
                Vlc.DotNet.Core.VlcContext.StartupOptions.LogOptions.Verbosity = Vlc.DotNet.Core.VlcLogVerbosities.None
                Vlc.DotNet.Core.VlcContext.Initialize()
                lblNoDVDNavButtons.Visible = True
                Log.WriteEntry(Me.Name & " VLC control initialized")
            Catch
                MsgBox("The VLC Media Player folder was found, but the files required could not be found. To correct this, reinstall the VLC Media Player or set DVD playback method to 'Use compatible codec'.", MsgBoxStyle.Exclamation, "DVD playback initialization error")
                Log.WriteEntry(Me.Name & " VLC initialization failed. VLC folder found but required files missing.")
                UsingVLCForDVD = False
                My.Settings.DVDMethod = "AutoDetect"
                lblNoDVDNavButtons.Visible = False
            End Try
        Else
            lblNoDVDNavButtons.Visible = False
        End If

        Log.WriteEntry(Me.Name & " DVD playback init complete, begin reorder tab pages")
        '====================================
        'Re-order the media tab pages as defined in settings
        If My.Settings.MediaTabPageOrder <> "" Then
            Try

                Dim ltpnames() As String
                Dim lnewtps As New List(Of TabPage)
                Dim lextratps As New List(Of TabPage)
                Dim ltpnamesidx As Integer
                ltpnames = Split(My.Settings.MediaTabPageOrder, "|")

                'identify and excapsulate any tab pages not present in the user's
                'version of WH that are in the list.
                ltpnamesidx = 0

                ' Names that match no page are skipped through the empty Catch, so an entry for a
                ' page this edition lacks does not stop the reorder.
                For Each tpname As String In ltpnames
                    Try
                        lnewtps.Add(TabMedia.TabPages.Item(tpname))
                    Catch
                    End Try
                Next

                For Each tpname As String In ltpnames
                    Try
                        TabMedia.TabPages.Remove(TabMedia.TabPages.Item(tpname))
                    Catch
                    End Try
                Next
                'remove any tabs that were not on the list, and save them to add back

                If TabMedia.TabPages.Count > 0 Then
                    For Each tpg In TabMedia.TabPages
                        lextratps.Add(tpg)
                    Next
                    TabMedia.TabPages.Clear()
                End If

                'reorganize them as per the list
                For Each tpname As String In ltpnames
                    For Each tp As TabPage In lnewtps
                        If tp.Name = tpname Then TabMedia.TabPages.Add(tp)
                    Next
                Next

                'restore the any left over
                If lextratps.Count > 0 Then
                    For Each tp As TabPage In lextratps
                        TabMedia.TabPages.Add(tp)
                    Next
                End If
            Catch ex As Exception
                DisplayErrorMessage(ex, "Media tab page reorder error")
            End Try
        End If

        Log.WriteEntry(Me.Name & " Reorder media tab pages complete")

        ' The DVD-in-drive notice is shown only when its setting is on and VLC is not handling
        ' DVDs.
        gbDVDMustBeInDrive.Visible = (My.Settings.ShowDVDMessage And Not UsingVLCForDVD)

        If RegisteredState <> "Registered" Then
            ' RegisteredDaysLeft holds the number from DemoDaysRemaining in demo mode. Zero or
            ' negative shows the purchase dialog, and End then terminates the process without
            ' finishing Load. Registered runs never reach this CInt, because their value is an
            ' empty string.
            If CInt(RegisteredDaysLeft) < 1 Then
                With New frmBuy
                    .Text = "The 30 day demo period has expired"
                    .Label8.Visible = False
                    .Label9.Visible = False
                    .Label10.Visible = True
                    .ShowDialog()
                End With
                End
            End If
            'still in demo
            cmdGetNow.Visible = True
            tsSepGetNow.Visible = True
        End If
        ' FirstRun is captured before it is cleared, so FirstRunInit still runs exactly once on
        ' the first launch. The demo branch above also read FirstRun to show the edition chooser.
        FirstTimeRunning = My.Settings.FirstRun
        If My.Settings.FirstRun Then My.Settings.FirstRun = False
        If FirstTimeRunning Then FirstRunInit()
        Log.WriteEntry(Me.Name & " FirstRunInit() complete")

        'Spell check
        With RapidSpellAsYouTypePrimary
            ' Example: a SpellCheckPrimaryDict of "English" loads English.dict from the
            ' application data folder.
            .DictFilePath = GetAppDataFolder() & My.Settings.SpellCheckPrimaryDict & ".dict"
            .UserDictionaryFile = GetAppDataFolder() & "UserPrimary.dict"
            .AddTextBoxBase(txtBibleCopyPaste)
            .AddTextBoxBase(txtSpontTextPrimary)
            .AddTextBoxBase(txtMessage)
            .AddTextBoxBase(txtAnnouncementPrimaryLanguage)
            .AddTextBoxBase(txtAnnouncementTitle)
            .CheckAsYouType = My.Settings.SpellCheckEnabled
        End With

        With RapidSpellAsYouTypeAlternate
            .DictFilePath = GetAppDataFolder() & My.Settings.SpellCheckAlternateDict & ".dict"
            .UserDictionaryFile = GetAppDataFolder() & "UserAlternate.dict"
            .AddTextBoxBase(txtBibleCopyPasteAltLang)
            .AddTextBoxBase(txtSpontTextSecondary)
            .AddTextBoxBase(txtAnnouncementSecondaryLanguage)
            .CheckAsYouType = My.Settings.SpellCheckAltLangEnabled
        End With
        Log.WriteEntry(Me.Name & " RapidSpellAsYouTypePrimary and RapidSpellAsYouTypeSecondary initial settings complete")

        'Set Announcments language to EDT
        Try
            ' Index 0 stays selected when no item's text matches AnnouncementDisplayRegion. An
            ' empty list makes this assignment throw, and the empty Catch absorbs it.
            cboAnnouncementRegion.SelectedIndex = 0
            For Each RegionItem In cboAnnouncementRegion.Items
                If RegionItem.ToString = AnnouncementDisplayRegion Then
                    cboAnnouncementRegion.SelectedIndex = cboAnnouncementRegion.Items.IndexOf(RegionItem)
                End If
            Next
        Catch
        End Try
        ' Both language boxes start with a Slide 1 marker line.
        txtAnnouncementPrimaryLanguage.Text = "<Slide 1>" & vbCrLf
        txtAnnouncementSecondaryLanguage.Text = "<Slide 1>" & vbCrLf

        'Determine CD Usage
        If My.Settings.CDDrive = "" Then
            ' With no drive letter set, the default CD audio device is opened. Example: a CDDrive
            ' of "E" sends "open E:\ type cdaudio alias cd wait shareable". The tmsf format
            ' expresses positions as tracks, minutes, seconds and frames.
            SendMCIString("open cdaudio alias cd wait shareable", True)
        Else
            SendMCIString("open " & My.Settings.CDDrive & ":\ type cdaudio alias cd wait shareable", True)
        End If
        SendMCIString("set cd time format tmsf wait", True)
        Log.WriteEntry(Me.Name & " First use of SendMCIString complete")
        '==========================================================================
        'End of determine cd usage

        'Initialize volume levels of CD and DVD from their respective settings
        vscCDVolume.Value = 100 - My.Settings.CDVolume
        vscDVDVolume.Value = 100 - My.Settings.DVDVolume

        ' This places the bar against the right edge of the panel's client area, one pixel further
        ' right. Example: client width 400 and bar width 17 give Left 384.
        VScrollBar1.Left = pnlTextViewOuter1.ClientSize.Width - VScrollBar1.Width + 1
        VScrollBar2.Left = pnlTextViewOuter2.ClientSize.Width - VScrollBar2.Width + 1

        'Populate the previous spontaneous text dropdown with the default values 
        'which might be changed in settings.
        PopulatePreviousSpontaneous()
        'Populate the previous messages dropdown with the default values 
        'which might be changed in settings.
        PopulatePreviousMessages()


        'Apply all settings to the message control
        'Initialize the Message/Feed1 screen with its settings
        Select Case My.Settings.MessageStyle
            Case "Banner" : optMessageBanner.Checked = True
            Case Else : optMessageBox.Checked = True
        End Select
        chkMessageTranspBack.Checked = My.Settings.MessageTransparantBackground
        udMessageDuration.Value = My.Settings.MessageDuration

        'Set the font support object
        Dim lfontstyle As FontStyle = FontStyle.Regular
        If My.Settings.MessageFontBold Then lfontstyle = FontStyle.Bold
        If My.Settings.MessageFontItalic Then lfontstyle = lfontstyle Or FontStyle.Italic
        If My.Settings.MessageFontUnderline Then lfontstyle = lfontstyle Or FontStyle.Underline

        lblMessageFont.Font = New Font(My.Settings.MessageFontName, lblMessageFont.Font.Size, lfontstyle)
        'Set the color of the back and font for the message
        picMessageBackColor.BackColor = ColorTranslator.FromOle(My.Settings.MessageBackColor)
        picMessageTextColor.BackColor = ColorTranslator.FromOle(My.Settings.MessageTextColor)

        Select Case My.Settings.MessageBannerLocation
            Case "Top" : optMessageBannerTop.Checked = True
            Case "Center" : optMessageBannerCenter.Checked = True
            Case "Bottom" : optMessageBannerBottom.Checked = True
        End Select

        Select Case My.Settings.MessageBoxLocation
            Case "UpperRight" : optMessageBoxUpperRight.Checked = True
            Case "LowerRight" : optMessageBoxLowerRight.Checked = True
            Case "UpperLeft" : optMessageBoxUpperLeft.Checked = True
            Case "LowerLeft" : optMessageBoxLowerLeft.Checked = True
        End Select

        'Set the color of the back and font for the message
        picMessageBackColor.BackColor = ColorTranslator.FromOle(My.Settings.MessageBackColor)
        picMessageTextColor.BackColor = ColorTranslator.FromOle(My.Settings.MessageTextColor)


        ' For these two players, the setting holds the scroll position rather than the volume. The
        ' volume sent is 100 minus that position; for example, position 30 sends 70.
        VScrollVideoPlayerVolume.Value = My.Settings.VideoPlayerVolume
        AxVideoCapX2VideoPlayer.SetAudioVolume(100 - VScrollVideoPlayerVolume.Value)

        VScrollAudioPlayerVolume.Value = My.Settings.AudioPlayerVolume
        AxVideoCapX3AudioPlayer.SetAudioVolume(100 - VScrollAudioPlayerVolume.Value)

        ToolTip1.Active = My.Settings.ToolTips

        'Determine value for auto-backups
        Dim lautobackupsfolder As String = My.Settings.AutoBackupFolder
        ' The default backup folder is created when missing. A missing custom folder is not
        ' created; backups are turned off for this session only, and the setting is left
        ' unchanged.
        If My.Settings.AutoBackupsEnabled Then
            'If auto-backups folder is in default mode and the default folder does not exist, then create it.
            If My.Settings.AutoBackupFolder = "Default" AndAlso _
            Not FolderExists(GetMyDocumentsFolder() & "ZenvoNia Edition\Auto backups\") Then _
            FileSystem.CreateDirectory(GetMyDocumentsFolder() & "ZenvoNia Edition\Auto backups\")

            If lautobackupsfolder = "Default" Then lautobackupsfolder = GetMyDocumentsFolder() & "ZenvoNia Edition\Auto backups\"

            If Not FolderExists(lautobackupsfolder) Then
                MsgBox("The auto-backups folder: " & lautobackupsfolder & "\ could not be found. If it was relocated to a memory stick or external hard drive, try connecting it and restarting PridaTia." & vbCrLf & "Auto-backups will be disabled for this session.")
                AutoBackupsDisabledThisSession = True
            End If
        End If


        'Disable form until done initializing.
        Me.Enabled = False

        'POSSIBLE ERROR: If a user tries to use default paths, makes changes and quits
        'then tries to restart changes will lose.  Have not been able to replicate for testing.
        'Were this problem to occur solution is to set datapath and graphicspath to "Default"
        'This should not happen, because this selection is automatically set to 'default'
        'Under these conditions the menu items don't appear.

        If My.Settings.DataPath = "Default" And My.Settings.GraphicsPath = "Default" Then
            mnuResetPridaTiaFoldersToDefault.Enabled = False
        Else
            mnuRelocate.Enabled = False
        End If

        Dim lfrmsplash As New frmSplash
        ' Refresh and DoEvents let the splash paint before the long initialization blocks the UI
        ' thread.
        lfrmsplash.Show()
        lfrmsplash.Refresh()
        Try
            Application.DoEvents()
        Catch
        End Try

        'Saving of settings is enabled at this point
        SettingOptions = True

        'We only record the sound as Mp3, but this can be changed to Mp2 if Mp3 is not available.
        With AxVideoCapX1Recorder
            .Connected = True
            .CaptureAudio = True
            .AudioInputIndex = My.Settings.SoundRecorderDeviceIndex
            .SetAudioInputLevel(My.Settings.SoundRecorderInputLevel)
            ' The file extension follows the format setting. Example: "mp3" gives
            ' CurrentRecordedAudio.mp3 in the temp folder.
            .CapFilename = GetTempFolder() & "CurrentRecordedAudio." & My.Settings.SoundRecorderFormat
            SetAudioRecordFormat()
        End With

        'Media play ouput is set by the above selection of Feed6 monitor
        'which is to the right of the default display
        AxVideoCapX2VideoPlayer.VideoDeviceIndex = My.Settings.VideoPlayerLiveDeviceIndex


        'Populate the Bible with the default PDTS.
        BiblePDTS.Clear()
        ' List position is feed number minus one: index 0 holds the Feed 1 default and index 4 the
        ' Feed 5 default.
        BiblePDTS.Add(My.Settings.BibleDefaultPDTFeed1)
        BiblePDTS.Add(My.Settings.BibleDefaultPDTFeed2)
        BiblePDTS.Add(My.Settings.BibleDefaultPDTFeed3)
        BiblePDTS.Add(My.Settings.BibleDefaultPDTFeed4)
        BiblePDTS.Add(My.Settings.BibleDefaultPDTFeed5)

        SettingOptions = True

        Me.Cursor = Cursors.WaitCursor

        '=========================================================================================================================================================
        'Auto-correct if the files are not in the new data folder (MOVE THE DOCUMENTS FROM THE OLD SONGS FOLDER TO THE NEW ONE, BIBLES INTO BIBLE DATA AND CONCORDANCE)
        'This block can be eliminated in later versions of WH
        Log.WriteEntry(Me.Name & " Begin check for relocated data folder...")
        Try

            ' This runs only for a relocated data path. Any file present in BibleDataPath(True)
            ' but absent from BibleDataPath(False) is copied across. Existing files are never
            ' overwritten, and any error leaves the copy incomplete without notice.
            If My.Settings.DataPath <> "Default" Then
                'get the list of files in the songs folder
                Dim lsnfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileSystem.GetFiles(BibleDataPath(False))
                Dim lbdfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileSystem.GetFiles(BibleDataPath(True))
                'verify if they are all in the new data path
                Dim lfilenm As String
                For Each lfilenm In lbdfiles
                    If Not FileSystem.FileExists(BibleDataPath(False) & NoPath(lfilenm)) Then
                        FileSystem.CopyFile(lfilenm, BibleDataPath(False) & NoPath(lfilenm))
                    End If
                Next
            End If
        Catch
        End Try
        'End of temporary block
        '======================================================================================================================

        'Initialize the Bible
        Log.WriteEntry(Me.Name & " Begin Bible init...")
        Try
            ' A stored index outside the list's range throws. The source falls back to the first
            ' entry, and the setting is corrected to match.
            cboBibleVersionsSource.SelectedIndex = My.Settings.BibleVersionsSourceSelectedIndex
        Catch
            cboBibleVersionsSource.SelectedIndex = 0
            My.Settings.BibleVersionsSourceSelectedIndex = 0
        End Try

        PopulateBibleVersions(cboBibleVersions, cboBibleVersionsSource.SelectedIndex, False)

        Try
            ' The first version is preselected as a fallback. If no item matches BibleVersion, no
            ' database is reopened here.
            If cboBibleVersions.Items.Count > 0 Then cboBibleVersions.SelectedIndex = 0
            For lvrsn As Integer = 0 To cboBibleVersions.Items.Count - 1
                If cboBibleVersions.Items.Item(lvrsn).ToString = My.Settings.BibleVersion Then
                    'Found it!
                    cboBibleVersions.SelectedIndex = lvrsn
                    'Close the original bible
                    BibleData.CloseDatabaseFileNew()
                    ' Only source 0 opens the saved version by name; sources 1 and 2 open King
                    ' James.
                    Select Case cboBibleVersionsSource.SelectedIndex
                        Case 0 : BibleData.OpenDatabaseFileNew(BibleDataPath(False) & My.Settings.BibleVersion)
                        Case 1 : BibleData.OpenDatabaseFileNew(BibleDataPath(False) & "King James")
                        Case 2 : BibleData.OpenDatabaseFileNew(BibleDataPath(False) & "King James")
                    End Select

                    BibleVersionSelectionChanged(True, True, True)
                    ' The wait cursor is applied again after the selection-change handler, so it
                    ' stays for the rest of initialization.
                    Me.Cursor = Cursors.WaitCursor
                    Exit For
                End If
            Next
        Catch
        End Try

        '====================================================================================================================================
        'Initialize what will become the first songcontroller - at this point there are no FEED objects (mirrors) at all.
        Log.WriteEntry(Me.Name & " Initialize first song controller...")
        ' The song controller must exist before the play order, which is built on
        ' SongControllers(0). Entry 0 of SongControllers, PlayOrders and OpNotes is handed to the
        ' first cue controller near the end of Load.
        Dim lfc As New clsSongController
        lfc.Initialize(VScrollBar1, VScrollBar2, pnlTextViewOuter1, pnlTextViewOuter2, Screen.PrimaryScreen.WorkingArea.Width)
        lfc.SetVisibility(True)
        SongControllers.Add(lfc)

        '====================================================================================================================================
        'Initialize the initial playorder object
        Dim lpo As New clsPlayOrder
        ' Example: a Label1 height of 13 and a button top of 300 pass 22 and 272.
        lpo.Initialize(pnlPlayOrder, Label1.Height + 9, cmdPrevPlayOrder.Top - Label1.Height - 15, SongControllers.Item(0))
        PlayOrders.Add(lpo)
        PlayOrders(0).SetVisible(True)
        '====================================================================================================================================
        'Initialize the initial Notes controller
        Dim lpn As New clsNotes()
        lpn.InitializeTextBox(pnlNotes, lblNotes.Height + 3)
        OpNotes.Add(lpn)
        OpNotes(0).SetVisible(True)
        OpNotes(0).Enabled = True 'Default is true

        ' CurrentSelectedItems gets an empty placeholder item at index 0, with no type and no
        ' title.
        Dim lwhitem As New clsWHItem
        lwhitem.Type = ""
        lwhitem.Title = ""
        lwhitem.LaunchedOnTheFly = False
        CurrentSelectedItems.Add(lwhitem)

        SetMyColors()

        ' The single column spans the list; the audio list's column is 25 pixels narrower than the
        ' control.
        lvwSongs.Columns(0).Width = lvwSongs.ClientSize.Width
        lstAudioFiles.Columns(0).Width = lstAudioFiles.Width - 25


        '=========================================================================================================
        'This code block could eliminate much code from the alphabet identification
        'Populate the song list and song list view from the database
        PopulateSongListAndSongListViewFromDatabase()
        MySongView.OwnerForm = Me
        ' Show with Opacity 0 creates the window, owned by this form, without it appearing. It is
        ' then hidden until needed.
        MySongView.Opacity = 0
        MySongView.Show(Me)
        MySongView.Visible = False


        Log.WriteEntry(Me.Name & "Determining serial port projector control")
        If FileExists(AppPath() & "RS232ProjControl.exe") Then
            mnuSerialDivider.Visible = True
            mnuSerialPortProjectorControl.Visible = True
        End If

        '==============================================================
        'Place main form in suitable location on screen
        'Note these should be handled as objects!
        With My.Settings
            Me.Top = .MainWindowTop
            Me.Left = .MainWindowLeft
            Me.Height = .MainWindowHeight
            Me.Width = .MainWindowWidth
            ' A saved position outside the primary working area is moved back to its top or left
            ' edge. Example: a saved Top of -50 becomes WorkingArea.Top.
            If (Me.Top > Screen.PrimaryScreen.WorkingArea.Height Or Me.Top < Screen.PrimaryScreen.WorkingArea.Top) Then Me.Top = Screen.PrimaryScreen.WorkingArea.Top
            If (Me.Left > Screen.PrimaryScreen.WorkingArea.Width) Or (Me.Left < Screen.PrimaryScreen.WorkingArea.Left) Then Me.Left = Screen.PrimaryScreen.WorkingArea.Left

            ' 2 is the value of FormWindowState.Maximized; any other stored state opens normal.
            If .MainWindowState = 2 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If

        End With
        Try
            Me.Refresh()
        Catch
        End Try

        '==============================================================
        'Read the monitor(s) layout 
        FeedList.Clear()
        'Find out about the available monitors

        Log.WriteEntry(Me.Name & " Detecting monitors...")
        Dim lmonitors = clsMonitors.GetSingleton()
        lmonitors.DetectMonitors()


        'Fully initialize the settings values for output feeds

        Feed0Settings.MonitorOutputNumber = lmonitors.Monitor(0).WindowsMonitorNumber
        Feed0Settings.SetDefaultValues()
        Feed0Settings.FeedName = "Feed 0"
        Feed0Settings.FeedNumber = 0
        Feed0Settings.LoadFromMySettings()

        Feed1Settings.MonitorOutputNumber = 1
        Feed1Settings.SetDefaultValues()
        Feed1Settings.FeedNumber = 1
        Feed1Settings.FeedName = "Feed 1"
        Feed1Settings.LoadFromMySettings()
        Feed1Settings.FeedDetected = lmonitors.TotalMonitors > 1

        Feed2Settings.MonitorOutputNumber = 2
        Feed2Settings.SetDefaultValues()
        Feed2Settings.FeedNumber = 2
        Feed2Settings.FeedName = "Feed 2"
        Feed2Settings.LoadFromMySettings()
        Feed2Settings.FeedDetected = lmonitors.TotalMonitors > 2

        Feed3Settings.MonitorOutputNumber = 3
        Feed3Settings.SetDefaultValues()
        Feed3Settings.FeedNumber = 3
        Feed3Settings.FeedName = "Feed 3"
        Feed3Settings.LoadFromMySettings()
        Feed3Settings.FeedDetected = lmonitors.TotalMonitors > 3

        Feed4Settings.MonitorOutputNumber = 4
        Feed4Settings.SetDefaultValues()
        Feed4Settings.FeedNumber = 4
        Feed4Settings.FeedName = "Feed 4"
        Feed4Settings.LoadFromMySettings()
        Feed4Settings.FeedDetected = lmonitors.TotalMonitors > 4

        Feed5Settings.MonitorOutputNumber = 5
        Feed5Settings.SetDefaultValues()
        Feed5Settings.FeedNumber = 5
        Feed5Settings.FeedName = "Feed 5"
        Feed5Settings.LoadFromMySettings()
        Feed5Settings.FeedDetected = lmonitors.TotalMonitors > 5

        'This section of code checks to ensure user override monitor numbers
        'do not exceed the total number of monitors detected, and if they do,
        'then revert back to the default.

        Dim lok As Boolean = True
        'If any problems detected then do not apply override to any monitor
        If (Feed1Settings.UserOverrideMonitorNumber >= lmonitors.TotalMonitors) And Feed1Settings.FeedDetected Then
            lok = False
        End If
        If (Feed2Settings.UserOverrideMonitorNumber >= lmonitors.TotalMonitors) And Feed2Settings.FeedDetected Then
            lok = False
        End If
        If (Feed3Settings.UserOverrideMonitorNumber >= lmonitors.TotalMonitors) And Feed3Settings.FeedDetected Then
            lok = False
        End If
        If (Feed4Settings.UserOverrideMonitorNumber >= lmonitors.TotalMonitors) And Feed4Settings.FeedDetected Then
            lok = False
        End If
        If (Feed5Settings.UserOverrideMonitorNumber >= lmonitors.TotalMonitors) And Feed5Settings.FeedDetected Then
            lok = False
        End If

        ' -1 means no override. An override that points at the primary monitor is ignored, so a
        ' feed never replaces its default with the primary display.
        If Feed1Settings.UserOverrideMonitorNumber <> -1 AndAlso lok = True Then
            If Feed1Settings.UserOverrideMonitorNumber < lmonitors.TotalMonitors _
            AndAlso lmonitors.Monitor(CInt(Feed1Settings.UserOverrideMonitorNumber)).IsPrimary = False _
            Then Feed1Settings.MonitorOutputNumber = Feed1Settings.UserOverrideMonitorNumber
        End If
        If Feed2Settings.UserOverrideMonitorNumber <> -1 AndAlso lok = True Then
            If Feed2Settings.UserOverrideMonitorNumber < lmonitors.TotalMonitors _
            AndAlso lmonitors.Monitor(CInt(Feed2Settings.UserOverrideMonitorNumber)).IsPrimary = False _
            Then Feed2Settings.MonitorOutputNumber = Feed2Settings.UserOverrideMonitorNumber
        End If
        If Feed3Settings.UserOverrideMonitorNumber <> -1 AndAlso lok = True Then
            If Feed3Settings.UserOverrideMonitorNumber < lmonitors.TotalMonitors _
            AndAlso lmonitors.Monitor(CInt(Feed3Settings.UserOverrideMonitorNumber)).IsPrimary = False _
            Then Feed3Settings.MonitorOutputNumber = Feed3Settings.UserOverrideMonitorNumber
        End If
        If Feed4Settings.UserOverrideMonitorNumber <> -1 AndAlso lok = True Then
            If Feed4Settings.UserOverrideMonitorNumber < lmonitors.TotalMonitors _
            AndAlso lmonitors.Monitor(CInt(Feed4Settings.UserOverrideMonitorNumber)).IsPrimary = False _
            Then Feed4Settings.MonitorOutputNumber = Feed4Settings.UserOverrideMonitorNumber
        End If
        If Feed5Settings.UserOverrideMonitorNumber <> -1 AndAlso lok = True Then
            If Feed5Settings.UserOverrideMonitorNumber < lmonitors.TotalMonitors _
            AndAlso lmonitors.Monitor(CInt(Feed5Settings.UserOverrideMonitorNumber)).IsPrimary = False _
            Then Feed5Settings.MonitorOutputNumber = Feed5Settings.UserOverrideMonitorNumber
        End If

        SetMiniProjTabPageTitles()

        'Remove and additional forms for light edition
        If LightEdition Then
            Feed2Settings.FeedDetected = False
            Feed3Settings.FeedDetected = False
            Feed4Settings.FeedDetected = False
            Feed5Settings.FeedDetected = False

            Feed2Settings.FeedEnabled = False
            Feed3Settings.FeedEnabled = False
            Feed4Settings.FeedEnabled = False
            Feed5Settings.FeedEnabled = False

        End If

        Log.WriteEntry(Me.Name & " Begin set video renderer settings...")

        Try
            Select Case My.Settings.VideoRenderer

                Case "DX9"

                    AxVideoCapX2VideoPlayer.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed0.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed1.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed2.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed3.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed4.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                    VideoFormForFeed5.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage9
                Case "DX7"
                    AxVideoCapX2VideoPlayer.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed0.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed1.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed2.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed3.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed4.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                    VideoFormForFeed5.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_DxImage
                Case "GDI"
                    AxVideoCapX2VideoPlayer.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed0.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed1.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed2.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed3.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed4.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                    VideoFormForFeed5.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_GDI
                Case "Default"
                    AxVideoCapX2VideoPlayer.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed0.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed1.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed2.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed3.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed4.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
                    VideoFormForFeed5.AxVideoCapX1.VideoRenderer = VIDEOCAPXLib.vcxVideoRendererEnum.vcxVR_Default
            End Select
        Catch ex As Exception
            DisplayErrorMessage(ex, "Video renderer selection error")
        End Try

        Log.WriteEntry(Me.Name & " Begin set video renderer codec quality...")
        Try
            AxVideoCapX2VideoPlayer.VideoCodecQuality = My.Settings.VideoCodecQuality
            VideoFormForFeed1.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
            VideoFormForFeed2.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
            VideoFormForFeed3.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
            VideoFormForFeed4.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
            VideoFormForFeed5.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
        Catch ex As Exception
            DisplayErrorMessage(ex, "Video codec quality error")
        End Try
        '=========================================================================================================
        'Change the primary monitor if necessary

        If Not Feed1Settings.FeedDetected Then
            My.Settings.PrimaryMonitorFeed = "Feed 1"
        ElseIf Not Feed2Settings.FeedDetected Then
            My.Settings.PrimaryMonitorFeed = "Feed 2"
        ElseIf Not Feed3Settings.FeedDetected Then
            My.Settings.PrimaryMonitorFeed = "Feed 3"
        ElseIf Not Feed4Settings.FeedDetected Then
            My.Settings.PrimaryMonitorFeed = "Feed 4"
        Else
            My.Settings.PrimaryMonitorFeed = "Feed 5"
        End If



        '=======================================================================================================
        'Projector settings complete
        'Spell check the new form as per settings

        Log.WriteEntry(Me.Name & " Begin init edit window's spell-check...")
        With frmSongEdit
            .SpellCheckSet = True
            .SetSpellCheck()
        End With


        '========================================================================================================
        'Initialize feeds 1 through 5

        Log.WriteEntry(Me.Name & " Initializing feeds...")
        'The indexes used to create the form instance in the 
        'collection is equal to the feed number

        'Initialize the primary media display on monitor 1
        If lmonitors.TotalMonitors > 1 And Feed1Settings.FeedEnabled Then
            'All option feeds are initially OFF and invisible
            mnuFeed1On.Checked = True

        Else 'there are not enough monitors to support an additional display for Feed 1.
            mnuFeed1On.Checked = False
            mnuFeed1On.Enabled = False
        End If


        With VideoFormForFeed1


            .Top = lmonitors.Monitor(CInt(Feed1Settings.MonitorOutputNumber)).Top
            .Left = lmonitors.Monitor(CInt(Feed1Settings.MonitorOutputNumber)).Left
            .Width = lmonitors.Monitor(CInt(Feed1Settings.MonitorOutputNumber)).Width
            .Height = lmonitors.Monitor(CInt(Feed1Settings.MonitorOutputNumber)).Height
            ' Opacity 0 with Visible True creates the form on its monitor without showing
            ' anything.
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 1"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = Feed1Settings.LiveVideoDeviceIndex

        End With

        BackgroundWorker1.RunWorkerAsync()
        ' This loop busy-waits on the UI thread, pumping messages, until Feed1Initialized becomes
        ' True. The form is disabled at this point, so clicks are not acted on while DoEvents
        ' runs. If the flag is never set, Load never returns. The same pattern repeats for feeds 2
        ' to 5, so the feeds come up strictly one after another.
        Do While Not Feed1Initialized
            Try
                Application.DoEvents()
            Catch

            End Try

        Loop

        ' A feed gets its name when its monitor is detected or when it is the designated
        ' primary-monitor feed.
        If Feed1Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 1" Then
            'This feed was not previously used as a primary display
            Feed1.FeedName = "Feed 1"
        End If

        If Feed1Settings.FeedDetected Then
            If Feed1Settings.FeedEnabled Then
                picMiniProjView1.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Initialized)
            Else
                picMiniProjView1.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
            End If
        End If

        '========================================================================================================
        'Initialize feed 2
        'Initialize the primary media display on monitor 2
        If lmonitors.TotalMonitors > 2 And Feed2Settings.FeedEnabled Then
            'All option feeds are initially OFF and invisible
            mnuFeed2On.Checked = True

        Else 'there are not enough monitors to support an additional display for Feed 2.
            mnuFeed2On.Checked = False
            mnuFeed2On.Enabled = False
        End If


        With VideoFormForFeed2
            .Top = lmonitors.Monitor(CInt(Feed2Settings.MonitorOutputNumber)).Top
            .Left = lmonitors.Monitor(CInt(Feed2Settings.MonitorOutputNumber)).Left
            .Width = lmonitors.Monitor(CInt(Feed2Settings.MonitorOutputNumber)).Width
            .Height = lmonitors.Monitor(CInt(Feed2Settings.MonitorOutputNumber)).Height
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 2"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = Feed2Settings.LiveVideoDeviceIndex
        End With

        BackgroundWorker2.RunWorkerAsync()
        Do While Not Feed2Initialized
            Try
                Application.DoEvents()
            Catch

            End Try

        Loop

        If Feed2Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 2" Then
            'This feed was not previously used as a primary display
            Feed2.FeedName = "Feed 2"
        End If
        If Feed2Settings.FeedDetected Then
            If Feed2Settings.FeedEnabled Then
                picMiniProjView2.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Initialized)
            Else
                picMiniProjView2.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
            End If
        End If


        'Initialize feed 3
        'Initialize the primary media display on monitor 3
        If lmonitors.TotalMonitors > 3 And Feed3Settings.FeedEnabled Then
            'All option feeds are initially OFF and invisible
            mnuFeed3On.Checked = True

        Else 'there are not enough monitors to support an additional display for Feed 3.
            mnuFeed3On.Checked = False
            mnuFeed3On.Enabled = False
        End If


        With VideoFormForFeed3
            .Top = lmonitors.Monitor(CInt(Feed3Settings.MonitorOutputNumber)).Top
            .Left = lmonitors.Monitor(CInt(Feed3Settings.MonitorOutputNumber)).Left
            .Width = lmonitors.Monitor(CInt(Feed3Settings.MonitorOutputNumber)).Width
            .Height = lmonitors.Monitor(CInt(Feed3Settings.MonitorOutputNumber)).Height
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 3"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = Feed3Settings.LiveVideoDeviceIndex
        End With

        BackgroundWorker3.RunWorkerAsync()
        Do While Not Feed3Initialized
            Try
                Application.DoEvents()
            Catch

            End Try

        Loop

        If Feed3Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 3" Then
            'This feed was not previously used as a primary display
            Feed3.FeedName = "Feed 3"
        End If
        If Feed3Settings.FeedDetected Then
            If Feed3Settings.FeedEnabled Then
                picMiniProjView3.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Initialized)
            Else
                picMiniProjView3.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
            End If
        End If

        'Initialize feed 4
        'Initialize the primary media display on monitor 4
        If lmonitors.TotalMonitors > 4 And Feed4Settings.FeedEnabled Then
            'All option feeds are initially OFF and invisible
            mnuFeed4On.Checked = True

        Else 'there are not enough monitors to support an additional display for Feed 4.
            mnuFeed4On.Checked = False
            mnuFeed4On.Enabled = False
        End If


        With VideoFormForFeed4
            .Top = lmonitors.Monitor(CInt(Feed4Settings.MonitorOutputNumber)).Top
            .Left = lmonitors.Monitor(CInt(Feed4Settings.MonitorOutputNumber)).Left
            .Width = lmonitors.Monitor(CInt(Feed4Settings.MonitorOutputNumber)).Width
            .Height = lmonitors.Monitor(CInt(Feed4Settings.MonitorOutputNumber)).Height
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 4"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = Feed4Settings.LiveVideoDeviceIndex
        End With

        BackgroundWorker4.RunWorkerAsync()
        Do While Not Feed4Initialized
            Try
                Application.DoEvents()
            Catch
            End Try

        Loop

        If Feed4Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 4" Then
            'This feed was not previously used as a primary display
            Feed4.FeedName = "Feed 4"
        End If

        If Feed4Settings.FeedDetected Then
            If Feed4Settings.FeedEnabled Then
                picMiniProjView4.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Initialized)
            Else
                picMiniProjView4.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
            End If
        End If


        'Initialize feed 5
        'Initialize the primary media display on monitor 5
        If lmonitors.TotalMonitors > 5 And Feed5Settings.FeedEnabled Then
            'All option feeds are initially OFF and invisible
            mnuFeed5On.Checked = True

        Else 'there are not enough monitors to support an additional display for Feed 5.
            mnuFeed5On.Checked = False
            mnuFeed5On.Enabled = False
        End If


        With VideoFormForFeed5

            .Top = lmonitors.Monitor(CInt(Feed5Settings.MonitorOutputNumber)).Top
            .Left = lmonitors.Monitor(CInt(Feed5Settings.MonitorOutputNumber)).Left
            .Width = lmonitors.Monitor(CInt(Feed5Settings.MonitorOutputNumber)).Width
            .Height = lmonitors.Monitor(CInt(Feed5Settings.MonitorOutputNumber)).Height
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 5"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = Feed5Settings.LiveVideoDeviceIndex
        End With

        BackgroundWorker5.RunWorkerAsync()
        Do While Not Feed5Initialized
            Try
                Application.DoEvents()
            Catch
            End Try
        Loop

        If Feed5Settings.FeedDetected = True Or My.Settings.PrimaryMonitorFeed = "Feed 5" Then
            'This feed was not previously used as a primary display
            feed5.FeedName = "Feed 5"
        End If
        If Feed5Settings.FeedDetected Then
            If Feed5Settings.FeedEnabled Then
                picMiniProjView5.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Initialized)
            Else
                picMiniProjView5.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
            End If
        End If
        Log.WriteEntry(Me.Name & " Initialization of feeds 1-5 complete")

        '======================================================================================================================================
        'Initialize feed 0 on the primary monitor

        With VideoFormForFeed0
            .Top = lmonitors.Monitor(0).Top
            .Left = lmonitors.Monitor(0).Left
            .Width = lmonitors.Monitor(0).Width
            .Height = lmonitors.Monitor(0).Height
            .Opacity = 0
            .Visible = True

            .SetVolume(0)
            .MyFeed = "Feed 0"

            'default to external video out
            .AxVideoCapX1.VideoDeviceIndex = 0

        End With


        'This the secret projector form to restore everything from

        Feed0 = New clsProjector
        ' Feed 0 is built last, always on monitor 0, and is hidden once initialized.
        Feed0.frmMessage.MyFeed = Feed0
        Feed0.Monitors.DetectMonitors()

        Feed0.FeedName = "Feed 0"
        Feed0.VideoForm = VideoFormForFeed0
        Feed0.InitializeFeed(Feed0.Monitors.Monitor(0), picMiniProjView0, 0)
        Feed0Initialized = True
        Feed0.frmStill.MyFeed = Feed0
        Feed0.SetVisible(False)
        ' Opacity 0 hides nothing without a compositor (X11), so the window is hidden outright.
        VideoFormForFeed0.Visible = False
        Log.WriteEntry(Me.Name & " Initialization of feed0 complete")
        '=========================================================================
        'Destroy the monitors object
        lmonitors = Nothing
        '=========================================================================
        'Change the cursor back and send focus back to the main form.
        Cursor.Show()
        Me.Focus()
        Me.Cursor = Cursors.Default
        SettingOptions = False

        'Show desktop settings
        CheckAero()
        Application.DoEvents()

        'Show the preview screens
        picMiniProjView1.Visible = True
        picMiniProjView2.Visible = True
        picMiniProjView3.Visible = True
        picMiniProjView4.Visible = True
        picMiniProjView5.Visible = True
        Me.Enabled = True
        Try
            Application.DoEvents()
        Catch
        End Try

        'This will initialize the first cue control object, song controller, and
        'and initialize the first tab control for the first cue list.

        'if the option to automatically identify monitors at application start is enabled then do it now.
        If My.Settings.AutoIdentifyFeedsAtStartup Then
            IdentifyFeeds(False)
        End If

        ' The clock is shown only with more than one monitor. It goes only to feeds that are
        ' visible, detected and have a ClockStyle other than "None". The format "h:mm tt" gives,
        ' for example, "9:05 AM".
        If Feed0.Monitors.TotalMonitors > 1 Then
            Dim lvisiblefds As New List(Of clsProjector)
            For Each fd As clsProjector In FeedList
                If Not fd.Settings.ClockStyle = "None" Then
                    If fd.Visible = True And fd.Settings.FeedDetected = True Then
                        lvisiblefds.Add(fd)
                    End If
                End If
            Next

            If lvisiblefds.Count > 0 Then
                FeedControllerAux.ShowClock(lvisiblefds, TimeOfDay.ToString("h:mm tt"), "", "", False, -1, -1)

            End If
        End If

        'Make the mouse pointer vanish!!
        Me.Cursor = Cursors.Default
        lfrmsplash.Dispose()

        ' Pages 1 to 4 exist only when not in Lite, because Lite removed them earlier in Load.
        ' Indexing them in Lite would throw.
        If Not LightEdition Then
            'Must check to see if second, third, or fourth tab page were added before adjusting their size.
            TabProjView.TabPages.Item(1).Height = TabProjView.TabPages.Item(0).Height
            TabProjView.TabPages.Item(2).Height = TabProjView.TabPages.Item(0).Height
            TabProjView.TabPages.Item(3).Height = TabProjView.TabPages.Item(0).Height
            TabProjView.TabPages.Item(4).Height = TabProjView.TabPages.Item(0).Height

            TabProjView.TabPages.Item(1).Width = TabProjView.TabPages.Item(0).Width
            TabProjView.TabPages.Item(2).Width = TabProjView.TabPages.Item(0).Width
            TabProjView.TabPages.Item(3).Width = TabProjView.TabPages.Item(0).Width
            TabProjView.TabPages.Item(4).Width = TabProjView.TabPages.Item(0).Width
        End If

        SetDVDPreview(False)
        Log.WriteEntry(Me.Name & " SetDVDPreview complete.")
        SetCDVolume(False)
        SetDVDVolume(False)
        Log.WriteEntry(Me.Name & " Volume levels set.")

        '===========================================================================================
        'This will get rid of all hidden unused feed windows 
        'LiveContent option always uses a video form (or secret form which is generally invisible)
        If Feed1Settings.FeedDetected = False And My.Settings.PrimaryMonitorFeed <> "Feed 1" Then
            VideoFormForFeed1.Dispose()
        End If

        If Feed2Settings.FeedDetected = False And My.Settings.PrimaryMonitorFeed <> "Feed 2" Then
            VideoFormForFeed2.Dispose()
        End If

        If Feed3Settings.FeedDetected = False And My.Settings.PrimaryMonitorFeed <> "Feed 3" Then
            VideoFormForFeed3.Dispose()
        End If

        If Feed4Settings.FeedDetected = False And My.Settings.PrimaryMonitorFeed <> "Feed 4" Then
            VideoFormForFeed4.Dispose()
        End If

        If Feed5Settings.FeedDetected = False And My.Settings.PrimaryMonitorFeed <> "Feed 5" Then
            VideoFormForFeed5.Dispose()
        End If

        If Feed0.Monitors.TotalMonitors < 2 And My.Settings.ShowSingleMonitorPrompt Then
            frmSingleMonitor.ShowDialog()
        End If

        '===========================================================================================
        Dim lci As New clsCueController

        ' The tab key is "Cue 1" and its text carries trailing spaces. CLIndex, CueControllers and
        ' the tab pages are added together so that index 0 refers to the same cue list in each.
        CLIndex.Add(0)
        tabCueList.TabPages.Add("Cue 1", "Cue 1    ")
        lci.Initialize(Me, SongList, tabCueList.TabPages.Item(0), ilMenuAndToolbar, FeedList, SongControllers.Item(0), PlayOrders.Item(0), OpNotes.Item(0))
        CueControllers.Add(lci)
        ActiveCueListIndex = 0
        SetNewCueButtonPosition()
        If Not LightEdition Then cmdNewCue.Visible = True
        CueControllers.Item(0).Visible = True
        EnableDisableAllFeedCheckBoxes()


        'Is light code, but should work in power as well
        EnableDisableCueButtonsAndMenu()


        '===========================================================================================
        Dim lnewcuelistopened As Boolean = False
        Try
            ' "/autorun" is removed and quotes are stripped before the extension is checked. A
            ' .cue file is opened, and autorun starts looping if the flag was present. A .pes file
            ' is unpacked. Opening a .cue here stops the previous cue lists from being reopened
            ' below.
            Dim lcmdln As String = Command()
            Dim lshowautorun As Boolean = False

            If Not lcmdln = "" Then
                If lcmdln.Contains("/autorun") Then
                    lshowautorun = True
                    lcmdln = lcmdln.Replace("/autorun", "").Trim
                    'get rid of the autorun argument
                End If
                lcmdln = lcmdln.Replace(Chr(34), "")
                'Just in case the filename arrived with quotes.
                If LCase(ExtentionOnly(lcmdln)) = ".cue" Then
                    MymnuOpenCue(lcmdln)
                    lnewcuelistopened = True
                    If lshowautorun Then
                        With CueControllers(ActiveCueListIndex).AutorunController
                            .Initialize(PlayOrders(ActiveCueListIndex), CueControllers(ActiveCueListIndex))
                            .LoopContinuously = True
                            .AutorunStart()
                        End With
                        AutorunInProgress = True
                        cmdPauseAutorun.Image = GetImage("Pause", "")
                        SetAutorunAndMacroControlsVisible()
                        EnableDisableMacroAutorunAndWirelessUIElements()
                    End If


                ElseIf LCase(ExtentionOnly(lcmdln)) = ".pes" Then
                    UnPackSuitcase(lcmdln)
                End If
            End If
        Catch
        End Try


        'set the configured feeds list for the configured macro list
        Try
            lstOtherConfigured.Items.Clear()
            Dim lproclist As List(Of clsProcess) = ProcessListFromMySettings(True)
            For Each plp As clsProcess In lproclist
                lstOtherConfigured.Items.Add(plp.Title)
            Next
            lproclist.Clear()
        Catch
        End Try


        SetAllFeedUIText()

        '===================================================================================
        If My.Settings.ShowQuickStartGuideOnStartup Then
            mnuHelpGettingStarted.PerformClick()
        End If

        '===================================================================================
        If My.Settings.ShowLogoAtStartup And CueControllers(ActiveCueListIndex).Feeds.Count > 0 And PreviewEverythingMode = False Then
            cmdShowLogo.PerformClick()
        End If

        '============================================================================
        'ReOpen any cue lists the user may have had open when exiting and if autorun is active
        'start it the way it was
        If My.Settings.ReopenCueLists And lnewcuelistopened = False Then
            Try
                If Not My.Settings.CueListsToReopen = "" Then
                    ' ChrW(42) is "*", the separator between saved paths. The first path loads
                    ' into the existing cue tab; each later one first opens a new tab. Paths whose
                    ' files no longer exist are skipped.
                    Dim cuestr As String() = Split(My.Settings.CueListsToReopen, ChrW(42), -1, CompareMethod.Text)
                    For cuelistidx As Integer = 0 To cuestr.Count - 1
                        If FileSystem.FileExists(ConvertSymbolToFullDefaultDataPath(cuestr(cuelistidx), False)) Then
                            If cuelistidx > 0 Then
                                cmdNewCue.PerformClick()
                            End If
                            MymnuOpenCue(ConvertSymbolToFullDefaultDataPath(cuestr(cuelistidx), False))
                        End If
                    Next
                End If
            Catch
            End Try

            ' Auto-start runs only when the command line has not already started autorun, and only
            ' when cue list reopening is enabled.
            If My.Settings.AutoStartCueListAutorun AndAlso AutorunInProgress = False Then

                With CueControllers(ActiveCueListIndex).AutorunController
                    .Initialize(PlayOrders(ActiveCueListIndex), CueControllers(ActiveCueListIndex))
                    .LoopContinuously = True
                    .AutorunStart()
                End With
                AutorunInProgress = True
                cmdPauseAutorun.Image = GetImage("Pause", "")
                SetAutorunAndMacroControlsVisible()
                EnableDisableMacroAutorunAndWirelessUIElements()


            End If
        End If

        '============================
        'All feed statuses are set to we set them all to normal after initial identification
        'detect determined that a feed is not connected.
        For Each lfeed As clsProjector In FeedList
            ' Every feed tab is first set to Normal. Feeds that are undetected or disabled are
            ' then marked NotDetected.
            SetFeedTabStatus(lfeed.FeedName, FeedStatusTypes.Normal)
        Next


        'Mark feeds that are not detected or not enabled
        If Feed5Settings.FeedDetected = False Or Feed5Settings.FeedEnabled = False Then
            TabFeedView5.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.NotDetected)
        End If

        If Feed4Settings.FeedDetected = False Or Feed4Settings.FeedEnabled = False Then
            TabFeedView4.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.NotDetected)
        End If

        If Feed3Settings.FeedDetected = False Or Feed3Settings.FeedEnabled = False Then
            TabFeedView3.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.NotDetected)
        End If

        If Feed2Settings.FeedDetected = False Or Feed2Settings.FeedEnabled = False Then
            TabFeedView2.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.NotDetected)
        End If

        If Feed1Settings.FeedDetected = False Or Feed1Settings.FeedEnabled = False Then
            TabFeedView1.ImageKey = GetFeedStatusImageKey(FeedStatusTypes.NotDetected)
        End If

        Me.Text = AppTitle


        'Store the number of feeds being used
        'This is set only once at start and is used to show the on screen timer

        For Each feed In FeedList
            ' Counted once here; feeds enabled or disabled later do not change this total.
            If feed.Settings.FeedDetected = True And feed.Settings.FeedEnabled = True Then
                TotalFeedsInUse += 1
            End If
        Next

        ResizeListViewColumns()

        Log.WriteEntry(Me.Name & " Load event exit")

    End Sub

End Class
