' Loads the saved application settings and the five per-feed settings objects into the Options
' form's controls and working fields, so the dialog opens showing the stored configuration.
' SetControls sets SettingControls to True before any control is touched and clears it at the end.
' It also saves Dirty at the start and puts it back last, so any change to Dirty made while the
' controls are filled is thrown away. Loading is not read-only: some out-of-range stored values
' (spinner minimums, the Bible source index) are corrected and written back into My.Settings.
' Option Compare Text makes every = and Select Case string match in this file case-insensitive, so
' "small" matches "Small".
Option Compare Text

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works through each options area in a fixed order. Each control or working field is set from
    ''' My.Settings, from FeedNSettings, or from objects parsed out of settings strings. Several
    ''' steps depend on earlier ones, for example the Bible alternate-language list must be filled
    ''' before one of its items is selected.
    ''' </summary>
    Private Sub SetControls()
        ' The alarm and timer action file names and messages are cleared here, before AlarmAction
        ' and TimerAction are reloaded from settings further down, so nothing from an earlier call
        ' remains in these fields.
        AlarmActionVideoFileName = ""
        AlarmActionAudioFileName = ""
        AlarmActionPictureFileName = ""
        AlarmActionMessage = Nothing
        TimerActionVideoFileName = ""
        TimerActionAudioFileName = ""
        TimerActionPictureFileName = ""
        TimerActionMessage = Nothing

        Dim s() As String
        Dim Temp As Object
        Dim Style As FontStyle
        Dim i As Integer
        ' Saves the Dirty state from before loading, so it can be restored on the last line
        ' whatever the assignments below do to it.
        Dim MyDirty As Boolean = Dirty
        Dim sng As New clsSong
        ' Stays True until just before Dirty is restored, so it covers every control assignment in
        ' this method.
        SettingControls = True
        chkSuitcaseIncludeBackgrounds.Checked = My.Settings.SuitcaseIncludeBackgrounds
        chkAlarmEnabled.Checked = My.Settings.AlarmEnabled
        ' Date.Parse throws on an empty or unreadable AlarmTime string. Setting a DateTimePicker
        ' value outside its MinDate/MaxDate also throws. In either case the empty Catch leaves the
        ' picker at its current value and loading continues.
        Try
            dtAlarmTime.Value = Date.Parse(My.Settings.AlarmTime)
        Catch
        End Try
        chkAlarmBeep.Checked = My.Settings.AlarmBeep
        chkTrackingEnabled.Checked = My.Settings.SongUsageTrackingEnabled
        ' NumericUpDown.Value throws ArgumentOutOfRangeException for a value below Minimum, so a
        ' stored value that is too low is first raised to the spinner's Minimum and saved back.
        ' For example, a stored 0 with a Minimum of 1 becomes 1 in both places. Only the lower
        ' bound is checked here.
        If My.Settings.SongUsageTrackingMinimum < CInt(udTrackingMinimum.Minimum) Then My.Settings.SongUsageTrackingMinimum = CInt(udTrackingMinimum.Minimum)
        udTrackingMinimum.Value = My.Settings.SongUsageTrackingMinimum
        ' Both dates share one Try, so if the start date fails to parse, the end date is not
        ' assigned either.
        Try
            dtTrackingStart.Value = Date.Parse(My.Settings.SongUsageTrackingReportBeginDate)
            dtTrackingEnd.Value = Date.Parse(My.Settings.SongUsageTrackingReportEndDate)
        Catch
        End Try
        chkTimerBeep.Checked = My.Settings.TimerBeep
        udTimerMinutes.Value = My.Settings.TimerIntervalMinutes
        udTimerSeconds.Value = My.Settings.TimerIntervalSeconds
        ' String.Contains is an ordinal .NET comparison that Option Compare Text does not affect,
        ' so ToUpper provides the case-insensitivity here. The rules are: text containing both
        ' DOWN and OFF gives index 1, DOWN alone gives 0, OFF alone gives 3, and neither gives 2.
        ' Any unrecognised text therefore falls into the index 2 entry.
        If My.Settings.TimerType.ToUpper.Contains("DOWN") Then
            If My.Settings.TimerType.ToUpper.Contains("OFF") Then
                cboTimerType.SelectedIndex = 1
            Else
                cboTimerType.SelectedIndex = 0
            End If
        Else
            If My.Settings.TimerType.ToUpper.Contains("OFF") Then
                cboTimerType.SelectedIndex = 3
            Else
                cboTimerType.SelectedIndex = 2
            End If
        End If
        ' Each Case is an exact (case-insensitive) equality, not a prefix test, so "Small" does
        ' not also match "Smallest". A value matching none of the cases leaves the current
        ' selection unchanged.
        Select Case My.Settings.TimerOnScreenSize
            Case "Smallest" : cboTimerOnScreenSize.SelectedIndex = 0
            Case "Small" : cboTimerOnScreenSize.SelectedIndex = 1
            Case "Medium" : cboTimerOnScreenSize.SelectedIndex = 2
            Case "Large" : cboTimerOnScreenSize.SelectedIndex = 3
        End Select
        ' ColorTranslator.FromOle turns the stored OLE color integer into a Color. The picture
        ' boxes act only as color swatches through their BackColor.
        picTimerOnScreenBackColor.BackColor = ColorTranslator.FromOle(My.Settings.TimerOnScreenBackColor)
        picTimerOnScreenTextColor.BackColor = ColorTranslator.FromOle(My.Settings.TimerOnScreenTextColor)
        txtTimerOnScreenMessage.Text = My.Settings.TimerOnScreenMessage
        ' The setting is expected to hold at least five pipe-separated fields, one per feed. Fewer
        ' fields cause an IndexOutOfRangeException that is not caught. A box is checked only when
        ' its field equals "True", so "True|False|True|False|False" checks feeds 1 and 3 and
        ' leaves the rest unchecked.
        s = Split(My.Settings.TimerOnScreenFeedCheckBoxes, "|")
        chkTimerOnScreenFeed1.Checked = s(0) = "True"
        chkTimerOnScreenFeed2.Checked = s(1) = "True"
        chkTimerOnScreenFeed3.Checked = s(2) = "True"
        chkTimerOnScreenFeed4.Checked = s(3) = "True"
        chkTimerOnScreenFeed5.Checked = s(4) = "True"
        Select Case My.Settings.TimerOnScreenPos
            Case "UpperLeft" : optTimerUpperLeft.Checked = True
            Case "UpperRight" : optTimerUpperRight.Checked = True
            Case "LowerLeft" : optTimerLowerLeft.Checked = True
            Case "LowerRight" : optTimerLowerRight.Checked = True
        End Select
        chkSingleClickPreview.Checked = My.Settings.SingleClickPreviewEnabled
        chkSongsTransitionOnlyWhenNew.Checked = My.Settings.TransitionWhenSongChangesOnly
        chkEditRemoveSpacesSongs.Checked = My.Settings.SongControllerRemoveExtraSpacesSongs
        ' Each working list is cleared before it is refilled, so calling this method again does
        ' not add duplicate entries. Positions 0 to 4 hold the templates for feeds 1 to 5.
        SongPDTs.Clear()
        SongPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
        SongPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2)
        SongPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3)
        SongPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4)
        SongPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5)
        AnnouncementPDTs.Clear()
        AnnouncementPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1)
        AnnouncementPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed2)
        AnnouncementPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed3)
        AnnouncementPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed4)
        AnnouncementPDTs.Add(My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed5)
        BiblePDTs.Clear()
        BiblePDTs.Add(My.Settings.BibleDefaultPDTFeed1)
        BiblePDTs.Add(My.Settings.BibleDefaultPDTFeed2)
        BiblePDTs.Add(My.Settings.BibleDefaultPDTFeed3)
        BiblePDTs.Add(My.Settings.BibleDefaultPDTFeed4)
        BiblePDTs.Add(My.Settings.BibleDefaultPDTFeed5)
        ' logoPDTs is read from MyLogo after LoadFromString, so it reflects the logo settings just
        ' parsed, not whatever MyLogo held before.
        MyLogo.LoadFromString(My.Settings.LogoSettings)
        MyLogo.MyFeedController = FeedControllerAux
        logoPDTs = CopyStringList(MyLogo.ComplexPDTFilenames)
        chkShowAltLanguageInSongController.Checked = My.Settings.SongControllerShowAltLanguage
        chkFeed1ShowChords.Checked = Feed1Settings.ShowChordsWhenPresent
        chkFeed2ShowChords.Checked = Feed2Settings.ShowChordsWhenPresent
        chkFeed3ShowChords.Checked = Feed3Settings.ShowChordsWhenPresent
        chkFeed4ShowChords.Checked = Feed4Settings.ShowChordsWhenPresent
        chkFeed5ShowChords.Checked = Feed5Settings.ShowChordsWhenPresent
        chkFeed1AutoRemoveSpaces.Checked = Feed1Settings.RemoveExtraSpaces
        chkFeed2AutoRemoveSpaces.Checked = Feed2Settings.RemoveExtraSpaces
        chkFeed3AutoRemoveSpaces.Checked = Feed3Settings.RemoveExtraSpaces
        chkFeed4AutoRemoveSpaces.Checked = Feed4Settings.RemoveExtraSpaces
        chkFeed5AutoRemoveSpaces.Checked = Feed5Settings.RemoveExtraSpaces
        ' The four margin arrays use index 0 to 4 for feeds 1 to 5.
        TextMarginBottom(0) = Feed1Settings.TextMarginBottom
        TextMarginBottom(1) = Feed2Settings.TextMarginBottom
        TextMarginBottom(2) = Feed3Settings.TextMarginBottom
        TextMarginBottom(3) = Feed4Settings.TextMarginBottom
        TextMarginBottom(4) = Feed5Settings.TextMarginBottom
        TextMarginLeft(0) = Feed1Settings.TextMarginLeft
        TextMarginLeft(1) = Feed2Settings.TextMarginLeft
        TextMarginLeft(2) = Feed3Settings.TextMarginLeft
        TextMarginLeft(3) = Feed4Settings.TextMarginLeft
        TextMarginLeft(4) = Feed5Settings.TextMarginLeft
        TextMarginRight(0) = Feed1Settings.TextMarginRight
        TextMarginRight(1) = Feed2Settings.TextMarginRight
        TextMarginRight(2) = Feed3Settings.TextMarginRight
        TextMarginRight(3) = Feed4Settings.TextMarginRight
        TextMarginRight(4) = Feed5Settings.TextMarginRight
        ' CInt rounds a fractional top margin to the nearest integer, with halves going to the
        ' even value, so 2.5 becomes 2 and 3.5 becomes 4.
        TextMarginTop(0) = CInt(Feed1Settings.TextMarginTop)
        TextMarginTop(1) = CInt(Feed2Settings.TextMarginTop)
        TextMarginTop(2) = CInt(Feed3Settings.TextMarginTop)
        TextMarginTop(3) = CInt(Feed4Settings.TextMarginTop)
        TextMarginTop(4) = CInt(Feed5Settings.TextMarginTop)
        ' Every Detected box is first forced to False and every Enabled box disabled, and only
        ' then set from FeedDetected. So a detected feed always goes through a False-to-True
        ' change, even if its box was already checked.
        chkFeed1Detected.Checked = False
        chkFeed2Detected.Checked = False
        chkFeed3Detected.Checked = False
        chkFeed4Detected.Checked = False
        chkFeed5Detected.Checked = False
        chkFeed1Enabled.Enabled = False
        chkFeed2Enabled.Enabled = False
        chkFeed3Enabled.Enabled = False
        chkFeed4Enabled.Enabled = False
        chkFeed5Enabled.Enabled = False
        chkFeed1Detected.Checked = Feed1Settings.FeedDetected
        chkFeed2Detected.Checked = Feed2Settings.FeedDetected
        chkFeed3Detected.Checked = Feed3Settings.FeedDetected
        chkFeed4Detected.Checked = Feed4Settings.FeedDetected
        chkFeed5Detected.Checked = Feed5Settings.FeedDetected
        ' A feed's Enabled checkbox can be used only when that feed was detected.
        chkFeed1Enabled.Enabled = Feed1Settings.FeedDetected
        chkFeed2Enabled.Enabled = Feed2Settings.FeedDetected
        chkFeed3Enabled.Enabled = Feed3Settings.FeedDetected
        chkFeed4Enabled.Enabled = Feed4Settings.FeedDetected
        chkFeed5Enabled.Enabled = Feed5Settings.FeedDetected
        chkFeed1Transitions.Checked = Feed1Settings.EnableTransitions
        chkFeed2Transitions.Checked = Feed2Settings.EnableTransitions
        chkFeed3Transitions.Checked = Feed3Settings.EnableTransitions
        chkFeed4Transitions.Checked = Feed4Settings.EnableTransitions
        chkFeed5Transitions.Checked = Feed5Settings.EnableTransitions
        ' One loop index is used for all five region combos, sized by feed 1's item count, so
        ' every other feed's combo must hold at least that many items. When several items match,
        ' the last one wins. When none match, the selection stays unchanged.
        For i = 0 To cboFeed1DefaultRegion.Items.Count - 1
            If cboFeed1DefaultRegion.Items(i).ToString = Feed1Settings.DefaultRegion Then cboFeed1DefaultRegion.SelectedIndex = i
            If cboFeed2DefaultRegion.Items(i).ToString = Feed2Settings.DefaultRegion Then cboFeed2DefaultRegion.SelectedIndex = i
            If cboFeed3DefaultRegion.Items(i).ToString = Feed3Settings.DefaultRegion Then cboFeed3DefaultRegion.SelectedIndex = i
            If cboFeed4DefaultRegion.Items(i).ToString = Feed4Settings.DefaultRegion Then cboFeed4DefaultRegion.SelectedIndex = i
            If cboFeed5DefaultRegion.Items(i).ToString = Feed5Settings.DefaultRegion Then cboFeed5DefaultRegion.SelectedIndex = i
        Next
        ' Checked is set even when the box was disabled above, so an undetected feed still shows
        ' its stored enabled state.
        chkFeed1Enabled.Checked = Feed1Settings.FeedEnabled
        chkFeed2Enabled.Checked = Feed2Settings.FeedEnabled
        chkFeed3Enabled.Checked = Feed3Settings.FeedEnabled
        chkFeed4Enabled.Checked = Feed4Settings.FeedEnabled
        chkFeed5Enabled.Checked = Feed5Settings.FeedEnabled
        txtFeed1UserName.Text = Feed1Settings.UserFeedName
        txtFeed2UserName.Text = Feed2Settings.UserFeedName
        txtFeed3UserName.Text = Feed3Settings.UserFeedName
        txtFeed4UserName.Text = Feed4Settings.UserFeedName
        txtFeed5UserName.Text = Feed5Settings.UserFeedName
        chkFeed1NetworkRemoteMaster.Checked = Feed1Settings.NetworkRemoteMasterEnable
        chkFeed2NetworkRemoteMaster.Checked = Feed2Settings.NetworkRemoteMasterEnable
        chkFeed3NetworkRemoteMaster.Checked = Feed3Settings.NetworkRemoteMasterEnable
        chkFeed4NetworkRemoteMaster.Checked = Feed4Settings.NetworkRemoteMasterEnable
        chkFeed5NetworkRemoteMaster.Checked = Feed5Settings.NetworkRemoteMasterEnable
        chkFeed1AltLang.Checked = Feed1Settings.AltLanguage
        chkFeed2AltLang.Checked = Feed2Settings.AltLanguage
        chkFeed3AltLang.Checked = Feed3Settings.AltLanguage
        chkFeed4AltLang.Checked = Feed4Settings.AltLanguage
        chkFeed5AltLang.Checked = Feed5Settings.AltLanguage
        chkFeed1ShowKey.Checked = Feed1Settings.ShowKey
        chkFeed2ShowKey.Checked = Feed2Settings.ShowKey
        chkFeed3ShowKey.Checked = Feed3Settings.ShowKey
        chkFeed4ShowKey.Checked = Feed4Settings.ShowKey
        chkFeed5ShowKey.Checked = Feed5Settings.ShowKey
        chkFeed1ShowHymnal.Checked = Feed1Settings.ShowSongHymnalNumber
        chkFeed2ShowHymnal.Checked = Feed2Settings.ShowSongHymnalNumber
        chkFeed3ShowHymnal.Checked = Feed3Settings.ShowSongHymnalNumber
        chkFeed4ShowHymnal.Checked = Feed4Settings.ShowSongHymnalNumber
        chkFeed5ShowHymnal.Checked = Feed5Settings.ShowSongHymnalNumber
        chkFeed1ShowNextPieceFirstLine.Checked = Feed1Settings.ShowNextPieceFirstLine
        chkFeed2ShowNextPieceFirstLine.Checked = Feed2Settings.ShowNextPieceFirstLine
        chkFeed3ShowNextPieceFirstLine.Checked = Feed3Settings.ShowNextPieceFirstLine
        chkFeed4ShowNextPieceFirstLine.Checked = Feed4Settings.ShowNextPieceFirstLine
        chkFeed5ShowNextPieceFirstLine.Checked = Feed5Settings.ShowNextPieceFirstLine
        chkFeed1ShowNextPieceTitle.Checked = Feed1Settings.ShowNextPieceTitle
        chkFeed2ShowNextPieceTitle.Checked = Feed2Settings.ShowNextPieceTitle
        chkFeed3ShowNextPieceTitle.Checked = Feed3Settings.ShowNextPieceTitle
        chkFeed4ShowNextPieceTitle.Checked = Feed4Settings.ShowNextPieceTitle
        chkFeed5ShowNextPieceTitle.Checked = Feed5Settings.ShowNextPieceTitle
        ' The clock size text maps to the same four combo positions as the on-screen timer size. A
        ' feed whose value is unknown keeps its current selection.
        Select Case Feed1Settings.ClockSize
            Case "Smallest" : cboFeed1ClockSize.SelectedIndex = 0
            Case "Small" : cboFeed1ClockSize.SelectedIndex = 1
            Case "Medium" : cboFeed1ClockSize.SelectedIndex = 2
            Case "Large" : cboFeed1ClockSize.SelectedIndex = 3
        End Select
        Select Case Feed2Settings.ClockSize
            Case "Smallest" : cboFeed2ClockSize.SelectedIndex = 0
            Case "Small" : cboFeed2ClockSize.SelectedIndex = 1
            Case "Medium" : cboFeed2ClockSize.SelectedIndex = 2
            Case "Large" : cboFeed2ClockSize.SelectedIndex = 3
        End Select
        Select Case Feed3Settings.ClockSize
            Case "Smallest" : cboFeed3ClockSize.SelectedIndex = 0
            Case "Small" : cboFeed3ClockSize.SelectedIndex = 1
            Case "Medium" : cboFeed3ClockSize.SelectedIndex = 2
            Case "Large" : cboFeed3ClockSize.SelectedIndex = 3
        End Select
        Select Case Feed4Settings.ClockSize
            Case "Smallest" : cboFeed4ClockSize.SelectedIndex = 0
            Case "Small" : cboFeed4ClockSize.SelectedIndex = 1
            Case "Medium" : cboFeed4ClockSize.SelectedIndex = 2
            Case "Large" : cboFeed4ClockSize.SelectedIndex = 3
        End Select
        Select Case Feed5Settings.ClockSize
            Case "Smallest" : cboFeed5ClockSize.SelectedIndex = 0
            Case "Small" : cboFeed5ClockSize.SelectedIndex = 1
            Case "Medium" : cboFeed5ClockSize.SelectedIndex = 2
            Case "Large" : cboFeed5ClockSize.SelectedIndex = 3
        End Select
        ' Setting one radio button to True unchecks the others in the same container, which is
        ' WinForms auto-check behaviour. A ClockStyle matching no case leaves that feed's buttons
        ' as they were.
        Select Case Feed1Settings.ClockStyle
            Case "None" : optFeed1ClockNone.Checked = True
            Case "UpperLeft" : optFeed1ClockUpperLeft.Checked = True
            Case "UpperRight" : optFeed1ClockUpperRight.Checked = True
            Case "LowerLeft" : optFeed1ClockLowerLeft.Checked = True
            Case "LowerRight" : optFeed1ClockLowerRight.Checked = True
        End Select
        Select Case Feed2Settings.ClockStyle
            Case "None" : optFeed2ClockNone.Checked = True
            Case "UpperLeft" : optFeed2ClockUpperLeft.Checked = True
            Case "UpperRight" : optFeed2ClockUpperRight.Checked = True
            Case "LowerLeft" : optFeed2ClockLowerLeft.Checked = True
            Case "LowerRight" : optFeed2ClockLowerRight.Checked = True
        End Select
        Select Case Feed3Settings.ClockStyle
            Case "None" : optFeed3ClockNone.Checked = True
            Case "UpperLeft" : optFeed3ClockUpperLeft.Checked = True
            Case "UpperRight" : optFeed3ClockUpperRight.Checked = True
            Case "LowerLeft" : optFeed3ClockLowerLeft.Checked = True
            Case "LowerRight" : optFeed3ClockLowerRight.Checked = True
        End Select
        Select Case Feed4Settings.ClockStyle
            Case "None" : optFeed4ClockNone.Checked = True
            Case "UpperLeft" : optFeed4ClockUpperLeft.Checked = True
            Case "UpperRight" : optFeed4ClockUpperRight.Checked = True
            Case "LowerLeft" : optFeed4ClockLowerLeft.Checked = True
            Case "LowerRight" : optFeed4ClockLowerRight.Checked = True
        End Select
        Select Case Feed5Settings.ClockStyle
            Case "None" : optFeed5ClockNone.Checked = True
            Case "UpperLeft" : optFeed5ClockUpperLeft.Checked = True
            Case "UpperRight" : optFeed5ClockUpperRight.Checked = True
            Case "LowerLeft" : optFeed5ClockLowerLeft.Checked = True
            Case "LowerRight" : optFeed5ClockLowerRight.Checked = True
        End Select
        ' The clock back and text colors are stored as OLE integers and shown as swatch
        ' BackColors, as with the timer colors.
        picFeed1ClockBackColor.BackColor = ColorTranslator.FromOle(Feed1Settings.ClockBackColor)
        picFeed2ClockBackColor.BackColor = ColorTranslator.FromOle(Feed2Settings.ClockBackColor)
        picFeed3ClockBackColor.BackColor = ColorTranslator.FromOle(Feed3Settings.ClockBackColor)
        picFeed4ClockBackColor.BackColor = ColorTranslator.FromOle(Feed4Settings.ClockBackColor)
        picFeed5ClockBackColor.BackColor = ColorTranslator.FromOle(Feed5Settings.ClockBackColor)
        picFeed1ClockTextColor.BackColor = ColorTranslator.FromOle(Feed1Settings.ClockTextColor)
        picFeed2ClockTextColor.BackColor = ColorTranslator.FromOle(Feed2Settings.ClockTextColor)
        picFeed3ClockTextColor.BackColor = ColorTranslator.FromOle(Feed3Settings.ClockTextColor)
        picFeed4ClockTextColor.BackColor = ColorTranslator.FromOle(Feed4Settings.ClockTextColor)
        picFeed5ClockTextColor.BackColor = ColorTranslator.FromOle(Feed5Settings.ClockTextColor)
        ' An index that is out of range for the combo throws ArgumentOutOfRangeException. The
        ' fallback selects the first source and also writes 0 back into the setting. For example,
        ' a stored 7 with three sources becomes 0.
        Try
            cboBibleVersionsSource.SelectedIndex = My.Settings.AltBibleVersionSourceIndex
        Catch
            cboBibleVersionsSource.SelectedIndex = 0
            My.Settings.AltBibleVersionSourceIndex = 0
        End Try
        ' The alternate-language combo is filled for the selected source here. This must happen
        ' before that combo's selection is set further down, which needs the items to be present.
        PopulateBibleVersions(cboBibleAltLangVersion, cboBibleVersionsSource.SelectedIndex, True)
        udBibleAddPrevNextVersesQuantity.Value = My.Settings.BibleAddPrevNextVerseQuantity
        ' The same lower-bound correction as for the tracking minimum, because NumericUpDown
        ' rejects values below Minimum.
        If My.Settings.BibleMaxLinesPerSlide < CInt(udBibleMaxLines.Minimum) Then My.Settings.BibleMaxLinesPerSlide = CInt(udBibleMaxLines.Minimum)
        udBibleMaxLines.Value = My.Settings.BibleMaxLinesPerSlide
        udBibleMasterFontSizeAdjust.Value = My.Settings.BibleMasterFontSizeAdjust
        chkBibleCenterReference.Checked = My.Settings.BibleCenterReferenceLine
        chkBibleBlankLineAfterReference.Checked = My.Settings.BibleBlankLineAfterReference
        chkBibleEachVerseNewLine.Checked = My.Settings.BibleEachVerseSeparateLine
        chkBibleEachVerseNewSlide.Checked = My.Settings.BibleEachVerseSeparateSlide
        chkBibleKeepVersesTogether.Checked = My.Settings.BibleKeepVersesTogether
        ' Matching is by exact numeric equality. The values 1.25, 1.5 and 1.75 are exact binary
        ' fractions, so they compare cleanly. A stored value such as 1.6 matches no case and
        ' leaves the spacing buttons unchanged.
        Select Case My.Settings.BibleLineSpacing
            Case 2 : optBibleSpacingMax.Checked = True
            Case 1.75 : optBibleSpacingMedHigh.Checked = True
            Case 1.5 : optBibleSpacingMed.Checked = True
            Case 1.25 : optBibleSpacingMedLow.Checked = True
            Case 1 : optBibleSpacingMin.Checked = True
        End Select
        chkEditConfimDelete.Checked = My.Settings.SongDeleteConfirmation
        udSongMasterFontSizeAdjust.Value = My.Settings.SongMasterFontSizeAdjust
        ' Index 0 is the default when no item matches the stored version, so the combo must hold
        ' at least one item after PopulateBibleVersions. Exit For keeps the first matching item.
        cboBibleAltLangVersion.SelectedIndex = 0
        For i = 0 To cboBibleAltLangVersion.Items.Count - 1
            If cboBibleAltLangVersion.Items(i).ToString = My.Settings.BibleAltLangVersion Then
                cboBibleAltLangVersion.SelectedIndex = i
                Exit For
            End If
        Next
        If My.Settings.SoundRecorderStereo Then
            optAudioRecorderStereo.Checked = True
        Else
            optAudioRecorderMono.Checked = True
        End If
        ' Only "WAV" (in any case) selects WAV. Every other value, including an empty one, selects
        ' MP3.
        If My.Settings.SoundRecorderFormat = "WAV" Then
            optRecorderWav.Checked = True
        Else
            optRecorderMP3.Checked = True
        End If
        ' A sample rate other than the three listed leaves the combo's selection unchanged.
        Select Case My.Settings.SoundRecorderWAVSamples
            Case 11025 : cboAudioRecorderSamplesPerSecond.SelectedIndex = 0
            Case 22050 : cboAudioRecorderSamplesPerSecond.SelectedIndex = 1
            Case 44100 : cboAudioRecorderSamplesPerSecond.SelectedIndex = 2
        End Select
        ' A bit depth of 8 selects the first entry. Any other value selects the second.
        If My.Settings.SoundRecorderWAVBits = 8 Then
            cboAudioRecorderBitsPerSample.SelectedIndex = 0
        Else
            cboAudioRecorderBitsPerSample.SelectedIndex = 1
        End If
        ' The stored device index is applied directly, so it must be valid for the combo's current
        ' items. -1 clears the selection.
        cboSoundRecorderDeviceIndex.SelectedIndex = My.Settings.SoundRecorderDeviceIndex
        chkAutobackupsEnabled.Checked = My.Settings.AutoBackupsEnabled
        Select Case My.Settings.AutoBackupsDuration
            Case "Daily" : cboAutoBackupsDuration.SelectedIndex = 0
            Case "Weekly" : cboAutoBackupsDuration.SelectedIndex = 1
            Case "Monthly" : cboAutoBackupsDuration.SelectedIndex = 2
        End Select
        ' The word "Default" stands for a fixed folder under the user's documents folder. The
        ' label shows that resolved path rather than the stored word.
        If My.Settings.AutoBackupFolder = "Default" Then
            lblAutoBackupFolder.Text = GetMyDocumentsFolder() & "ZenvoNia Edition\Auto backups"
        Else
            lblAutoBackupFolder.Text = My.Settings.AutoBackupFolder
        End If
        udAutoBackupFiles.Value = My.Settings.AutoBackupFilesToKeep
        Style = New FontStyle
        Style = FontStyle.Regular
        ' FontStyle.Regular is zero, so assigning Bold gives the same result as OR-ing it in.
        ' Italic and Underline are then OR-ed on top. For example, bold plus underline gives Bold
        ' Or Underline.
        If My.Settings.PrinterFontBold = True Then Style = FontStyle.Bold
        If My.Settings.PrinterFontItalic = True Then Style = Style Or FontStyle.Italic
        If My.Settings.PrinterFontUnderline = True Then Style = Style Or FontStyle.Underline
        ' The stored size is converted to Single as the Font constructor requires. The result is
        ' kept in PrinterFont, not shown in a control.
        PrinterFont = New Drawing.Font(My.Settings.PrinterFontName, CSng(My.Settings.PrinterFontSize), Style)
        ' All items are scanned with no early exit, so the last matching resolution wins. If none
        ' match, the selection stays as it was.
        For i = 0 To cboPPTPicturesResolution.Items.Count - 1
            If My.Settings.ShowPPTPictureResolution = cboPPTPicturesResolution.Items(i).ToString Then cboPPTPicturesResolution.SelectedIndex = i
        Next
        chkPicturesStretchToScreen.Checked = My.Settings.ShowPictureStretchToFit
        picPicturesBorderColor.BackColor = ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor)
        ' Each transitions setting string is parsed into its own working list, one per content
        ' type.
        BibleTransitions = TransitionStringToList(My.Settings.BibleTransitions)
        AnnouncementTransitions = TransitionStringToList(My.Settings.AnnouncementTransitions)
        SongTransitions = TransitionStringToList(My.Settings.DefaultTransitionsSongs)
        ShowPicturesTransitions = TransitionStringToList(My.Settings.ShowPictureTransitions)
        ShowPPTTransitions = TransitionStringToList(My.Settings.ShowPPTPictureTransitions)
        ShowLogoTransitions = TransitionStringToList(My.Settings.ShowLogoTransitions)
        ShowWebTransitions = TransitionStringToList(My.Settings.ShowWebTransitions)
        ShowVideoTransitions = TransitionStringToList(My.Settings.ShowVideoTransitions)
        udAnnouncementsFontSize.Value = My.Settings.AnnouncementMasterFontSizeAdjust
        chkTooltips.Checked = My.Settings.ToolTips
        With MyLogo
            ' Only the exact type "Simple" (in any case) selects the simple logo option. Any other
            ' type selects text over picture or video.
            If .Type = "Simple" Then
                optLogoSimple.Checked = True
            Else
                optLogoTextOverPicVid.Checked = True
            End If
            txtLogoText.Text = .ComplexText
            cboLogoRegion.SelectedIndex = 0
            ' The region combo defaults to its first item. Any item whose text equals the logo's
            ' region name then replaces that choice, and IndexOf returns the position of that
            ' item.
            For Each Temp In cboLogoRegion.Items
                If Temp.ToString = .DisplayRegion.RegionName Then cboLogoRegion.SelectedIndex = cboLogoRegion.Items.IndexOf(Temp)
            Next
            ' A box style matching none of the four names leaves the box-style buttons as they
            ' were.
            Select Case .ComplexBoxstyle
                Case "None" : optLogoTextBoxNone.Checked = True
                Case "Framed" : optLogoTextBoxFramed.Checked = True
                Case "Shadowed" : optLogoTextBoxShadowed.Checked = True
                Case "Plain" : optLogoTextBoxPlain.Checked = True
            End Select
            ' The full path is kept in LogoSimpleFilename, while the label shows only the name
            ' returned by NoPath.
            LogoSimpleFilename = .SimpleFilename
            lblLogoSimple.Text = NoPath(.SimpleFilename)
            picLogoBoxColor.BackColor = ColorTranslator.FromOle(.ComplexBoxColor)
            picLogoFrameColor.BackColor = ColorTranslator.FromOle(.ComplexShadowColor)
            udLogoFontSizeAdjust.Value = .FontSizeAdjust
            chkSimpleLogoStretch.Checked = .SimpleStretch
        End With
        chkFeedsAutoIdentify.Checked = My.Settings.AutoIdentifyFeedsAtStartup
        chkWirelessPresenterBLogo.Checked = My.Settings.WirelessPresenterBLogo
        chkWirelessPresenterEnabledAtStartup.Checked = My.Settings.WirelessPresenterModeEnabledAtStartup
        chkWirelessPresenterShowInPrimaryMonitor.Checked = My.Settings.WirelessPresenterShowInPrimaryMon
        ' The feed number is the text after the first five characters of the stored value,
        ' converted to Decimal. For a six-character value ending in "2", Substring(5) gives "2"
        ' and the spinner shows 2. A value shorter than five characters, or with a non-numeric
        ' tail, throws here.
        udFeedsPrimaryMonitor.Value = CDec(My.Settings.PrimaryMonitorFeed.Substring(5))
        chkWebHideScrollbar.Checked = My.Settings.WebHideScrollbar
        chkWebYouTubeFullscreen.Checked = My.Settings.WebYouTubeFullScreen
        DVDDrive = My.Settings.DVDDrive
        chkDVDStretch.Checked = My.Settings.DVDStretch
        chkDVDDocked.Checked = My.Settings.frmDVDDocked
        SelectedVLCPath = My.Settings.SelectedVLCPath
        ' Auto-detect is checked first as the default. A matching stored method then checks its
        ' own button, and auto-check clears the default. Only "UseCodec" and "UseVLC" change the
        ' choice.
        optDVDAutoDetect.Checked = True
        If My.Settings.DVDMethod = "UseCodec" Then optDVDUseCodec.Checked = True
        If My.Settings.DVDMethod = "UseVLC" Then optDVDUseVLC.Checked = True
        chkTrackingEnabled.Checked = My.Settings.SongUsageTrackingEnabled
        chkEditSpellCheck.Checked = My.Settings.SpellCheckEnabled
        chkEditSpellCheckAltLang.Checked = My.Settings.SpellCheckAltLangEnabled
        ' Only the first three characters of the first three items are compared with the first
        ' three characters of each stored dictionary name. So every item and both settings need at
        ' least three characters, or Substring throws. Names that begin with the same three
        ' letters count as a match even if the rest differs.
        For i = 0 To 2
            If cboSpellCheckAlternateLanguage.Items(i).ToString.Substring(0, 3) = My.Settings.SpellCheckAlternateDict.Substring(0, 3) Then cboSpellCheckAlternateLanguage.SelectedIndex = i
            If cboSpellCheckPrimaryLanguage.Items(i).ToString.Substring(0, 3) = My.Settings.SpellCheckPrimaryDict.Substring(0, 3) Then cboSpellCheckPrimaryLanguage.SelectedIndex = i
        Next
        ' Only the first five entries are checked, so the combo must hold at least five items. If
        ' several match, the last one wins.
        For i = 0 To 4
            If cboClickToProjectFontSize.Items(i).ToString = My.Settings.SongControllerFontSize Then cboClickToProjectFontSize.SelectedIndex = i
        Next
        txtMiscLicense.Text = My.Settings.SongLicense
        chkAlarmStopLooping.Checked = My.Settings.AlarmStopLooping
        chkTimerStopLooping.Checked = My.Settings.TimerStopLooping
        ' Each of the three feed checkbox groups goes through EnableFeedCheckboxes with False
        ' before its checked states are loaded from the pipe-separated settings below.
        EnableFeedCheckboxes(chkAlarmFeed1, chkAlarmFeed2, chkAlarmFeed3, chkAlarmFeed4, chkAlarmFeed5, False)
        EnableFeedCheckboxes(chkTimerFeed1, chkTimerFeed2, chkTimerFeed3, chkTimerFeed4, chkTimerFeed5, False)
        EnableFeedCheckboxes(chkTimerOnScreenFeed1, chkTimerOnScreenFeed2, chkTimerOnScreenFeed3, chkTimerOnScreenFeed4, chkTimerOnScreenFeed5, False)
        ' The alarm and timer feed strings follow the same five-field, "True"-only rule as the
        ' on-screen timer feeds above.
        s = Split(My.Settings.AlarmFeedCheckBoxes, "|")
        chkAlarmFeed1.Checked = s(0) = "True"
        chkAlarmFeed2.Checked = s(1) = "True"
        chkAlarmFeed3.Checked = s(2) = "True"
        chkAlarmFeed4.Checked = s(3) = "True"
        chkAlarmFeed5.Checked = s(4) = "True"
        s = Split(My.Settings.TimerFeedCheckBoxes, "|")
        chkTimerFeed1.Checked = s(0) = "True"
        chkTimerFeed2.Checked = s(1) = "True"
        chkTimerFeed3.Checked = s(2) = "True"
        chkTimerFeed4.Checked = s(3) = "True"
        chkTimerFeed5.Checked = s(4) = "True"
        ' Index 0 is set before the action is parsed and is also used for any unknown type, so an
        ' empty or unrecognised action always shows the first entry. Cases 1 to 8 must stay in the
        ' same order as the combo's items.
        cboAlarmActions.SelectedIndex = 0
        AlarmAction.LoadFromString(My.Settings.AlarmCurrentAction)
        With AlarmAction
            Select Case .Type
                Case "Show message" : cboAlarmActions.SelectedIndex = 1
                Case "Show picture" : cboAlarmActions.SelectedIndex = 2
                Case "Play video" : cboAlarmActions.SelectedIndex = 3
                Case "Play countdown video" : cboAlarmActions.SelectedIndex = 4
                Case "Play audio" : cboAlarmActions.SelectedIndex = 5
                Case "Play CD track" : cboAlarmActions.SelectedIndex = 6
                Case "Show logo" : cboAlarmActions.SelectedIndex = 7
                Case "Clear to black" : cboAlarmActions.SelectedIndex = 8
                Case Else : cboAlarmActions.SelectedIndex = 0
            End Select

        End With
        ' The timer action combo uses the same type-to-position mapping as the alarm combo, so the
        ' two lists must keep the same item order.
        cboTimerActions.SelectedIndex = 0
        TimerAction.LoadFromString(My.Settings.TimerCurrentAction)
        With TimerAction
            Select Case .Type
                Case "Show message" : cboTimerActions.SelectedIndex = 1
                Case "Show picture" : cboTimerActions.SelectedIndex = 2
                Case "Play video" : cboTimerActions.SelectedIndex = 3
                Case "Play countdown video" : cboTimerActions.SelectedIndex = 4
                Case "Play audio" : cboTimerActions.SelectedIndex = 5
                Case "Play CD track" : cboTimerActions.SelectedIndex = 6
                Case "Show logo" : cboTimerActions.SelectedIndex = 7
                Case "Clear to black" : cboTimerActions.SelectedIndex = 8
                Case Else : cboTimerActions.SelectedIndex = 0
            End Select
        End With
        chkVideoClipStretch.Checked = My.Settings.VideoClipStretch
        chkVideoAutoFadeToBlackAtEnd.Checked = My.Settings.VideoClipAutoClearAllAtEnd
        ' CInt converts the stored device index to the integer given to the spinner. A value
        ' outside the spinner's range would throw.
        udVideoPlayerLiveDeviceIndex.Value = CInt(My.Settings.VideoPlayerLiveDeviceIndex)
        ' Each Case is an exact match, so the order of the Case lines does not matter: "Default"
        ' maps to position 3 and "GDI" to position 2. An unknown renderer leaves the selection
        ' unchanged.
        Select Case My.Settings.VideoRenderer
            Case "DX9" : cboVideoRenderer.SelectedIndex = 0
            Case "DX7" : cboVideoRenderer.SelectedIndex = 1
            Case "Default" : cboVideoRenderer.SelectedIndex = 3
            Case "GDI" : cboVideoRenderer.SelectedIndex = 2
        End Select
        udVideoCodecQuality.Value = My.Settings.VideoCodecQuality

        tsBibleAutoReplaceChristMashiach.Checked = My.Settings.BibleAutoReplaceChristMashiach
        tsBibleAutoReplaceJehovahYHVH.Checked = My.Settings.BibleAutoReplaceJehovahYHVH
        tsBibleAutoReplaceJesusYeshua.Checked = My.Settings.BibleAutoReplaceJesusYeshua
        chkMiscRememberCueFolder.Checked = My.Settings.RememberCueListFolder
        chkShowLogoAtStartup.Checked = My.Settings.ShowLogoAtStartup
        chkHymnalNumberUseExactMatch.Checked = My.Settings.HymnalNumberExactMatch
        chkReopenCueLists.Checked = My.Settings.ReopenCueLists
        chkAutoStartCueListAutorun.Checked = My.Settings.AutoStartCueListAutorun
        ' Reset after every control has been loaded, so the form starts with no pending
        ' primary-feed change, whatever the assignments above caused.
        PrimaryFeedChanged = False
        SettingControls = False
        ' Restoring Dirty is the final step, after SettingControls is cleared, so loading never
        ' leaves the form marked as changed unless it already was before the call.
        Dirty = MyDirty
    End Sub

End Class
