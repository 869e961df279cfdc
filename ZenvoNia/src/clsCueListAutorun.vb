''' <summary>
''' Steps through the cue list on a timer. While it runs, the play order, notes, song controller and
''' feed checkboxes stay locked.
''' </summary>
Public Class clsCueListAutorun
    Friend WithEvents MyTimer As New Timer
    Dim MyPlayOrder As clsPlayOrder
    Dim MyCueController As clsCueController

    Friend Running As Boolean = False
    Friend Paused As Boolean = False
    Friend LoopContinuously As Boolean = True
    ''' <summary>
    ''' Only the checkboxes that were enabled before the start go here, so AutorunStop re-enables
    ''' just those.
    ''' </summary>
    Private EnabledFeedCheckboxes As New List(Of CheckBox)

    Public Sub New()
        ' The setting is in seconds and Interval is in milliseconds, so 8 becomes 8000. A setting
        ' of 0 or less is rejected by the timer.
        MyTimer.Interval = My.Settings.CueListAutorunDefaultTime * 1000
        MyTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Must run before AutorunStart, which uses both references. It also resets LoopContinuously to
    ''' True.
    ''' </summary>
    Friend Sub Initialize(ByVal PassedPlayOrder As clsPlayOrder, ByVal PassedCueController As clsCueController)
        MyPlayOrder = PassedPlayOrder
        MyCueController = PassedCueController
        LoopContinuously = True
    End Sub

    Friend Sub AutorunStart()
        'Disable key UI elements of the cue controller
        MyTimer.Interval = My.Settings.CueListAutorunDefaultTime * 1000
        MyCueController.MyPlayOrder.Enabled = False
        MyCueController.MyOpNotes.Enabled = False
        MyCueController.MySongController.Enabled = False
        For Each FeedOne As clsProjector In MyCueController.Feeds
            FeedOne.AutorunInProgress = True
            modPublicFunctionsAndSubs.RemoveFeedAvailabilityFromAllCheckBoxes(FeedOne.Settings.FeedNumber, MyCueController)
        Next

        'Disable the MonitorX checkboxes for the cue controller:
        With MyCueController
            ' Each checkbox is tested before it is disabled. Reversing the two steps would record
            ' nothing.
            If .chkFeed1.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed1)
            .chkFeed1.Enabled = False
            If .chkFeed2.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed2)
            .chkFeed2.Enabled = False
            If .chkFeed3.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed3)
            .chkFeed3.Enabled = False
            If .chkFeed4.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed4)
            .chkFeed4.Enabled = False
            If .chkFeed5.Enabled Then EnabledFeedCheckboxes.Add(.chkFeed5)
            .chkFeed5.Enabled = False
        End With

        Running = True
        Paused = False

        'Ensure the first cue on the list is selected.
        If MyCueController.MyListView.MyListView.SelectedItems.Count <> 1 Then
            MyCueController.MyListView.MyListView.SelectedItems.Clear()
            MyCueController.MyListView.MyListView.Items.Item(0).Selected = True
        End If

        'Clear all songcontroller text boxes
        MyCueController.MySongController.ClearAllTextBoxes()

        'Clear the play order
        MyCueController.MyPlayOrder.Clear()

        'Start the timer
        MyTimer.Enabled = True

        'Fire the primarycueitem selection, just the same as if the user double-clicked or hit enter on it
        MyCueController.MyListView.MyDoubleClick()

        'Do one last thing to the main UI to set the name of the first song in the cuelist into the Song Live box as a cue:
        If MyCueController.Visible Then frmMain.SetSongControllerLabel(MyCueController.MySongController.Title)

    End Sub

    ''' <summary>
    ''' Running stays True, so the tick handler still treats the run as active. Re-enabling the
    ''' timer starts a full new interval.
    ''' </summary>
    Friend Sub AutorunPause()
        MyTimer.Enabled = False
        Paused = True
    End Sub

    Friend Sub AutorunUnPause()
        MyTimer.Enabled = True
        Paused = False
    End Sub

    ''' <summary>
    ''' Undoes AutorunStart. The primary-monitor feed is moved back and removed from Feeds before
    ''' the loop below, so that loop never touches it.
    ''' </summary>
    Friend Sub AutorunStop(Optional ByVal ClearAfterStop As Boolean = False)
        MyTimer.Enabled = False
        Running = False
        MyCueController.MyPlayOrder.Enabled = True
        MyCueController.MyOpNotes.Enabled = True
        MyCueController.MySongController.Enabled = True

        If MyCueController.MyPictureBrowser.Populated Then
            MyCueController.MyPictureBrowser.ClearPRJSelects()
        End If

        If MyCueController.ShowingInPrimaryMonitor Then
            MyCueController.MyFeedController.PrimaryMonitorFeedToItsRegularMonitor()
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = False
            GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).AutoruningInPrimaryMonitor = False
            MyCueController.Feeds.Remove(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
            MyCueController.ShowingInPrimaryMonitor = False
            frmMain.Opacity = 1
        End If

        ' Errors while restoring feed availability are swallowed, so the checkbox restore and the
        ' clear below still run.
        Try
            For Each FeedOne As clsProjector In MyCueController.Feeds
                FeedOne.AutorunInProgress = False
                modPublicFunctionsAndSubs.RestoreFeedAvailabilityToAllCheckBoxes(FeedOne.Settings.FeedNumber)
            Next
        Catch
        End Try


        'Re-Enable the MonitorX checkboxes for the cue controller:
        For Each CheckBoxOne As CheckBox In EnabledFeedCheckboxes
            CheckBoxOne.Enabled = True
        Next
        ' The list is emptied so the next start records a fresh set.
        EnabledFeedCheckboxes.Clear()

        If ClearAfterStop Then
            MyCueController.MyFeedController.ClearAll(Color.Black, MyCueController.Feeds, True)
        End If
    End Sub

    ''' <summary>
    ''' Each tick advances one step. A populated picture browser takes priority over the play order.
    ''' Once the play order is exhausted, the next cue is loaded instead.
    ''' </summary>
    Private Sub MyTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTimer.Tick
        'It's time to display the next song, bible passage, etc.
        'BUT...first check to ensure that the my cue list is still running
        Try
            ' Guards against a tick arriving after the run has stopped.
            If Running = False Then
                MyTimer.Enabled = False
                Exit Sub
            End If
        Catch

        End Try
        If MyPlayOrder.Position < MyPlayOrder.Maximum Or MyCueController.MyPictureBrowser.Populated Then
            'Go on with regular business
            If MyCueController.MyPictureBrowser.Populated Then
                MyCueController.MyPictureBrowser.NextPicture()
                ' At the last picture, the selections are cleared.
                If MyCueController.MyPictureBrowser.CurrentSelectedIndex >= MyCueController.MyPictureBrowser.TotalPictures - 1 Then
                    MyCueController.MyPictureBrowser.ClearPRJSelects()
                End If
            Else
                'First try to go onto the next play-order item
                MyPlayOrder.NextPlayOrderItem()
            End If
        Else
            'Is there only one item in this cue list?
            If MyCueController.CueList.Count = 1 Then
                'Take care of possible single-song cue list autorun
                MyCueController.MyListView.MyListView.SelectedItems.Clear()
                ' With a single cue, that cue is re-shown instead of moving on.
                MyCueController.MyListView.MyListView.Items(0).Selected = True
                MyCueController.MyListView.MyDoubleClick()
            Else
                'We are past the maximum playorder position.  In that case, we need to move on to the next cue
                'item in the list and do all the regular stuff of selecting that item in the list and populating it's play order.
                NextCue()
            End If
            'Finally, also make sure that if the current list contains only a single item, that this code
            'doesn't do a little song-show-loop to just keep played that same item over and over forever.
            'In that case, again you'll just want to let the cue list run through one time before it completes
            If MyPlayOrder.Position < MyPlayOrder.Maximum Then
                'If for any reason the play-order is supposed to stop here, this is the place to do it
                MyPlayOrder.NextPlayOrderItem()
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the selected cue is not the last, the next one is shown. If it is the last, the run loops
    ''' to the first cue or stops, depending on LoopContinuously. With no selection, the first cue
    ''' is shown. The list view items must match CueList one to one, because the index is compared
    ''' against CueList.Count.
    ''' </summary>
    Private Sub NextCue()
        'First make sure to reset the Play Order
        MyCueController.MyPlayOrder.Clear()

        'Clear all songcontroller text boxes
        MyCueController.MySongController.ClearAllTextBoxes()

        'There's a little extra work to do here
        'We have to first find what item is currently selected
        'and the NEXT item on the list.  The first item next.
        'If you're at the end of the list, stay put!
        'If we can't find a current item, then select the first item
        If MyCueController.MyListView.MyListView.SelectedItems.Count > 0 Then
            'Get the index of the currently highlighted item
            If (MyCueController.MyListView.MyListView.Items.IndexOf(MyCueController.MyListView.MyListView.SelectedItems.Item(0))) < MyCueController.CueList.Count - 1 Then
                Dim CurrentIndex As Integer
                CurrentIndex = MyCueController.MyListView.MyListView.Items.IndexOf(MyCueController.MyListView.MyListView.SelectedItems.Item(0))
                MyCueController.ListViewDeselectAll()
                MyCueController.ListViewSelectItem(CurrentIndex + 1)
                MyCueController.ListViewPerformDoubleClick()

            Else
                'End of the cue list reached, need to stop OR start all over OR implement some new advanced mechanism to go onto another cue list!

                If LoopContinuously Then
                    MyCueController.ListViewDeselectAll()
                    If MyCueController.MyListView.MyListView.Items.Count > 0 Then
                        MyCueController.ListViewSelectItem(0)
                        MyCueController.ListViewPerformDoubleClick()
                    End If

                Else
                    'We're simply stopping now because we don't want to loop back around in our next modified cue list development state.
                    If MyCueController.Visible Then
                        ' When the form is visible, stopping goes through its stop button so that
                        ' button's handler runs too.
                        frmMain.cmdStopAutorun.PerformClick()
                    Else
                        AutorunStop()
                    End If
                    MyCueController.MyListView.MyListView.Enabled = True
                End If
            End If
        Else
            If MyCueController.MyListView.MyListView.Items.Count > 0 Then
                MyCueController.ListViewSelectItem(0)
                MyCueController.ListViewPerformDoubleClick()

            End If
        End If

        'Finally, make sure that if we're currently showing the song in the main frmMain, the song name goes into
        'what we will create as a "Song Live Cue" box.
        If MyCueController.Visible Then frmMain.SetSongControllerLabel(MyCueController.MySongController.Title)

    End Sub
End Class
