' Sets up the song editor form and keeps its song metadata fields in sync with the form's edit
' state. The Load handler applies fonts, edition-specific tabs, spell check, password button
' state, toolbar images and saved window geometry. Initialize then builds a working list of cloned
' songs from frmMain, picks or creates the current song, fills the text boxes and drives the
' SongController preview. Every metadata text box shares one pattern: it accepts dropped text,
' disables the piece buttons on focus, strips illegal characters unless an autorun or macro
' playback is running, and sets Dirty. Option Compare Text makes the string equality tests here
' case-insensitive, including the "Chords" tab checks.
Option Compare Text

Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub frmSongEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Log.WriteEntry(Me.Name & " Load event entry")

        ' Each lyrics and chords box gets its own new Arial 9.75 regular Font instance, so all
        ' three editing areas render alike.
        txtPrimaryLanguageLyrics.Font = New Font("Arial", 9.75, FontStyle.Regular)

        txtChords.Font = New Font("Arial", 9.75, FontStyle.Regular)

        txtAlternateLanguageLyrics.Font = New Font("Arial", 9.75, FontStyle.Regular)

        'Remove a tab page on light edition.
        If LightEdition Then
            ' The page is removed by index, so this depends on the designer's tab order: the third
            ' page goes, and the first page is renamed "Lyrics".
            TabControl1.TabPages.RemoveAt(2)
            TabControl1.TabPages(0).Text = "Lyrics"
        End If

        ' SpellCheckSet is tested and set before SetSpellCheck is called, so the setup runs only
        ' while the flag is still False; while it stays True, later loads skip it.
        If SpellCheckSet = False Then
            SpellCheckSet = True
            SetSpellCheck()
        End If
        Log.WriteEntry(Me.Name & " Spell check initialized")

        ' An empty FeedIndexCode setting is treated as protection being off. The button caption
        ' names the action a click would take, and changing the password is only offered when
        ' protection is on.
        If My.Settings.FeedIndexCode = "" Then
            cmdPassword.Text = "Enable song edit password protection..."
            cmdChangePassword.Enabled = False
        Else
            cmdPassword.Text = "Disable song edit password protection..."
            cmdChangePassword.Enabled = True
        End If

        'Get default figure on start up
        OriginalWidth = Me.Width

        'Initialize the line length indicator
        SetLineLengthColor()

        ' Each toolbar button and menu item takes its image from GetImage by key name, always with
        ' an empty second argument; several keys such as "Import", "Export", "Help" and "Print"
        ' are shared by many items.
        cmdBackup.Image = GetImage("Export", "")

        cmdRestoreSongDatabase.Image = GetImage("Import", "")

        cmdPassword.Image = GetImage("Key", "")

        cmdFile.Image = GetImage("Save", "")

        mnuCreateDatabase.Image = GetImage("Save", "")

        mnuExportToTextFileQuick.Image = GetImage("Export", "")

        cmdImportCCLI.Image = GetImage("Import", "")

        cmdImportText.Image = GetImage("Import", "")

        cmdImportWH.Image = GetImage("Import", "")

        cmdBrowse.Image = GetImage("Song", "")

        cmdNextSong.Image = GetImage("Next", "")

        cmdPreviousSong.Image = GetImage("Previous", "")

        cmdNewSong.Image = GetImage("Song", "")

        cmdDeleteSong.Image = GetImage("Delete", "")

        mnuTools.Image = GetImage("Tools", "")

        mnuPlayOrderRemove.Image = GetImage("Delete", "")

        mnuOptions.Image = GetImage("Tools", "")

        cmdHelp.Image = GetImage("Help", "")

        cmdPrint.Image = GetImage("Print", "")

        mnuPrintQuick.Image = GetImage("Print", "")
        mnuPrintCurrentSongAltLang.Image = GetImage("Print", "")
        mnuPrintFormatted.Image = GetImage("PrintF", "")

        mnuPasteFromCCLI.Image = GetImage("Paste", "")

        mnuCopySongQuick.Image = GetImage("Copy", "")
        mnuCopySongFormatted.Image = GetImage("CopyF", "")
        mnuCopySongQuickAltLang.Image = GetImage("Copy", "")

        cmdEdit.Image = GetImage("Copy", "")

        mnuStats.Image = GetImage("Stats", "")

        mnuHelpAbout.Image = GetImage("Info", "")
        mnuHelpTutorials.Image = GetImage("Help", "")
        mnuHelpContents.Image = GetImage("Help", "")
        mnuHelpSongEditing.Image = GetImage("Help", "")
        mnuWebsite.Image = GetImage("Web", "")

        mnuSundayPlusImport.Image = GetImage("Import", "")
        mnuOpenLyricsExport.Image = GetImage("Export", "")
        mnuOpenLyricsImport.Image = GetImage("Import", "")
        mnuOpenSongImport.Image = GetImage("Import", "")
        mnuOpenSongXMLExport.Image = GetImage("Export", "")

        mnuHelpGettingStarted.Image = GetImage("Help", "")
        mnuHelpQuickStart.Image = GetImage("Help", "")

        Me.Icon = GetIcon("Edit")

        ' The caption keeps its designer text and appends the song database file name, with the
        ' path stripped by NoPath.
        Me.Text = Me.Text & " " & NoPath(GetSongDatabaseFilename())

        SetColors()

        ' With the preview hidden, the form is narrowed to the right edge of the play order group
        ' plus a 22 pixel margin. The menu caption names the opposite of the current state.
        If My.Settings.ShowSongEditPreview = False Then
            Me.Width = gbPlayOrder.Left + gbPlayOrder.Width + 22
            Me.mnuShowHidePreview.Text = "Show preview"
        Else
            Me.mnuShowHidePreview.Text = "Hide preview"
        End If

        ' -1 in the saved setting means no stored position, so the form is centred horizontally on
        ' the primary screen's working area. For example, a 1920 wide working area and an 800 wide
        ' form give Left = 560. The "/" division yields a Double that is implicitly converted to
        ' an Integer on assignment.
        If My.Settings.SongEditWindowLeft = -1 Then
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Else
            Me.Left = My.Settings.SongEditWindowLeft
        End If

        ' Vertical centring works the same way, but it is clamped. A 1200 high form in a 1040 high
        ' working area would compute -80, and that is raised to 1 so the title bar stays on
        ' screen.
        If My.Settings.SongEditWindowTop = -1 Then
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
            If Me.Top < 0 Then Me.Top = 1
        Else
            Me.Top = My.Settings.SongEditWindowTop
        End If

        ' Any exception from applying the stored height is swallowed, so a bad saved value cannot
        ' abort the rest of the load.
        If My.Settings.SongEditWindowHeight <> -1 Then
            Try
                Me.Height = My.Settings.SongEditWindowHeight
            Catch
            End Try
        End If

        NeedUpdate = False 'Since SetColors will set NeedUpdate to true and this calls a lot of
        'unnecessary lyric formatting which causes a few seconds of delay.

        SetSongControllerLabel()

        ' These measurements are captured at the very end of Load, after the preview-dependent
        ' width change, so they reflect the layout the form actually opened with.
        SCPanelWidth = pnlSongControllerVerses.Width
        OtherPanelLeft = pnlSongControllerOthers.Left

        Log.WriteEntry(Me.Name & " Load event exit")


    End Sub

    ''' <summary>
    ''' RefreshSongOnly=True keeps the current working SongList and skips the one-time
    ''' SongController setup; MycmdNewSong uses it to add a blank song without reloading from
    ''' frmMain.
    ''' </summary>
    Friend Sub Initialize(Optional RefreshSongOnly As Boolean = False)

        If Not RefreshSongOnly Then
            PopulateSongList()
        End If


        ' An empty list forces the new-song path below, even if a stale index was left over.
        If SongList.Count = 0 Then
            CurrentWorkingSongIndex = -1
        End If

        ' Index -1 means no existing song is selected. A blank song with defaults is then appended
        ' to the working list, and the index is re-read from its position. With five songs in the
        ' list, the new song lands at index 5.
        If CurrentWorkingSongIndex = -1 Then
            CurrentSongIsNew = True
            CurrentSong = NewBlankSong()
            CurrentSong.InitializePRJDefaults()
            SongList.Add(CurrentSong)
            CurrentWorkingSongIndex = SongList.IndexOf(CurrentSong)
        Else
            CurrentSongIsNew = False
            CurrentSong = SongList(CurrentWorkingSongIndex)
        End If

        PopulateTextBoxesFromCurrentSong(False)

        ' Putting the "<Verse 1>" placeholder into an empty lyrics box raises TextChanged, which
        ' sets Dirty. The previous Dirty value is saved and restored so an untouched new or empty
        ' song is not reported as modified.
        Dim DirtyTemp As Boolean = Dirty

        If txtPrimaryLanguageLyrics.Text = "" Then
            txtPrimaryLanguageLyrics.Text = "<Verse 1>"
        End If

        Dirty = DirtyTemp

        If Not RefreshSongOnly Then
            ' SCInitialized keeps SongController.Initialize, which binds the two scrollbars, both
            ' panels and the screen width, to a single call. That call only happens on a full
            ' (non-refresh) initialization.
            If SCInitialized = False Then

                SongController.Initialize(VScrollBar1, VScrollBar2,
                                          pnlSongControllerVerses, pnlSongControllerOthers, Screen.PrimaryScreen.WorkingArea.Width)

                SCInitialized = True
            End If
        End If

        ' The controller is deactivated and made visible before repopulating. Chords and the
        ' monospace font are switched on only when the selected tab's caption equals "Chords".
        SongController.Active = False

        SongController.SetVisibility(True)

        SongController.ShowChords = (TabControl1.SelectedTab.Text = "Chords")

        SongController.MonoSpaceFontOnOff(TabControl1.SelectedTab.Text = "Chords")

        ' The song is rendered first and SetScrollbars runs afterwards, followed by the play order
        ' pieces. Keep this order when adding steps here.
        SongController.PopulateWithSong(CurrentSong, False, Nothing, AltLangPreview, True, True)

        SongController.SetScrollbars()

        PopulatePlayOrderPieces()

        'Set cursors to beginning
        txtAlternateLanguageLyrics.SelectionLength = 0
        ' Clearing the selection lengths leaves no highlighted text in the lyric and title boxes
        ' after they are filled programmatically.
        txtPrimaryLanguageLyrics.SelectionLength = 0
        txtTitle.SelectionLength = 0 'Otherwise text may be highlighted

        NeatenAltLang = True
        NeatenChords = True

    End Sub

    ''' <summary>
    ''' Rebuilds the working list from scratch. It holds the objects returned by SongTools.Clone for
    ''' each frmMain entry, each with Dirty reset to False, rather than frmMain's own list entries.
    ''' </summary>
    Private Sub PopulateSongList()

        SongList.Clear()

        For I = 0 To frmMain.SongList.Count - 1
            Dim Temp = frmMain.SongList(I)

            Dim NewSong = SongTools.Clone(Temp)
            NewSong.Dirty = False

            SongList.Add(NewSong)
        Next

    End Sub

    ''' <summary>
    ''' Confirmation is asked only when Dirty is set; a clean form closes straight away. Hide keeps
    ''' the form instance alive instead of disposing it.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        Dim Result As Integer = vbYes

        If Dirty Then
            Result = MsgBox("Are you sure you want to exit and discard changes?", vbYesNo, "Confirm exit")
        End If

        If Result = vbYes Then
            Me.Hide()
        Else
            ' On "No" the form stays open, and any selection in the visible lyric boxes is
            ' collapsed.
            If txtPrimaryLanguageLyrics.Visible Then
                txtPrimaryLanguageLyrics.SelectionLength = 0
            End If
            If txtAlternateLanguageLyrics.Visible Then
                txtAlternateLanguageLyrics.SelectionLength = 0
            End If
        End If

    End Sub

#End Region

#Region "Text Boxes"

    ''' <summary>
    ''' Every field's DragEnter accepts only text data, as a copy, and every DragDrop appends the
    ''' dropped text to the end of the field rather than inserting it at the drop point.
    ''' </summary>
    Private Sub txtTitle_DragDrop(sender As Object, e As DragEventArgs) Handles txtTitle.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtTitle.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtTitle_DragEnter(sender As Object, e As DragEventArgs) Handles txtTitle.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Entering the title clears any selection so tabbing in does not leave the whole title
    ''' highlighted.
    ''' </summary>
    Private Sub txtTitle_Enter(sender As System.Object, e As System.EventArgs) Handles txtTitle.Enter
        txtTitle.SelectionLength = 0 'Otherwise text may be highlighted
    End Sub

    ''' <summary>
    ''' The split-piece and new-piece commands, and the line length indicator, apply only to the
    ''' primary lyrics box, so each metadata field turns them off and clears the indicator when it
    ''' gains focus.
    ''' </summary>
    Private Sub txtTitle_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtTitle.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Illegal characters are stripped only on interactive edits. During an autorun or macro
    ''' playback the text is left as supplied, but Dirty is still set in both cases, including
    ''' programmatic changes.
    ''' </summary>
    Private Sub txtTitle_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTitle.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtAuthor_DragDrop(sender As Object, e As DragEventArgs) Handles txtAuthor.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtAuthor.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtAuthor_DragEnter(sender As Object, e As DragEventArgs) Handles txtAuthor.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtAuthor_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtAuthor.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Same pattern as the title: strip illegal characters unless automation is running, then mark
    ''' the song modified.
    ''' </summary>
    Private Sub txtAuthor_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAuthor.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtCategory_DragDrop(sender As Object, e As DragEventArgs) Handles txtCategory.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtCategory.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtCategory_DragEnter(sender As Object, e As DragEventArgs) Handles txtCategory.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtCategory_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCategory.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtCategory_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCategory.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtHymnalNumber_DragDrop(sender As Object, e As DragEventArgs) Handles txtHymnalNumber.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtHymnalNumber.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtHymnalNumber_DragEnter(sender As Object, e As DragEventArgs) Handles txtHymnalNumber.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtHymnalNumber_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtHymnalNumber.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtHymnalNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHymnalNumber.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtCCLINumber_DragDrop(sender As Object, e As DragEventArgs) Handles txtCCLINumber.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtCCLINumber.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtCCLINumber_DragEnter(sender As Object, e As DragEventArgs) Handles txtCCLINumber.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtCCLINumber_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCCLINumber.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' Like the other metadata fields, CCLI number edits go through RemoveIllegalChars on
    ''' interactive changes and always set Dirty.
    ''' </summary>
    Private Sub txtCCLINumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCCLINumber.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtCopyright_DragDrop(sender As Object, e As DragEventArgs) Handles txtCopyright.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtCopyright.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtCopyright_DragEnter(sender As Object, e As DragEventArgs) Handles txtCopyright.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtCopyright_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCopyright.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtCopyright_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCopyright.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtPublisher_DragDrop(sender As Object, e As DragEventArgs) Handles txtPublisher.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtPublisher.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtPublisher_DragEnter(sender As Object, e As DragEventArgs) Handles txtPublisher.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtPublisher_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPublisher.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtPublisher_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPublisher.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtKey_DragDrop(sender As Object, e As DragEventArgs) Handles txtKey.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtKey.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtKey_DragEnter(sender As Object, e As DragEventArgs) Handles txtKey.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtKey_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtKey.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtKey_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtKey.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True
    End Sub

    Private Sub txtCustom1_DragDrop(sender As Object, e As DragEventArgs) Handles txtCustom1.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtCustom1.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtCustom1_DragEnter(sender As Object, e As DragEventArgs) Handles txtCustom1.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtCustom1_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCustom1.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    ''' <summary>
    ''' The custom fields follow the same cleanup-and-dirty rule as the fixed metadata fields.
    ''' </summary>
    Private Sub txtCustom1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCustom1.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True

    End Sub

    Private Sub txtCustom2_DragDrop(sender As Object, e As DragEventArgs) Handles txtCustom2.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtCustom2.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtCustom2_DragEnter(sender As Object, e As DragEventArgs) Handles txtCustom2.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtCustom2_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCustom2.GotFocus
        cmdSplitPiece.Enabled = False
        cmdNewPiece.Enabled = False
        ClearLineLengthIndicator()
    End Sub

    Private Sub txtCustom2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCustom2.TextChanged

        If AutorunInProgress = False And MacroPlaybackInProgress = False Then
            RemoveIllegalChars()
        End If

        Dirty = True

    End Sub

    Private Sub txtPrimaryLanguageLyrics_DragDrop(sender As Object, e As DragEventArgs) Handles txtPrimaryLanguageLyrics.DragDrop
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            txtPrimaryLanguageLyrics.AppendText(CStr(e.Data.GetData(DataFormats.Text)))
        End If
    End Sub

    Private Sub txtPrimaryLanguageLyrics_DragEnter(sender As Object, e As DragEventArgs) Handles txtPrimaryLanguageLyrics.DragEnter
        If e.Data.GetFormats.Contains(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Focus on the primary lyrics re-enables the piece commands that the metadata fields disable.
    ''' The line length indicator is refreshed by the key and mouse handlers below rather than here.
    ''' </summary>
    Private Sub txtPrimaryLanguageLyrics_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPrimaryLanguageLyrics.GotFocus
        cmdSplitPiece.Enabled = True
        cmdNewPiece.Enabled = True
    End Sub


    ''' <summary>
    ''' Both KeyUp and MouseDown pass -1, so the indicator is refreshed after every cursor move by
    ''' keyboard or click.
    ''' </summary>
    Private Sub txtPrimaryLanguageLyrics_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPrimaryLanguageLyrics.KeyUp
        UpdateLineLengthIndicator(-1)
    End Sub

    Private Sub txtPrimaryLanguageLyrics_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtPrimaryLanguageLyrics.MouseDown
        UpdateLineLengthIndicator(-1)
    End Sub


    ''' <summary>
    ''' Unlike the metadata fields, lyric edits skip RemoveIllegalChars.
    ''' </summary>
    Private Sub txtPrimaryLanguageLyrics_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPrimaryLanguageLyrics.TextChanged

        Dirty = True

        NeedUpdate = True 'Needed to prevent infinite loop if left for NeatenLines included more.

    End Sub
#End Region

    Private Sub cmdNewSong_Click(sender As System.Object, e As System.EventArgs) Handles cmdNewSong.Click
        MycmdNewSong()
    End Sub

    ''' <summary>
    ''' Shared by the button and any other caller. If the entered song fails validation (its result
    ''' converted with CBool), nothing changes.
    ''' </summary>
    Private Sub MycmdNewSong()

        If Not CBool(ValidateEnteredSong()) Then
            Exit Sub
        End If

        ' Setting the index to -1 before Initialize(True) makes Initialize append a fresh blank
        ' song to the existing working list. Dirty is forced True afterwards because Initialize
        ' restores the earlier Dirty value.
        ClearTextBoxes()
        CurrentWorkingSongIndex = -1
        Initialize(True)
        Dirty = True

        ' Focus failures, for example while the form is not visible, are ignored so creating the
        ' song still completes.
        Try
            txtTitle.Focus()
        Catch
        End Try

    End Sub

    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll

        UpdateSongControllerScrollPositions()

    End Sub

    ''' <summary>
    ''' Each inner panel's Top is the negative of its scrollbar value. A value of 120 puts the panel
    ''' at -120, shifting the content up 120 pixels inside its container. Both panels are resynced
    ''' whichever scrollbar moved.
    ''' </summary>
    Private Sub UpdateSongControllerScrollPositions()

        With SongController
            .VerseInnerPanel.Top = 0 - VScrollBar1.Value
            .OtherInnerPanel.Top = 0 - VScrollBar2.Value
        End With

    End Sub

    Private Sub VScrollBar2_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar2.Scroll

        UpdateSongControllerScrollPositions()

    End Sub

End Class
