' Maps Ctrl plus numeric keypad keys and the bracket keys to play-order navigation, cue stepping,
' fades and the logo on the main form. Every shortcut first sets AllowPreview to False on both the
' form and the active cue controller, runs its action, then sets both back to True, so both flags
' are False while the action runs. Button-backed shortcuts go through PerformClick only when that
' button is enabled, so a shortcut never triggers a command its button currently refuses.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' e.Control checks only the Ctrl modifier, so Ctrl+Shift or Ctrl+Alt with the same key
        ' also matches these shortcuts.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.NumPad6
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    If cmdNextPlayOrder.Enabled Then cmdNextPlayOrder.PerformClick()
                    ' The key is marked handled even when the button was disabled and nothing ran,
                    ' so the keystroke is consumed either way.
                    e.Handled = True
                    ' The restore reads ActiveCueListIndex again, so it targets whichever cue list
                    ' is active after the action.
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad4
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    If cmdPrevPlayOrder.Enabled Then cmdPrevPlayOrder.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad2
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    ' With exactly one cue, selecting item 0 and running the list view's
                    ' double-click handler fires that cue directly instead of stepping; an empty
                    ' list, with a count of 0, falls through to NextCue.
                    If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                        CueControllers(ActiveCueListIndex).MyListView.MyListView.Items(0).Selected = True
                        CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
                    Else
                        NextCue()
                    End If
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad8
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    ' Same single-cue shortcut as the NumPad2 case, so Ctrl+NumPad8 and
                    ' Ctrl+NumPad2 behave alike on a one-cue list.
                    If CueControllers(ActiveCueListIndex).CueList.Count = 1 Then
                        CueControllers(ActiveCueListIndex).MyListView.MyListView.Items(0).Selected = True
                        CueControllers(ActiveCueListIndex).MyListView.MyDoubleClick()
                    Else
                        PrevCue(False)
                    End If
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad0
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    ' NumPad0, NumPad1 and NumPad3 mirror the fade-to-black, fade-to-background
                    ' and show-logo buttons.
                    If cmdFadeToBlack.Enabled Then cmdFadeToBlack.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad1
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    If cmdFadeToBackground.Enabled Then cmdFadeToBackground.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.NumPad3
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    If cmdShowLogo.Enabled Then cmdShowLogo.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.OemCloseBrackets
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    ' Ctrl+] duplicates Ctrl+NumPad6 for keyboards without a numeric keypad, and
                    ' Ctrl+[ below duplicates Ctrl+NumPad4.
                    If cmdNextPlayOrder.Enabled Then cmdNextPlayOrder.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
                Case Keys.OemOpenBrackets
                    AllowPreview = False
                    CueControllers(ActiveCueListIndex).AllowPreview = False
                    If cmdPrevPlayOrder.Enabled Then cmdPrevPlayOrder.PerformClick()
                    e.Handled = True
                    AllowPreview = True
                    CueControllers(ActiveCueListIndex).AllowPreview = True
            End Select
        End If
    End Sub

End Class
