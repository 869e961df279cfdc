Option Compare Text

Public Class frmWirelessPresenter

    Private Sub frmWirelessPresenter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any other way of closing also leaves presenter mode.
        WirelessPresenterMode = False

    End Sub

    Private Sub frmWirelessPresenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        MyKeyDown(e.KeyCode)

    End Sub
    Friend Sub MyKeyDown(ByVal E As Windows.Forms.Keys)

        'Prevent double clicking
        If DoingKeyClick Then Exit Sub
        ' The flag blocks re-entry while the clicked main-form handlers and WaitForFeedsBusy run.
        ' Every path through here must clear it again at the end, or all later keys are ignored.
        DoingKeyClick = True

        'Handle the key press
        Select Case E
            Case Keys.Escape        'Close wireless presenter mode

                'Set variable
                WirelessPresenterMode = False

                'All monitors have a wireless presenter form, so if the main form isn't showing, make it show
                If Not frmMain.Visible Then frmMain.Visible = True

                'Make it visible again
                frmMain.Opacity = 1

                'Don't bother putting the same feed back in the primary monitor, if the feed always goes to the primary monitor anyway
                If My.Settings.WirelessPresenterShowInPrimaryMon Or frmMain.Feed0.Monitors.TotalMonitors = 1 Then

                    'The primary monitor was a feed added to the current cue list and showing in the primary monitor.. Put the transparent form into regular monitor mode
                    frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.PrimaryMonitorFeedToItsRegularMonitor()

                    '...And remove it from the current cue list
                    GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.DoingPrimaryMonitor = False
                    ' Remove the feed only when the flag records that it was added, then clear the
                    ' flag so the removal happens once.
                    If frmMain.PrimaryMonitorFeedAdded = True Then
                        frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds.Remove(GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed))
                        frmMain.PrimaryMonitorFeedAdded = False
                    End If

                End If

                Me.Close()

            Case Keys.B                     'Fade to black/logo

                'Show logo
                If My.Settings.WirelessPresenterBLogo Then
                    ' Clicking the main-form buttons reuses their handlers, so the overlay behaves
                    ' like the operator's own controls.
                    frmMain.cmdShowLogo.PerformClick()

                Else        'Fade to black

                    frmMain.cmdFadeToBlack.PerformClick()

                End If

            ' These keys match the text shown in Label3 and Label4.
            Case Keys.Right, Keys.Space, Keys.Down, Keys.PageDown
                Forward()
            Case Keys.Up, Keys.Back, Keys.Left, Keys.PageUp
                Backward()

        End Select

        'Wait for controllers to finish
        frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.WaitForFeedsBusy(Nothing, True)

        'Re-focus ourself
        Me.Focus()

        'Let other keystrokes happen
        DoingKeyClick = False

    End Sub
    Private Sub frmWirelessPresenter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        MyMouseDown(e)

    End Sub
    Friend Sub MyMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        'Prevent double clicking
        If DoingKeyClick Then Exit Sub
        DoingKeyClick = True

        'Translate over mouse buttons
        If e.Button = Windows.Forms.MouseButtons.Left Then Forward()
        ' Any button other than left or right moves nothing, but still refocuses the form and
        ' clears the guard.
        If e.Button = Windows.Forms.MouseButtons.Right Then Backward()

        'Wait for controllers to finish
        frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.WaitForFeedsBusy(Nothing, True)

        'Re-focus ourself
        Me.Focus()

        'Let other keystrokes happen
        DoingKeyClick = False

    End Sub

    Private DoingKeyClick As Boolean = False
    Private Sub Forward()
        'Make it invisible, instantly
        If Me.Opacity = 0.5 Then
            ' 0.5 marks the starting half-see-through state. 0.01 rather than 0 leaves the window
            ' in place to take keys and clicks while looking invisible.
            Me.Opacity = 0.01

            'Re-optimize throughput if going fullscreen
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height
            ' The labels turn white to vanish against the white background. With Option Compare
            ' Text, the type and name tests ignore case.
            For Each CurrentControl In Me.Controls

                'Disclude labels
                If TypeName(CurrentControl) = "Label" And CurrentControl.name <> "lblClickHereFullScreen" Then
                    CurrentControl.ForeColor = Color.White
                End If

            Next

        End If

        'Cue up the Post mode
        WirelessPresenterDirection = "Forward"
        ' The direction is set before the click so the main form's handler can read which way the
        ' presenter moved.
        frmMain.cmdNextPlayOrder.PerformClick()
    End Sub
    Private Sub Backward()

        'Make it invisible, instantly
        If Me.Opacity = 0.5 Then
            Me.Opacity = 0.01

            'Re-optimize throughput if going fullscreen
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height
            ' Same as in Forward: the labels turn white to disappear, and the type and name tests
            ' ignore case.
            For Each CurrentControl In Me.Controls

                'Disclude labels
                If TypeName(CurrentControl) = "Label" And CurrentControl.name <> "lblClickHereFullScreen" Then
                    CurrentControl.ForeColor = Color.White
                End If

            Next

        End If

        'Cue up the Pre mode
        WirelessPresenterDirection = "Back"
        frmMain.cmdPrevPlayOrder.PerformClick()

    End Sub

    ''' <summary>
    ''' Sending focus back to the form keeps KeyDown, and so the presenter keys, arriving at the
    ''' form.
    ''' </summary>
    Private Sub Label1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.GotFocus

        'Make sure focus remains on the transparent window
        Me.Focus()

    End Sub
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown

        MyMouseDown(e)

    End Sub
    Private Sub Label2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.GotFocus

        'Make sure focus remains on the transparent window
        Me.Focus()

    End Sub
    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown

        MyMouseDown(e)

    End Sub
    Private Sub Label3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.GotFocus

        'Make sure focus remains on the transparent window
        Me.Focus()

    End Sub
    Private Sub Label3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseDown

        MyMouseDown(e)

    End Sub
    Private Sub Label4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.GotFocus

        'Make sure focus remains on the transparent window
        Me.Focus()

    End Sub
    Private Sub Label4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown

        MyMouseDown(e)

    End Sub
    Private Sub Label5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.GotFocus

        'Make sure focus remains on the black window
        Me.Focus()

    End Sub
    Private Sub lblClickHereFullScreen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        'Make sure focus remains on the black window
        Me.Focus()

    End Sub
    Private Sub Label5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseDown

        MyMouseDown(e)

    End Sub
    Private Sub lblClickHereFullScreen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        MyMouseDown(e)

    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        MyKeyDown(e.KeyCode)

    End Sub

End Class
