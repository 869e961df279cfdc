' Handles events on the options form for feed monitor numbers, song-usage tracking, transition
' defaults, alarm and timer actions, Bible name replacement, clock colours and per-feed text
' margins. Most handlers set Me.Dirty so that pending changes are known to be unsaved.
' SettingControls is checked before any prompt so that warnings and pickers appear only for user
' edits and not while the form fills its own controls. The alarm and timer combo handlers rebuild
' the AlarmAction or TimerAction record (Type, Filename, Extra1) and also keep the chosen file
' name or message in a separate field. Option Compare Text makes string comparisons here ignore
' case, including the Select Case matches on combo text.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml.XPath
Imports Microsoft.Win32
Imports System.Data.OleDb

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Updates to controls "

    ''' <summary>
    ''' Copies each of the five feed settings' monitor output numbers into its override text box and
    ''' enables that box only when the feed was detected, so an undetected feed shows its number but
    ''' cannot be edited. Both primary-monitor handlers call this to refresh the boxes.
    ''' </summary>
    Private Sub SetFeedLabels()
        txtFeed1UserOverrideMonNumber.Text = Feed1Settings.MonitorOutputNumber.ToString
        txtFeed1UserOverrideMonNumber.Enabled = Feed1Settings.FeedDetected
        txtFeed2UserOverrideMonNumber.Text = Feed2Settings.MonitorOutputNumber.ToString
        txtFeed2UserOverrideMonNumber.Enabled = Feed2Settings.FeedDetected
        txtFeed3UserOverrideMonNumber.Text = Feed3Settings.MonitorOutputNumber.ToString
        txtFeed3UserOverrideMonNumber.Enabled = Feed3Settings.FeedDetected
        txtFeed4UserOverrideMonNumber.Text = Feed4Settings.MonitorOutputNumber.ToString
        txtFeed4UserOverrideMonNumber.Enabled = Feed4Settings.FeedDetected
        txtFeed5UserOverrideMonNumber.Text = Feed5Settings.MonitorOutputNumber.ToString
        txtFeed5UserOverrideMonNumber.Enabled = Feed5Settings.FeedDetected
    End Sub

    ''' <summary>
    ''' Typed edits in a NumericUpDown may not raise ValueChanged until the value is committed, so
    ''' key presses also refresh the feed boxes and mark the form dirty.
    ''' </summary>
    Private Sub udFeedsPrimaryMonitor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udFeedsPrimaryMonitor.KeyUp
        SetFeedLabels()
        Me.Dirty = True
    End Sub
    Private Sub udFeedsPrimaryMonitor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udFeedsPrimaryMonitor.ValueChanged
        ' The restart warning is skipped while SettingControls is True, but the refresh and the
        ' Dirty flag below still run in that case.
        If Not SettingControls Then
            'monitor numbers are changed dynamically only when full screen projects are created. Therefore don't allow user to change monitor numbers 'on the fly'
            MsgBox("Changing this setting will require restarting PridaTia when you hit 'Apply' or 'OK'.", MsgBoxStyle.Information, "PridaTia will need to be restarted")
        End If
        SetFeedLabels()
        Me.Dirty = True
    End Sub

    Private Sub cmdTrackingPurgeAllOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrackingPurgeAllOld.Click
        If MsgBox("Are you sure you want to purge all song usage tracking data greater than one year old for the current " & _
                  "song database? This action cannot be undone except to restore your song database from a backup.", _
                  MsgBoxStyle.YesNo, "Confirm delete tracking data") = MsgBoxResult.Yes Then
            ' The purge range runs from 100 years back to one year before today, so usage within
            ' the last year is kept; PurgeUsage returns False on failure and leaves the reason in
            ' ErrorDescription.
            If SongData.PurgeUsage(Date.Today.AddYears(-100), Date.Today.AddYears(-1)) Then
                MsgBox("Usage data succesfully purged.")
            Else
                MsgBox(SongData.ErrorDescription, MsgBoxStyle.Critical, "Usage data purge error")
            End If
        End If
    End Sub
    Private Sub cmdTrackingPurgeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrackingPurgeAll.Click
        If MsgBox("Are you sure you want to purge all song usage tracking data for the current " & _
                  "song database? This action cannot be undone except to restore your song database from a backup.", _
                  MsgBoxStyle.YesNo, "Confirm delete tracking data") = MsgBoxResult.Yes Then
            ' Same as the one-year purge, except the upper bound is today, so every record in the
            ' 100-year window is removed.
            If SongData.PurgeUsage(Date.Today.AddYears(-100), Date.Today) Then
                MsgBox("Usage data succesfully purged.")
            Else
                MsgBox(SongData.ErrorDescription, MsgBoxStyle.Critical, "Usage data purge error")
            End If
        End If
    End Sub
    Private Sub cmdTrackingViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrackingViewReport.Click
        ' DateDiff counts whole days from start to end, so any result above -1 passes: equal dates
        ' give 0 and build the report, while an end date a full day or more before the start gives
        ' -1 or less and shows the message below.
        If DateDiff(DateInterval.Day, dtTrackingStart.Value, dtTrackingEnd.Value) > -1 Then
            Me.Cursor = Cursors.WaitCursor
            'create a report of usage between the start and end date. Dates include the end points.
            With New frmSongUsageReport
                ' The minimum count from udTrackingMinimum is passed as an Integer, and the title
                ' shows only the date parts in month/day/year form.
                .PopulateReport(SongData.NewUsageReport(dtTrackingStart.Value, dtTrackingEnd.Value, _
                                                        CInt(udTrackingMinimum.Value)), _
                                "Song usage report for " & dtTrackingStart.Value.Date.ToString("MM/dd/yyyy") & _
                                " to " & dtTrackingEnd.Value.Date.ToString("MM/dd/yyyy"))
                ' The wait cursor is restored before the report appears so it does not linger over
                ' the modal dialog.
                Me.Cursor = Cursors.Default
                ' NothingToReport is read after PopulateReport has run, so the report form decides
                ' whether the query returned anything worth showing.
                If .NothingToReport Then
                    .Dispose() 'don't display the form if it found nothing to report
                Else
                    .ShowDialog()
                    .Dispose()
                End If
            End With
        Else
            MsgBox("End date must be later than or equal to start date. Select a different start or end date and try again.", MsgBoxStyle.Information)
        End If
        ' Also resets the cursor on the date-error path, where the wait cursor was never set.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboClickToProjectFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClickToProjectFontSize.SelectedIndexChanged
        ' Dirty is set before the SettingControls check, so it is raised even while the form is
        ' filling its own controls; only the restart message depends on user action.
        Me.Dirty = True
        If Not SettingControls Then
            MsgBox("You will have to close and restart PridaTia for this change to take effect.")
        End If
    End Sub
    Private Sub cboVideoRenderer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVideoRenderer.SelectedIndexChanged
        ' Same pattern as the font size combo: always dirty, message only for user changes.
        Me.Dirty = True
        If Not SettingControls Then
            MsgBox("This change will take effect the next time you run PridaTia.")
        End If
    End Sub

    ''' <summary>
    ''' The four transition handlers differ only in the list passed in and the label given to
    ''' Initialize. The form is marked dirty only when the dialog returns OK, so Cancel leaves the
    ''' flag as it was.
    ''' </summary>
    Private Sub cmdSongsSelectDefaultTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSongsSelectDefaultTransitions.Click
        Dim TransitionSelect As New frmTransitionSelect
        With TransitionSelect
            .OriginalTransitionList = SongTransitions
            .Initialize("Songs default", "")
            'show user the transitions form
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Dirty = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works on the announcement transition list with the same OK-only dirty rule.
    ''' </summary>
    Private Sub cmdAnnouncementsSelectDefaultTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnouncementsSelectDefaultTransitions.Click
        Dim TransitionSelect As New frmTransitionSelect
        With TransitionSelect
            .OriginalTransitionList = AnnouncementTransitions
            .Initialize("Announcements default", "")
            'show user the transitions form
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Dirty = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works on the web transition list with the same OK-only dirty rule.
    ''' </summary>
    Private Sub cmdWebTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWebTransitions.Click
        Dim TransitionSelect As New frmTransitionSelect
        With TransitionSelect
            .OriginalTransitionList = ShowWebTransitions
            .Initialize("Web", "")
            'show user the transitions form
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Dirty = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works on the video transition list with the same OK-only dirty rule.
    ''' </summary>
    Private Sub cmdVideoTransitions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVideoTransitions.Click
        Dim TransitionSelect As New frmTransitionSelect
        With TransitionSelect
            .OriginalTransitionList = ShowVideoTransitions
            .Initialize("Video", "")
            'show user the transitions form
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Dirty = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Turns the chosen combo item into an alarm action. Each branch clears AlarmAction only after
    ''' the user has confirmed a choice, so cancelling a picker, the message dialog or the track
    ''' prompt keeps the previous action even though the combo now shows a different item. The
    ''' stored Type drops the trailing ellipsis from the combo text. Dirty is set after every user
    ''' selection, whether or not the action changed.
    ''' </summary>
    Private Sub cboAlarmActions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlarmActions.SelectedIndexChanged
        If Not SettingControls Then
            Dim ReturnFile As String
            Select Case cboAlarmActions.SelectedItem
                Case "Show message..."
                    Dim MessageSelect As New frmMessageSelect
                    ' An earlier saved message is loaded into the dialog so the user edits it
                    ' instead of starting empty.
                    If My.Settings.AlarmActionMessage <> "" Then
                        MessageSelect.SetControls(My.Settings.AlarmActionMessage)
                    End If
                    If MessageSelect.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        AlarmAction.Clear()
                        AlarmAction.Type = "Show message"
                        ' Extra1 keeps the message as text, while AlarmActionMessage keeps the
                        ' object returned by the dialog.
                        AlarmAction.Extra1 = MessageSelect.MessageFromSettings.ToString
                        AlarmActionMessage = MessageSelect.MessageFromSettings
                    End If
                    MessageSelect.Dispose()
                Case "Play video file..."
                    ' The picker opens in the folder of the last saved video and preselects its
                    ' name; when that file no longer exists it starts in the user's videos folder
                    ' with nothing selected.
                    If Not FileIO.FileSystem.FileExists(My.Settings.AlarmActionVideoFilename) Then
                        ReturnFile = InputVideoSingle(GetMyVideosFolder, "")
                    Else
                        ReturnFile = InputVideoSingle(PathOnly(My.Settings.AlarmActionVideoFilename), NoPath(My.Settings.AlarmActionVideoFilename))
                    End If
                    ' A cancelled or invalid pick fails this existence check, so the action is
                    ' left untouched.
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        Dim Loop1 As Boolean = MsgBox("Do you want the video to loop continuously?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                        AlarmAction.Clear()
                        AlarmAction.Type = "Play video"
                        AlarmAction.Filename = ReturnFile
                        ' The loop answer is stored as Boolean text ("True" or "False") in Extra1.
                        AlarmAction.Extra1 = Loop1.ToString
                        AlarmActionVideoFileName = ReturnFile
                    End If
                Case "Play countdown video..."
                    ' Countdown videos always start in the countdown folder and are never looped,
                    ' so Extra1 is always "False".
                    ReturnFile = InputVideoSingle(GetCountdownVideoFolder, "")
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        Dim Loop1 As Boolean = False
                        AlarmAction.Clear()
                        AlarmAction.Type = "Play countdown video"
                        AlarmAction.Filename = ReturnFile
                        AlarmAction.Extra1 = Loop1.ToString
                        AlarmActionVideoFileName = ReturnFile
                    End If
                Case "Play audio file..."
                    ' Same folder-and-name seeding as the video case, using the saved audio file
                    ' name and the user's music folder.
                    If Not FileIO.FileSystem.FileExists(My.Settings.AlarmActionAudioFilename) Then
                        ReturnFile = InputAudioSingle(GetMyMusicFolder, "")
                    Else
                        ReturnFile = InputAudioSingle(PathOnly(My.Settings.AlarmActionAudioFilename), _
                                                      NoPath(My.Settings.AlarmActionAudioFilename))
                    End If
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        AlarmAction.Clear()
                        AlarmAction.Type = "Play audio"
                        AlarmAction.Filename = ReturnFile
                        AlarmActionAudioFileName = ReturnFile
                    End If
                Case "Play CD track..."
                    Dim CDTrack As String
                    ' InputBox returns an empty string when cancelled or left blank, and both
                    ' leave the action unchanged.
                    CDTrack = InputBox("Track number:", "CD track")
                    If CDTrack <> "" Then
                        'verify that track is a number
                        If IsNumeric(CDTrack) Then
                            AlarmAction.Clear()
                            AlarmAction.Type = "Play CD track"
                            AlarmAction.Extra1 = CDTrack
                        Else
                            MsgBox("The CD track must be a number")
                        End If
                    End If
                ' These two actions need no file or extra data, so the Type alone describes them.
                Case "Clear to black"
                    AlarmAction.Clear()
                    AlarmAction.Type = "Clear to black"
                Case "Show logo"
                    AlarmAction.Clear()
                    AlarmAction.Type = "Show logo"
                Case "Show picture..."
                    ' Same seeding pattern using the saved picture file name and the user's
                    ' pictures folder.
                    If Not FileIO.FileSystem.FileExists(My.Settings.AlarmActionPictureFilename) Then
                        ReturnFile = InputPictureSingle(GetMyPicturesFolder, "")
                    Else
                        ReturnFile = InputPictureSingle(PathOnly(My.Settings.AlarmActionPictureFilename), _
                                                      NoPath(My.Settings.AlarmActionPictureFilename))
                    End If
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        AlarmAction.Clear()
                        AlarmAction.Type = "Show picture"
                        AlarmAction.Filename = ReturnFile
                        AlarmActionPictureFileName = ReturnFile
                    End If
                ' Any item not listed above clears the action and leaves it with no type.
                Case Else
                    AlarmAction.Clear()
            End Select
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the alarm handler for TimerAction, using the Timer* settings and fields. The Type
    ''' strings match the alarm ones except that audio is spelled "Play Audio", and Option Compare
    ''' Text makes any text comparison of the two equal.
    ''' </summary>
    Private Sub cboTimerActions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTimerActions.SelectedIndexChanged
        If Not SettingControls Then
            Dim ReturnFile As String
            Select Case cboTimerActions.SelectedItem
                Case "Show message..."
                    Dim MessageSelect As New frmMessageSelect
                    ' A previously saved timer message seeds the dialog.
                    If My.Settings.TimerActionMessage <> "" Then
                        MessageSelect.SetControls(My.Settings.TimerActionMessage)
                    End If
                    If MessageSelect.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        TimerAction.Clear()
                        TimerAction.Type = "Show message"
                        ' As in the alarm case, Extra1 holds the message text and
                        ' TimerActionMessage holds the object itself.
                        TimerAction.Extra1 = MessageSelect.MessageFromSettings.ToString
                        TimerActionMessage = MessageSelect.MessageFromSettings
                    End If
                    MessageSelect.Dispose()
                Case "Play video file..."
                    ' Reopens the last timer video's folder with its name selected when that file
                    ' still exists.
                    If Not FileIO.FileSystem.FileExists(My.Settings.TimerActionVideoFilename) Then
                        ReturnFile = InputVideoSingle(GetMyVideosFolder, "")
                    Else
                        ReturnFile = InputVideoSingle(PathOnly(My.Settings.TimerActionVideoFilename), _
                                                      NoPath(My.Settings.TimerActionVideoFilename))
                    End If
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        ' The loop choice is asked only after a valid file was picked, so
                        ' cancelling the picker never shows this prompt.
                        Dim Loop1 As Boolean = MsgBox("Do you want the video to loop continuously?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                        TimerAction.Clear()
                        TimerAction.Type = "Play video"
                        TimerAction.Filename = ReturnFile
                        TimerAction.Extra1 = Loop1.ToString
                        TimerActionVideoFileName = ReturnFile
                    End If
                Case "Play countdown video..."
                    ' Countdown videos are not looped, so Extra1 is "False".
                    ReturnFile = InputVideoSingle(GetCountdownVideoFolder, "")
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        Dim Loop1 As Boolean = False
                        TimerAction.Clear()
                        TimerAction.Type = "Play countdown video"
                        TimerAction.Filename = ReturnFile
                        TimerAction.Extra1 = Loop1.ToString
                        TimerActionVideoFileName = ReturnFile
                    End If
                Case "Play audio file..."
                    ' Reopens the last timer audio file's folder when that file still exists,
                    ' otherwise the music folder.
                    If Not FileIO.FileSystem.FileExists(My.Settings.TimerActionAudioFilename) Then
                        ReturnFile = InputAudioSingle(GetMyMusicFolder, "")
                    Else
                        ReturnFile = InputAudioSingle(PathOnly(My.Settings.TimerActionAudioFilename), _
                                                      NoPath(My.Settings.TimerActionAudioFilename))
                    End If
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        TimerAction.Clear()
                        TimerAction.Type = "Play Audio"
                        TimerAction.Filename = ReturnFile
                        TimerActionAudioFileName = ReturnFile
                    End If
                Case "Play CD track..."
                    Dim CDTrack As String
                    ' A cancelled or empty prompt leaves the timer action as it was.
                    CDTrack = InputBox("Track number:", "CD track")
                    If CDTrack <> "" Then
                        'verify that track is a number
                        If IsNumeric(CDTrack) Then
                            TimerAction.Clear()
                            TimerAction.Type = "Play CD track"
                            TimerAction.Extra1 = CDTrack
                        Else
                            MsgBox("The CD track must be a number")
                        End If
                    End If
                Case "Clear to black"
                    TimerAction.Clear()
                    TimerAction.Type = "Clear to black"
                Case "Show logo"
                    TimerAction.Clear()
                    TimerAction.Type = "Show logo"
                Case "Show picture..."
                    ' Uses the saved timer picture path when it still exists, otherwise the
                    ' pictures folder.
                    If Not FileIO.FileSystem.FileExists(My.Settings.TimerActionPictureFilename) Then
                        ReturnFile = InputPictureSingle(GetMyPicturesFolder, "")
                    Else
                        ReturnFile = InputPictureSingle(PathOnly(My.Settings.TimerActionPictureFilename), _
                                                      NoPath(My.Settings.TimerActionPictureFilename))
                    End If
                    If FileIO.FileSystem.FileExists(ReturnFile) Then
                        TimerAction.Clear()
                        TimerAction.Type = "Show picture"
                        TimerAction.Filename = ReturnFile
                        TimerActionPictureFileName = ReturnFile
                    End If
                ' Unlisted items reset the timer action to empty.
                Case Else
                    TimerAction.Clear()
            End Select
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Each replacement menu item flips its own Checked state on every click and marks the form
    ''' dirty.
    ''' </summary>
    Private Sub tsBibleAutoReplaceJehovahYHVH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBibleAutoReplaceJehovahYHVH.Click
        Me.Dirty = True
        tsBibleAutoReplaceJehovahYHVH.Checked = Not tsBibleAutoReplaceJehovahYHVH.Checked
    End Sub
    Private Sub tsBibleAutoReplaceJesusYeshua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBibleAutoReplaceJesusYeshua.Click
        Me.Dirty = True
        tsBibleAutoReplaceJesusYeshua.Checked = Not tsBibleAutoReplaceJesusYeshua.Checked
    End Sub
    Private Sub tsBibleAutoReplaceChristMashiach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBibleAutoReplaceChristMashiach.Click
        Me.Dirty = True
        tsBibleAutoReplaceChristMashiach.Checked = Not tsBibleAutoReplaceChristMashiach.Checked
    End Sub

    Private Sub chkMiscRememberCueFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMiscRememberCueFolder.CheckedChanged
        ' The warning appears only when the box is ticked by the user; unticking or programmatic
        ' changes skip it, though Dirty is always set.
        If chkMiscRememberCueFolder.Checked And Not SettingControls Then
            MsgBox("This option makes it more convenient when loading and saving cue lists from locations other than the PridaTia data folder. " & _
                   "However, if you save cue lists in a location other than the PridaTia data folder they will not be backed up when using the " & _
                   "'Backup entire data folder' feature, and will not be shared when you use the 'Relocate data folder' feature.")
        End If
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' The picture box BackColor is the stored value of each clock colour. ColorDialog1 is shared
    ''' by all ten colour handlers, so each seeds it with its own preview colour before showing it.
    ''' Dirty is set only when the returned colour differs from the preview.
    ''' </summary>
    Private Sub cmdFeed1ClockTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed1ClockTextColor.Click
        With ColorDialog1
            .Color = Me.picFeed1ClockTextColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed1ClockTextColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed1ClockTextColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 2 text colour, same compare-then-assign rule as feed 1.
    ''' </summary>
    Private Sub cmdFeed2ClockTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed2ClockTextColor.Click
        With ColorDialog1
            .Color = Me.picFeed2ClockTextColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed2ClockTextColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed2ClockTextColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 3 text colour, same rule.
    ''' </summary>
    Private Sub cmdFeed3ClockTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed3ClockTextColor.Click
        With ColorDialog1
            .Color = Me.picFeed3ClockTextColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed3ClockTextColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed3ClockTextColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 4 text colour, same rule.
    ''' </summary>
    Private Sub cmdFeed4ClockTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed4ClockTextColor.Click
        With ColorDialog1
            .Color = Me.picFeed4ClockTextColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed4ClockTextColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed4ClockTextColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 5 text colour, same rule.
    ''' </summary>
    Private Sub cmdFeed5ClockTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed5ClockTextColor.Click
        With ColorDialog1
            .Color = Me.picFeed5ClockTextColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed5ClockTextColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed5ClockTextColor.BackColor = .Color
        End With
    End Sub

    ''' <summary>
    ''' Background colour handlers follow the text colour pattern, using the pic...ClockBackColor
    ''' previews as storage.
    ''' </summary>
    Private Sub cmdFeed1ClockBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed1ClockBackColor.Click
        With ColorDialog1
            .Color = Me.picFeed1ClockBackColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed1ClockBackColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed1ClockBackColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 2 background colour, same rule.
    ''' </summary>
    Private Sub cmdFeed2ClockBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed2ClockBackColor.Click
        With ColorDialog1
            .Color = Me.picFeed2ClockBackColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed2ClockBackColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed2ClockBackColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 3 background colour, same rule.
    ''' </summary>
    Private Sub cmdFeed3ClockBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed3ClockBackColor.Click
        With ColorDialog1
            .Color = Me.picFeed3ClockBackColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed3ClockBackColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed3ClockBackColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 4 background colour, same rule.
    ''' </summary>
    Private Sub cmdFeed4ClockBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed4ClockBackColor.Click
        With ColorDialog1
            .Color = Me.picFeed4ClockBackColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed4ClockBackColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed4ClockBackColor.BackColor = .Color
        End With
    End Sub
    ''' <summary>
    ''' Feed 5 background colour, same rule.
    ''' </summary>
    Private Sub cmdFeed5ClockBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed5ClockBackColor.Click
        With ColorDialog1
            .Color = Me.picFeed5ClockBackColor.BackColor
            .ShowDialog(Me)
            If Me.picFeed5ClockBackColor.BackColor <> .Color Then Me.Dirty = True
            Me.picFeed5ClockBackColor.BackColor = .Color
        End With
    End Sub

    ''' <summary>
    ''' The margin arrays are indexed from zero, so feed 1 uses index 0, feed 2 index 1 and feed 3
    ''' index 2. The dialog is seeded with the current margins for that feed.
    ''' </summary>
    Private Sub cmdFeed1TextMargins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed1TextMargins.Click
        With New frmTextMargins
            .udBottom.Value = TextMarginBottom(0)
            .udTop.Value = TextMarginTop(0)
            .udRight.Value = TextMarginRight(0)
            .udLeft.Value = TextMarginLeft(0)
            ' The dialog's Dirty flag is cleared after seeding so that only edits made in the
            ' dialog count, whatever the seeding did.
            .Dirty = False
            .ShowDialog(Me)
            ' Values are copied back only when the dialog was neither cancelled nor edited without
            ' change; CInt rounds any fractional spinner value to the nearest whole number, with
            ' halves going to the even number.
            If Not .Cancelled And .Dirty Then
                TextMarginBottom(0) = CInt(.udBottom.Value)
                TextMarginTop(0) = CInt(.udTop.Value)
                TextMarginLeft(0) = CInt(.udLeft.Value)
                TextMarginRight(0) = CInt(.udRight.Value)
                Me.Dirty = True
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Feed 2 margins, stored at index 1, with the same seed, reset and copy-back steps.
    ''' </summary>
    Private Sub cmdFeed2TextMargins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed2TextMargins.Click
        With New frmTextMargins
            .udBottom.Value = TextMarginBottom(1)
            .udTop.Value = TextMarginTop(1)
            .udRight.Value = TextMarginRight(1)
            .udLeft.Value = TextMarginLeft(1)
            .Dirty = False
            .ShowDialog(Me)
            If Not .Cancelled And .Dirty Then
                TextMarginBottom(1) = CInt(.udBottom.Value)
                TextMarginTop(1) = CInt(.udTop.Value)
                TextMarginLeft(1) = CInt(.udLeft.Value)
                TextMarginRight(1) = CInt(.udRight.Value)
                Me.Dirty = True
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Feed 3 margins, stored at index 2, with the same steps as the other feeds.
    ''' </summary>
    Private Sub cmdFeed3TextMargins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed3TextMargins.Click
        With New frmTextMargins
            .udBottom.Value = TextMarginBottom(2)
            .udTop.Value = TextMarginTop(2)
            .udRight.Value = TextMarginRight(2)
            .udLeft.Value = TextMarginLeft(2)
            .Dirty = False
            .ShowDialog(Me)
            If Not .Cancelled And .Dirty Then
                TextMarginBottom(2) = CInt(.udBottom.Value)
                TextMarginTop(2) = CInt(.udTop.Value)
                TextMarginLeft(2) = CInt(.udLeft.Value)
                TextMarginRight(2) = CInt(.udRight.Value)
                Me.Dirty = True
            End If
            .Dispose()
        End With
    End Sub

#End Region

End Class
