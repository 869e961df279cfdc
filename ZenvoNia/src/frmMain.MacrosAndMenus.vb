' Handlers for the main form's macro, cue-list, help, volume and feed-label menus and buttons,
' plus a few helpers they share. Nearly every step goes through
' CueControllers(ActiveCueListIndex), the controller of the cue list now shown. Handlers that
' change cue items mark that controller Dirty and then call EnableDisableCueButtonsAndMenu or
' EnableDisableMacroAutorunAndWirelessUIElements so the menus match the new state. Macro playback
' keeps a fixed order: load into the active macro controller, set MacroPlaying, refresh enabling
' and visibility, and call Play last. With Option Compare Text, every = comparison of strings in
' this file ignores case.
Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds the prompt from the selected item's own time when exactly one item is selected, and
    ''' from the default setting otherwise. The chosen value is then written to every selected item.
    ''' Example: one selected item with AutorunTime 0 and a default of 8 opens the prompt at 8. With
    ''' nothing selected the handler does nothing.
    ''' </summary>
    Private Sub mnuSetCueListAutorunTime_Click(sender As System.Object, e As System.EventArgs) _
    Handles mnuSetCueListAutorunTime.Click
        Dim AutorunTime As Integer = My.Settings.CueListAutorunDefaultTime
        Dim NewAutorunTime As Integer = -1
        Dim frmAutorunTime As frmCueListAutorunTimePrompt
        Dim DialogResult As System.Windows.Forms.DialogResult
        With CueControllers(ActiveCueListIndex)
            If .MyListView.MyListView.SelectedItems.Count > 0 Then
                If .MyListView.MyListView.SelectedItems.Count = 1 Then
                    ' With two or more items selected this is skipped, so the prompt starts at the
                    ' default rather than at any one item's time.
                    AutorunTime = .CueList(.MyListView.MyListView.SelectedItems(0).Index).AutorunTime
                End If
                ' A stored 0 means "use the default" (see the checkbox branch below), so any value
                ' at or below 0 is shown as the default.
                If AutorunTime <= 0 Then AutorunTime = My.Settings.CueListAutorunDefaultTime
                frmAutorunTime = New frmCueListAutorunTimePrompt
                With frmAutorunTime
                    .udAutorunTime.Value = AutorunTime
                    .ShowDialog(Me)
                    ' The result and the chosen time are copied out before Dispose, because the
                    ' form is no longer used after this block.
                    DialogResult = .DialogResult
                    If .chkDefault.Checked = True Then
                        ' Choosing the default stores 0 rather than the current default number, so
                        ' items keep following the setting if it changes later.
                        NewAutorunTime = 0
                    Else
                        NewAutorunTime = .udAutorunTime.Value
                    End If
                    .Dispose()
                End With
                ' Cancel leaves every item unchanged, even though NewAutorunTime was already
                ' worked out.
                If DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub
                For Each Item In .MyListView.MyListView.SelectedItems
                    ' The list view row index is used directly as the CueList index, so rows and
                    ' cue items must stay in the same order.
                    .CueList(Item.Index).AutorunTime = NewAutorunTime
                    .Dirty = True
                Next
                EnableDisableCueButtonsAndMenu()
            End If
        End With
    End Sub

    Private Sub mnuSongControllerClearTextBoxes_Click(sender As System.Object, e As System.EventArgs) _
    Handles mnuSongControllerClearTextBoxes.Click
        ' Clears the song text boxes and the play order together, then blanks the label with an
        ' empty title, index -1 and no object.
        CueControllers(ActiveCueListIndex).MySongController.ClearAllTextBoxes()
        CueControllers(ActiveCueListIndex).MyPlayOrder.Clear()
        SetSongControllerLabel("", -1, Nothing)
    End Sub

    Private Sub txtAnnouncementTitle_TextChanged(sender As System.Object, e As System.EventArgs) _
    Handles txtAnnouncementTitle.TextChanged
        ' Writing Text inside TextChanged raises the event again, but only while delimiters are
        ' still being removed; once the text comes back unchanged the loop ends.
        txtAnnouncementTitle.Text = RemoveAllDelimiters(txtAnnouncementTitle.Text)
    End Sub

    Private Sub mnuMacroRecord_Click(sender As Object, e As EventArgs) _
    Handles mnuMacroRecord.Click
        ' Recording is refused in preview-everything mode before any controller state is touched.
        If PreviewEverythingMode = True Then
            MsgBox("You cannot record macros when 'Single monitor demonstration mode' is on. Restart PridaTia without 'Single monitor demonstration mode' and try again.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' MacroRecording is the flag that EnableDisableMacroAutorunAndWirelessUIElements reads to
        ' disable the play, record and autorun menus.
        CueControllers(ActiveCueListIndex).MacroRecording = True
        CueControllers(ActiveCueListIndex).MyMacroController.StartRecording()
        AllowNoFeedsSelectedPrompt = False
    End Sub

    Private Sub mnuMacroPlay_Click(sender As Object, e As EventArgs) _
    Handles mnuMacroPlay.Click
        ' A cancelled or unreadable choice fails the FileExists test below and ends the handler
        ' before the options dialog opens.
        Dim Filename As String = InputFileSingle("Select a saved macro to play", GetMacroFolder, ".mro", True, "PridaTia macro files|*.mro", "Open", "")
        Dim frmAutorunAndMacroPromptLocal As frmAutorunAndMacroPrompt
        Dim MacroController As clsMacroController

        If FileExists(Filename) = False Then Exit Sub
        frmAutorunAndMacroPromptLocal = New frmAutorunAndMacroPrompt
        With frmAutorunAndMacroPromptLocal
            .Text = "Macro play options"
            ' With no extra feeds, the primary monitor is the only output, so the box is locked.
            ' It is ticked only when Feed0 is not already running a macro or an autorun.
            If FeedList.Count = 0 Then
                If Feed0.MacroInProgress = False And Feed0.AutorunInProgress = False Then
                    .chkPrimMon.Checked = True
                Else
                    .chkPrimMon.Checked = False
                End If
                .chkPrimMon.Enabled = False
            Else
                ' With other feeds present, the user may tick the box only while Feed0 is idle.
                .chkPrimMon.Enabled = Feed0.MacroInProgress = False And Feed0.AutorunInProgress = False
            End If
            ' Preview-everything mode overrides both cases above and always leaves the primary
            ' monitor unticked and locked.
            If PreviewEverythingMode = True Then
                .chkPrimMon.Checked = False
                .chkPrimMon.Enabled = False
            End If
            .ShowDialog(Me)

        End With
        ' Each exit path from here on disposes the options form. The chkPrimMon and chkLoop values
        ' are read before the final Dispose.
        If frmAutorunAndMacroPromptLocal.DialogResult <> Windows.Forms.DialogResult.OK Then
            frmAutorunAndMacroPromptLocal.Dispose()
            Exit Sub
        End If
        MacroController = CueControllers(ActiveCueListIndex).MyMacroController
        ' A failed load ends the handler without a message here, unlike PlayMacroFromString, which
        ' reports ErrorDescription.
        If MacroController.LoadMacro(Filename) = False Then
            frmAutorunAndMacroPromptLocal.Dispose()
            Exit Sub
        End If
        If frmAutorunAndMacroPromptLocal.chkPrimMon.Checked Then
            ' Keeps the earlier mode in TempPreviewEverythingMode, then turns it off so output
            ' reaches the real primary monitor.
            TempPreviewEverythingMode = PreviewEverythingMode
            PreviewEverythingMode = False
            CueControllers(ActiveCueListIndex).MyFeedController.PrimaryMonitorFeedToPrimaryMonitor()
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = True
            ' Adds the primary-monitor feed to the controller only if it is missing, so repeated
            ' plays do not list it twice.
            If Not CueControllers(ActiveCueListIndex).Feeds.Contains(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)) Then CueControllers(ActiveCueListIndex).Feeds.Add(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
            CueControllers(ActiveCueListIndex).ShowingInPrimaryMonitor = True
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).AutoruningInPrimaryMonitor = True
            Me.Opacity = 0 'Hide main form for the transition
            ' The overlay fills the primary screen's working area at opacity 0.01. It is almost
            ' invisible, but it is still a shown window that takes focus.
            frmAutorunOverlay = New frmAutorunAndMacroOverlay
            With frmAutorunOverlay
                .Top = Screen.PrimaryScreen.WorkingArea.Top
                .Left = Screen.PrimaryScreen.WorkingArea.Left
                .Width = Screen.PrimaryScreen.WorkingArea.Width
                .Height = Screen.PrimaryScreen.WorkingArea.Height
                .Opacity = 0.01
                .Show()
                .Focus()
            End With
            AutorunOrMacroInPrimaryMonitor = True
        End If

        ' MacroPlaying and LoopContinuously are set before the UI refresh so the refresh disables
        ' the conflicting menus. Play runs only after that.
        CueControllers(ActiveCueListIndex).MacroPlaying = True
        CueControllers(ActiveCueListIndex).MyMacroController.LoopContinuously = frmAutorunAndMacroPromptLocal.chkLoop.Checked
        frmAutorunAndMacroPromptLocal.Dispose()
        EnableDisableMacroAutorunAndWirelessUIElements()
        SetAutorunAndMacroControlsVisible()
        MacroController.Play()
    End Sub
    ''' <summary>
    ''' Plays macro text directly, with no file, options dialog, primary-monitor takeover or loop
    ''' setting. Unlike the menu path, a load failure is shown to the user with the controller's
    ''' ErrorDescription.
    ''' </summary>
    Friend Sub PlayMacroFromString(ByVal PassedString As String)
        Dim MacroController As clsMacroController
        MacroController = CueControllers(ActiveCueListIndex).MyMacroController
        If MacroController.LoadFromString(PassedString) = False Then
            MsgBox("A macro load error occurred: " & MacroController.ErrorDescription, , "Macro error")
            Exit Sub
        End If
        CueControllers(ActiveCueListIndex).MacroPlaying = True
        EnableDisableMacroAutorunAndWirelessUIElements()
        SetAutorunAndMacroControlsVisible()
        MacroController.Play()
    End Sub
    ''' <summary>
    ''' Enables every element first and then disables by state, so the state checks always win. The
    ''' checks run in this order: macro playing or recording, autorun running, wireless presenter
    ''' mode. Example: recording with wireless mode on disables record, play and autorun, but
    ''' mnuWirelessPresenterModeEnable stays enabled.
    ''' </summary>
    Friend Sub EnableDisableMacroAutorunAndWirelessUIElements()
        mnuMacroRecord.Enabled = True
        mnuMacroPlay.Enabled = True
        mnuAutorunCueList.Enabled = True
        mnuWirelessPresenterModeEnable.Enabled = True
        cmdBibleCopyPasteSelect.Enabled = True
        cmdBibleSelect.Enabled = True
        cmdBibleAddToCue.Enabled = True
        cmdSpontAddToCue.Enabled = True
        cmdAnnouncementShowNow.Enabled = True
        cmdAnnouncementAddToCue.Enabled = True
        cmdVideoPlayerAddToCue.Enabled = True
        cmdAudioAddToCue.Enabled = True
        cmdAudioAddToCueAsPlaylist.Enabled = True
        cmdDVDAddClipToCue.Enabled = True
        cmdShowOrAddToCue.Enabled = True
        mnuNetworkRemoteControlStartSlaveMode.Enabled = True
        mnuUnpackSuitcase.Enabled = True
        With CueControllers(ActiveCueListIndex)
            .MyListView.MyListView.Enabled = True
            ' ElseIf gives playing priority over recording. Playing also disables the wireless
            ' presenter menu, which recording does not.
            If .MacroPlaying = True Then
                mnuMacroRecord.Enabled = False
                mnuMacroPlay.Enabled = False
                mnuAutorunCueList.Enabled = False
                mnuWirelessPresenterModeEnable.Enabled = False
            ElseIf .MacroRecording = True Then
                mnuMacroPlay.Enabled = False
                mnuAutorunCueList.Enabled = False
                mnuMacroRecord.Enabled = False
            End If
            ' A running autorun locks the cue list view and every add-to-cue button, but leaves
            ' mnuAutorunCueList enabled.
            If .AutorunController.Running = True Then
                mnuMacroRecord.Enabled = False
                mnuMacroPlay.Enabled = False
                mnuWirelessPresenterModeEnable.Enabled = False
                .MyListView.MyListView.Enabled = False
                'Disable Control options
                cmdBibleCopyPasteSelect.Enabled = False
                cmdBibleSelect.Enabled = False
                cmdBibleAddToCue.Enabled = False
                cmdSpontAddToCue.Enabled = False
                cmdAnnouncementShowNow.Enabled = False
                cmdAnnouncementAddToCue.Enabled = False
                cmdVideoPlayerAddToCue.Enabled = False
                cmdAudioAddToCue.Enabled = False
                cmdAudioAddToCueAsPlaylist.Enabled = False
                cmdDVDAddClipToCue.Enabled = False
                cmdShowOrAddToCue.Enabled = False
                mnuNetworkRemoteControlStartSlaveMode.Enabled = False
                mnuUnpackSuitcase.Enabled = False
            End If
            ' Wireless presenter mode blocks starting a macro or autorun, but not recording.
            If WirelessPresenterMode Then
                mnuMacroPlay.Enabled = False
                mnuAutorunCueList.Enabled = False
            End If
        End With
    End Sub

    Private Sub mnuCueListRenameItem_Click(sender As System.Object, e As System.EventArgs) _
    Handles mnuCueListRenameItem.Click
        Dim NewName As String
        ' InputBox returns an empty string on Cancel. That empty string, or a name made only of
        ' delimiters, ends the handler at the check below.
        NewName = InputBox("Enter new name and click OK, or click Cancel to abort.", "Enter new name for selected cue list item")
        NewName = RemoveAllDelimiters(NewName)
        If NewName = "" Then Exit Sub
        ' Only the first selected row is renamed, in both the list view and its cue item.
        CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0).Text = NewName
        ' The cue item is found by the selected row's position in Items, which again assumes rows
        ' and CueList positions line up.
        CueControllers(ActiveCueListIndex).CueList(CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.IndexOf(CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems(0))).Title = NewName
        CueControllers(ActiveCueListIndex).Dirty = True
        EnableDisableCueButtonsAndMenu()
    End Sub

    Private Sub chkMessageShowIndef_Click(sender As Object, e As EventArgs) _
    Handles chkMessageShowIndef.Click
        udMessageDuration.Enabled = Not chkMessageShowIndef.Checked
    End Sub

    Private Sub cmdAnnouncementEdit_Click(sender As System.Object, e As System.EventArgs) _
    Handles cmdAnnouncementEdit.Click
        ' Rebuilds the announcement from the editing controls and stores both its title and its
        ' serialized form in the item being edited.
        With AnnouncementFromUIElements()
            CueListItemBeingEdited.Title = .Title
            CueListItemBeingEdited.ItemData = .ToString
            ' The row to relabel is found from the edited item's position in CueList.
            CueControllers(ActiveCueListIndex).MyListView.MyListView.Items(CueControllers(ActiveCueListIndex).CueList.IndexOf(CueListItemBeingEdited)).Text = .Title
        End With
        cmdAnnouncementCancelEdit.Visible = False
        cmdAnnouncementEdit.Visible = False
        CueControllers(ActiveCueListIndex).EditMode = False
        CueControllers(ActiveCueListIndex).Dirty = True
        ' Clearing CueListItemBeingEdited and EditMode ends the edit session. The Dirty flag set
        ' just before records the change.
        CueListItemBeingEdited = Nothing
        EnableDisableCueButtonsAndMenu()
    End Sub

    ''' <summary>
    ''' Cancel only leaves edit mode, so the cue item and the Dirty flag stay as they were.
    ''' </summary>
    Private Sub cmdAnnouncementCancelEdit_Click(sender As System.Object, e As System.EventArgs) _
    Handles cmdAnnouncementCancelEdit.Click
        cmdAnnouncementCancelEdit.Visible = False
        cmdAnnouncementEdit.Visible = False
        CueControllers(ActiveCueListIndex).EditMode = False
        CueListItemBeingEdited = Nothing
    End Sub

    Private Sub mnuCueListAddMacro_Click(sender As Object, e As EventArgs) _
    Handles mnuCueListAddMacro.Click
        ' Each chosen file is loaded into the active macro controller only so it can be serialized
        ' into a new cue item. Files that fail to load are skipped. Afterwards the controller
        ' holds the last macro that loaded successfully.
        Dim Filenames() As String = InputFileMulti("Select macros to add", GetMacroFolder, ".mro", True, "PridaTia macro files|*.mro")
        Dim i As Integer
        Dim CueItem As clsCueItem
        If Filenames.Count = 0 Then Exit Sub
        ' Only the first file is checked for existence. Later files that fail are caught by the
        ' LoadMacro test.
        If FileExists(Filenames(0)) = False Then Exit Sub
        For i = 0 To Filenames.Count - 1
            If CueControllers(ActiveCueListIndex).MyMacroController.LoadMacro(Filenames(i)) = False Then Continue For
            CueItem = New clsCueItem
            With CueItem
                .Title = NoPath(NoExt(Filenames(i)))
                .ItemType = "Macro"
                .ItemData = CueControllers(ActiveCueListIndex).MyMacroController.MacroToString()
                ' The running time is in milliseconds, so it is turned into seconds with one
                ' second added. Example: 4000 ms gives 4 + 1 = 5.
                .AutorunTime = (CueControllers(ActiveCueListIndex).MyMacroController.TotalRunningTime() / 1000) + 1
            End With
            CueControllers(ActiveCueListIndex).AddCueItem(CueItem, -1)
        Next
    End Sub

    Private Sub vscCDVolume_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) _
    Handles vscCDVolume.Scroll
        SetCDVolume()
    End Sub
    ''' <summary>
    ''' The scroll bar is inverted, so the volume is 100 minus its value. Any volume under 11 is
    ''' forced to 0. Example: a value of 92 gives 8, which is set and then replaced by 0. Muting
    ''' leaves the saved CDVolume setting unchanged. Errors from the player are swallowed.
    ''' </summary>
    Private Sub SetCDVolume(Optional Mute As Boolean = False)
        CDMuted = Mute
        With AxVideoCapX3AudioPlayer
            If Mute Then
                Try
                    AxVideoCapX3AudioPlayer.SetMasterAudioVolume(15, 0)
                    ' In the mute branch the icon changes only after the volume call succeeds. In
                    ' the unmute branch it changes before the call.
                    picCDVolume.BackgroundImage = GetImage("No", "")
                Catch
                    'Do nothing
                End Try
            Else
                My.Settings.CDVolume = 100 - vscCDVolume.Value
                Try
                    picCDVolume.BackgroundImage = GetImage("Audio", "")
                    .SetMasterAudioVolume(15, 100 - vscCDVolume.Value)
                    If 100 - vscCDVolume.Value < 11 Then
                        .SetMasterAudioVolume(15, 0)
                    End If
                Catch
                    'Do nothing
                End Try
            End If
        End With
    End Sub

    Private Sub vscDVDVolume_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) _
    Handles vscDVDVolume.Scroll
        SetDVDVolume()
    End Sub
    ''' <summary>
    ''' Works the same way as SetCDVolume, on the same player with the same first argument, but
    ''' saves to DVDVolume and uses the DVD mute icon.
    ''' </summary>
    Private Sub SetDVDVolume(Optional Mute As Boolean = False)
        DVDMuted = Mute
        With AxVideoCapX3AudioPlayer
            If Mute Then
                Try
                    picDVDMute.BackgroundImage = GetImage("No", "")
                    .SetMasterAudioVolume(15, 0)
                Catch
                    'Do nothing
                End Try
            Else
                My.Settings.DVDVolume = 100 - vscDVDVolume.Value
                Try
                    picDVDMute.BackgroundImage = GetImage("Audio", "")
                    .SetMasterAudioVolume(15, 100 - vscDVDVolume.Value)
                    If 100 - vscDVDVolume.Value < 11 Then
                        .SetMasterAudioVolume(15, 0)
                    End If
                Catch
                    'Do nothing
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Refreshes each controller's checkbox tooltips, then labels the menu items and tooltips for
    ''' feeds 1 to 5 with their user names. A feed that is Nothing falls back to "Feed n".
    ''' </summary>
    Friend Sub SetAllFeedUIText()
        Dim Temp As String
        For Each CueController In CueControllers
            With CueController
                .SetMyCheckboxTooltips()
            End With
        Next
        If Feed1 Is Nothing Then
            mnuFeed1On.Text = "Feed 1 on/off"
        Else
            mnuFeed1On.Text = Feed1.Settings.UserFeedName & " on/off"
        End If
        If Feed2 Is Nothing Then
            mnuFeed2On.Text = "Feed 2 on/off"
        Else
            mnuFeed2On.Text = Feed2.Settings.UserFeedName & " on/off"
        End If
        If Feed3 Is Nothing Then
            mnuFeed3On.Text = "Feed 3 on/off"
        Else
            mnuFeed3On.Text = Feed3.Settings.UserFeedName & " on/off"
        End If
        If feed4 Is Nothing Then
            mnuFeed4On.Text = "Feed 4 on/off"
        Else
            mnuFeed4On.Text = feed4.Settings.UserFeedName & " on/off"
        End If
        If feed5 Is Nothing Then
            mnuFeed5On.Text = "Feed 5 on/off"
        Else
            mnuFeed5On.Text = feed5.Settings.UserFeedName & " on/off"
        End If

        ' Temp carries one feed's label to the video player, message and DVD controls for that
        ' feed. The same pattern repeats for each feed below.
        If Feed1 Is Nothing Then
            Temp = "Feed 1"
        Else
            Temp = Feed1.Settings.UserFeedName
        End If
        ToolTip1.SetToolTip(chkVideoPlayerFeed1, Temp)
        ToolTip1.SetToolTip(chkMessageFeed1, Temp)
        ToolTip1.SetToolTip(optDVDFeed1, Temp)

        If Feed2 Is Nothing Then
            Temp = "Feed 2"
        Else
            Temp = Feed2.Settings.UserFeedName
        End If
        ToolTip1.SetToolTip(chkVideoPlayerFeed2, Temp)
        ToolTip1.SetToolTip(chkMessageFeed2, Temp)
        ToolTip1.SetToolTip(optDVDFeed2, Temp)

        If Feed3 Is Nothing Then
            Temp = "Feed 3"
        Else
            Temp = Feed3.Settings.UserFeedName
        End If
        ToolTip1.SetToolTip(chkVideoPlayerFeed3, Temp)
        ToolTip1.SetToolTip(chkMessageFeed3, Temp)
        ToolTip1.SetToolTip(optDVDFeed3, Temp)

        If feed4 Is Nothing Then
            Temp = "Feed 4"
        Else
            Temp = feed4.Settings.UserFeedName
        End If
        ToolTip1.SetToolTip(chkVideoPlayerFeed4, Temp)
        ToolTip1.SetToolTip(chkMessageFeed4, Temp)
        ToolTip1.SetToolTip(optDVDFeed4, Temp)

        If feed5 Is Nothing Then
            Temp = "Feed 5"
        Else
            Temp = feed5.Settings.UserFeedName
        End If
        ToolTip1.SetToolTip(chkVideoPlayerFeed5, Temp)
        ToolTip1.SetToolTip(chkMessageFeed5, Temp)
        ToolTip1.SetToolTip(optDVDFeed5, Temp)
    End Sub

    Private Sub mnuNetworkRemoteControlStartSlaveMode_Click(sender As Object, e As EventArgs) _
    Handles mnuNetworkRemoteControlStartSlaveMode.Click
        Dim frmNetworkRemoteSlavePromptLocal As New frmNetworkRemoteSlavePrompt
        frmNetworkRemoteSlavePromptLocal.ShowDialog(Me)
        frmNetworkRemoteSlavePromptLocal.Dispose()
    End Sub

    Private Sub mnuTutorials_Click(sender As Object, e As EventArgs) Handles mnuTutorials.Click
        ' The table of contents is loaded before the form is shown, so it appears already on that
        ' page.
        frmTutorial.ShowTableOfContents()
        If frmTutorial.Visible = False Then
            frmTutorial.Show(Me)
        End If
    End Sub

    Private Sub mnuPlayOrderClear_Click(sender As Object, e As EventArgs) _
    Handles mnuPlayOrderClear.Click
        PlayOrders(ActiveCueListIndex).Clear()
    End Sub

    Private Sub mnuPlayOrderResetToTop_Click(sender As Object, e As EventArgs) _
    Handles mnuPlayOrderResetToTop.Click
        PlayOrders(ActiveCueListIndex).ResetToTop()
    End Sub

    Private Sub chkDVDDontShowMessage_CheckedChanged(sender As Object, e As EventArgs) _
    Handles chkDVDDontShowMessage.CheckedChanged
        My.Settings.ShowDVDMessage = Not chkDVDDontShowMessage.Checked
    End Sub

    Private Sub cmdDVDMessageClose_Click(sender As Object, e As EventArgs) _
    Handles cmdDVDMessageClose.Click
        gbDVDMustBeInDrive.Visible = False
    End Sub

    Private Sub mnuPurchase_Click(sender As Object, e As EventArgs) Handles mnuPurchase.Click
        ' ShowDialog on a form that is already visible raises an exception, hence the visibility
        ' test.
        If frmBuy.Visible = False Then
            frmBuy.ShowDialog(Me)
        End If
    End Sub

    Private Sub mnuEnterKey_Click(sender As Object, e As EventArgs) Handles mnuEnterKey.Click
        frmEnterKey.ShowDialog()
    End Sub
    Private Sub mnuHelpContents_Click(sender As Object, e As EventArgs) Handles mnuHelpContents.Click
        ' The help form is shown before the click, because PerformClick raises Click only on a
        ' button that can be selected, which needs a visible form.
        If frmHelp.Visible = False Then frmHelp.Show(Me)
        frmHelp.cmdHome.PerformClick()
    End Sub
    Private Sub mnuHelpGettingStarted_Click(sender As Object, e As EventArgs) _
    Handles mnuHelpGettingStarted.Click
        ' Here the page is chosen before the form is shown. Either order leaves the form open on
        ' that page.
        frmHelp.GototHelpPage("QuickStartGuide.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    Private Sub mnuCueToolsPackSuitcaseForCurrentCueList_Click(sender As Object, e As EventArgs) _
    Handles mnuCueToolsPackSuitcaseForCurrentCueList.Click
        MymnuPackSuitcase_Click()
    End Sub

    Private Sub mnuCueToolsUnpackASuitcase_Click(sender As Object, e As EventArgs) _
    Handles mnuCueToolsUnpackASuitcase.Click
        MymnuUnpackSuitcase_Click("")
    End Sub

    Private Sub mnuControlAutoRunCueList_Click(sender As Object, e As EventArgs) _
    Handles mnuControlAutoRunCueList.Click
        MymnuAutorunCueList_Click()
    End Sub


    Private Sub mnuMacroHelp_Click(sender As Object, e As EventArgs) Handles mnuMacroHelp.Click
        frmHelp.GototHelpPage("Tutorials\Macros\Macros1.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    Private Sub mnuNetworkRemoteControlHelp_Click(sender As Object, e As EventArgs) _
    Handles mnuNetworkRemoteControlHelp.Click
        frmHelp.GototHelpPage("Tutorials\NetworkRemoteControl\NetworkRemoteControl1.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    Private Sub mnuWirelessPresenterModeHelp_Click(sender As Object, e As EventArgs) _
    Handles mnuWirelessPresenterModeHelp.Click
        frmHelp.GototHelpPage("WirelessPresenter.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    ''' <summary>
    ''' Stores a copy made by a string round trip rather than PassedSong itself, so later edits to
    ''' PassedSong do not reach the list. The copy is marked not dirty. Exit Sub stops at the first
    ''' matching RecordId; if none matches, nothing changes.
    ''' </summary>
    Friend Sub UpdateSongByRecordID(PassedSong As clsSong)
        'Goes through the entire song database and replaces the record with the PK specified with the PassedSong
        'Does not save the database
        Dim SongCounter As Integer = 0
        For Each Sng In SongList
            If Sng.RecordId = PassedSong.RecordId Then
                SongList(SongCounter) = SongTools.WholeSongFromString(SongTools.WholeSongToString(PassedSong))
                SongList(SongCounter).Dirty = False
                Exit Sub
            End If
            SongCounter += 1
        Next
    End Sub

    Friend Sub SetNotesToCurrentCueItem()
        ' Only when no song is current do the notes follow the selected cue item and the label
        ' change. Otherwise the song's notes stay. The text box is refilled in both cases.
        If OpNotes(ActiveCueListIndex).CurrentSong Is Nothing Then
            OpNotes(ActiveCueListIndex).CurrentCueItem = CueControllers(ActiveCueListIndex).CurrentSelectedItem
            lblNotes.Text = "Notes for: " & OpNotes(ActiveCueListIndex).CurrentCueItem.Title
        End If
        OpNotes(ActiveCueListIndex).PopulateTextBox()
    End Sub

    ''' <summary>
    ''' Stops every cue list, not only the active one. The cancel flag is set before each stop call
    ''' so a feed operation already running can see it.
    ''' </summary>
    Private Sub StopLooping()
        For Each CueController In CueControllers
            With CueController
                If .MacroPlaying = True Then
                    .MyFeedController.CancelCurrentOperation = True
                    .MyMacroController.StopPlaying(True)
                End If
                If .AutorunController.Running = True Then
                    .MyFeedController.CancelCurrentOperation = True
                    .AutorunController.AutorunStop(True)
                End If
            End With
        Next
        MycmdStopAutorun_Click()
    End Sub
End Class
