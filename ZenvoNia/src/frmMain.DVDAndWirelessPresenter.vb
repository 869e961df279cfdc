' Drives the main form's DVD transport buttons and its wireless presenter menu items. Each DVD
' button handler records a macro event when the active cue list is recording. It then brings the
' DVD play window forward when previewing and passes the command to the active cue controller's
' feed controller, ignoring most errors. MycmdDVDPlay is the shared play/pause entry point that
' sends video either to the preview projector or to the feed picked by the option buttons, and
' Menu and Titles call it first when the state is not "Playing". DVDPlayState, DVDPreview and
' DVDPlayRate are form-level state read and written across these handlers, and Option Compare Text
' makes their string comparisons case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports ZenvoNia.clsFilter
Imports ZenvoNia.clsCueItem
Imports ZenvoNia.clsProPresenter
Imports Keyoti.RapidSpell

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles playback: a "Playing" state pauses, and any other state starts playback either in
    ''' preview (Feed0) or on each checked feed option. When previewing, the play window is brought
    ''' forward. Every call, pause included, ends by resetting the play rate to 1.
    ''' </summary>
    Friend Sub MycmdDVDPlay()
        'Play the DVD
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD play button", "", "", "", "", "")
        ' Compared case-insensitively because of Option Compare Text, so "playing" or "PLAYING"
        ' also takes the pause branch.
        Select Case DVDPlayState
            Case "Playing"
                CueControllers(ActiveCueListIndex).MyFeedController.DVDPause()
            Case Else
                ' Scaling on the VLC window is blocked while the preview window is arranged and
                ' turned back on in both branches below, before DVDPlay is called.
                If UsingVLCForDVD Then frmVLCWindow.AllowSetScale = False
                If chkDVDPreview.Checked Then
                    Try
                        If UsingVLCForDVD Then
                            ' The preview window is forced topmost only when it is not full-screen
                            ' and not already topmost; any error from either window is ignored.
                            If Not chkDVDPreviewFullScreen.Checked And Not frmVLCWindow.TopMost Then frmVLCWindow.TopMost = True
                        Else
                            If Not chkDVDPreviewFullScreen.Checked And Not frmDVD.TopMost Then frmDVD.TopMost = True
                        End If
                    Catch
                    End Try
                    ' DVDPreview is set after SetDVDPreview so that the check further down and the
                    ' other button handlers see preview mode as active.
                    SetDVDPreview(False)
                    DVDPreview = True
                    If UsingVLCForDVD Then frmVLCWindow.AllowSetScale = True
                    ' Preview playback always goes to Feed0, whatever feed option is checked.
                    Dim MyProjector As clsProjector = Feed0
                    CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    Try
                        ' The cover form is hidden and then reshown with the player window as
                        ' owner. With VLC it is shown only for a full-screen preview, while the
                        ' other player always gets it. If showing fails, it is only brought to the
                        ' front.
                        frmDVDCover.Visible = False
                        If UsingVLCForDVD Then
                            If chkDVDPreview.Checked And chkDVDPreviewFullScreen.Checked Then
                                frmDVDCover.Show(frmVLCWindow)
                            End If
                        Else
                            frmDVDCover.Show(frmDVD)
                        End If
                    Catch ex As Exception
                        frmDVDCover.BringToFront()
                    End Try
                    ' Passes the current full-screen choice on to the cover form.
                    frmDVDCover.FullScreenPreview = chkDVDPreviewFullScreen.Checked
                Else
                    ' Non-preview playback clears the preview flag and drops topmost from
                    ' whichever player window is in use.
                    DVDPreview = False
                    If UsingVLCForDVD Then frmVLCWindow.TopMost = False Else frmDVD.TopMost = False
                    If UsingVLCForDVD Then frmVLCWindow.AllowSetScale = True
                    ' Each checked feed option makes its own DVDPlay call. If no option is
                    ' checked, nothing is played on this path.
                    If optDVDFeed1.Checked Then
                        Dim MyProjector As clsProjector = Feed1
                        CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    End If
                    If optDVDFeed2.Checked Then
                        Dim MyProjector As clsProjector = Feed2
                        CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    End If
                    If optDVDFeed3.Checked Then
                        Dim MyProjector As clsProjector = Feed3
                        CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    End If
                    If optDVDFeed4.Checked Then
                        Dim MyProjector As clsProjector = feed4
                        CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    End If
                    If optDVDFeed5.Checked Then
                        Dim MyProjector As clsProjector = feed5
                        CueControllers(ActiveCueListIndex).MyFeedController.DVDPlay(MyProjector)
                    End If
                End If
        End Select
        ' Only for preview: focuses the main form, then raises the play window if it is visible,
        ' and rescales VLC. Failures are ignored.
        If DVDPreview Then
            Me.Focus()
            Try
                If CueControllers(ActiveCueListIndex).MyFeedController.DVDPlayWindowVisible Then
                    CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
                    If UsingVLCForDVD Then CueControllers(ActiveCueListIndex).MyFeedController.DVDSetScaleVLC(True)
                End If
            Catch
            End Try
        End If
        Try
            ' The stored rate goes back to 1 before it is sent, so the fast forward and rewind
            ' handlers always step from normal speed after play or pause.
            DVDPlayRate = 1
            Try
                CueControllers(ActiveCueListIndex).MyFeedController.SetDVDPlayRate(DVDPlayRate)
            Catch
            End Try
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Menu-navigation handlers share one order: record macro, raise the preview window, then send
    ''' the button. Each step is wrapped so that an error in one does not stop the other.
    ''' </summary>
    Private Sub cmdDVDSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDSelect.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD select button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDSelectButton()
        Catch
        End Try
    End Sub

    Private Sub cmdDVDRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDRight.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD right button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDRightButton()
        Catch
        End Try
    End Sub

    Private Sub cmdDVDDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDDown.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD down button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDDownButton()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Here the button is sent before the preview window is raised, the reverse of the other
    ''' direction handlers.
    ''' </summary>
    Private Sub cmdDVDLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDLeft.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD left button", "", "", "", "", "")
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDLeftButton()
        Catch
        End Try
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdDVDUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDUp.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD up button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDUpButton()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Picking a different output feed clears the preview check, so the next play goes to the
    ''' chosen feed. CheckedChanged fires on both check and uncheck, and either one clears it.
    ''' </summary>
    Private Sub optDVDFeed1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDVDFeed1.CheckedChanged
        chkDVDPreview.Checked = False
    End Sub

    Private Sub optDVDFeed2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDVDFeed2.CheckedChanged
        chkDVDPreview.Checked = False
    End Sub

    Private Sub optDVDFeed3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDVDFeed3.CheckedChanged
        chkDVDPreview.Checked = False
    End Sub

    Private Sub optDVDFeed4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDVDFeed4.CheckedChanged
        chkDVDPreview.Checked = False
    End Sub

    Private Sub optDVDFeed5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDVDFeed5.CheckedChanged
        chkDVDPreview.Checked = False
    End Sub

    Private Sub cmdDVDMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDMenu.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD menu button", "", "", "", "", "")
        ' Starts playback first if the state is not "Playing", for example when paused or stopped,
        ' so the menu command reaches a running player.
        If Not DVDPlayState = "Playing" Then MycmdDVDPlay()
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        ' Not wrapped in Try, so an exception from the feed controller reaches the caller of this
        ' handler.
        CueControllers(ActiveCueListIndex).MyFeedController.DVDMenuButton()
    End Sub

    ''' <summary>
    ''' Each press raises the forward rate by one step, up to 9, and then keeps whatever rate the
    ''' player reports it actually accepted.
    ''' </summary>
    Private Sub cmdDVDFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDFF.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD fast forward button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            ' Example: at -1 the increment gives 0, which the next line turns into 1, so going
            ' from rewind to fast forward never sends a rate of 0. At 9 the value stays at 9.
            If DVDPlayRate < 9 Then DVDPlayRate = DVDPlayRate + 1
            If DVDPlayRate = 0 Then DVDPlayRate = 1
            CueControllers(ActiveCueListIndex).MyFeedController.SetDVDPlayRate(CInt(DVDPlayRate))
            ' If the player clamps or rejects the rate, the stored value is replaced with the rate
            ' it reports, so the next press steps from the real speed.
            If DVDPlayRate <> CueControllers(ActiveCueListIndex).MyFeedController.GetDVDPlayRate Then DVDPlayRate = CShort(CueControllers(ActiveCueListIndex).MyFeedController.GetDVDPlayRate)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of fast forward: each press lowers the rate by one step, down to -9, and then syncs
    ''' with the rate the player reports.
    ''' </summary>
    Private Sub cmdDVDRew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDRew.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD rewind button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            ' Example: at 1 the decrement gives 0, which becomes -1, so switching from play to
            ' rewind goes straight to the first reverse step.
            If DVDPlayRate > -9 Then DVDPlayRate = DVDPlayRate - 1
            If DVDPlayRate = 0 Then DVDPlayRate = -1
            CueControllers(ActiveCueListIndex).MyFeedController.SetDVDPlayRate(CInt(DVDPlayRate))
            If DVDPlayRate <> CueControllers(ActiveCueListIndex).MyFeedController.GetDVDPlayRate Then DVDPlayRate = CShort(CueControllers(ActiveCueListIndex).MyFeedController.GetDVDPlayRate)
        Catch
        End Try
    End Sub

    Private Sub cmdDVDSkipForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDSkipForward.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD skip forward button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        ' Not wrapped in Try, unlike skip back, so a failure here propagates.
        CueControllers(ActiveCueListIndex).MyFeedController.DVDNextChapter()

    End Sub

    Private Sub cmdDVDSkipBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDSkipBack.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD skip back button", "", "", "", "", "")
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            CueControllers(ActiveCueListIndex).MyFeedController.DVDPreviousChapter()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Enters wireless presenter mode. It checks that the cue list is not empty, confirms the
    ''' single-monitor case, and rejects a PowerPoint conflict. It then builds a full-screen
    ''' presenter form, sets up the primary monitor feed if needed, starts the selected cue, waits
    ''' for the feeds, and finally shows the form.
    ''' </summary>
    Private Sub mnuWirelessPresenterModeEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWirelessPresenterModeEnable.Click
        WirelessPresenterDirection = "Forward"
        Dim ShowInPrimaryMon As Boolean = False
        Dim MsgBoxTest As Boolean = False
        Dim Temppreviewmodevalue As Boolean = PreviewEverythingMode
        ' An empty list is refused up front; Items(0) is read further down and needs at least one
        ' item.
        If CueControllers(ActiveCueListIndex).MyListView.MyListView.Items.Count = 0 Then
            MsgBox("The current cue list is empty. Add some items, open a cue file, or select another cue list and try again.", MsgBoxStyle.Information, "Empty cue list")
        Else
            EnableDisableMacroAutorunAndWirelessUIElements()
            ' With one monitor and the setting off, the user is asked to confirm. Cancel sets
            ' MsgBoxTest, which skips the rest of the method; OK marks ShowInPrimaryMon for this
            ' run only.
            If Feed0.Monitors.TotalMonitors = 1 And My.Settings.WirelessPresenterShowInPrimaryMon = False Then
                If MsgBox("Since this computer only has one monitor currently available, wireless presenter mode will display on this one (primary) monitor as feed: " & My.Settings.PrimaryMonitorFeed & ". Left-click or press the spacebar to advance slides, right-click or press the backspace key to go backward, and press Escape to exit wireless presenter mode.", MsgBoxStyle.OkCancel, "Wireless presenter will display on primary monitor") = MsgBoxResult.Cancel Then
                    MsgBoxTest = True
                End If
                ShowInPrimaryMon = True
            End If
            If Not MsgBoxTest Then
                ' Primary monitor display, whether forced here or set in options, cannot be
                ' combined with a cue list that launches PowerPoint in PowerPoint, so the method
                ' exits with a warning.
                If (ShowInPrimaryMon = True Or (My.Settings.WirelessPresenterShowInPrimaryMon = True)) AndAlso CueListHasPPTLaunchWithPPT(CueControllers(ActiveCueListIndex).CueList) Then
                    MsgBox("You cannot use wireless presenter mode with the 'Show in primary monitor' option enabled and a PowerPoint unless you use the 'Import' PowerPoint launch option." & vbCrLf & "Either use the 'Import' PowerPoint launch option, turn off 'Show in primary monitor' in the Wireless presenter section of the options window, or don't use wireless presenter mode.", MsgBoxStyle.Exclamation, "Wireless presenter in primary monitor warning")
                    Exit Sub
                End If
                ' PreviewEverythingMode is switched off for the presenter session.
                PreviewEverythingMode = False
                WirelessPresenterForm = New frmWirelessPresenter
                With WirelessPresenterForm
                    ' The presenter form covers the primary screen's working area.
                    .Top = Screen.PrimaryScreen.WorkingArea.Top
                    .Left = Screen.PrimaryScreen.WorkingArea.Left
                    .Width = Screen.PrimaryScreen.WorkingArea.Width
                    .Height = Screen.PrimaryScreen.WorkingArea.Height
                    For Each ctl As Object In .Controls
                        ' Compared by type name, so only controls whose type is exactly named
                        ' Label are recolored.
                        If ctl.GetType.Name = "Label" Then ctl.ForeColor = GetDarkDarkColor()
                    Next
                    WirelessPresenterMode = True
                    ' The setting is forced on so the primary monitor block below runs for the
                    ' single-monitor case, and it is restored further down.
                    If ShowInPrimaryMon Then My.Settings.WirelessPresenterShowInPrimaryMon = True
                    If My.Settings.WirelessPresenterShowInPrimaryMon Then
                        ' Only when the user chose primary monitor display in options: every label
                        ' except lblClickHereFullScreen is recolored, as the existing comment
                        ' explains.
                        If Not ShowInPrimaryMon Then
                            For Each ctl As Object In WirelessPresenterForm.Controls
                                'Make the labels invisible--else the primary monitor feed will show except where the labels are displayed
                                If TypeName(ctl) = "Label" And ctl.name <> "lblClickHereFullScreen" Then
                                    ctl.ForeColor = Color.White
                                End If
                            Next
                        End If
                        ' Opacity is 0.01 when primary monitor display comes from options, and 0.5
                        ' for the single-monitor case confirmed above.
                        If Not ShowInPrimaryMon Then WirelessPresenterForm.Opacity = 0.01 Else WirelessPresenterForm.Opacity = 0.5
                        CueControllers(ActiveCueListIndex).MyFeedController.PrimaryMonitorFeedToPrimaryMonitor()
                        ' Resolves the configured primary monitor feed by name and marks it as
                        ' doing primary monitor output.
                        GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = True
                        ' The feed is added to the cue controller's feed list only if it is not
                        ' already there. PrimaryMonitorFeedAdded then records that it was added in
                        ' this method.
                        If CueControllers(ActiveCueListIndex).Feeds.Contains(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)) Then
                        Else
                            CueControllers(ActiveCueListIndex).Feeds.Add(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
                            PrimaryMonitorFeedAdded = True
                        End If
                        ' The main form is made nearly transparent as well, so only the feed and
                        ' presenter form show.
                        Me.Opacity = 0.01
                    End If
                    ' If nothing is selected, the first item is selected so that MyDoubleClick has
                    ' an item to start from.
                    If CueControllers(ActiveCueListIndex).MyListView.MyListView.SelectedItems.Count = 0 Then CueControllers(ActiveCueListIndex).MyListView.MyListView.Items(0).Selected = True
                    ' Flags the next cue started as the first one in wireless presenter mode
                    ' before MyDoubleClick is called.
                    CueControllers(ActiveCueListIndex).FirstWirelessPresenterItem = True
                    CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
                    ' After the feeds report not busy, the loop pumps messages for about 100 × 5
                    ' ms = 0.5 s so the UI can catch up.
                    CueControllers(ActiveCueListIndex).MyFeedController.WaitForFeedsBusy(Nothing, True)
                    Me.Cursor = Cursors.WaitCursor
                    For i As Integer = 1 To 100
                        Application.DoEvents()
                        Thread.Sleep(5)
                    Next i
                    Application.DoEvents()
                    ' Restores the setting that was forced on for the single-monitor case, so the
                    ' user's saved choice is unchanged.
                    If ShowInPrimaryMon Then My.Settings.WirelessPresenterShowInPrimaryMon = False
                End With
                ' A second wait and half-second message pump runs before the cursor is reset, and
                ' then the presenter form is shown.
                CueControllers(ActiveCueListIndex).MyFeedController.WaitForFeedsBusy(Nothing, True)
                Me.Cursor = Cursors.WaitCursor
                For i As Integer = 1 To 100
                    Application.DoEvents()
                    Thread.Sleep(5)
                Next i
                Application.DoEvents()
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                ' The presenter form is shown, raised and focused last, after the feeds have
                ' settled.
                WirelessPresenterForm.Show()
                WirelessPresenterForm.BringToFront()
                WirelessPresenterForm.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the options window owned by this form if it is not already visible, and selects and
    ''' scrolls to the wireless presenter node.
    ''' </summary>
    Private Sub mnuWirelessPresenterModeOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWirelessPresenterModeOptions.Click
        If Not frmOptions.Visible Then frmOptions.Show(Me)
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeWirelessPresenter")
        frmOptions.TreeView1.Nodes("NodeWirelessPresenter").EnsureVisible()
        frmOptions.Focus()
    End Sub

    ''' <summary>
    ''' Records the current title and position as the clip's in point from whichever player is in
    ''' use. If reading fails, usually because the DVD has not started, a message is shown instead.
    ''' </summary>
    Private Sub cmdDVDMarkBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDMarkBegin.Click
        Try
            If UsingVLCForDVD Then
                ' The VLC title is converted with CInt and its time is stored as text, while the
                ' other player's time is stored as it is returned.
                DVDInTitle = CInt(frmVLCWindow.Title)
                DVDInPoint = frmVLCWindow.Time.ToString
            Else
                DVDInTitle = frmDVD.oVidWebDVD.CurrentTitle
                DVDInPoint = frmDVD.oVidWebDVD.CurrentTime
            End If
        Catch ex As Exception
            MsgBox("Start playing the DVD and try again.", , "DVD not started")
        End Try
        ' Add-clip is enabled only once both the in point and the out point hold a value, whatever
        ' happened in the Try above.
        cmdDVDAddClipToCue.Enabled = Not DVDInPoint = "" And Not DVDOutPoint = ""
    End Sub

    ''' <summary>
    ''' Ensures playback, raises the preview window, then asks the non-VLC player control directly
    ''' for its title menu; any error is ignored.
    ''' </summary>
    Private Sub cmdDVDTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDVDTitles.Click
        If CueControllers(ActiveCueListIndex).MacroRecording Then CueControllers(ActiveCueListIndex).MyMacroController.RecordEvent("DVD titles button", "", "", "", "", "")
        If Not DVDPlayState = "Playing" Then MycmdDVDPlay()
        Try
            If DVDPreview Then
                Me.Focus()
                CueControllers(ActiveCueListIndex).MyFeedController.BringDVDPlayWindowToFront()
            End If
        Catch
        End Try
        Try
            frmDVD.oVidWebDVD.ShowMenu(MSVidCtlLib.DVDMenuIDConstants.dvdMenu_Title)
        Catch
        End Try
    End Sub
End Class
