' Keeps the song editor's text boxes, preview and play order in step, and saves the edited song
' list. A timer that ticks every half second hides the preview during autorun or macro playback
' and restores it afterwards. It also highlights the verse or other parts while the chords tab is
' open, and rebuilds the song and preview whenever the TextChanged handlers have set NeedUpdate.
' Saving first applies the queued deletions in SongsToDelete, then adds or updates each Dirty song
' through SongData and mirrors it into frmMain. Drag and drop between lstPieces and lstPlayOrder
' builds and reorders the play order, with DoingDragFromOtherListView telling the drop which list
' the drag came from. With Option Compare Text, string comparisons such as the menu text and tab
' text checks ignore case.
Option Compare Text
Option Explicit On

Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The interval is reset on every tick, so after the first tick the timer runs every 500 ms
        ' whatever interval it started with.
        Timer1.Interval = 500
        ' The preview is hidden by clicking its own menu item, and the SongEditPreviewTempOff
        ' setting records that this was done automatically. The flag is cleared before the click
        ' that shows the preview again, so the preview comes back only once, and only if it was
        ' hidden here rather than by the user.
        If AutorunInProgress Or MacroPlaybackInProgress Then
            If mnuShowHidePreview.Text = "Hide preview" Then
                mnuShowHidePreview.PerformClick()
                mnuShowHidePreview.Enabled = False
                My.Settings.SongEditPreviewTempOff = True
            End If
        Else
            mnuShowHidePreview.Enabled = True
            If My.Settings.SongEditPreviewTempOff Then
                My.Settings.SongEditPreviewTempOff = False
                mnuShowHidePreview.PerformClick()
            End If
        End If

        ' On the chords tab the preview uses a monospace font. CurrentFocus caches the last
        ' highlight mode, so FocusVerses, FocusOther or FocusNormal runs only when the caret moves
        ' into a different kind of section, not on every tick.
        If TabControl1.SelectedTab.Text = "Chords" Then
            SongController.MonoSpaceFont = True
            Dim CurrentSection As String = SongTools.EditingVerseOrOther(txtChords.Text, txtChords.SelectionStart)
            If CurrentSection = "Verse" Then
                'Focus the verses
                If CurrentFocus <> "Verse" Then
                    FocusVerses()
                    CurrentFocus = "Verse"
                End If
            ElseIf CurrentSection = "Other" Then
                'Focus "other" parts
                If CurrentFocus <> "Other" Then
                    FocusOther()
                    CurrentFocus = "Other"
                End If
            Else
                'Restore any formatting changes
                If CurrentFocus <> "Normal" Then
                    FocusNormal()
                    CurrentFocus = "Normal"
                End If
            End If
        Else
            ' Leaving the chords tab always drops back to normal formatting, whatever section the
            ' caret was in.
            SongController.MonoSpaceFont = False
            'Restore any formatting changes
            If CurrentFocus <> "Normal" Then
                FocusNormal()
                CurrentFocus = "Normal"
            End If
        End If

        'NeedUpdate
        If NeedUpdate Then
            ' The font switch is applied to the preview only while the form is shown, but the
            ' MonoSpaceFont value is kept either way.
            If Me.Visible = True Then
                SongController.MonoSpaceFontOnOff(SongController.MonoSpaceFont)
            End If
            ' During autorun or macro playback only the play-order pieces are refreshed.
            ' NeedUpdate stays True, so the full rebuild runs on the first tick after playback
            ' ends.
            If Not (MacroPlaybackInProgress = True Or AutorunInProgress = True) Then
                ' The selections are captured before RemoveIllegalChars, because that method
                ' rewrites the text and sets every selection length to 0.
                Dim PrimaryStart As Integer = txtPrimaryLanguageLyrics.SelectionStart
                Dim AltStart As Integer = txtAlternateLanguageLyrics.SelectionStart
                Dim ChordsStart As Integer = txtChords.SelectionStart
                Dim PrimarySelectionLength As Integer = txtPrimaryLanguageLyrics.SelectionLength
                Dim AltSelectionLength As Integer = txtAlternateLanguageLyrics.SelectionLength
                Dim ChordsSelectionLength As Integer = txtChords.SelectionLength

                ' Any TextChanged raised by the rewrites below sets NeedUpdate again. It is
                ' cleared a second time after the rebuild so the next tick does not repeat the
                ' whole rebuild.
                NeedUpdate = False
                RemoveIllegalChars() 'This will cause the sub to be run again due to the text changed event
                PopulatePlayOrderPieces()
                ' The order matters: the pieces list and the clsSong are rebuilt from the cleaned
                ' text before the preview is filled with CurrentSong and its label updated.
                PopulateSongFromEnteredText(CurrentSong, False) 'Create a clsSong
                SongController.PopulateWithSong(CurrentSong, False, Nothing, AltLangPreview, True, True)
                SongController.SetScrollbars()
                SetSongControllerLabel()
                NeatenAltLangAndChords(True)
                NeedUpdate = False

                ' Only one selection is restored, tried in the order primary, alternate, chords.
                ' For example, if chars 10 to 14 of the chords box were selected, the start 10 and
                ' length 5 are put back. A bare caret with no selection is not restored.
                If PrimarySelectionLength > 0 Then
                    txtPrimaryLanguageLyrics.SelectionStart() = PrimaryStart
                    txtPrimaryLanguageLyrics.SelectionLength() = PrimarySelectionLength
                ElseIf AltSelectionLength > 0 Then
                    txtAlternateLanguageLyrics.SelectionStart() = AltStart
                    txtAlternateLanguageLyrics.SelectionLength() = AltSelectionLength
                ElseIf ChordsSelectionLength > 0 Then
                    txtChords.SelectionStart() = ChordsStart
                    txtChords.SelectionLength() = ChordsSelectionLength
                End If
                FixPlayOrderForOrphans()
            Else
                If NeedUpdate Then
                    PopulatePlayOrderPieces()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the preview caption from the alternate-language flag, the edition and the open tab.
    ''' For example, the primary language on the chords tab gives "Song preview: primary language +
    ''' chords", while the light edition without alternate preview gives just "Song preview".
    ''' </summary>
    Private Sub SetSongControllerLabel()
        lblPreviewTitle.Text = "Song preview"
        If AltLangPreview Then
            lblPreviewTitle.Text &= ": alternate language"
        ElseIf Not LightEdition Then
            lblPreviewTitle.Text &= ": primary language"
        End If

        If TabControl1.SelectedTab.Text = "Chords" Then
            lblPreviewTitle.Text &= " + chords"
        End If
    End Sub

    ''' <summary>
    ''' Returns True when every non-blank line of the alternate lyrics is a piece label, which
    ''' includes an empty box. The loop has no early exit, but once it finds a non-label line the
    ''' result stays False.
    ''' </summary>
    Private Function OnlyLabelsInAltText() As Boolean
        OnlyLabelsInAltText = True

        For Each s As String In txtAlternateLanguageLyrics.Lines
            If (s <> vbCrLf And s <> "") And _
                Not SongTools.IsPieceLabel(s) Then

                OnlyLabelsInAltText = False
            End If
        Next

    End Function


    ''' <summary>
    ''' Same test as OnlyLabelsInAltText, applied to the chords box: True when the box is empty or
    ''' contains nothing but piece labels.
    ''' </summary>
    Private Function OnlyLabelsInChords() As Boolean
        OnlyLabelsInChords = True

        For Each s As String In txtChords.Lines
            If (s <> vbCrLf And s <> "") And _
                Not SongTools.IsPieceLabel(s) Then

                OnlyLabelsInChords = False
            End If
        Next

    End Function


    ''' <summary>
    ''' Rebuilds the alternate lyrics from the primary lyrics' label lines, each followed by a blank
    ''' line. Each append raises TextChanged, so the box becomes Dirty and NeedUpdate is set.
    ''' </summary>
    Private Sub CopyLabelsToAltText()
        txtAlternateLanguageLyrics.Text = ""
        For Each s As String In txtPrimaryLanguageLyrics.Lines
            With txtAlternateLanguageLyrics
                If SongTools.IsPieceLabel(s) Then .Text &= s & vbCrLf & vbCrLf
            End With
        Next
        ' One trailing CRLF is trimmed. For example, labels "Verse 1" and "Chorus" give "Verse 1"
        ' CRLF CRLF "Chorus" CRLF CRLF, which ends up with a single CRLF after "Chorus".
        If txtAlternateLanguageLyrics.Text.Length > 1 Then
            If txtAlternateLanguageLyrics.Text.Substring(txtAlternateLanguageLyrics.Text.Length - 2, 2) = vbCrLf Then
                txtAlternateLanguageLyrics.Text = txtAlternateLanguageLyrics.Text.Substring(0, txtAlternateLanguageLyrics.Text.Length - 2)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same label skeleton as CopyLabelsToAltText, written into the chords box, with one trailing
    ''' CRLF removed at the end.
    ''' </summary>
    Private Sub CopyLabelsToChords()
        txtChords.Text = ""
        For Each s As String In txtPrimaryLanguageLyrics.Lines
            With txtChords
                If SongTools.IsPieceLabel(s) Then .Text &= s & vbCrLf & vbCrLf
            End With
        Next
        If txtChords.Text.Length > 1 Then
            If txtChords.Text.Substring(txtChords.Text.Length - 2, 2) = vbCrLf Then
                txtChords.Text = txtChords.Text.Substring(0, txtChords.Text.Length - 2)
            End If
        End If

    End Sub

    Private Sub RemoveIllegalChars()
        ' The whole CRLF "*" CRLF sequence is removed, line breaks included, so "A" CRLF "*" CRLF
        ' "B" becomes "AB".
        txtAlternateLanguageLyrics.Text = Replace(txtAlternateLanguageLyrics.Text, vbCrLf & "*" & vbCrLf, "")
        txtPrimaryLanguageLyrics.Text = Replace(txtPrimaryLanguageLyrics.Text, vbCrLf & "*" & vbCrLf, "")
        txtChords.Text = Replace(txtChords.Text, vbCrLf & "*" & vbCrLf, "")

        ' Every lyric, chord and metadata box goes through RemoveAllDelimiters, so none of the
        ' saved fields keep the characters that function strips.
        txtAlternateLanguageLyrics.Text = RemoveAllDelimiters(txtAlternateLanguageLyrics.Text)
        txtPrimaryLanguageLyrics.Text = RemoveAllDelimiters(txtPrimaryLanguageLyrics.Text)
        txtChords.Text = RemoveAllDelimiters(txtChords.Text)

        txtTitle.Text = RemoveAllDelimiters(txtTitle.Text)
        txtKey.Text = RemoveAllDelimiters(txtKey.Text)
        txtAuthor.Text = RemoveAllDelimiters(txtAuthor.Text)
        txtHymnalNumber.Text = RemoveAllDelimiters(txtHymnalNumber.Text)
        txtCategory.Text = RemoveAllDelimiters(txtCategory.Text)
        txtCCLINumber.Text = RemoveAllDelimiters(txtCCLINumber.Text)
        txtCopyright.Text = RemoveAllDelimiters(txtCopyright.Text)
        txtCustom1.Text = RemoveAllDelimiters(txtCustom1.Text)
        txtCustom2.Text = RemoveAllDelimiters(txtCustom2.Text)
        txtPublisher.Text = RemoveAllDelimiters(txtPublisher.Text)

        ' Rewriting Text leaves selections in an undefined state, so all selection lengths are
        ' zeroed. The timer restores the one selection it captured beforehand.
        txtAlternateLanguageLyrics.SelectionLength = 0
        txtPrimaryLanguageLyrics.SelectionLength = 0
        txtChords.SelectionLength = 0
        txtTitle.SelectionLength = 0
        txtKey.SelectionLength = 0
        txtAuthor.SelectionLength = 0
        txtHymnalNumber.SelectionLength = 0
        txtCategory.SelectionLength = 0
        txtCCLINumber.SelectionLength = 0
        txtCopyright.SelectionLength = 0
        txtCustom1.SelectionLength = 0
        txtCustom2.SelectionLength = 0
        txtPublisher.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Dropped text is appended at the end of the box, not at the drop position.
    ''' </summary>
    Private Sub txtAlternateLanguageLyrics_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtAlternateLanguageLyrics.DragDrop
        If e.Data.GetFormats().Contains(DataFormats.Text) Then
            txtAlternateLanguageLyrics.AppendText(e.Data.GetData(DataFormats.Text))
        End If
    End Sub

    ''' <summary>
    ''' Only plain text data is accepted, and as a copy; any other format shows the no-drop cursor.
    ''' </summary>
    Private Sub txtAlternateLanguageLyrics_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtAlternateLanguageLyrics.DragEnter
        If e.Data.GetFormats().Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtAlternateLanguageLyrics_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAlternateLanguageLyrics.KeyUp
        UpdateLineLengthIndicator()
    End Sub

    Private Sub txtAlternateLanguageLyrics_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtAlternateLanguageLyrics.MouseDown
        UpdateLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Marks the form Dirty, cancels pending alternate-language neatening, and leaves the rebuild
    ''' to the next timer tick.
    ''' </summary>
    Private Sub txtAlternateLanguageLyrics_TextChanged(sender As Object, e As System.EventArgs) Handles txtAlternateLanguageLyrics.TextChanged
        NeatenAltLang = False
        Dirty = True
        NeedUpdate = True
    End Sub

    Private Sub txtChords_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtChords.DragDrop
        If e.Data.GetFormats().Contains(DataFormats.Text) Then
            txtChords.AppendText(e.Data.GetData(DataFormats.Text))
        End If
    End Sub

    Private Sub txtChords_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtChords.DragEnter
        If e.Data.GetFormats().Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtChords_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtChords.KeyUp
        UpdateLineLengthIndicator()
    End Sub

    Private Sub txtChords_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtChords.MouseDown
        UpdateLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Same as the alternate lyrics handler, but it cancels chord neatening.
    ''' </summary>
    Private Sub txtChords_TextChanged(sender As Object, e As System.EventArgs) Handles txtChords.TextChanged
        NeatenChords = False
        Dirty = True
        NeedUpdate = True

    End Sub


    ''' <summary>
    ''' Deletions go first, so records queued by DeleteCurrentSong leave both the database and
    ''' frmMain's list. Only record ids above 0 are deleted, and the queue is cleared either way.
    ''' </summary>
    Private Sub SaveChanges()
        Me.Cursor = Cursors.WaitCursor
        ' The current song is no longer treated as new once a save has started, even if adding it
        ' fails below.
        CurrentSongIsNew = False

        For i As Integer = 0 To SongsToDelete.Count - 1
            If SongsToDelete(i) > 0 Then
                SongData.DeleteSongByRecordID(SongsToDelete(i))
                frmMain.DeleteSongFromListByRecordID(SongsToDelete(i))
            End If
        Next
        SongsToDelete.Clear()

        ' Songs that are not Dirty are skipped. A RecordId of 0 means the song has never been
        ' stored, so it is added; any other id is updated.
        For Each s As clsSong In SongList
            If s.Dirty Then
                If s.RecordId = 0 Then
                    'Add the new song to the database
                    If Not SongData.AddSongToDatabase(s) Then
                        ' The wait cursor is dropped before the message box. A failed song keeps
                        ' Dirty = True, so a later save tries it again, and the loop carries on
                        ' with the remaining songs.
                        Me.Cursor = Cursors.Default
                        MsgBox("Error: " & SongData.ErrorNumber.ToString & " " & SongData.ErrorDescription, MsgBoxStyle.Exclamation, "Error saving song")
                    Else
                        s.Dirty = False

                        ' frmMain receives a clone, so its list does not share song objects with
                        ' this editor's SongList.
                        frmMain.SongList.Add(SongTools.Clone(s))
                    End If
                Else
                    'Update the song in the database
                    If Not SongData.UpdateSongInDatabase(s) Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Error: " & SongData.ErrorNumber.ToString & " " & SongData.ErrorDescription, MsgBoxStyle.Exclamation, "Error updating song")
                    Else
                        s.Dirty = False

                        frmMain.UpdateSongByRecordID(SongTools.Clone(s))
                    End If
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any open browser is closed through its own close button before being set up again with this
    ''' form's SongList.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowse.Click

        If frmSongBrowser.Visible Then
            frmSongBrowser.cmdClose.PerformClick()
        End If

        txtTitle.Focus()
        ' Dirty is saved and restored around ValidateEnteredSong, so opening the browser leaves
        ' the flag as it was before validation.
        Dim Previously_Dirty As Boolean = Dirty
        If ValidateEnteredSong() Then
            frmSongBrowser.CurrentBrowseSongList = SongList
            frmSongBrowser.Initialize()
            frmSongBrowser.Show(Me)
        End If
        Dirty = Previously_Dirty
    End Sub

    Private Sub cmdNextSong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNextSong.Click
        Dim Previously_Dirty As Boolean = Dirty
        If ValidateEnteredSong() Then
            ' Stays put at the last song. Loading the next song through Initialize then restores
            ' the earlier Dirty flag and clears NeedUpdate, so the loaded text is not rebuilt
            ' again on the next tick.
            If CurrentWorkingSongIndex < SongList.Count - 1 Then
                CurrentWorkingSongIndex += 1
                Initialize(True)
                Me.Dirty = Previously_Dirty
                NeedUpdate = False
            End If
        End If

    End Sub

    Private Sub cmdPreviousSong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreviousSong.Click
        Dim Previously_Dirty As Boolean = Dirty
        If ValidateEnteredSong() Then
            ' Stays put at index 0. Otherwise it mirrors cmdNextSong_Click.
            If CurrentWorkingSongIndex > 0 Then
                CurrentWorkingSongIndex -= 1
                Initialize(True)
                Me.Dirty = Previously_Dirty
                NeedUpdate = False
            End If
        End If

    End Sub


    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApply.Click

        ' Dirty is cleared once validation passes, even when SaveChanges reported an error for a
        ' song. cmdImportWH_Click relies on this flag to decide whether to go ahead.
        If ValidateEnteredSong() Then
            SaveChanges()
            frmMain.RefreshAfterSongEdit()
            Me.Dirty = False

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ValidateEnteredSong() Then
            SaveChanges()
            frmMain.RefreshAfterSongEdit()
            'Now select the edited item
            Try
                ' Selects the first main-list row whose text matches the current song's title. Any
                ' exception during the search is ignored, so the form still hides.
                For Each lvi In frmMain.lvwSongs.Items
                    If lvi.Text = SongList(CurrentWorkingSongIndex).Title Then
                        lvi.Selected = True
                        lvi.EnsureVisible()
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try
            ' The form is hidden rather than closed, so the same instance and its state stay
            ' available.
            Me.Hide()
        End If

    End Sub

    Private Sub cmdDeleteSong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteSong.Click

        'Prompt to verify deletion
        If SongList.Count > 1 Then
            Dim Reply As Integer = MsgBoxResult.Yes
            If My.Settings.SongDeleteConfirmation Then
                Reply = MsgBox("Are you sure you want to delete the current song?", MsgBoxStyle.YesNo, "Confirm delete")
            End If
            If Reply = MsgBoxResult.Yes Then
                DeleteCurrentSong()
            End If
        Else
            MsgBox("You cannot delete the last song. Instead, just enter a new song.", MsgBoxStyle.Information, "Can't delete only song")
        End If

    End Sub

    ''' <summary>
    ''' A new song is only dropped from the list. A stored song with a RecordId above 0 is also
    ''' queued in SongsToDelete and removed from the database on the next SaveChanges.
    ''' </summary>
    Private Sub DeleteCurrentSong()
        If CurrentSongIsNew Then
            SongList.Remove(SongList(CurrentWorkingSongIndex))
        Else
            If SongList(CurrentWorkingSongIndex).RecordId > 0 Then
                SongsToDelete.Add(SongList(CurrentWorkingSongIndex).RecordId)
            End If
            SongList.Remove(SongList(CurrentWorkingSongIndex))
        End If
        ' The index is clamped into the shortened list. For example, deleting index 2 of three
        ' songs leaves two songs, so the index becomes 1 before Initialize loads that song.
        If CurrentWorkingSongIndex < 0 Then CurrentWorkingSongIndex = 0
        If CurrentWorkingSongIndex > SongList.Count - 1 Then CurrentWorkingSongIndex = SongList.Count - 1
        Initialize(True)
    End Sub

    Private Sub mnuStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStats.Click
        Dim LastBackUpDate As String
        ' A year of 1 is the default DateTime value, which is taken to mean no backup has been
        ' recorded.
        If My.Settings.LastBackedUp.Year = 1 Then
            LastBackUpDate = "Never"
        Else
            LastBackUpDate = My.Settings.LastBackedUp.ToString
        End If

        Dim fiSongFile As System.IO.FileInfo
        fiSongFile = My.Computer.FileSystem.GetFileInfo(GetSongDatabasePathAndFilename())
        ' The song count comes from this editor's SongList, and the size is the database file's
        ' length in bytes.
        Dim Body As String = "Number of songs: " & SongList.Count & vbCrLf & _
                            "Last backed up on: " & LastBackUpDate & vbCrLf & _
                            "File name: " & GetSongDatabaseFilename() & vbCrLf & _
                            "File size: " & fiSongFile.Length & " bytes." & vbCrLf & _
                            "Location: " & GetDataFolder(False)
        MsgBox("Song database file information:" & vbCrLf & vbCrLf & Body, MsgBoxStyle.Information, "Song file stats")
        fiSongFile = Nothing
    End Sub

    Private Sub mnuOptions_Click(sender As System.Object, e As System.EventArgs) Handles mnuOptions.Click
        ' The options form is shown owned by this form only if it is not already visible. Either
        ' way, it is then switched to the "NodeEdit" page.
        If Not frmOptions.Visible Then frmOptions.Show(Me)
        frmOptions.TreeView1.SelectedNode = frmOptions.TreeView1.Nodes("NodeEdit")
        frmOptions.TreeView1.Nodes("NodeEdit").EnsureVisible()
        frmOptions.Focus()
    End Sub

    'Drag and drop from lstPieces to lstPlayOrder.
    Private Sub lstPieces_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPieces.GotFocus
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Setting the flag here tells lstPlayOrder_DragDrop to copy pieces rather than reorder
    ''' existing entries. The selected items collection itself is the drag data.
    ''' </summary>
    Private Sub lstPieces_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstPieces.ItemDrag
        DoingDragFromOtherListView = True
        lstPieces.DoDragDrop(lstPieces.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstPlayOrder_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstPlayOrder.DragDrop

        ' A reorder with nothing selected is ignored. A drag from lstPieces is always handled.
        If lstPlayOrder.SelectedItems.Count = 0 And Not DoingDragFromOtherListView Then Exit Sub

        Dim ItemNumber As Integer
        Dim StartingItem As ListViewItem
        Dim PieceDestination As ListViewItem
        Dim DestinationIndex As Integer
        Dim PointDestination As Point
        Dim PieceSource As ListViewItem()
        Dim PieceSourceEntries As ListView.SelectedListViewItemCollection

        If DoingDragFromOtherListView Then
            PieceSourceEntries = lstPieces.SelectedItems
        Else
            PieceSourceEntries = lstPlayOrder.SelectedItems
        End If

        'Find the item where the user released the mouse
        PointDestination = lstPlayOrder.PointToClient(New Point(e.X, e.Y))
        PieceDestination = lstPlayOrder.GetItemAt(PointDestination.X, PointDestination.Y)
        If PieceDestination Is Nothing And Not DoingDragFromOtherListView Then Exit Sub

        Dirty = True

        If PieceDestination Is Nothing Then
            If DoingDragFromOtherListView Then
                DestinationIndex = lstPlayOrder.Items.Count
            Else
                DestinationIndex = 0
            End If
        Else
            DestinationIndex = PieceDestination.Index
        End If

        ' The moved items are copied first, because inserting and removing items in lstPlayOrder
        ' changes its SelectedItems while the loop runs.
        ReDim PieceSource(PieceSourceEntries.Count)
        For ItemNumber = 0 To PieceSourceEntries.Count - 1
            PieceSource(ItemNumber) = PieceSourceEntries.Item(ItemNumber)
        Next

        For ItemNumber = 0 To PieceSourceEntries.Count - 1

            If DoingDragFromOtherListView Then
                StartingItem = lstPieces.SelectedItems(ItemNumber)
                ' Pieces are inserted as new text entries at consecutive positions, so their order
                ' is kept. For example, two pieces dropped on index 3 land at 3 and 4.
                lstPlayOrder.Items.Insert(DestinationIndex + ItemNumber, StartingItem.Text)
            Else
                StartingItem = PieceSource(ItemNumber)
                Dim NewItemIndex As Integer = DestinationIndex
                'Prevent dropping the item where it started from
                If NewItemIndex = StartingItem.Index Then Exit Sub
                ' The clone is inserted before the original is removed, so a move downward needs
                ' one extra slot. For example, item 1 dropped on 3 is inserted at 4, and removing
                ' item 1 leaves it at 3. Moving up from 4 to 1 inserts at 1, pushing the original
                ' to 5 before it is removed.
                If StartingItem.Index < NewItemIndex Then
                    NewItemIndex += 1
                Else
                    NewItemIndex = DestinationIndex + ItemNumber
                End If

                Dim Idx As Integer = StartingItem.Index
                ' A clone is inserted, because a ListViewItem cannot sit in a ListView twice. The
                ' original is removed afterwards.
                Dim CloneStartingItem = CType(StartingItem.Clone, ListViewItem)
                lstPlayOrder.Items.Insert(NewItemIndex, CloneStartingItem)
                lstPlayOrder.Items.Remove(StartingItem)
            End If

        Next

        Dirty = True
        DoingDragFromOtherListView = False

    End Sub

    Private Sub lstPlayOrder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstPlayOrder.DragEnter

        'Make sure lstPieces.SelectedItems is what is being dropped here
        If e.Data.GetFormats().Contains("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            e.Effect = DragDropEffects.Move
        End If

    End Sub

    Private Sub lstPlayOrder_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPlayOrder.GotFocus
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Clearing the flag marks this drag as a reorder within the play order.
    ''' </summary>
    Private Sub lstPlayOrder_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstPlayOrder.ItemDrag
        DoingDragFromOtherListView = False
        lstPlayOrder.DoDragDrop(lstPlayOrder.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub mnuPlayOrderRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayOrderRemove.Click
        If lstPlayOrder.SelectedItems.Count > 0 Then
            ' Items are removed from the end backwards, because each removal shrinks SelectedItems
            ' and would shift the items still to be removed.
            For ItemNumber = lstPlayOrder.SelectedItems.Count - 1 To 0 Step -1
                lstPlayOrder.SelectedItems.Item(ItemNumber).Remove()
            Next
            Dirty = True
        End If

    End Sub

    Private Sub cmdImportWH_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportWH.Click
        Dim Reply As MsgBoxResult = MsgBoxResult.Ok
        ' A clean form skips the question. cmdApply is always clicked first, and the import runs
        ' only if Dirty is False afterwards, meaning validation passed. The song list and editor
        ' are then reloaded.
        If Dirty Then
            Reply = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If
        If Reply = MsgBoxResult.Ok Then
            cmdApply.PerformClick()
            If Not Dirty Then
                If frmSongBrowser.Visible Then
                    frmSongBrowser.cmdClose.PerformClick()
                End If
                Dim frmImportObject As New frmImport
                frmImportObject.DoingOldFormat = False
                frmImportObject.ShowDialog()
                PopulateSongList()
                Initialize(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A value of -1 means measure the line in the active control. Any control other than the two
    ''' lyric boxes is measured in the chords box. Any other passed value sets the marker's Left
    ''' position directly.
    ''' </summary>
    Private Sub UpdateLineLengthIndicator(Optional PassedValue As Integer = -1)
        If PassedValue = -1 Then
            Dim Pixels As Integer
            If Me.ActiveControl.Name = "txtPrimaryLanguageLyrics" Then
                Pixels = GetLineLengthRatio(txtPrimaryLanguageLyrics, lblMeasure, "Song")
            ElseIf Me.ActiveControl.Name = "txtAlternateLanguageLyrics" Then
                Pixels = GetLineLengthRatio(txtAlternateLanguageLyrics, lblMeasure, "Song")
            Else
                Pixels = GetLineLengthRatio(txtChords, lblMeasure, "Song")
            End If
            ' Results below 1 show 0, and results above 100 hold the panel at 100.
            If Pixels < 1 Then
                pnlLineLengthIndicator.Left = 0
            ElseIf Pixels > 100 Then
                pnlLineLengthIndicator.Left = 100
            Else
                pnlLineLengthIndicator.Left = Pixels
            End If
        Else
            pnlLineLengthIndicator.Left = PassedValue
        End If
    End Sub

    ''' <summary>
    ''' Moves the marker to the far left; the list views call this when they get focus.
    ''' </summary>
    Private Sub ClearLineLengthIndicator()
        UpdateLineLengthIndicator(0)
    End Sub

    ''' <summary>
    ''' The marker uses the light color and Panel1 uses the dark one, both taken from GetLightColor
    ''' and GetDarkColor.
    ''' </summary>
    Private Sub SetLineLengthColor()
        pnlLineLengthIndicator.BackColor = GetLightColor()
        Panel1.BackColor = GetDarkColor()
    End Sub

End Class
