' Copies every value on the options form into My.Settings, into the five per-feed settings
' objects, and into live objects on frmMain, frmSongEdit and the feeds' video capture controls, so
' most changes take effect at once. Order matters: feed enable changes are detected and disabled
' feeds are hidden while FeedNEnabled still holds the old value, and only then is the new value
' written. Clock styles switching to "None" are collected into one list and hidden in a single
' call. The feed objects are then persisted through SaveToMySettings. A local restart flag, set by
' any of three checks, closes the main form only after every setting has been written. Option
' Compare Text makes every string = and <> in this file case-insensitive, including the Select
' Case on feed names and the "Eng" prefix test.
Option Compare Text
Imports Vlc.DotNet.Forms
Imports Vlc.DotNet.Core
Partial Public Class frmOptions
    Inherits Form


    ''' <summary>
    ''' Runs on the UI thread with a wait cursor shown. It resets TimerDirty at the start and sets
    ''' it whenever a countdown-timer value differs from the stored one, and it clears Dirty at the
    ''' end. cboTimerOnScreenSize, cboTimerType and cboPPTPicturesResolution need a selected item,
    ''' because SelectedItem.ToString is called on each. Both spell-check language names need at
    ''' least three characters, because Substring(0, 3) is taken from them.
    ''' </summary>
    Private Sub ApplySettings()

        ' Holds the feeds whose clock is being switched to "None", so they can all be passed to
        ' FeedControllerAux.HideClock in one call after the five clock blocks.
        Dim ProjList As List(Of clsProjector)
        Dim RestartRequired As Boolean = False   'requires restart
        ProjList = New List(Of clsProjector)
        ProjList.Clear()

        ' Cleared first so that only differences found during this save mark the timer as changed.
        TimerDirty = False

        'if any feed enabled setting changed, show message box
        If chkFeed1Enabled.Checked <> Feed1Settings.FeedEnabled Or
            chkFeed2Enabled.Checked <> Feed2Settings.FeedEnabled Or
            chkFeed3Enabled.Checked <> Feed3Settings.FeedEnabled Or
            chkFeed4Enabled.Checked <> Feed4Settings.FeedEnabled Or
            chkFeed5Enabled.Checked <> Feed5Settings.FeedEnabled Then
            ' This test must run before FeedNSettings.FeedEnabled is overwritten further down;
            ' otherwise both sides would match and no change would be found. Showing the message
            ' does not stop the save: every setting is still applied, and the close happens at the
            ' end.
            MsgBox("PridaTia needs to be restarted to enable/disable a feed. PridaTia will now close.", MsgBoxStyle.Information, "Restart PridaTia")
            ' Also set when the primary monitor feed changes or the DVD method changes. It is read
            ' only once, on the last line, so all settings are written before the main form
            ' closes.
            RestartRequired = True   'this will cause PridaTia to terminate at end of this subroutine
        End If

        'show hourglass while saving settings
        Me.Cursor = Cursors.WaitCursor

        ' Preview settings
        My.Settings.SingleClickPreviewEnabled = chkSingleClickPreview.Checked
        My.Settings.SuitcaseIncludeBackgrounds = chkSuitcaseIncludeBackgrounds.Checked

        'System Time settings
        My.Settings.AlarmEnabled = chkAlarmEnabled.Checked
        ' Stored as a short time string in the current culture, for example "7:30 PM" under en-US.
        ' Any reader must parse it with the same culture.
        My.Settings.AlarmTime = dtAlarmTime.Value.ToShortTimeString
        My.Settings.AlarmBeep = chkAlarmBeep.Checked

        'Countdown timer settings
        If My.Settings.TimerBeep <> chkTimerBeep.Checked Then TimerDirty = True
        My.Settings.TimerBeep = chkTimerBeep.Checked
        ' The up-down values are compared with the stored settings before these are overwritten
        ' just below. Swapping those lines would hide every change.
        If My.Settings.TimerIntervalMinutes <> udTimerMinutes.Value Then TimerDirty = True   'user changed
        If My.Settings.TimerIntervalSeconds <> udTimerSeconds.Value Then TimerDirty = True   'user changed
        My.Settings.TimerIntervalMinutes = udTimerMinutes.Value
        My.Settings.TimerIntervalSeconds = udTimerSeconds.Value
        ' SelectedItem must not be Nothing here, or ToString throws before the remaining settings
        ' are saved.
        My.Settings.TimerOnScreenSize = cboTimerOnScreenSize.SelectedItem.ToString
        ' ToOle stores an integer OLE color with the red byte lowest. For example, a picture box
        ' colored RGB(255,0,0) is saved as 255, and RGB(0,0,255) as 16711680.
        My.Settings.TimerOnScreenBackColor = ColorTranslator.ToOle(picTimerOnScreenBackColor.BackColor)
        My.Settings.TimerOnScreenTextColor = ColorTranslator.ToOle(picTimerOnScreenTextColor.BackColor)
        ' Because of Option Compare Text, a timer type that differs only in letter case does not
        ' mark the timer dirty.
        If My.Settings.TimerType <> cboTimerType.SelectedItem.ToString Then TimerDirty = True
        My.Settings.TimerType = cboTimerType.SelectedItem.ToString
        If My.Settings.TimerOnScreenMessage <> txtTimerOnScreenMessage.Text Then TimerDirty = True   'user changed
        My.Settings.TimerOnScreenMessage = txtTimerOnScreenMessage.Text

        ' Five booleans joined by "|" in feed order 1 to 5, for example
        ' "True|False|False|True|False". Readers must split on "|" and index from zero for feed 1.
        My.Settings.TimerOnScreenFeedCheckBoxes = chkTimerOnScreenFeed1.Checked.ToString & "|" &
               chkTimerOnScreenFeed2.Checked.ToString & "|" & chkTimerOnScreenFeed3.Checked.ToString & "|" &
               chkTimerOnScreenFeed4.Checked.ToString & "|" & chkTimerOnScreenFeed5.Checked.ToString
        'timer position
        If optTimerLowerLeft.Checked Then My.Settings.TimerOnScreenPos = "LowerLeft"
        If optTimerUpperLeft.Checked Then My.Settings.TimerOnScreenPos = "UpperLeft"
        If optTimerLowerRight.Checked Then My.Settings.TimerOnScreenPos = "LowerRight"
        If optTimerUpperRight.Checked Then My.Settings.TimerOnScreenPos = "UpperRight"


        'Song usage tracking settings
        My.Settings.SongUsageTrackingEnabled = chkTrackingEnabled.Checked
        ' CInt on a Decimal rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
        My.Settings.SongUsageTrackingMinimum = CInt(udTrackingMinimum.Value)
        ' Both dates are saved with DateTime.ToString in the current culture, time part included,
        ' so they must be parsed back under that culture.
        My.Settings.SongUsageTrackingReportBeginDate = dtTrackingStart.Value.ToString
        My.Settings.SongUsageTrackingReportEndDate = dtTrackingEnd.Value.ToString

        'Transitions
        My.Settings.TransitionWhenSongChangesOnly = chkSongsTransitionOnlyWhenNew.Checked

        'Song Controller
        My.Settings.SongControllerRemoveExtraSpacesSongs = chkEditRemoveSpacesSongs.Checked
        ' The template arrays are indexed 0 to 4 for feeds 1 to 5 and must hold at least five
        ' entries.
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1 = AnnouncementPDTs(0)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2 = AnnouncementPDTs(1)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3 = AnnouncementPDTs(2)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4 = AnnouncementPDTs(3)
        My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5 = AnnouncementPDTs(4)
        My.Settings.BibleDefaultPDTFeed1 = BiblePDTs(0)
        My.Settings.BibleDefaultPDTFeed2 = BiblePDTs(1)
        My.Settings.BibleDefaultPDTFeed3 = BiblePDTs(2)
        My.Settings.BibleDefaultPDTFeed4 = BiblePDTs(3)
        My.Settings.BibleDefaultPDTFeed5 = BiblePDTs(4)
        ' Only the Bible templates are also copied into frmMain's live array. The song and
        ' announcement templates are just saved to settings here.
        For i As Integer = 0 To 4
            frmMain.BiblePDTS(i) = BiblePDTs(i)
        Next
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed1 = SongPDTs(0)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed2 = SongPDTs(1)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed3 = SongPDTs(2)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed4 = SongPDTs(3)
        My.Settings.DefaultProjectorDisplayTemplateSongsFeed5 = SongPDTs(4)
        My.Settings.SongControllerShowAltLanguage = chkShowAltLanguageInSongController.Checked
        My.Settings.AltBibleVersionSourceIndex = cboBibleVersionsSource.SelectedIndex
        ' The value is written only when the text differs. Under Option Compare Text, a change in
        ' letter case alone is not saved.
        If cboBibleAltLangVersion.Text <> My.Settings.BibleAltLangVersion Then My.Settings.BibleAltLangVersion = cboBibleAltLangVersion.Text


        'Bible - Text line spacing before and after split
        If optBibleSpacingMax.Checked Then My.Settings.BibleLineSpacing = 2
        ' The options map to line-spacing multipliers from 2 down to 1 in steps of 0.25. If none
        ' is checked, the stored spacing is left unchanged.
        If optBibleSpacingMedHigh.Checked Then My.Settings.BibleLineSpacing = 1.75
        If optBibleSpacingMed.Checked Then My.Settings.BibleLineSpacing = 1.5
        If optBibleSpacingMedLow.Checked Then My.Settings.BibleLineSpacing = 1.25
        If optBibleSpacingMin.Checked Then My.Settings.BibleLineSpacing = 1
        My.Settings.BibleEachVerseSeparateLine = chkBibleEachVerseNewLine.Checked
        ' The Decimal up-down value is assigned without CInt and relies on implicit conversion to
        ' the setting's type.
        My.Settings.BibleMaxLinesPerSlide = udBibleMaxLines.Value
        My.Settings.BibleMasterFontSizeAdjust = CInt(udBibleMasterFontSizeAdjust.Value)
        My.Settings.BibleAddPrevNextVerseQuantity = udBibleAddPrevNextVersesQuantity.Value
        My.Settings.BibleEachVerseSeparateSlide = chkBibleEachVerseNewSlide.Checked
        My.Settings.BibleBlankLineAfterReference = chkBibleBlankLineAfterReference.Checked
        My.Settings.BibleCenterReferenceLine = chkBibleCenterReference.Checked
        My.Settings.BibleKeepVersesTogether = chkBibleKeepVersesTogether.Checked

        'Song editor
        My.Settings.SongDeleteConfirmation = chkEditConfimDelete.Checked
        My.Settings.SongMasterFontSizeAdjust = CInt(udSongMasterFontSizeAdjust.Value)

        'turn off feeds that are disabled
        If Not chkFeed1Enabled.Checked And chkFeed1Detected.Checked And Feed1Settings.FeedEnabled Then
            frmMain.mnuFeed1On.Checked = False
            frmMain.mnuFeed1On.Enabled = False
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.SetFeedVisibility(False, frmMain.Feed1, False, True)
            frmMain.picMiniProjView1.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
        End If
        If Not chkFeed2Enabled.Checked And chkFeed2Detected.Checked And Feed2Settings.FeedEnabled Then
            frmMain.mnuFeed2On.Checked = False
            frmMain.mnuFeed2On.Enabled = False
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.SetFeedVisibility(False, frmMain.Feed2, False, True)
            frmMain.picMiniProjView2.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
        End If
        If Not chkFeed3Enabled.Checked And chkFeed3Detected.Checked And Feed3Settings.FeedEnabled Then
            frmMain.mnuFeed3On.Checked = False
            frmMain.mnuFeed3On.Enabled = False
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.SetFeedVisibility(False, frmMain.Feed3, False, True)
            frmMain.picMiniProjView3.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
        End If
        If Not chkFeed4Enabled.Checked And chkFeed4Detected.Checked And Feed4Settings.FeedEnabled Then
            frmMain.mnuFeed4On.Checked = False
            frmMain.mnuFeed4On.Enabled = False
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.SetFeedVisibility(False, frmMain.feed4, False, True)
            frmMain.picMiniProjView4.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
        End If
        If Not chkFeed5Enabled.Checked And chkFeed5Detected.Checked And Feed5Settings.FeedEnabled Then
            frmMain.mnuFeed5On.Checked = False
            frmMain.mnuFeed5On.Enabled = False
            frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.SetFeedVisibility(False, frmMain.feed5, False, True)
            frmMain.picMiniProjView5.BackgroundImage = GetFeedStatusPic(FeedStatusPictureType.Disabled)
        End If

        'Feed settings

        If chkFeed1Detected.Checked Then Feed1Settings.FeedEnabled = chkFeed1Enabled.Checked
        If chkFeed2Detected.Checked Then Feed2Settings.FeedEnabled = chkFeed2Enabled.Checked
        If chkFeed3Detected.Checked Then Feed3Settings.FeedEnabled = chkFeed3Enabled.Checked
        If chkFeed4Detected.Checked Then Feed4Settings.FeedEnabled = chkFeed4Enabled.Checked
        If chkFeed5Detected.Checked Then Feed5Settings.FeedEnabled = chkFeed5Enabled.Checked

        ' The user feed names must be assigned before SetMiniProjTabPageTitles is called below, so
        ' the tab titles use the new names.
        Feed1Settings.UserFeedName = txtFeed1UserName.Text
        Feed2Settings.UserFeedName = txtFeed2UserName.Text
        Feed3Settings.UserFeedName = txtFeed3UserName.Text
        Feed4Settings.UserFeedName = txtFeed4UserName.Text
        Feed5Settings.UserFeedName = txtFeed5UserName.Text

        ' The margin arrays are indexed 0 to 4 for feeds 1 to 5.
        Feed1Settings.TextMarginBottom = TextMarginBottom(0)
        Feed2Settings.TextMarginBottom = TextMarginBottom(1)
        Feed3Settings.TextMarginBottom = TextMarginBottom(2)
        Feed4Settings.TextMarginBottom = TextMarginBottom(3)
        Feed5Settings.TextMarginBottom = TextMarginBottom(4)

        Feed1Settings.TextMarginLeft = TextMarginLeft(0)
        Feed2Settings.TextMarginLeft = TextMarginLeft(1)
        Feed3Settings.TextMarginLeft = TextMarginLeft(2)
        Feed4Settings.TextMarginLeft = TextMarginLeft(3)
        Feed5Settings.TextMarginLeft = TextMarginLeft(4)

        Feed1Settings.TextMarginRight = TextMarginRight(0)
        Feed2Settings.TextMarginRight = TextMarginRight(1)
        Feed3Settings.TextMarginRight = TextMarginRight(2)
        Feed4Settings.TextMarginRight = TextMarginRight(3)
        Feed5Settings.TextMarginRight = TextMarginRight(4)

        Feed1Settings.TextMarginTop = TextMarginTop(0)
        Feed2Settings.TextMarginTop = TextMarginTop(1)
        Feed3Settings.TextMarginTop = TextMarginTop(2)
        Feed4Settings.TextMarginTop = TextMarginTop(3)
        Feed5Settings.TextMarginTop = TextMarginTop(4)

        ' Called after the user feed names are set, so the tab titles reflect them.
        frmMain.SetMiniProjTabPageTitles()

        'apply live video settings
        Feed1Settings.ApplyLiveVideoSettingsFromClass(LiveVideoSettings(0))
        Feed2Settings.ApplyLiveVideoSettingsFromClass(LiveVideoSettings(1))
        Feed3Settings.ApplyLiveVideoSettingsFromClass(LiveVideoSettings(2))
        Feed4Settings.ApplyLiveVideoSettingsFromClass(LiveVideoSettings(3))
        Feed5Settings.ApplyLiveVideoSettingsFromClass(LiveVideoSettings(4))

        'set live video devices on each feed
        For Each MyProj In frmMain.FeedList
            With MyProj
                Select Case .FeedName
                    Case "Feed 1"
                        frmMain.VideoFormForFeed1.AxVideoCapX1.VideoDeviceIndex = Feed1Settings.LiveVideoDeviceIndex
                    Case "Feed 2"
                        frmMain.VideoFormForFeed2.AxVideoCapX1.VideoDeviceIndex = Feed2Settings.LiveVideoDeviceIndex
                    Case "Feed 3"
                        frmMain.VideoFormForFeed3.AxVideoCapX1.VideoDeviceIndex = Feed3Settings.LiveVideoDeviceIndex
                    Case "Feed 4"
                        frmMain.VideoFormForFeed4.AxVideoCapX1.VideoDeviceIndex = Feed4Settings.LiveVideoDeviceIndex
                    Case "Feed 5"
                        frmMain.VideoFormForFeed5.AxVideoCapX1.VideoDeviceIndex = Feed5Settings.LiveVideoDeviceIndex
                End Select
            End With
        Next

        Feed1Settings.NetworkRemoteMasterEnable = chkFeed1NetworkRemoteMaster.Checked
        Feed2Settings.NetworkRemoteMasterEnable = chkFeed2NetworkRemoteMaster.Checked
        Feed3Settings.NetworkRemoteMasterEnable = chkFeed3NetworkRemoteMaster.Checked
        Feed4Settings.NetworkRemoteMasterEnable = chkFeed4NetworkRemoteMaster.Checked
        Feed5Settings.NetworkRemoteMasterEnable = chkFeed5NetworkRemoteMaster.Checked

        ' Assigned for every feed here, whether or not it was detected.
        Feed1Settings.FeedEnabled = chkFeed1Enabled.Checked
        Feed2Settings.FeedEnabled = chkFeed2Enabled.Checked
        Feed3Settings.FeedEnabled = chkFeed3Enabled.Checked
        Feed4Settings.FeedEnabled = chkFeed4Enabled.Checked
        Feed5Settings.FeedEnabled = chkFeed5Enabled.Checked
        Feed1Settings.AltLanguage = chkFeed1AltLang.Checked
        Feed2Settings.AltLanguage = chkFeed2AltLang.Checked
        Feed3Settings.AltLanguage = chkFeed3AltLang.Checked
        Feed4Settings.AltLanguage = chkFeed4AltLang.Checked
        Feed5Settings.AltLanguage = chkFeed5AltLang.Checked
        Feed1Settings.EnableTransitions = chkFeed1Transitions.Checked
        Feed2Settings.EnableTransitions = chkFeed2Transitions.Checked
        Feed3Settings.EnableTransitions = chkFeed3Transitions.Checked
        Feed4Settings.EnableTransitions = chkFeed4Transitions.Checked
        Feed5Settings.EnableTransitions = chkFeed5Transitions.Checked
        Feed1Settings.ShowKey = chkFeed1ShowKey.Checked
        Feed2Settings.ShowKey = chkFeed2ShowKey.Checked
        Feed3Settings.ShowKey = chkFeed3ShowKey.Checked
        Feed4Settings.ShowKey = chkFeed4ShowKey.Checked
        Feed5Settings.ShowKey = chkFeed5ShowKey.Checked
        Feed1Settings.ShowSongHymnalNumber = chkFeed1ShowHymnal.Checked
        Feed2Settings.ShowSongHymnalNumber = chkFeed2ShowHymnal.Checked
        Feed3Settings.ShowSongHymnalNumber = chkFeed3ShowHymnal.Checked
        Feed4Settings.ShowSongHymnalNumber = chkFeed4ShowHymnal.Checked
        Feed5Settings.ShowSongHymnalNumber = chkFeed5ShowHymnal.Checked
        Feed1Settings.ShowNextPieceTitle = chkFeed1ShowNextPieceTitle.Checked
        Feed2Settings.ShowNextPieceTitle = chkFeed2ShowNextPieceTitle.Checked
        Feed3Settings.ShowNextPieceTitle = chkFeed3ShowNextPieceTitle.Checked
        Feed4Settings.ShowNextPieceTitle = chkFeed4ShowNextPieceTitle.Checked
        Feed5Settings.ShowNextPieceTitle = chkFeed5ShowNextPieceTitle.Checked
        Feed1Settings.ShowNextPieceFirstLine = chkFeed1ShowNextPieceFirstLine.Checked
        Feed2Settings.ShowNextPieceFirstLine = chkFeed2ShowNextPieceFirstLine.Checked
        Feed3Settings.ShowNextPieceFirstLine = chkFeed3ShowNextPieceFirstLine.Checked
        Feed4Settings.ShowNextPieceFirstLine = chkFeed4ShowNextPieceFirstLine.Checked
        Feed5Settings.ShowNextPieceFirstLine = chkFeed5ShowNextPieceFirstLine.Checked
        ' Uses the combo box Text, so text typed into an editable combo is saved as-is.
        Feed1Settings.DefaultRegion = cboFeed1DefaultRegion.Text
        Feed2Settings.DefaultRegion = cboFeed2DefaultRegion.Text
        Feed3Settings.DefaultRegion = cboFeed3DefaultRegion.Text
        Feed4Settings.DefaultRegion = cboFeed4DefaultRegion.Text
        Feed5Settings.DefaultRegion = cboFeed5DefaultRegion.Text
        ' Same OLE color encoding as the timer colors, for example RGB(255,255,255) is saved as
        ' 16777215.
        Feed1Settings.ClockTextColor = ColorTranslator.ToOle(picFeed1ClockTextColor.BackColor)
        Feed2Settings.ClockTextColor = ColorTranslator.ToOle(picFeed2ClockTextColor.BackColor)
        Feed3Settings.ClockTextColor = ColorTranslator.ToOle(picFeed3ClockTextColor.BackColor)
        Feed4Settings.ClockTextColor = ColorTranslator.ToOle(picFeed4ClockTextColor.BackColor)
        Feed5Settings.ClockTextColor = ColorTranslator.ToOle(picFeed5ClockTextColor.BackColor)
        Feed1Settings.ClockBackColor = ColorTranslator.ToOle(picFeed1ClockBackColor.BackColor)
        Feed2Settings.ClockBackColor = ColorTranslator.ToOle(picFeed2ClockBackColor.BackColor)
        Feed3Settings.ClockBackColor = ColorTranslator.ToOle(picFeed3ClockBackColor.BackColor)
        Feed4Settings.ClockBackColor = ColorTranslator.ToOle(picFeed4ClockBackColor.BackColor)
        Feed5Settings.ClockBackColor = ColorTranslator.ToOle(picFeed5ClockBackColor.BackColor)
        Feed1Settings.ClockSize = cboFeed1ClockSize.Text
        Feed2Settings.ClockSize = cboFeed2ClockSize.Text
        Feed3Settings.ClockSize = cboFeed3ClockSize.Text
        Feed4Settings.ClockSize = cboFeed4ClockSize.Text
        Feed5Settings.ClockSize = cboFeed5ClockSize.Text
        Feed1Settings.ShowChordsWhenPresent = chkFeed1ShowChords.Checked
        Feed2Settings.ShowChordsWhenPresent = chkFeed2ShowChords.Checked
        Feed3Settings.ShowChordsWhenPresent = chkFeed3ShowChords.Checked
        Feed4Settings.ShowChordsWhenPresent = chkFeed4ShowChords.Checked
        Feed5Settings.ShowChordsWhenPresent = chkFeed5ShowChords.Checked
        Feed1Settings.RemoveExtraSpaces = chkFeed1AutoRemoveSpaces.Checked
        Feed2Settings.RemoveExtraSpaces = chkFeed2AutoRemoveSpaces.Checked
        Feed3Settings.RemoveExtraSpaces = chkFeed3AutoRemoveSpaces.Checked
        Feed4Settings.RemoveExtraSpaces = chkFeed4AutoRemoveSpaces.Checked
        Feed5Settings.RemoveExtraSpaces = chkFeed5AutoRemoveSpaces.Checked

        'set clock style based on settings

        If optFeed1ClockNone.Checked Then
            If Feed1Settings.ClockStyle <> "None" Then
                If frmMain.FeedList.Contains(frmMain.Feed1) Then ProjList.Add(frmMain.Feed1)
            End If
            Feed1Settings.ClockStyle = "None"
        ElseIf optFeed1ClockLowerLeft.Checked Then
            Feed1Settings.ClockStyle = "LowerLeft"
        ElseIf optFeed1ClockLowerRight.Checked Then
            Feed1Settings.ClockStyle = "LowerRight"
        ElseIf optFeed1ClockUpperLeft.Checked Then
            Feed1Settings.ClockStyle = "UpperLeft"
        ElseIf optFeed1ClockUpperRight.Checked Then
            Feed1Settings.ClockStyle = "UpperRight"
        End If
        If optFeed2ClockNone.Checked Then
            If Feed2Settings.ClockStyle <> "None" Then
                If frmMain.FeedList.Contains(frmMain.Feed2) Then ProjList.Add(frmMain.Feed2)
            End If
            Feed2Settings.ClockStyle = "None"
        ElseIf optFeed2ClockLowerLeft.Checked Then
            Feed2Settings.ClockStyle = "LowerLeft"
        ElseIf optFeed2ClockLowerRight.Checked Then
            Feed2Settings.ClockStyle = "LowerRight"
        ElseIf optFeed2ClockUpperLeft.Checked Then
            Feed2Settings.ClockStyle = "UpperLeft"
        ElseIf optFeed2ClockUpperRight.Checked Then
            Feed2Settings.ClockStyle = "UpperRight"
        End If
        If optFeed3ClockNone.Checked Then
            If Feed3Settings.ClockStyle <> "None" Then
                If frmMain.FeedList.Contains(frmMain.Feed3) Then ProjList.Add(frmMain.Feed3)
            End If
            Feed3Settings.ClockStyle = "None"
        ElseIf optFeed3ClockLowerLeft.Checked Then
            Feed3Settings.ClockStyle = "LowerLeft"
        ElseIf optFeed3ClockLowerRight.Checked Then
            Feed3Settings.ClockStyle = "LowerRight"
        ElseIf optFeed3ClockUpperLeft.Checked Then
            Feed3Settings.ClockStyle = "UpperLeft"
        ElseIf optFeed3ClockUpperRight.Checked Then
            Feed3Settings.ClockStyle = "UpperRight"
        End If
        If optFeed4ClockNone.Checked Then
            If Feed4Settings.ClockStyle <> "None" Then
                If frmMain.FeedList.Contains(frmMain.feed4) Then ProjList.Add(frmMain.feed4)
            End If
            Feed4Settings.ClockStyle = "None"
        ElseIf optFeed4ClockLowerLeft.Checked Then
            Feed4Settings.ClockStyle = "LowerLeft"
        ElseIf optFeed4ClockLowerRight.Checked Then
            Feed4Settings.ClockStyle = "LowerRight"
        ElseIf optFeed4ClockUpperLeft.Checked Then
            Feed4Settings.ClockStyle = "UpperLeft"
        ElseIf optFeed4ClockUpperRight.Checked Then
            Feed4Settings.ClockStyle = "UpperRight"
        End If
        If optFeed5ClockNone.Checked Then
            If Feed5Settings.ClockStyle <> "None" Then
                If frmMain.FeedList.Contains(frmMain.feed5) Then ProjList.Add(frmMain.feed5)
            End If
            Feed5Settings.ClockStyle = "None"
        ElseIf optFeed5ClockLowerLeft.Checked Then
            Feed5Settings.ClockStyle = "LowerLeft"
        ElseIf optFeed5ClockLowerRight.Checked Then
            Feed5Settings.ClockStyle = "LowerRight"
        ElseIf optFeed5ClockUpperLeft.Checked Then
            Feed5Settings.ClockStyle = "UpperLeft"
        ElseIf optFeed5ClockUpperRight.Checked Then
            Feed5Settings.ClockStyle = "UpperRight"
        End If

        ' Cleared together with setting ClockRefreshIndex just below, so the clock display state
        ' on frmMain restarts after the save.
        frmMain.CurrentFeedClockTime = ""

        'show clock for 10 seconds
        frmMain.ClockRefreshIndex = 20


        'remove clock from any feed that is set to none
        If ProjList.Count > 0 Then FeedControllerAux.HideClock(ProjList)

        'save feed settings
        Feed0Settings.SaveToMySettings()
        Feed1Settings.SaveToMySettings()
        Feed2Settings.SaveToMySettings()
        Feed3Settings.SaveToMySettings()
        Feed4Settings.SaveToMySettings()
        Feed5Settings.SaveToMySettings()

        ' sound recorder
        If optAudioRecorderMono.Checked Then
            My.Settings.SoundRecorderStereo = False
        Else
            My.Settings.SoundRecorderStereo = True
        End If
        If optRecorderWav.Checked Then
            My.Settings.SoundRecorderFormat = "WAV"
        Else
            My.Settings.SoundRecorderFormat = "MP3"
        End If
        ' Sample rate, bit depth and device index are stored as the raw combo box text, not as
        ' numbers.
        My.Settings.SoundRecorderWAVSamples = cboAudioRecorderSamplesPerSecond.Text
        My.Settings.SoundRecorderWAVBits = cboAudioRecorderBitsPerSample.Text
        My.Settings.SoundRecorderDeviceIndex = cboSoundRecorderDeviceIndex.Text

        'printer fonts
        My.Settings.PrinterFontBold = PrinterFont.Bold
        My.Settings.PrinterFontItalic = PrinterFont.Italic
        My.Settings.PrinterFontName = PrinterFont.Name
        ' CInt rounds the font size half to even, so 10.5 is saved as 10 and 11.5 as 12.
        My.Settings.PrinterFontSize = CInt(PrinterFont.Size)
        My.Settings.PrinterFontUnderline = PrinterFont.Underline

        'autobackups
        My.Settings.AutoBackupFilesToKeep = udAutoBackupFiles.Value
        ' A folder equal to the built-in default path is stored as the literal "Default" rather
        ' than the full path. The match is case-insensitive, and it only succeeds if
        ' GetMyDocumentsFolder returns a path ending in a separator, because the two strings are
        ' joined with nothing between them.
        If lblAutoBackupFolder.Text = GetMyDocumentsFolder & "ZenvoNia Edition\Auto backups" Then
            My.Settings.AutoBackupFolder = "Default"
        Else
            My.Settings.AutoBackupFolder = lblAutoBackupFolder.Text
        End If
        My.Settings.AutoBackupsDuration = cboAutoBackupsDuration.Text
        My.Settings.AutoBackupsEnabled = chkAutobackupsEnabled.Checked


        'pictures
        My.Settings.ShowPPTPictureResolution = cboPPTPicturesResolution.SelectedItem.ToString
        My.Settings.ShowPictureStretchToFit = chkPicturesStretchToScreen.Checked

        'pictures transitions
        My.Settings.ShowPictureBorderColor = ColorTranslator.ToOle(picPicturesBorderColor.BackColor)
        ' Each transition list is serialized with TransitionListToString into one setting string.
        My.Settings.ShowPictureTransitions = TransitionListToString(ShowPicturesTransitions)
        My.Settings.ShowPPTPictureTransitions = TransitionListToString(ShowPPTTransitions)

        'save transitions
        My.Settings.DefaultTransitionsSongs = TransitionListToString(SongTransitions)
        My.Settings.AnnouncementTransitions = TransitionListToString(AnnouncementTransitions)
        My.Settings.BibleTransitions = TransitionListToString(BibleTransitions)
        'recreate external transitions for bible readings
        For Each MyCueController In frmMain.CueControllers
            MyCueController.RefreshTransitionsAfterSelectedNewForBible()
        Next

        My.Settings.ShowLogoTransitions = TransitionListToString(ShowLogoTransitions)
        My.Settings.ShowWebTransitions = TransitionListToString(ShowWebTransitions)
        My.Settings.ShowVideoTransitions = TransitionListToString(ShowVideoTransitions)


        'announcements
        My.Settings.AnnouncementMasterFontSizeAdjust = CInt(udAnnouncementsFontSize.Value)
        'tooltips
        My.Settings.ToolTips = chkTooltips.Checked
        'set active status of tooltips
        frmMain.ToolTip1.Active = chkTooltips.Checked

        'logo
        ApplyLogoSettings(MyLogo)
        My.Settings.LogoSettings = MyLogo.ToString
        For Each MyCueController In frmMain.CueControllers
            MyCueController.MyFeedController.Logo.LoadFromString(My.Settings.LogoSettings)
        Next
        FeedControllerAux.Logo.LoadFromString(My.Settings.LogoSettings)

        ' feeds auto identify
        My.Settings.AutoIdentifyFeedsAtStartup = chkFeedsAutoIdentify.Checked

        'wireless presenter
        My.Settings.WirelessPresenterBLogo = chkWirelessPresenterBLogo.Checked
        My.Settings.WirelessPresenterModeEnabledAtStartup = chkWirelessPresenterEnabledAtStartup.Checked
        My.Settings.WirelessPresenterShowInPrimaryMon = chkWirelessPresenterShowInPrimaryMonitor.Checked
        'some settings require restart
        If My.Settings.PrimaryMonitorFeed <> "Feed " & udFeedsPrimaryMonitor.Value.ToString Then RestartRequired = True
        My.Settings.PrimaryMonitorFeed = "Feed " & udFeedsPrimaryMonitor.Value.ToString

        'web
        My.Settings.WebHideScrollbar = chkWebHideScrollbar.Checked
        My.Settings.WebYouTubeFullScreen = chkWebYouTubeFullscreen.Checked

        'media player
        If My.Settings.DVDDrive <> DVDDrive Then
            'set new drive letter (otherwise it won't find disc change)
            Try
                frmVLCWindow.SetDVDDrive(DVDDrive)
            Catch
            End Try

        End If
        My.Settings.DVDDrive = DVDDrive
        My.Settings.SelectedVLCPath = SelectedVLCPath
        ' The old method is captured before it is overwritten, so the comparison below can detect
        ' a change.
        Dim strPreviousDVDMethod As String = My.Settings.DVDMethod
        ' If neither the codec nor the VLC option is checked, "AutoDetect" is saved.
        If optDVDUseCodec.Checked Then
            My.Settings.DVDMethod = "UseCodec"
        ElseIf optDVDUseVLC.Checked Then
            My.Settings.DVDMethod = "UseVLC"
        Else
            My.Settings.DVDMethod = "AutoDetect"
        End If
        If My.Settings.DVDMethod <> strPreviousDVDMethod Then
            'inform user restart is needed
            MsgBox("PridaTia needs to be restarted because the DVD playback method was changed. PridaTia will now close.", MsgBoxStyle.Information, "Restart required")
            RestartRequired = True
        End If

        My.Settings.DVDStretch = chkDVDStretch.Checked
        My.Settings.frmDVDDocked = chkDVDDocked.Checked
        ' DVDDockDirty decides whether to dock or undock at all. The direction comes from the
        ' frmDVDDocked value just saved, so the window follows the new checkbox state.
        If DVDDockDirty Then
            If My.Settings.frmDVDDocked Then
                frmMain.DockDVDVideoWindow(False)
            Else
                frmMain.UndockDVDVideoWindow(False)
            End If
        End If


        'SongUsageTracking
        My.Settings.SongUsageTrackingEnabled = chkTrackingEnabled.Checked

        'copy spell check settings to edit view
        frmSongEdit.SpellCheckSet = True
        My.Settings.SpellCheckEnabled = chkEditSpellCheck.Checked
        My.Settings.SpellCheckAltLangEnabled = chkEditSpellCheckAltLang.Checked
        My.Settings.SpellCheckPrimaryDict = cboSpellCheckPrimaryLanguage.Text
        My.Settings.SpellCheckAlternateDict = cboSpellCheckAlternateLanguage.Text
        'dictionary languages; english may only be this spelling
        If My.Settings.SpellCheckPrimaryDict.Substring(0, 3) = "Eng" Then My.Settings.SpellCheckPrimaryDict = "English"
        If My.Settings.SpellCheckAlternateDict.Substring(0, 3) = "Eng" Then My.Settings.SpellCheckAlternateDict = "English"
        'set dictionary files
        If frmSongEdit.RapidSpellAsYouTypePri.DictFilePath <> GetAppDataFolder & My.Settings.SpellCheckPrimaryDict & ".dict" Then
            frmSongEdit.RapidSpellAsYouTypePri.DictFilePath = GetAppDataFolder & My.Settings.SpellCheckPrimaryDict & ".dict"
        End If

        If frmSongEdit.RapidSpellAsYouTypeAlt.DictFilePath <> GetAppDataFolder & My.Settings.SpellCheckAlternateDict & ".dict" Then
            frmSongEdit.RapidSpellAsYouTypeAlt.DictFilePath = GetAppDataFolder & My.Settings.SpellCheckAlternateDict & ".dict"
        End If

        ' Checking is switched on or off after the dictionary paths are set, for both the primary
        ' and alternate checkers.
        frmSongEdit.RapidSpellAsYouTypePri.CheckAsYouType = My.Settings.SpellCheckEnabled
        frmSongEdit.RapidSpellAsYouTypeAlt.CheckAsYouType = My.Settings.SpellCheckAltLangEnabled

        'copy spell check settings to main Review window

        'set dictionary files
        If frmMain.RapidSpellAsYouTypePrimary.DictFilePath <> GetAppDataFolder & My.Settings.SpellCheckPrimaryDict & ".dict" Then
            frmMain.RapidSpellAsYouTypePrimary.DictFilePath = GetAppDataFolder & My.Settings.SpellCheckPrimaryDict & ".dict"
        End If

        If frmMain.RapidSpellAsYouTypeAlternate.DictFilePath <> GetAppDataFolder & My.Settings.SpellCheckAlternateDict & ".dict" Then
            frmMain.RapidSpellAsYouTypeAlternate.DictFilePath = GetAppDataFolder & My.Settings.SpellCheckAlternateDict & ".dict"
        End If

        frmMain.RapidSpellAsYouTypeAlternate.CheckAsYouType = My.Settings.SpellCheckAltLangEnabled
        frmMain.RapidSpellAsYouTypePrimary.CheckAsYouType = My.Settings.SpellCheckEnabled

        'enable re-prompt for single screen preview everything
        If chkReenablePreviewEverything.Checked = True Then
            My.Settings.ShowSingleMonitorPrompt = True
        End If

        My.Settings.SongLicense = txtMiscLicense.Text

        'song controller
        My.Settings.SongControllerFontSize = cboClickToProjectFontSize.Text

        'alarm
        My.Settings.AlarmStopLooping = chkAlarmStopLooping.Checked
        ' A change to the timer's stop-looping option also marks the timer dirty, like the other
        ' timer values compared above.
        If My.Settings.TimerStopLooping <> chkTimerStopLooping.Checked Then TimerDirty = True   'settings changed
        My.Settings.TimerStopLooping = chkTimerStopLooping.Checked
        ' The enum values are stored by name through ToString.
        My.Settings.AlarmCurrentAction = AlarmAction.ToString
        My.Settings.TimerCurrentAction = TimerAction.ToString
        ' Built in the same "True|False|..." order, feeds 1 to 5, as the on-screen timer feed
        ' string.
        Dim strFeedChecks As String = ""
        strFeedChecks = strFeedChecks & chkAlarmFeed1.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkAlarmFeed2.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkAlarmFeed3.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkAlarmFeed4.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkAlarmFeed5.Checked.ToString
        My.Settings.AlarmFeedCheckBoxes = strFeedChecks

        strFeedChecks = ""
        strFeedChecks = strFeedChecks & chkTimerFeed1.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkTimerFeed2.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkTimerFeed3.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkTimerFeed4.Checked.ToString & "|"
        strFeedChecks = strFeedChecks & chkTimerFeed5.Checked.ToString
        My.Settings.TimerFeedCheckBoxes = strFeedChecks

        ' Empty file names and a Nothing message leave the previously saved values in place rather
        ' than clearing them.
        If AlarmActionAudioFileName <> "" Then My.Settings.AlarmActionAudioFilename = AlarmActionAudioFileName
        If AlarmActionVideoFileName <> "" Then My.Settings.AlarmActionVideoFilename = AlarmActionVideoFileName
        If AlarmActionPictureFileName <> "" Then My.Settings.AlarmActionPictureFilename = AlarmActionPictureFileName
        If AlarmActionMessage IsNot Nothing Then My.Settings.AlarmActionMessage = AlarmActionMessage.ToString

        If TimerActionAudioFileName <> "" Then My.Settings.TimerActionAudioFilename = TimerActionAudioFileName
        If TimerActionVideoFileName <> "" Then My.Settings.TimerActionVideoFilename = TimerActionVideoFileName
        If TimerActionPictureFileName <> "" Then My.Settings.TimerActionPictureFilename = TimerActionPictureFileName
        If TimerActionMessage IsNot Nothing Then My.Settings.TimerActionMessage = TimerActionMessage.ToString

        'Video clips
        My.Settings.VideoClipStretch = chkVideoClipStretch.Checked
        My.Settings.VideoClipAutoClearAllAtEnd = chkVideoAutoFadeToBlackAtEnd.Checked
        ' CShort requires the up-down value to fit in a 16-bit signed range. The saved index is
        ' then applied at once to frmMain's player capture control.
        My.Settings.VideoPlayerLiveDeviceIndex = CShort(udVideoPlayerLiveDeviceIndex.Value)

        frmMain.AxVideoCapX2VideoPlayer.VideoDeviceIndex = My.Settings.VideoPlayerLiveDeviceIndex

        'Video renderer
        Select Case cboVideoRenderer.Text
            Case "DirectX9"
                My.Settings.VideoRenderer = "DX9"
            Case "DirectX7"
                My.Settings.VideoRenderer = "DX7"
            Case "System default"
                My.Settings.VideoRenderer = "Default"
            Case "GDI"
                My.Settings.VideoRenderer = "GDI"
        End Select

        My.Settings.VideoCodecQuality = CInt(udVideoCodecQuality.Value)
        ' Each feed object is checked for Nothing before its capture control's codec quality is
        ' set, since a feed may not exist.
        If frmMain.Feed1 IsNot Nothing Then frmMain.Feed1.VideoForm.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
        If frmMain.Feed2 IsNot Nothing Then frmMain.Feed2.VideoForm.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
        If frmMain.Feed3 IsNot Nothing Then frmMain.Feed3.VideoForm.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
        If frmMain.feed4 IsNot Nothing Then frmMain.feed4.VideoForm.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality
        If frmMain.feed5 IsNot Nothing Then frmMain.feed5.VideoForm.AxVideoCapX1.VideoCodecQuality = My.Settings.VideoCodecQuality

        ' set ui text based on settings
        frmMain.SetAllFeedUIText()

        'Auto-replace God's Name and Jesus' name
        My.Settings.BibleAutoReplaceChristMashiach = tsBibleAutoReplaceChristMashiach.Checked
        My.Settings.BibleAutoReplaceJehovahYHVH = tsBibleAutoReplaceJehovahYHVH.Checked
        My.Settings.BibleAutoReplaceJesusYeshua = tsBibleAutoReplaceJesusYeshua.Checked

        My.Settings.RememberCueListFolder = chkMiscRememberCueFolder.Checked

        My.Settings.ShowLogoAtStartup = chkShowLogoAtStartup.Checked

        My.Settings.HymnalNumberExactMatch = chkHymnalNumberUseExactMatch.Checked

        My.Settings.ReopenCueLists = chkReopenCueLists.Checked

        My.Settings.AutoStartCueListAutorun = chkAutoStartCueListAutorun.Checked

        ' The cursor is restored and Dirty cleared before the optional close, so a closing form
        ' does not see unsaved changes.
        Me.Cursor = Cursors.Default
        Dirty = False

        ' Closing frmMain ends the application. It happens only here, after every setting has been
        ' applied.
        If RestartRequired Then frmMain.Close()  'shuts down PridaTia

    End Sub

End Class
