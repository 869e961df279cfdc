' Editing commands on the song-edit form: trimming whitespace around piece labels in both lyric
' boxes while keeping each caret in place, duplicating the current song under a unique title,
' changing case or punctuation in the form's text boxes, and sliding the two song-controller
' panels. It also snaps the form between a compact width and a full width as the preview is hidden
' or shown. It starts the Open Song and Open Lyrics import and export dialogs, each of which first
' applies pending edits through cmdApply and goes on only if the form is no longer dirty. Option
' Compare Text makes every = on strings here ignore case, including the title and control-name
' checks.
Option Compare Text
Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trims surrounding whitespace from lines that SongTools.IsPieceLabel accepts, first in the
    ''' primary lyrics and then in the alternate lyrics, and moves each caret back by the characters
    ''' removed before it. Both carets are measured before either box is rewritten.
    ''' </summary>
    Private Sub TrimSongPieceLabels()
        'to call this, we need to get the cursor position to fix later

        Dim NewIndex As Integer
        ' Lines typed under Mono end with a bare line feed. Every line end is made vbCrLf, as the
        ' text is joined again below, so each bare line feed before a caret moves it on by one.
        Dim NewPrimaryStart As Integer
        NewPrimaryStart = CrLfLineEnds(txtPrimaryLanguageLyrics.Text.Substring(0, txtPrimaryLanguageLyrics.SelectionStart)).Length
        Dim NewAlternateStart As Integer
        NewAlternateStart = CrLfLineEnds(txtAlternateLanguageLyrics.Text.Substring(0, txtAlternateLanguageLyrics.SelectionStart)).Length
        ' LineStartIndex is the offset just past the current line's vbCrLf, where the next line
        ' starts; the +2 below counts those two characters.
        Dim LineStartIndex As Integer
        LineStartIndex = 0
        Dim SpitTextArray As String()

        SpitTextArray = Split(CrLfLineEnds(txtPrimaryLanguageLyrics.Text), vbCrLf)

        Dim tmpString As String

        For Each tmpString In SpitTextArray
            LineStartIndex += tmpString.Length + 2
            If SongTools.IsPieceLabel(Trim(tmpString)) Then
                If Trim(tmpString).Length <> tmpString.Length Then
                    'there is whitespace that needs to be removed
                    If LineStartIndex <= NewPrimaryStart Then
                        ' Only lines that end before the caret move it. For example, with the
                        ' caret at 20 and a line "  Chorus" of 8 characters, LineStartIndex
                        ' becomes 10, and 10 <= 20. The trimmed length is 6, so the caret moves to
                        ' 18 and LineStartIndex to 8, keeping later lines measured in the trimmed
                        ' text.
                        NewPrimaryStart = NewPrimaryStart - (tmpString.Length - Trim(tmpString).Length)
                        LineStartIndex = LineStartIndex - (tmpString.Length - Trim(tmpString).Length)
                    End If
                    ' NewIndex tracks the array position, since For Each gives only the element.
                    SpitTextArray(NewIndex) = Trim(tmpString)
                End If
            End If
            NewIndex += 1
        Next

        ' Rejoining with vbCrLf makes the CrLf-based caret offsets match the new text.
        txtPrimaryLanguageLyrics.Text = StringArrayToString(SpitTextArray)

        ' The caret is set after Text is replaced, because assigning Text resets the selection.
        txtPrimaryLanguageLyrics.SelectionStart = NewPrimaryStart
        txtPrimaryLanguageLyrics.SelectionLength = 0

        ' The counters are reset, and the same pass runs on the alternate lyrics with the caret
        ' measured for that box at the start.
        NewIndex = 0
        LineStartIndex = 0
        SpitTextArray = Split(CrLfLineEnds(txtAlternateLanguageLyrics.Text), vbCrLf)

        For Each tmpString In SpitTextArray
            LineStartIndex += tmpString.Length + 2
            If SongTools.IsPieceLabel(Trim(tmpString)) Then
                If Trim(tmpString).Length <> tmpString.Length Then
                    'there is whitespace that needs to be removed

                    If LineStartIndex <= NewAlternateStart Then
                        NewAlternateStart = NewAlternateStart - (tmpString.Length - Trim(tmpString).Length)
                        LineStartIndex = LineStartIndex - (tmpString.Length - Trim(tmpString).Length)
                    End If

                    SpitTextArray(NewIndex) = Trim(tmpString)
                End If
            End If
            NewIndex += 1
        Next

        txtAlternateLanguageLyrics.Text = StringArrayToString(SpitTextArray)
        txtAlternateLanguageLyrics.SelectionStart = NewAlternateStart
        txtAlternateLanguageLyrics.SelectionLength = 0
    End Sub
    ''' <summary>
    ''' Joins the items with vbCrLf between them and none after the last, so {"a","b"} gives "a"
    ''' &amp; vbCrLf &amp; "b". One item comes back alone, and an empty array gives an empty string.
    ''' LoopedValue counts the items to spot the last one.
    ''' </summary>
    Private Function StringArrayToString(PassedArray() As String) As String
        'takes a string array and converts it to text
        Dim tmpString As String
        Dim LoopedValue As Integer
        LoopedValue = 0
        StringArrayToString = ""
        For Each tmpString In PassedArray
            StringArrayToString &= tmpString
            If LoopedValue < PassedArray.Count - 1 Then
                StringArrayToString &= vbCrLf
            End If

            LoopedValue += 1
        Next
    End Function

    ''' <summary>
    ''' If the entered song validates, duplicates it as a new, unsaved song whose title is made
    ''' unique against SongList.
    ''' </summary>
    Private Sub mnuCreateACopyOfTheCurrentSongInDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateACopyOfTheCurrentSongInDatabase.Click
        If ValidateEnteredSong() Then
            Dim NewSong As clsSong
            NewSong = SongTools.Clone(CurrentSong)
            ' The title is made unique before MycmdNewSong runs, so it is checked against the list
            ' as it stands at that point.
            NewSong.Title = SongTitleToUnique(NewSong.Title)

            MycmdNewSong()

            ' The copy goes through a WholeSongToString and WholeSongFromString round trip, and
            ' the list entry and CurrentSong each come from their own parse.
            SongList(CurrentWorkingSongIndex) = SongTools.WholeSongFromString(SongTools.WholeSongToString(NewSong))
            CurrentSong = SongTools.WholeSongFromString(SongTools.WholeSongToString(NewSong))
            PopulateTextBoxesFromCurrentSong(True)
            ' Dirty and RecordId are set on the list entry after it is stored, and
            ' CurrentSongIsNew marks the song as new to the form.
            SongList(CurrentWorkingSongIndex).Dirty = True
            SongList(CurrentWorkingSongIndex).RecordId = 0
            CurrentSongIsNew = True
        End If
    End Sub

    ''' <summary>
    ''' Appends " -copy" until no song in SongList has the title, ignoring case. If "Hymn" and "Hymn
    ''' -copy" both exist, the result is "Hymn -copy -copy"; a title that is already unique comes
    ''' back unchanged.
    ''' </summary>
    Private Function SongTitleToUnique(ByVal PassedTitle As String) As String
        Dim CopyAttempt As Integer
        CopyAttempt = 0

        While IsUniqueTitleInSongList(PassedTitle) = False
            PassedTitle = PassedTitle & " -copy"
        End While
        SongTitleToUnique = PassedTitle
    End Function
    ''' <summary>
    ''' Returns False at the first song whose title matches, ignoring case; an empty SongList gives
    ''' True.
    ''' </summary>
    Private Function IsUniqueTitleInSongList(PassedTitle) As Boolean
        IsUniqueTitleInSongList = True
        For Each Song As clsSong In SongList
            If Song.Title = PassedTitle Then
                IsUniqueTitleInSongList = False
                Exit For
            End If
        Next
    End Function
    Private Sub mnuFormatLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatLines.Click
        ' Runs only when the working index lies from 0 to SongList.Count - 1.
        If CurrentWorkingSongIndex < SongList.Count And CurrentWorkingSongIndex > -1 Then
            SongTools.FormatLineLengths(SongList(CurrentWorkingSongIndex), lblMeasure)
            ' The text boxes are refilled so they show the reformatted lines.
            PopulateTextBoxesFromCurrentSong(False)
        End If
    End Sub

    ''' <summary>
    ''' Brings the verses panel to the front and widens it 115 pixels to the right over the other
    ''' panel, which returns to its usual place and width.
    ''' </summary>
    Private Sub FocusVerses()
        pnlSongControllerVerses.BringToFront()
        pnlSongControllerOthers.Left = OtherPanelLeft
        pnlSongControllerOthers.Width = SCPanelWidth
        pnlSongControllerVerses.Width = SCPanelWidth + 115
    End Sub

    ''' <summary>
    ''' Puts both panels back to SCPanelWidth and the other panel back to OtherPanelLeft, without
    ''' changing which one is in front.
    ''' </summary>
    Private Sub FocusNormal()
        pnlSongControllerOthers.Left = OtherPanelLeft
        pnlSongControllerOthers.Width = SCPanelWidth
        pnlSongControllerVerses.Width = SCPanelWidth
    End Sub
    Private Sub FocusOther()
        pnlSongControllerOthers.BringToFront()
        pnlSongControllerVerses.Width = SCPanelWidth
        ' Moving Left back 115 while widening by 115 keeps the right edge fixed (Left - 115 +
        ' Width + 115 = Left + Width), so this panel grows leftward over the verses panel.
        pnlSongControllerOthers.Left = OtherPanelLeft - 115
        pnlSongControllerOthers.Width = SCPanelWidth + 115
    End Sub

    ''' <summary>
    ''' Snaps the form between two widths: the full OriginalWidth with the preview, or 22 pixels
    ''' past gbPlayOrder's right edge without it. The menu text serves as the state flag, and the
    ''' choice is saved in My.Settings.
    ''' </summary>
    Private Sub frmSongEdit_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' Narrowing the form below full width while the preview is showing hides the preview.
        If Me.Width < OriginalWidth And mnuShowHidePreview.Text = "Hide preview" Then
            Me.Width = gbPlayOrder.Left + gbPlayOrder.Width + 22
            My.Settings.ShowSongEditPreview = False
            mnuShowHidePreview.Text = "Show preview"
            ' Leaving here keeps the second check from running on the state just set.
            Exit Sub
        End If

        ' Widening past the compact width while the preview is hidden restores full width and
        ' shows the preview.
        If Me.Width > gbPlayOrder.Left + gbPlayOrder.Width + 22 And mnuShowHidePreview.Text = "Show preview" Then
            Me.Width = OriginalWidth
            My.Settings.ShowSongEditPreview = True
            mnuShowHidePreview.Text = "Hide preview"
        End If
    End Sub

    Private Sub mnuCurrentSongAllCaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCurrentSongAllCaps.Click
        ' Me.Controls holds only the form's direct children, and the name test ignores case, so
        ' any top-level control whose name starts with txt is changed. The two lyric boxes are
        ' then set by name, so they change wherever they sit.
        For Each ctl As Control In Me.Controls
            If ctl.Name.Substring(0, 3) = "txt" Then
                ctl.Text = ctl.Text.ToUpper
            End If
        Next
        txtAlternateLanguageLyrics.Text = txtAlternateLanguageLyrics.Text.ToUpper
        txtPrimaryLanguageLyrics.Text = txtPrimaryLanguageLyrics.Text.ToUpper
    End Sub

    Private Sub mnuCurrentSongAllLowerCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCurrentSongAllLowerCase.Click
        ' Same pass as the all-caps command, using ToLower.
        For Each ctl As Control In Me.Controls
            If ctl.Name.Substring(0, 3) = "txt" Then
                ctl.Text = ctl.Text.ToLower
            End If
        Next
        txtAlternateLanguageLyrics.Text = txtAlternateLanguageLyrics.Text.ToLower
        txtPrimaryLanguageLyrics.Text = txtPrimaryLanguageLyrics.Text.ToLower
    End Sub

    Private Sub mnuCurrentSongNoPunctuation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCurrentSongNoPunctuation.Click
        ' Same pass again, running each text through SongTools.RemovePunctuation.
        For Each ctl As Control In Me.Controls
            If ctl.Name.Substring(0, 3) = "txt" Then
                ctl.Text = SongTools.RemovePunctuation(ctl.Text)
            End If
        Next
        txtAlternateLanguageLyrics.Text = SongTools.RemovePunctuation(txtAlternateLanguageLyrics.Text)
        txtPrimaryLanguageLyrics.Text = SongTools.RemovePunctuation(txtPrimaryLanguageLyrics.Text)
    End Sub

    Private Sub mnuOpenSongImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenSongImport.Click
        ' The wait cursor is restored at the end of every path that returns normally.
        Me.Cursor = Cursors.WaitCursor

        Dim Resp As MsgBoxResult
        ' Resp starts at Ok, so a form with no pending changes skips the question.
        Resp = MsgBoxResult.Ok

        If Me.Dirty Then
            Resp = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If

        If Resp = MsgBoxResult.Ok Then
            ' Apply is clicked even when nothing is pending. Dirty is checked again afterward, so
            ' the import opens only if applying left no pending changes.
            cmdApply.PerformClick()
            If Me.Dirty = False Then
                If frmSongBrowser.Visible = True Then
                    ' An open song browser is closed before the import dialog opens.
                    frmSongBrowser.cmdClose.PerformClick()
                End If
                Dim NewImport As New frmTextImportSelect
                With NewImport
                    .lblDragDrop.Text = "Drag and drop Open Song files here"
                    .Text = "Importing Open Song file(s)"
                    .DoingCCLI = False
                    .Prompt = "Select Open Song file(s) to import."
                    .DefaultExtention = "txt"
                    .FilterString = "All files (*.*)|*.*"
                    ' The dialog starts in the saved Open Song folder if it still exists,
                    ' otherwise on the desktop.
                    If FileIO.FileSystem.DirectoryExists(My.Settings.OpenSongSongFolder) Then
                        .InitialFolder = My.Settings.OpenSongSongFolder
                    Else
                        .InitialFolder = GetDesktopFolder
                    End If
                    .ImportType = "Open Song"

                    ' Timer1 is paused while the modal dialog is open and restarted after it
                    ' closes.
                    Timer1.Enabled = False
                    .ShowDialog(Me)
                    Timer1.Enabled = True
                End With
                NewImport.Dispose()
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Needs a current song. After applying edits, it opens the export dialog with the whole
    ''' SongList, the current title and the format name "Open Song".
    ''' </summary>
    Private Sub mnuOpenSongXMLExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenSongXMLExport.Click
        If CurrentSong IsNot Nothing Then
            Dim Resp As MsgBoxResult
            Resp = MsgBoxResult.Ok

            If Me.Dirty Then
                Resp = MsgBox("You must apply the changes you have made before exporting songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
            End If

            If Resp = MsgBoxResult.Ok Then
                cmdApply.PerformClick()
                If Me.Dirty = False Then
                    Dim NewExport As New frmTextExport
                    NewExport.Initialize(SongList, CurrentSong.Title, "Open Song")
                    NewExport.ShowDialog(Me)
                    NewExport.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Open Song export, with "Open Lyrics" as the format name.
    ''' </summary>
    Private Sub mnuOpenLyricsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenLyricsExport.Click
        If CurrentSong IsNot Nothing Then
            Dim Resp As MsgBoxResult
            Resp = MsgBoxResult.Ok

            If Me.Dirty Then
                Resp = MsgBox("You must apply the changes you have made before exporting songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
            End If

            If Resp = MsgBoxResult.Ok Then
                cmdApply.PerformClick()
                If Me.Dirty = False Then
                    Dim NewExport As New frmTextExport
                    NewExport.Initialize(SongList, CurrentSong.Title, "Open Lyrics")
                    NewExport.ShowDialog(Me)
                    NewExport.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Open Song import, using the Open Lyrics folder setting and "Open Lyrics" as
    ''' ImportType.
    ''' </summary>
    Private Sub mnuOpenLyricsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenLyricsImport.Click
        Me.Cursor = Cursors.WaitCursor

        Dim Resp As MsgBoxResult
        Resp = MsgBoxResult.Ok

        If Me.Dirty Then
            Resp = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If

        If Resp = MsgBoxResult.Ok Then
            cmdApply.PerformClick()
            If Me.Dirty = False Then
                If frmSongBrowser.Visible = True Then
                    frmSongBrowser.cmdClose.PerformClick()
                End If
                Dim NewImport As New frmTextImportSelect
                With NewImport
                    .lblDragDrop.Text = "Drag and drop Open Lyrics files here"
                    .Text = "Importing Open Lyrics XML files"
                    .DoingCCLI = False
                    .Prompt = "Select Open Lyrics files to import."
                    .DefaultExtention = "txt"
                    .FilterString = "All files (*.*)|*.*"
                    If FileIO.FileSystem.DirectoryExists(My.Settings.OpenLyricsSongFolder) Then
                        .InitialFolder = My.Settings.OpenLyricsSongFolder
                    Else
                        .InitialFolder = GetDesktopFolder
                    End If
                    .ImportType = "Open Lyrics"

                    Timer1.Enabled = False
                    .ShowDialog(Me)
                    Timer1.Enabled = True
                End With
                NewImport.Dispose()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
