' Wraps a WinForms TextBox that holds one piece of a song, or a Bible verse or announcement, for
' its owning clsSongController, and sends its text to the projector feeds when clicked. A click
' can re-enable a disabled controller, records a macro event while recording, recolors the box and
' calls MyCLickEvent. MyCLickEvent builds the display text, chooses a transition for each feed and
' passes everything to the feed controller's ShowText. It reads and changes the owner's Enabled,
' NewSongSelected and CurrentTransitions, so the order of those steps matters. Option Compare Text
' makes string comparisons here case-insensitive.
Option Compare Text

Imports System.Windows.Forms

Public Class clsSongControllerTextBox
    Friend WithEvents MyTextBox As New TextBox
    Friend MySongController As clsSongController
    Friend MyScrollbar As VScrollBar
    ''' <summary>
    ''' When not empty, this is added after the primary text on a separate "*" line.
    ''' </summary>
    Friend AltLangText As String = ""
    Friend PriLangText As String = ""
    Friend MyTitle As String = ""
    ''' <summary>
    ''' Passed to ShowText only on the song path; the Bible and announcement paths pass "".
    ''' </summary>
    Friend MyChords As String
    Private Sub MyTextBox_GotFocus(sender As Object, e As System.EventArgs) Handles MyTextBox.GotFocus
        ' While the controller is active, focus goes to the zoom box, so this box never keeps
        ' keyboard focus.
        If MySongController.Active Then frmMain.SetFocusToZoomBox()
    End Sub
    Private Sub MyTextBox_MouseClick(sender As Object, e As MouseEventArgs) Handles MyTextBox.MouseClick
        If MySongController.Active Then
            ' The click only re-enables the controller when no macro is playing and autorun is
            ' stopped, so a user click does not interfere with automated playback.
            If Not MySongController.Enabled And Not MySongController.MyCueController.MacroPlaying And Not MySongController.MyCueController.AutorunController.Running Then
                'Allow the user to re-start the controller by clicking on the selected piece if it is currently disabled
                MySongController.Enabled = True
                MySongController.MyCueController.MyPlayOrder.Enabled = True
                MySongController.MyCueController.MyOpNotes.Enabled = True
            End If
            ' Right clicks never project text.
            If MySongController.Enabled AndAlso e.Button <> Windows.Forms.MouseButtons.Right Then
                If MySongController.MyCueController.MacroRecording Then
                    MySongController.MyCueController.MyMacroController.RecordEvent("Song controller textbox click", "", MyTitle)
                End If
                MySongController.SetAllTextboxForeColorsToBlack()
                ' The box stays disabled while the text is sent, then gets the dark color that
                ' marks the piece as shown.
                MyTextBox.Enabled = False
                MyCLickEvent()
                MyTextBox.ForeColor = GetDarkColor()
                MyTextBox.Enabled = True
                ' The warning appears only when there was text to show, no feeds are selected and
                ' preview mode is off.
                If MyTextBox.Text <> "" And MySongController.MyCueController.Feeds.Count = 0 And Not PreviewEverythingMode Then ShowNoFeedsSelectedMessage()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The static Busy flag blocks re-entry, so a call made while another is running does nothing.
    ''' The controller's Enabled state is turned off for the duration and then restored to its
    ''' earlier value.
    ''' </summary>
    Friend Sub MyCLickEvent(Optional ByVal PassedPlayOrderIndex As Integer = -1)  'Make a sub out of the code so it can be shared; the optional play order index is passed on to the song tools
        Static Busy As Boolean
        Dim TranisionList As List(Of clsTransition)
        Dim Trans As clsTransition
        Dim Proj As clsProjector
        Dim TheText As String = PriLangText
        ' For example, "A" and "B" give "A", a line break, "*", a line break, then "B".
        If AltLangText <> "" Then TheText &= vbCrLf & "*" & vbCrLf & AltLangText
        If Not Busy Then
            Busy = True
            Dim WasEnabled As Boolean = MySongController.Enabled
            MySongController.Enabled = False
            ' An empty box shows nothing and leaves NewSongSelected unchanged.
            If MyTextBox.Text <> "" Then
                FeedZeroTransition.LoadDefaultForSongs(0)
                MySongController.CurrentSelectedPieceName = MyTitle
                If MySongController.MyCueController.Visible Then frmMain.SelectedItemTimer(True, MySongController.NewSongSelected)
                MySongController.UnhighlightallTextBoxes()
                MyTextBox.BorderStyle = BorderStyle.FixedSingle
                MyTextBox.Refresh()
                For Each Proj In MySongController.MyCueController.Feeds
                    ' Feed numbers count from 1 and the PDT list counts from 0, so feed 2 gets
                    ' element 1. A feed numbered 0 keeps its current PDT.
                    If Proj.Settings.FeedNumber > 0 Then Proj.PDT = MySongController.MyCueController.CurrentLoadedPDTs(Proj.Settings.FeedNumber - 1)
                Next
                If Not MySongController.MySong Is Nothing Then 'only do this code block if we're doing a song
                    ' Usage is recorded once per newly selected song, and never during macro
                    ' playback or autorun.
                    If MySongController.NewSongSelected And My.Settings.SongUsageTrackingEnabled And Not MySongController.PlayingMacro And Not MySongController.MyCueController.AutorunController.Running Then
                        SongData.RecordSongUsage(MySongController.MySong.RecordId, "Projection", 1, Date.Today)
                    End If
                    MySongController.MyCueController.MyFeedController.UseBibleOverrides = False
                    MySongController.MyCueController.MyFeedController.UseAnnouncementOverrides = False
                    MySongController.MyCueController.MyFeedController.UseLogoOverrides = False
                    ' With TransitionWhenSongChangesOnly set and the same song still selected,
                    ' every transition is replaced by a "none" transition, keeping the count.
                    ' Moving between verses then cuts straight to the new text.
                    If MySongController.NewSongSelected Or Not My.Settings.TransitionWhenSongChangesOnly Then
                        TranisionList = MySongController.CurrentTransitions
                    Else
                        Dim NewTransitions As New List(Of clsTransition)
                        For i As Integer = 0 To MySongController.CurrentTransitions.Count - 1
                            Trans = New clsTransition
                            Trans.SetToNone()
                            NewTransitions.Add(Trans)
                        Next
                        TranisionList = NewTransitions
                    End If
                    For i As Integer = 0 To TranisionList.Count - 1
                        ' Transition i is matched to the feed named "Feed " & (i + 1), so index 0
                        ' goes to "Feed 1". If no such feed exists, that transition is left
                        ' unchanged.
                        If TranisionList(i).UseDefault Then If GetFeedFromFeedName("Feed " & (i + 1).ToString) IsNot Nothing Then TranisionList(i).LoadDefaultForSongs(GetFeedFromFeedName("Feed " & (i + 1).ToString).Settings.FeedNumber)
                    Next
                    If SongTools.ShouldShowTitleAuthCopyright(MySongController.NewSongSelected, MyTitle, MySongController.MySong) Then
                        Dim Key As String = ""
                        ' A key of "G" becomes "(G)". An empty key stays "".
                        If MySongController.MySong.Key <> "" Then Key = "(" & MySongController.MySong.Key & ")"
                        With MySongController.MyCueController.MyFeedController
                            .ShowText(TheText, TranisionList, MySongController.MyCueController.Feeds, MySongController.MySong.Title, _
                                      MySongController.MySong.Author, MySongController.MySong.Copyright & " " & MySongController.MySong.Publisher & " " & My.Settings.SongLicense, Key, MySongController.MySong.HymnalNumber, _
                                      SongTools.NextPieceTitle(MySongController.MySong, MyTitle), SongTools.NextPieceFirstLine(MySongController.MySong, MyTitle, PassedPlayOrderIndex), Nothing, MyChords)
                        End With
                    Else
                        MySongController.MyCueController.MyFeedController.ShowText(TheText, TranisionList, MySongController.MyCueController.Feeds, "", "", "", "", "", _
                                    SongTools.NextPieceTitle(MySongController.MySong, MyTitle), SongTools.NextPieceFirstLine(MySongController.MySong, MyTitle, PassedPlayOrderIndex), Nothing, MyChords)
                    End If
                Else
                    ' On the non-song path, a feed's transition is found by that feed's position
                    ' in the Feeds list.
                    TranisionList = MySongController.CurrentTransitions
                    If MySongController.AnnouncementSelected Then
                        For Each Proj In MySongController.MyCueController.Feeds
                            If TranisionList(MySongController.MyCueController.Feeds.IndexOf(Proj)).UseDefault Then TranisionList(MySongController.MyCueController.Feeds.IndexOf(Proj)).LoadDefaultForAnnouncements(Proj.Settings.FeedNumber)
                        Next
                    End If
                    If MySongController.BibleVerseSelected Then
                        For Each Proj In MySongController.MyCueController.Feeds
                            If TranisionList(MySongController.MyCueController.Feeds.IndexOf(Proj)).UseDefault Then TranisionList(MySongController.MyCueController.Feeds.IndexOf(Proj)).LoadDefaultForBible(Proj.Settings.FeedNumber)
                        Next
                    End If
                    ' If both flags are set, the text is shown twice: first with Bible overrides,
                    ' then with announcement overrides.
                    If MySongController.BibleVerseSelected Then
                        MySongController.MyCueController.MyFeedController.UseBibleOverrides = True
                        MySongController.MyCueController.MyFeedController.ShowText(TheText, TranisionList, MySongController.MyCueController.Feeds, "", "", "", "", "", "", "", Nothing, "")
                    End If
                    If MySongController.AnnouncementSelected Then
                        MySongController.MyCueController.MyFeedController.UseBibleOverrides = False
                        MySongController.MyCueController.MyFeedController.UseAnnouncementOverrides = True
                        MySongController.MyCueController.MyFeedController.ShowText(TheText, TranisionList, MySongController.MyCueController.Feeds, "", "", "", "", "", "", "", Nothing, "")
                    End If
                End If
                ' This is cleared only after text has been shown, so later clicks on the same song
                ' count as the same song.
                MySongController.NewSongSelected = False
            End If
            Busy = False
            MySongController.Enabled = WasEnabled
        End If
    End Sub
    Private Sub MyTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles MyTextBox.MouseDown
        ' This runs on every button press before the click handler, so the menu item is visible
        ' only while the controller is active.
        frmMain.mnuSongControllerClearTextBoxes.Visible = MySongController.Active
    End Sub
End Class
