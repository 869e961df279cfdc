' Handles the options form's events for per-feed text margins, live video capture settings, DVD
' playback method and drive, Bible versions, timer colours and monitor override numbers. A
' per-feed live video button calls ShowLiveVideoControls, which records the 1-based
' CurrentLiveVideoFeed, stops any playback on that feed and fills the group box from
' LiveVideoSettings. The user can then preview, reset, cancel or confirm; only OK copies the
' controls back, and only when LiveVideoControlsDirty is set for that feed. Dirty marks the form
' as changed, and SettingControls tells the change handlers that code, not the user, is setting a
' control. Option Compare Text makes the string comparisons and Select Case string matches below
' case-insensitive.
Option Compare Text

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits feed 4's margins, which sit at zero-based index 3 in the four TextMargin arrays. The
    ''' dialog's Dirty is cleared after the four values are loaded, so the values are copied back
    ''' only if Dirty is True again when the dialog closes and it was not cancelled.
    ''' </summary>
    Private Sub cmdFeed4TextMargins_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed4TextMargins.Click
        Dim FormTextMargins As New frmTextMargins
        With FormTextMargins
            .udBottom.Value = TextMarginBottom(3)
            .udTop.Value = TextMarginTop(3)
            .udRight.Value = TextMarginRight(3)
            .udLeft.Value = TextMarginLeft(3)
            .Dirty = False
        End With
        ' Modal with this form as owner, so the code below runs only after the margins dialog
        ' closes.
        FormTextMargins.ShowDialog(Me)
        ' Both conditions must hold: a cancelled dialog or one with no changes leaves the arrays
        ' and this form's Dirty flag untouched.
        If FormTextMargins.Cancelled = False And FormTextMargins.Dirty = True Then
            With FormTextMargins
                TextMarginBottom(3) = .udBottom.Value
                TextMarginTop(3) = .udTop.Value
                TextMarginLeft(3) = .udLeft.Value
                TextMarginRight(3) = .udRight.Value
            End With
            Dirty = True
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so the instance created
        ' above is released here.
        FormTextMargins.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as the feed 4 handler, but feed 5 maps to index 4 in the margin arrays.
    ''' </summary>
    Private Sub cmdFeed5TextMargins_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed5TextMargins.Click
        Dim FormTextMargins As New frmTextMargins
        With FormTextMargins
            .udBottom.Value = TextMarginBottom(4)
            .udTop.Value = TextMarginTop(4)
            .udRight.Value = TextMarginRight(4)
            .udLeft.Value = TextMarginLeft(4)
            .Dirty = False
        End With
        FormTextMargins.ShowDialog(Me)
        If FormTextMargins.Cancelled = False And FormTextMargins.Dirty = True Then
            With FormTextMargins
                TextMarginBottom(4) = .udBottom.Value
                TextMarginTop(4) = .udTop.Value
                TextMarginLeft(4) = .udLeft.Value
                TextMarginRight(4) = .udRight.Value
            End With
            Dirty = True
        End If
        FormTextMargins.Dispose()
    End Sub

    Private Sub cmdLiveVideoCancel_Click(sender As Object, e As System.EventArgs)
        gbLiveVideoSetttings.Visible = False
    End Sub

    ''' <summary>
    ''' Confirms the live video panel. If a preview is running, the current feed is first cleared to
    ''' black and its video stopped, so the preview does not stay on screen after the panel closes.
    ''' </summary>
    Private Sub cmdLiveVideoOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdLiveVideoOK.Click
        If PreviewingLiveVideo Then
            Me.Cursor = Cursors.WaitCursor
            Dim TargetFeed As clsProjector = GetCurrentLiveVideoFeed()
            Dim TargetFeedist As New List(Of clsProjector)
            TargetFeedist.Add(TargetFeed)
            FeedControllerAux.ClearAll(Color.Black, TargetFeedist, False, -1)
            FeedControllerAux.VideoStop(TargetFeedist, False)
            Me.Cursor = Cursors.Default
            PreviewingLiveVideo = False
        End If
        ' CurrentLiveVideoFeed is 1-based and the arrays are zero-based, so feed 3 uses index 2.
        ' The existing settings object is reloaded from the string form of a fresh object built
        ' from the controls, rather than replaced.
        If LiveVideoControlsDirty(CurrentLiveVideoFeed - 1) Then
            LiveVideoSettingsDirty(CurrentLiveVideoFeed - 1) = True
            LiveVideoSettings(CurrentLiveVideoFeed - 1).LoadfromString(LiveVideoControlsToClass().ToString)
        End If
        gbLiveVideoSetttings.Visible = False
    End Sub

    ''' <summary>
    ''' Maps CurrentLiveVideoFeed to one of frmMain's five feed objects. Any other value, such as 0
    ''' or 6, falls back to Feed1. The result is whatever frmMain holds in that field, which
    ''' ShowLiveVideoControls checks for Nothing.
    ''' </summary>
    Private Function GetCurrentLiveVideoFeed() As clsProjector
        Dim TargetFeed As clsProjector
        Select Case CurrentLiveVideoFeed
            Case 1
                TargetFeed = frmMain.Feed1
            Case 2
                TargetFeed = frmMain.Feed2
            Case 3
                TargetFeed = frmMain.Feed3
            Case 4
                TargetFeed = frmMain.feed4
            Case 5
                TargetFeed = frmMain.feed5
            Case Else
                TargetFeed = frmMain.Feed1
        End Select
        Return TargetFeed
    End Function

    Private Sub cmdFeed1LiveVideoSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed1LiveVideoSettings.Click
        ShowLiveVideoControls(1)
    End Sub

    ''' <summary>
    ''' Opens the live video panel for feed PassedFeedNumber (1 to 5) and refuses when that feed is
    ''' missing or is the primary monitor feed. Both refusal paths reset the cursor before the
    ''' message box.
    ''' </summary>
    Private Sub ShowLiveVideoControls(PassedFeedNumber As Integer)
        gbLiveVideoSetttings.Text = "Live video settings for Feed " & PassedFeedNumber.ToString & " :"
        ' Must be set before GetCurrentLiveVideoFeed, which reads this field to choose the feed.
        CurrentLiveVideoFeed = PassedFeedNumber
        Me.Cursor = Cursors.WaitCursor
        ' Stops live video across the main form before any single feed is examined.
        frmMain.StopLiveVideo()
        Dim CurrentFeed As clsProjector = GetCurrentLiveVideoFeed()
        Dim TargetFeedist As New List(Of clsProjector)
        If CurrentFeed IsNot Nothing Then
            ' A feed whose name matches the PrimaryMonitorFeed setting, ignoring case, gets the
            ' same "not detected or not enabled" message as a missing feed.
            If CurrentFeed.FeedName <> My.Settings.PrimaryMonitorFeed Then
                ' The feed is cleared to black and its video stopped only when a clip or a video
                ' background is playing on it.
                If (CurrentFeed.VideoClipPlaying = True Or CurrentFeed.VideoBackground = True) Then
                    TargetFeedist.Add(CurrentFeed)
                    FeedControllerAux.ClearAll(Color.Black, TargetFeedist, False, -1)
                    FeedControllerAux.VideoStop(TargetFeedist, False)
                End If
                ' Fills the controls from the stored settings for this feed. For example, feed 2
                ' reads LiveVideoSettings(1).
                SetLiveVideoControlsFromClass(LiveVideoSettings(CurrentLiveVideoFeed - 1))
                ' Fixed position within the form; BringToFront keeps the group box above the other
                ' tab content.
                gbLiveVideoSetttings.Top = 12
                gbLiveVideoSetttings.Left = 195
                gbLiveVideoSetttings.BringToFront()
                gbLiveVideoSetttings.Visible = True
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Feed " & PassedFeedNumber.ToString & " is either not detected or not enabled. You can only adjust live video settings for feeds that are both enabled and detected. Try again when all of your projectors or other display devices are connected.")
            End If
        Else
            Me.Cursor = Cursors.Default
            MsgBox("Feed " & PassedFeedNumber.ToString & " is either not detected or not enabled. You can only adjust live video settings for feeds that are both enabled and detected. Try again when all of your projectors or other display devices are connected.")
        End If
    End Sub

    Private Sub cmdFeed2LiveVideoSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed2LiveVideoSettings.Click
        ShowLiveVideoControls(2)
    End Sub

    ''' <summary>
    ''' A device change resets the feed's stored settings to defaults and keeps only the new device
    ''' index, so resolution and rate choices made for the previous device are not carried over.
    ''' This writes to LiveVideoSettings at once, so Cancel does not undo it. The SettingControls
    ''' check skips all of this while code is filling the controls.
    ''' </summary>
    Private Sub udLiveVideoIndex_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udLiveVideoDeviceIndex.ValueChanged
        If SettingControls = False Then
            Me.Cursor = Cursors.WaitCursor
            LiveVideoSettings(CurrentLiveVideoFeed - 1).SetDefaultValues()
            LiveVideoSettings(CurrentLiveVideoFeed - 1).LiveVideoDeviceIndex = udLiveVideoDeviceIndex.Value
            SetLiveVideoControlsFromClass(LiveVideoSettings(CurrentLiveVideoFeed - 1))
            LiveVideoControlsDirty(CurrentLiveVideoFeed - 1) = True
            Dirty = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Builds a new settings object from the three panel controls. Any other property keeps the
    ''' value given by the clsLiveVideoSettings constructor, and SelectedIndex is -1 when a combo
    ''' has no selection.
    ''' </summary>
    Private Function LiveVideoControlsToClass() As clsLiveVideoSettings
        Dim NewSetting As New clsLiveVideoSettings
        With NewSetting
            .LiveVideoDeviceIndex = udLiveVideoDeviceIndex.Value
            .LiveVideoResolutionIndex = cboLiveVideoCaptureRes.SelectedIndex
            .LiveVideoCaptureRateIndex = cboLiveVideoCaptureRate.SelectedIndex
        End With
        Return NewSetting
    End Function

    Private Sub cboLiveVideoColorFormat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        If SettingControls = False Then
            LiveVideoControlsDirty(CurrentLiveVideoFeed - 1) = True
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Marks only the current feed's controls as changed, so OK will commit them. The form-wide
    ''' Dirty flag is set as well.
    ''' </summary>
    Private Sub cboLiveVideoCaptureRes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLiveVideoCaptureRes.SelectedIndexChanged
        If SettingControls = False Then
            LiveVideoControlsDirty(CurrentLiveVideoFeed - 1) = True
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the resolution combo: a user change, not a code-driven one, flags the current
    ''' feed.
    ''' </summary>
    Private Sub cboLiveVideoCaptureRate_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLiveVideoCaptureRate.SelectedIndexChanged
        If SettingControls = False Then
            LiveVideoControlsDirty(CurrentLiveVideoFeed - 1) = True
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the panel without copying the controls into LiveVideoSettings. A running preview is
    ''' cleared and stopped the same way as in the OK handler.
    ''' </summary>
    Private Sub cmdLiveVideoCancel_Click_1(sender As System.Object, e As System.EventArgs) Handles cmdLiveVideoCancel.Click
        If PreviewingLiveVideo Then
            Me.Cursor = Cursors.WaitCursor
            Dim TargetFeed As clsProjector = GetCurrentLiveVideoFeed()
            Dim TargetFeedist As New List(Of clsProjector)
            TargetFeedist.Add(TargetFeed)
            FeedControllerAux.ClearAll(Color.Black, TargetFeedist, False, -1)
            FeedControllerAux.VideoStop(TargetFeedist, False)
            Me.Cursor = Cursors.Default
            PreviewingLiveVideo = False
        End If
        gbLiveVideoSetttings.Visible = False
    End Sub

    ''' <summary>
    ''' After confirmation, the feed's stored settings are reset at once and the controls reloaded
    ''' from them. This does not wait for the panel's OK.
    ''' </summary>
    Private Sub cmdLiveVideoResetAllToDefault_Click(sender As System.Object, e As System.EventArgs) Handles cmdLiveVideoResetAllToDefault.Click
        If MsgBox("This will reset all live video settings for feed " & CurrentLiveVideoFeed.ToString & " to default values.", MsgBoxStyle.OkCancel, "Are you sure?") = MsgBoxResult.Ok Then
            LiveVideoSettings(CurrentLiveVideoFeed - 1).SetDefaultValues()
            SetLiveVideoControlsFromClass(LiveVideoSettings(CurrentLiveVideoFeed - 1))
        End If
    End Sub

    ''' <summary>
    ''' Plays the live source on the current feed using the values now in the controls, without
    ''' changing the feed's own settings.
    ''' </summary>
    Private Sub cmdLiveVideoPreviewChanges_Click(sender As System.Object, e As System.EventArgs) Handles cmdLiveVideoPreviewChanges.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim TargetFeed As clsProjector = GetCurrentLiveVideoFeed()
            Dim TargetFeedist As New List(Of clsProjector)
            TargetFeedist.Add(TargetFeed)
            ' Snapshot of the feed's current live video settings, restored after playback starts.
            Dim SaveSettings As clsLiveVideoSettings = TargetFeed.Settings.LiveVideoSettingsToClass()
            Dim SavePreviewSettings As clsLiveVideoSettings = LiveVideoControlsToClass()
            ' The feed briefly takes the preview values, so that VideoPlay below starts capture
            ' with them.
            TargetFeed.Settings.ApplyLiveVideoSettingsFromClass(SavePreviewSettings)
            ' The Finally restores the snapshot whether playback starts or throws. Any exception
            ' still reaches the outer Catch, which reports it.
            Try
                FeedControllerAux.ClearAll(Color.Black, TargetFeedist, False, -1)
                FeedControllerAux.VideoStop(TargetFeedist, False)
                ' Playback is preceded by a clear to black and a stop, so the live source replaces
                ' whatever was on the feed.
                FeedControllerAux.VideoPlay("Live", TargetFeedist, False, Nothing, False, False, "", False, False, -1.0, -1.0)
            Finally
                TargetFeed.Settings.ApplyLiveVideoSettingsFromClass(SaveSettings)
            End Try
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Unable to preview live video: " & ex.Message)
        End Try
        ' PreviewingLiveVideo tells the OK and Cancel handlers to clear and stop this feed when
        ' the panel closes.
        Me.Cursor = Cursors.Default
        PreviewingLiveVideo = True
    End Sub

    Private Sub cmdLiveVideoHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdLiveVideoHelp.Click
        ' Navigates the help form first and shows it only if it is hidden, so an open help window
        ' is reused rather than shown again.
        frmHelp.GototHelpPage("LiveVideoSettings.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    Private Sub cmdFeed3LiveVideoSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed3LiveVideoSettings.Click
        ShowLiveVideoControls(3)
    End Sub

    Private Sub cmdFeed4LiveVideoSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed4LiveVideoSettings.Click
        ShowLiveVideoControls(4)
    End Sub

    Private Sub cmdFeed5LiveVideoSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdFeed5LiveVideoSettings.Click
        ShowLiveVideoControls(5)
    End Sub

    ''' <summary>
    ''' Dirty is set for every change, including code-driven ones, while DVDDockDirty is set only
    ''' for user changes.
    ''' </summary>
    Private Sub chkDVDDocked_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDVDDocked.CheckedChanged
        Dirty = True
        If SettingControls = False Then DVDDockDirty = True
    End Sub

    Private Sub cboBibleVersionsSource_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBibleVersionsSource.SelectedIndexChanged
        ' Refills the alternate-language version combo for the newly selected source index.
        PopulateBibleVersions(cboBibleAltLangVersion, Me.cboBibleVersionsSource.SelectedIndex, True)
    End Sub

    Private Sub optDVDUseVLC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDVDUseVLC.CheckedChanged
        ' Keeps the form's Dirty state so that cancelling the restart prompt can put it back
        ' exactly.
        Dim TempDirty As Boolean = Me.Dirty
        If SettingControls = False Then
            ' Checking one option button unchecks the others in its group and raises their
            ' CheckedChanged with Checked False, which these DVD handlers ignore.
            If optDVDUseVLC.Checked = True Then
                ' When IsVLCInstalled reports True, the change only marks the form dirty, with no
                ' browse or restart prompt.
                If IsVLCInstalled() = True Then
                    Dirty = True
                Else
                    ' Prompt user for path of VLC exe
                    If frmVLCBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The browsed path is kept in SelectedVLCPath even if the restart prompt
                        ' below is then cancelled.
                        SelectedVLCPath = frmVLCBrowse.SelectedFilename
                        ' On Cancel the option buttons go back to the saved DVDMethod: "UseCodec"
                        ' selects the codec option and any other value selects auto-detect.
                        ' SettingControls is held True meanwhile, so the other handlers do not
                        ' prompt again.
                        If MsgBox("A restart will be required to apply this change. PridaTia will automatically close when you click 'Apply' or 'OK'.", MsgBoxStyle.OkCancel, "Restart required") = MsgBoxResult.Cancel Then
                            SettingControls = True
                            Select Case My.Settings.DVDMethod
                                Case "UseCodec"
                                    optDVDUseCodec.Checked = True
                                Case Else
                                    optDVDAutoDetect.Checked = True
                            End Select
                            SettingControls = False
                            Me.Dirty = TempDirty
                        Else
                            ' Records that the restart prompt has already been shown for this
                            ' change.
                            AlreadyPromptedFeedRestart = True
                            Dirty = True
                        End If
                    End If
                    ' The browse form is disposed whether or not a path was chosen.
                    frmVLCBrowse.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing the codec method needs a restart. On Cancel the selection reverts to the saved
    ''' DVDMethod: "UseVLC" selects that option and any other value selects auto-detect.
    ''' </summary>
    Private Sub optDVDUseCodec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDVDUseCodec.CheckedChanged
        If SettingControls = False Then
            If optDVDUseCodec.Checked = True Then
                If MsgBox("A restart will be required to apply this change. PridaTia will automatically close when you click 'Apply' or 'OK'.", MsgBoxStyle.OkCancel, "Restart required") = MsgBoxResult.Cancel Then
                    SettingControls = True
                    Select Case My.Settings.DVDMethod
                        Case "UseVLC"
                            optDVDUseVLC.Checked = True
                        Case Else
                            optDVDAutoDetect.Checked = True
                    End Select
                    SettingControls = False
                Else
                    AlreadyPromptedFeedRestart = True
                    Dirty = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same prompt as the codec handler. Here a saved "UseCodec" restores the codec option and any
    ''' other value restores the VLC option. Unlike the VLC handler, Dirty is not saved and restored
    ''' on Cancel.
    ''' </summary>
    Private Sub optDVDAutoDetect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDVDAutoDetect.CheckedChanged
        If SettingControls = False Then
            If optDVDAutoDetect.Checked = True Then
                If MsgBox("A restart will be required to apply this change. PridaTia will automatically close when you click 'Apply' or 'OK'.", MsgBoxStyle.OkCancel, "Restart required") = MsgBoxResult.Cancel Then
                    SettingControls = True
                    Select Case My.Settings.DVDMethod
                        Case "UseCodec"
                            optDVDUseCodec.Checked = True
                        Case Else
                            optDVDUseVLC.Checked = True
                    End Select
                    SettingControls = False
                Else
                    AlreadyPromptedFeedRestart = True
                    Dirty = True
                End If
            End If
        End If
    End Sub

    Private Sub cmdDVDSelectDrive_Click(sender As System.Object, e As System.EventArgs) Handles cmdDVDSelectDrive.Click
        With frmCDSelectDrive
            ' ForDVD is set before Init, which runs next.
            .ForDVD = True
            .Init()
            .ShowDialog(Me)
            ' The drive is stored and the form marked dirty only when the dialog was not
            ' cancelled.
            If Not .Cancelled Then
                Dirty = True
                DVDDrive = .SelectedDrive
            End If
        End With
    End Sub

    Private Sub cmdBibleManageXML_Click(sender As System.Object, e As System.EventArgs) Handles cmdBibleManageXML.Click
        Dim Form As New frmManageXMLBibles
        Form.ShowDialog(Me)
        ' The main form refreshes its Bible version selection after the dialog closes, whatever
        ' the user did in it.
        frmMain.BibleVersionSelectionChanged(True, True, False)
        Form.Dispose()
    End Sub

    ''' <summary>
    ''' Shared change handler for a large set of controls. Each event marks the form dirty, and
    ''' unlike most handlers here it does not check SettingControls. KeyUp is wired alongside
    ''' ValueChanged for the up-down boxes, so typing in one marks the form dirty before
    ''' ValueChanged fires.
    ''' </summary>
    Private Sub SetDirtyEventHandler(sender As Object, e As System.EventArgs) Handles _
chkBibleEachVerseNewSlide.CheckedChanged, udBibleMaxLines.ValueChanged, udBibleMaxLines.KeyUp, chkBibleBlankLineAfterReference.CheckedChanged, chkBibleCenterReference.CheckedChanged, udBibleAddPrevNextVersesQuantity.ValueChanged, udBibleAddPrevNextVersesQuantity.KeyUp, udBibleMasterFontSizeAdjust.ValueChanged, udBibleMasterFontSizeAdjust.KeyUp, _
optBibleSpacingMax.CheckedChanged, optBibleSpacingMedHigh.CheckedChanged, optBibleSpacingMed.CheckedChanged, optBibleSpacingMedLow.CheckedChanged, optBibleSpacingMin.CheckedChanged, chkBibleEachVerseNewLine.CheckedChanged, chkEditConfimDelete.CheckedChanged, udSongMasterFontSizeAdjust.ValueChanged, udSongMasterFontSizeAdjust.KeyUp, chkFeed5Detected.CheckedChanged, chkFeed4Detected.CheckedChanged, chkFeed3Detected.CheckedChanged, chkFeed2Detected.CheckedChanged, chkFeed1Detected.CheckedChanged, _
chkFeed1NetworkRemoteMaster.CheckedChanged, chkFeed2NetworkRemoteMaster.CheckedChanged, chkFeed3NetworkRemoteMaster.CheckedChanged, chkFeed4NetworkRemoteMaster.CheckedChanged, chkFeed5NetworkRemoteMaster.CheckedChanged, txtFeed1UserName.TextChanged, txtFeed2UserName.TextChanged, txtFeed3UserName.TextChanged, txtFeed4UserName.TextChanged, txtFeed5UserName.TextChanged, chkFeed1AltLang.CheckedChanged, chkFeed2AltLang.CheckedChanged, chkFeed3AltLang.CheckedChanged, chkFeed4AltLang.CheckedChanged, chkFeed5AltLang.CheckedChanged, cboBibleAltLangVersion.SelectedIndexChanged, chkShowAltLanguageInSongController.CheckedChanged, optRecorderMP3.CheckedChanged, optRecorderWav.CheckedChanged, optAudioRecorderMono.CheckedChanged, optAudioRecorderStereo.CheckedChanged, cboAudioRecorderBitsPerSample.SelectedIndexChanged, cboAudioRecorderSamplesPerSecond.SelectedIndexChanged, cboSoundRecorderDeviceIndex.SelectedIndexChanged, _
chkFeed1Transitions.CheckedChanged, chkFeed2Transitions.CheckedChanged, chkFeed3Transitions.CheckedChanged, chkFeed4Transitions.CheckedChanged, chkFeed5Transitions.CheckedChanged, chkFeed1ShowHymnal.CheckedChanged, chkFeed1ShowKey.CheckedChanged, chkFeed2ShowHymnal.CheckedChanged, chkFeed2ShowKey.CheckedChanged, chkFeed3ShowHymnal.CheckedChanged, chkFeed3ShowKey.CheckedChanged, chkFeed4ShowHymnal.CheckedChanged, chkFeed4ShowKey.CheckedChanged, chkFeed5ShowHymnal.CheckedChanged, chkFeed5ShowKey.CheckedChanged, chkFeed1ShowNextPieceFirstLine.CheckedChanged, chkFeed1ShowNextPieceTitle.CheckedChanged, chkFeed2ShowNextPieceFirstLine.CheckedChanged, chkFeed2ShowNextPieceTitle.CheckedChanged, chkFeed3ShowNextPieceFirstLine.CheckedChanged, chkFeed3ShowNextPieceTitle.CheckedChanged, chkFeed4ShowNextPieceFirstLine.CheckedChanged, chkFeed4ShowNextPieceTitle.CheckedChanged, chkFeed5ShowNextPieceFirstLine.CheckedChanged, chkFeed5ShowNextPieceTitle.CheckedChanged, _
chkTooltips.CheckedChanged, optLogoTextBoxShadowed.CheckedChanged, optLogoTextBoxPlain.CheckedChanged, optLogoTextBoxNone.CheckedChanged, optLogoTextBoxFramed.CheckedChanged, chkFeedsAutoIdentify.CheckedChanged, chkWirelessPresenterEnabledAtStartup.CheckedChanged, chkWirelessPresenterBLogo.CheckedChanged, chkWebYouTubeFullscreen.CheckedChanged, chkWebHideScrollbar.CheckedChanged, chkDVDStretch.CheckedChanged, chkTrackingEnabled.CheckedChanged, dtTrackingEnd.ValueChanged, dtTrackingStart.ValueChanged, udTrackingMinimum.ValueChanged, udTrackingMinimum.KeyUp, chkSingleClickPreview.CheckedChanged, _
cboFeed1DefaultRegion.SelectedIndexChanged, cboFeed2DefaultRegion.SelectedIndexChanged, cboFeed3DefaultRegion.SelectedIndexChanged, cboFeed4DefaultRegion.SelectedIndexChanged, cboFeed5DefaultRegion.SelectedIndexChanged, chkTimerBeep.CheckedChanged, udTimerSeconds.ValueChanged, udTimerSeconds.KeyUp, udTimerMinutes.ValueChanged, udTimerMinutes.KeyUp, chkAlarmBeep.CheckedChanged, dtAlarmTime.ValueChanged, chkAlarmEnabled.CheckedChanged, udVideoCodecQuality.ValueChanged, udVideoCodecQuality.KeyUp, udAnnouncementsFontSize.ValueChanged, _
chkSuitcaseIncludeBackgrounds.CheckedChanged, chkEditSpellCheckAltLang.CheckedChanged, cboSpellCheckAlternateLanguage.SelectedIndexChanged, cboSpellCheckPrimaryLanguage.SelectedIndexChanged, chkEditSpellCheck.CheckedChanged, chkSongsTransitionOnlyWhenNew.CheckedChanged, chkReenablePreviewEverything.CheckedChanged, txtMiscLicense.TextChanged, chkTimerStopLooping.CheckedChanged, chkAlarmStopLooping.CheckedChanged, chkAlarmFeed5.CheckedChanged, chkAlarmFeed4.CheckedChanged, chkAlarmFeed3.CheckedChanged, chkAlarmFeed2.CheckedChanged, chkAlarmFeed1.CheckedChanged, chkTimerFeed5.CheckedChanged, chkTimerFeed4.CheckedChanged, chkTimerFeed3.CheckedChanged, chkTimerFeed2.CheckedChanged, chkTimerFeed1.CheckedChanged, optFeed1ClockLowerRight.CheckedChanged, optFeed1ClockLowerLeft.CheckedChanged, optFeed1ClockUpperRight.CheckedChanged, optFeed1ClockUpperLeft.CheckedChanged, optFeed1ClockNone.CheckedChanged, optFeed2ClockLowerRight.CheckedChanged, optFeed2ClockLowerLeft.CheckedChanged, optFeed2ClockUpperRight.CheckedChanged, optFeed2ClockUpperLeft.CheckedChanged, optFeed2ClockNone.CheckedChanged, optFeed3ClockLowerRight.CheckedChanged, optFeed3ClockLowerLeft.CheckedChanged, optFeed3ClockUpperRight.CheckedChanged, optFeed3ClockUpperLeft.CheckedChanged, optFeed3ClockNone.CheckedChanged, optFeed4ClockLowerRight.CheckedChanged, optFeed4ClockLowerLeft.CheckedChanged, optFeed4ClockUpperRight.CheckedChanged, optFeed4ClockUpperLeft.CheckedChanged, optFeed4ClockNone.CheckedChanged, optFeed5ClockLowerRight.CheckedChanged, optFeed5ClockLowerLeft.CheckedChanged, optFeed5ClockUpperRight.CheckedChanged, optFeed5ClockUpperLeft.CheckedChanged, optFeed5ClockNone.CheckedChanged, cboFeed1ClockSize.SelectedIndexChanged, cboFeed2ClockSize.SelectedIndexChanged, cboFeed3ClockSize.SelectedIndexChanged, cboFeed4ClockSize.SelectedIndexChanged, cboFeed5ClockSize.SelectedIndexChanged, _
chkShowLogoAtStartup.CheckedChanged, chkHymnalNumberUseExactMatch.CheckedChanged, chkReopenCueLists.CheckedChanged, udVideoPlayerLiveDeviceIndex.ValueChanged, chkVideoClipStretch.CheckedChanged, chkSimpleLogoStretch.CheckedChanged, chkFeed1ShowChords.CheckedChanged, chkFeed2ShowChords.CheckedChanged, chkFeed3ShowChords.CheckedChanged, chkFeed4ShowChords.CheckedChanged, chkFeed5ShowChords.CheckedChanged, chkFeed1AutoRemoveSpaces.CheckedChanged, chkFeed2AutoRemoveSpaces.CheckedChanged, chkFeed3AutoRemoveSpaces.CheckedChanged, chkFeed4AutoRemoveSpaces.CheckedChanged, chkFeed5AutoRemoveSpaces.CheckedChanged, chkEditRemoveSpacesSongs.CheckedChanged, txtTimerOnScreenMessage.TextChanged, chkTimerOnScreenFeed5.CheckedChanged, chkTimerOnScreenFeed4.CheckedChanged, chkTimerOnScreenFeed3.CheckedChanged, chkTimerOnScreenFeed2.CheckedChanged, chkTimerOnScreenFeed1.CheckedChanged, optTimerLowerRight.CheckedChanged, optTimerLowerLeft.CheckedChanged, optTimerUpperRight.CheckedChanged, optTimerUpperLeft.CheckedChanged, cboTimerOnScreenSize.SelectedIndexChanged, chkBibleKeepVersesTogether.CheckedChanged, chkVideoAutoFadeToBlackAtEnd.CheckedChanged

        ' sender.name is resolved at run time. Only chkReopenCueLists has extra behaviour: the
        ' autorun checkbox is enabled only while it is checked.
        Dim Control = sender.name
        Select Case Control
            Case "chkReopenCueLists"
                chkAutoStartCueListAutorun.Enabled = sender.Checked
        End Select
        Dirty = True

    End Sub

    Private Sub cboTimerOnOffScreen_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTimerType.SelectedIndexChanged
        ' The on-screen timer options are enabled only when the selected timer type's text
        ' contains "on-screen". TimerDirty is also flagged alongside Dirty.
        gbTimerOnScreenOptions.Enabled = cboTimerType.SelectedItem.Contains("on-screen")
        Dirty = True
        TimerDirty = True
    End Sub

    Private Sub cmdTimerOnScrrenTextColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdTimerOnScreenTextColor.Click
        ' The dialog starts at the swatch's colour. Its result is not checked: Dirty is set only
        ' if .Color differs from the swatch afterwards, and the swatch then takes .Color.
        With ColorDialog1
            .Color = picTimerOnScreenTextColor.BackColor
            .ShowDialog(Me)
            If .Color <> picTimerOnScreenTextColor.BackColor Then Dirty = True
            picTimerOnScreenTextColor.BackColor = .Color
        End With
    End Sub

    Private Sub cmdTimerOnScreenBackColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdTimerOnScreenBackColor.Click
        ' Same flow as the text colour button, applied to the timer's background swatch.
        With ColorDialog1
            .Color = picTimerOnScreenBackColor.BackColor
            .ShowDialog(Me)
            If .Color <> picTimerOnScreenBackColor.BackColor Then Dirty = True
            picTimerOnScreenBackColor.BackColor = .Color
        End With
    End Sub

    Private Sub PromptForMonitorChangeRestart()
        ' Shows the restart notice at most once while AlreadyPromptedForMonitorChanged stays
        ' False, and never while SettingControls is True.
        If Not AlreadyPromptedForMonitorChanged And Not SettingControls Then
            MsgBox("PridaTia will need to be restarted for this change to take effect.", , "Restart required")
            AlreadyPromptedForMonitorChanged = True
        End If
    End Sub
    Private Sub txtFeed1UserOverrideMonNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFeed1UserOverrideMonNumber.TextChanged
        ' Numeric text is stored as feed 1's monitor override and triggers the restart notice.
        ' Anything else, including an empty box, is replaced with the stored value: typing "2x"
        ' after "2" puts back "2". Writing Text raises TextChanged again, and the restored numeric
        ' value then takes the first branch.
        If IsNumeric(txtFeed1UserOverrideMonNumber.Text) Then
            Dirty = True
            Feed1Settings.UserOverrideMonitorNumber = txtFeed1UserOverrideMonNumber.Text
            PromptForMonitorChangeRestart()
        Else
            txtFeed1UserOverrideMonNumber.Text = Feed1Settings.UserOverrideMonitorNumber.ToString
        End If
    End Sub

    Private Sub txtFeed2UserOverrideMonNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFeed2UserOverrideMonNumber.TextChanged
        ' Same rule as feed 1, applied to Feed2Settings.
        If IsNumeric(txtFeed2UserOverrideMonNumber.Text) Then
            Dirty = True
            Feed2Settings.UserOverrideMonitorNumber = txtFeed2UserOverrideMonNumber.Text
            PromptForMonitorChangeRestart()
        Else
            txtFeed2UserOverrideMonNumber.Text = Feed2Settings.UserOverrideMonitorNumber.ToString
        End If
    End Sub

    Private Sub txtFeed3UserOverrideMonNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFeed3UserOverrideMonNumber.TextChanged
        ' Same rule as feed 1, applied to Feed3Settings.
        If IsNumeric(txtFeed3UserOverrideMonNumber.Text) Then
            Dirty = True
            Feed3Settings.UserOverrideMonitorNumber = txtFeed3UserOverrideMonNumber.Text
            PromptForMonitorChangeRestart()
        Else
            txtFeed3UserOverrideMonNumber.Text = Feed3Settings.UserOverrideMonitorNumber.ToString
        End If
    End Sub

    Private Sub txtFeed4UserOverrideMonNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFeed4UserOverrideMonNumber.TextChanged
        ' Same rule as feed 1, applied to Feed4Settings.
        If IsNumeric(txtFeed4UserOverrideMonNumber.Text) Then
            Dirty = True
            Feed4Settings.UserOverrideMonitorNumber = txtFeed4UserOverrideMonNumber.Text
            PromptForMonitorChangeRestart()
        Else
            txtFeed4UserOverrideMonNumber.Text = Feed4Settings.UserOverrideMonitorNumber.ToString
        End If
    End Sub

    Private Sub txtFeed5UserOverrideMonNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFeed5UserOverrideMonNumber.TextChanged
        ' Same rule as feed 1, applied to Feed5Settings.
        If IsNumeric(txtFeed5UserOverrideMonNumber.Text) Then
            Dirty = True
            Feed5Settings.UserOverrideMonitorNumber = txtFeed5UserOverrideMonNumber.Text
            PromptForMonitorChangeRestart()
        Else
            txtFeed5UserOverrideMonNumber.Text = Feed5Settings.UserOverrideMonitorNumber.ToString
        End If
    End Sub

End Class
