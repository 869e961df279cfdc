' Extends the song editor with importing songs from text files or the clipboard, a set of line
' classifiers that recognise song header lines by their leading keyword, quick and formatted copy
' or print of the current song, toggling of song edit password protection, switching the song
' database file, play order list editing, and showing or hiding the preview area. Most handlers
' share the form's Dirty flag, CurrentSong, SongList and CurrentWorkingSongIndex. Import, paste
' and export first click cmdApply and go on only if Dirty is then false, so pending edits are
' saved before the song list changes. Option Compare Text makes every = and InStr string
' comparison in this file case-insensitive.
Option Compare Text

Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a text-file import with the dialog set for the CCLI mode; the dialog does the file
    ''' selection and parsing, and this method only prepares and shows it.
    ''' </summary>
    Private Sub cmdImportCCLI_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportCCLI.Click
        Dim reply As MsgBoxResult = MsgBoxResult.Ok
        If Dirty Then
            reply = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If
        ' Reply stays Ok when nothing is dirty, so cmdApply is clicked in every case, and the
        ' import is abandoned if applying leaves the form still dirty.
        If reply = MsgBoxResult.Ok Then
            cmdApply.PerformClick()
            If Not Dirty Then
                If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
                'close the song browser if it's visible so that it will repopulate when it is recreated next.
                Dim frmTextImportSelect As New frmTextImportSelect
                With frmTextImportSelect
                    .Text = "Importing CCLI Song Select text file(s)"
                    .DoingCCLI = True
                    .Prompt = "Select CCLI text file to import."
                    ' A remembered folder that no longer exists is replaced by the desktop, and
                    ' the setting itself is overwritten, so the next import starts there too.
                    If FolderExists(My.Settings.CCLIImportFolder) = False Then My.Settings.CCLIImportFolder = GetDesktopFolder()
                    .InitialFolder = My.Settings.CCLIImportFolder
                    ' Timer1 is stopped while the modal dialog is open and restarted after it
                    ' closes, so it does not tick during the import.
                    Timer1.Enabled = False
                    .ShowDialog(Me) 'so that the timer

                    Timer1.Enabled = True
                End With
                frmTextImportSelect.Dispose()
                'any actual added song will be handled by the ImportedNewSong event for this form below.
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prepares a parsed song for the editor by filling in defaults, then puts it in the song list
    ''' slot at CurrentWorkingSongIndex and shows it in the text boxes.
    ''' </summary>
    Friend Sub AddNewSong(ByVal NewSong As clsSong)
        Dim Transitions As New List(Of clsTransition)
        Dim tmp As clsTransition
        NewSong.Dirty = True
        ' Whatever record id the incoming song carried is reset to 0.
        NewSong.RecordId = 0
        ' A play order that is Nothing or empty is rebuilt from the lyrics; a non-empty play order
        ' from the source is kept as it is.
        If IsNothing(NewSong.PlayOrder) Then
            NewSong.PlayOrder = SongTools.CreateDefaultPlayOrder(NewSong.Lyrics)
        Else
            If NewSong.PlayOrder.Count = 0 Then
                NewSong.PlayOrder = SongTools.CreateDefaultPlayOrder(NewSong.Lyrics)
            End If
        End If

        ' Reading PrintFormat.Count throws when PrintFormat has not been set, and the Catch then
        ' applies the defaults, so both an unset and an empty print format end with the default.
        Try
            If NewSong.PrintFormat.Count = 0 Then SongTools.SetPrintFormatToDefault(NewSong) 'can throw error if not yet set.
        Catch
            SongTools.SetPrintFormatToDefault(NewSong)
        End Try
        NewSong.ProjectorDisplayTemplateFilenames = SongTools.CreateDefaultTemplateList
        NewSong.DisplayFormat = SongTools.CreateDefaultDisplayFormat(NewSong)
        ' Five transitions are built, each with LoadDefaultForSongs(1), so every one starts from
        ' the same defaults as the first.
        For x As Integer = 1 To 5
            tmp = New clsTransition
            tmp.LoadDefaultForSongs(1) 'keep songs 2-5 in sync with first
            Transitions.Add(tmp)
        Next x
        NewSong.Transitions = Transitions
        ' The order matters: cmdNewSong and ClearTextBoxes reset the editor, DoEvents lets pending
        ' UI messages run, and only then is the slot at CurrentWorkingSongIndex overwritten, so it
        ' uses whatever index is current after that click.
        Me.cmdNewSong.PerformClick() 'will clear the song text boxes
        ClearTextBoxes()
        System.Windows.Forms.Application.DoEvents()
        SongList.Item(CurrentWorkingSongIndex) = SongTools.Clone(NewSong)
        ' CurrentSong points at the list entry just stored, not at the NewSong argument.
        CurrentSong = SongList.Item(CurrentWorkingSongIndex)
        PopulateTextBoxesFromCurrentSong(True)
    End Sub
    ''' <summary>
    ''' The InStr test also guarantees the line is at least as long as the keyword, so the Substring
    ''' call that checks the start cannot run past the end. A line such as "Words by: X" contains
    ''' "BY:" but does not start with it, so it returns False.
    ''' </summary>
    Friend Function IsAuthorLine(ByVal PassedLine As String) As Boolean
        IsAuthorLine = False
        If InStr(UCase(PassedLine), "BY:") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 3)) = "BY:" Then IsAuthorLine = True
        End If
        If InStr(UCase(PassedLine), "AUTHOR") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 6)) = "AUTHOR" Then IsAuthorLine = True
        End If
    End Function
    ''' <summary>
    ''' "SONG TITLE" contains "TITLE", so for a line like "Song Title: X" the first check finds a
    ''' match but rejects it, and the second check accepts it.
    ''' </summary>
    Friend Function IsTitleLine(ByVal PassedLine As String) As Boolean
        IsTitleLine = False
        If InStr(UCase(PassedLine), "TITLE") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 5)) = "TITLE" Then IsTitleLine = True
        End If
        If InStr(UCase(PassedLine), "SONG TITLE") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 10)) = "SONG TITLE" Then IsTitleLine = True
        End If
    End Function
    ''' <summary>
    ''' True only when the line starts with "CCLI" and also contains "SONG" anywhere, e.g. "CCLI
    ''' Song # 12345".
    ''' </summary>
    Friend Function IsCCLISongNumberLine(ByVal PassedLine) As Boolean
        IsCCLISongNumberLine = False
        If InStr(UCase(PassedLine), "CCLI") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 4)) = "CCLI" And InStr(UCase(PassedLine), "SONG") > 0 Then IsCCLISongNumberLine = True
        End If
    End Function

    ''' <summary>
    ''' The length guard covers the one-character Substring below, because a line can start with
    ''' that character only if it has at least one character.
    ''' </summary>
    Friend Function IsCopyrightLine(ByVal PassedLine As String) As Boolean
        IsCopyrightLine = False
        If PassedLine.Length > 0 Then
            If InStr(PassedLine, Chr(169)) > 0 Then IsCopyrightLine = True
            If InStr(UCase(PassedLine), "COPYRIGHT") > 0 Then 'at least one to look at 
                If UCase(PassedLine.Substring(0, 9)) = "COPYRIGHT" Then IsCopyrightLine = True
            End If

            If InStr(PassedLine, "�") > 0 Then 'at least one to look at 
                If PassedLine.Substring(0, 1) = "�" Then IsCopyrightLine = True
            End If
        End If
    End Function
    ''' <summary>
    ''' The length limit keeps only short lines: "Key: G" has 6 characters and passes, while "Key: G
    ''' major, capo 2" has 20 and is rejected even though it starts with "KEY:".
    ''' </summary>
    Friend Function IsKeyLine(ByVal PassedLine As String) As Boolean
        IsKeyLine = False
        If InStr(UCase(PassedLine), "KEY:") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 4)) = "KEY:" And Len(PassedLine) < 12 Then IsKeyLine = True
        End If
    End Function
    ''' <summary>
    ''' Lines must start with "HYMNAL" and have fewer than 27 characters, which leaves room for a
    ''' short number or label after the keyword.
    ''' </summary>
    Friend Function IsHymnalNumberLine(ByVal PassedLine As String) As Boolean
        IsHymnalNumberLine = False
        If InStr(UCase(PassedLine), "HYMNAL") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 6)) = "HYMNAL" And Len(PassedLine) < 27 Then IsHymnalNumberLine = True
        End If
    End Function
    ''' <summary>
    ''' With a 10-character keyword and a limit of under 13, at most two characters may follow:
    ''' "Play Order:" (11) passes, while "Play Order: V1 C" (16) does not.
    ''' </summary>
    Friend Function IsPlayOrderLine(ByVal PassedLine As String) As Boolean
        IsPlayOrderLine = False
        If InStr(UCase(PassedLine), "PLAY ORDER") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 10)) = "PLAY ORDER" And Len(PassedLine) < 13 Then IsPlayOrderLine = True
        End If
    End Function
    ''' <summary>
    ''' "Print Format:" (13 characters) passes; any line with two or more characters after the
    ''' keyword fails the under-14 limit.
    ''' </summary>
    Friend Function IsPrintFormatLine(ByVal PassedLine As String) As Boolean
        IsPrintFormatLine = False
        If InStr(UCase(PassedLine), "PRINT FORMAT") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 12)) = "PRINT FORMAT" And Len(PassedLine) < 14 Then IsPrintFormatLine = True
        End If
    End Function
    Friend Function IsCustom1Line(ByVal PassedLine As String) As Boolean
        IsCustom1Line = False
        If InStr(UCase(PassedLine), "CUSTOM 1:") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 9)) = "CUSTOM 1:" Then IsCustom1Line = True
        End If
    End Function
    Friend Function IsCustom2Line(ByVal PassedLine As String) As Boolean
        IsCustom2Line = False
        If InStr(UCase(PassedLine), "CUSTOM 2:") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 9)) = "CUSTOM 2:" Then IsCustom2Line = True
        End If
    End Function
    ''' <summary>
    ''' The Len check is needed on the second test because finding "CATEGORY" only proves 8
    ''' characters; a line such as "CATEGORY" alone would make Substring(0, 13) throw without it.
    ''' </summary>
    Friend Function IsCategoryLine(ByVal PassedLine As String) As Boolean
        IsCategoryLine = False
        If InStr(UCase(PassedLine), "CATEGORY") > 0 Then 'at least one to look at 
            If UCase(PassedLine.Substring(0, 8)) = "CATEGORY" Then IsCategoryLine = True
            If Len(PassedLine) >= 13 AndAlso UCase(PassedLine.Substring(0, 13)) = "SONG CATEGORY" Then IsCategoryLine = True
        End If
    End Function

    ''' <summary>
    ''' Same flow as the CCLI import, but in plain text mode and starting in the song export folder;
    ''' the songs that get imported are handled through the dialog's ImportedNewSong event.
    ''' </summary>
    Private Sub cmdImportText_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportText.Click
        Dim reply As MsgBoxResult = MsgBoxResult.Ok
        If Dirty Then
            reply = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If
        If reply = MsgBoxResult.Ok Then
            cmdApply.PerformClick()
            If Not Dirty Then
                If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
                'close the song browser if it's visible so that it will repopulate when it is recreated next.
                Dim frmTextImportSelect As New frmTextImportSelect
                With frmTextImportSelect
                    .Text = "Importing songs from text files"
                    .DoingCCLI = False
                    .Prompt = "Select text file(s) to import."
                    If FolderExists(My.Settings.SongExportFolder) = False Then My.Settings.SongExportFolder = GetDesktopFolder()
                    .InitialFolder = My.Settings.SongExportFolder
                    Timer1.Enabled = False

                    .ShowDialog(Me) 'so that the timer
                    Timer1.Enabled = True
                End With
                frmTextImportSelect.Dispose()
                'any actual added songs will be handled by the frmTextImportSelect I make at startup as frmTextImportSelect.ImportedNewSong.
            End If
        End If


    End Sub
    ''' <summary>
    ''' QuickViewText is called with the second argument True and the next four False in "Single"
    ''' mode, and the result goes straight to the simple print path of a preview form that is never
    ''' shown here.
    ''' </summary>
    Private Sub mnuPrintQuick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintQuick.Click
        Dim frm As New frmPrintPreview
        frm.PrintTextSimple(SongTools.QuickViewText(CurrentSong, True, False, False, False, False, "Single"), CurrentSong.Title, CurrentSong.RecordId)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Makes one new song from clipboard text by handing it to a frmTextImportSelect that is never
    ''' shown.
    ''' </summary>
    Private Sub mnuPasteFromCCLI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPasteFromCCLI.Click
        Dim reply As MsgBoxResult = MsgBoxResult.Ok
        If Dirty Then
            reply = MsgBox("You must apply the changes you have made before pasting songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If
        If reply = MsgBoxResult.Ok Then
            cmdApply.PerformClick()
            If Not Dirty Then
                'ok, good to go.
                Dim clipText As String
                Try
                    clipText = Clipboard.GetText()
                    ' Text with fewer than five CRLF-separated lines counts as nothing to paste;
                    ' Err.Raise sends that case into the same Catch as a clipboard read failure,
                    ' which shows a hint and exits.
                    If NumberOfLines(clipText, vbCrLf) < 5 Then Err.Raise(1)
                Catch ex As Exception
                    MsgBox("You have to select 'Copy to clipboard' in CCLI's Song Select Lyric Service first.", MsgBoxStyle.Information, "Nothing to paste")
                    Err.Clear()
                    Exit Sub
                End Try
                Dim frm As New frmTextImportSelect
                frm.NewSongFromString(clipText, "")
                frm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports through frmTextExport, which gets the whole song list plus the current title
    ''' (presumably as the initial selection) in "Text" mode, once pending edits have been applied.
    ''' </summary>
    Private Sub mnuExportToTextFileQuick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToTextFileQuick.Click
        If CurrentSong IsNot Nothing Then

            Dim reply As MsgBoxResult = MsgBoxResult.Ok
            If Dirty Then
                reply = MsgBox("You must apply the changes you have made before exporting songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
            End If
            If reply = MsgBoxResult.Ok Then
                cmdApply.PerformClick()
                If Not Dirty Then
                    Dim frmTextExport As New frmTextExport
                    frmTextExport.Initialize(SongList, CurrentSong.Title, "Text")
                    frmTextExport.ShowDialog(Me)
                    frmTextExport.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same QuickViewText flags as mnuPrintQuick. Usage is recorded as one "Copy" for
    ''' today only after SetText succeeds, and a failure in either step shows the same message.
    ''' </summary>
    Private Sub mnuCopySongQuick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopySongQuick.Click
        If CurrentSong IsNot Nothing Then
            Try
                Clipboard.SetText(SongTools.QuickViewText(CurrentSong, True, False, False, False, False, "Single"))
                If My.Settings.SongUsageTrackingEnabled Then SongData.RecordSongUsage(CurrentSong.RecordId, "Copy", 1, Date.Today)
            Catch
                MsgBox("An error occured pasting the current song's text to the Windows clipboard. Check your song and try again.", MsgBoxStyle.Exclamation, "Paste error")
            End Try
        End If
    End Sub
    Private Sub mnuPrintCurrentSongAltLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintCurrentSongAltLang.Click
        Dim frm As New frmPrintPreview
        frm.PrintTextSimple(SongTools.QuickViewText(CurrentSong, True, True, False, False, False, "Single"), CurrentSong.Title, CurrentSong.RecordId)
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Differs from mnuCopySongQuick only in the third QuickViewText argument, which is True here,
    ''' matching the alternate-language print handler.
    ''' </summary>
    Private Sub mnuCopySongQuickAltLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopySongQuickAltLang.Click
        If CurrentSong IsNot Nothing Then
            Try
                Clipboard.SetText(SongTools.QuickViewText(CurrentSong, True, True, False, False, False, "Single"))
                If My.Settings.SongUsageTrackingEnabled Then SongData.RecordSongUsage(CurrentSong.RecordId, "Copy", 1, Date.Today)
            Catch
                MsgBox("An error occured pasting the current song's text to the Windows clipboard. Check your song and try again.", MsgBoxStyle.Exclamation, "Paste error")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After the modal copy dialog closes, text box selections are cleared before the dialog is
    ''' disposed.
    ''' </summary>
    Private Sub mnuCopySongFormatted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopySongFormatted.Click
        Dim frmFormattedCopyPrint As New frmFormattedCopyPrint
        With frmFormattedCopyPrint
            .Initialize("Copy", CurrentSong)
            .ShowDialog(Me)
            UnhighlightAllTextBoxes()
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' All twelve assignments share one Try, so an exception stops at that box and the boxes after
    ''' it keep their selection; the Catch ignores it on purpose.
    ''' </summary>
    Private Sub UnhighlightAllTextBoxes()
        Try
            txtAlternateLanguageLyrics.SelectionLength = 0
            txtPrimaryLanguageLyrics.SelectionLength = 0
            txtAuthor.SelectionLength = 0
            txtCategory.SelectionLength = 0
            txtCCLINumber.SelectionLength = 0
            txtCopyright.SelectionLength = 0
            txtCustom1.SelectionLength = 0
            txtCustom2.SelectionLength = 0
            txtHymnalNumber.SelectionLength = 0
            txtKey.SelectionLength = 0
            txtPublisher.SelectionLength = 0
            txtTitle.SelectionLength = 0
        Catch
            'Don't even care about it. Can be if click into song's menu first thing.
        End Try
    End Sub
    Private Sub mnuPrintFormatted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintFormatted.Click
        Dim frmFormattedCopyPrint As New frmFormattedCopyPrint
        With frmFormattedCopyPrint
            .Initialize("Print", CurrentSong)
            .ShowDialog(Me)
            UnhighlightAllTextBoxes()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' An empty FeedIndexCode setting means protection is off, so the button toggles on that
    ''' setting: when empty it asks for a new password, otherwise it confirms and clears it.
    ''' </summary>
    Private Sub cmdPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPassword.Click
        If My.Settings.FeedIndexCode = "" Then
            'This is the add password feature
            Dim frmPassword As New frmPassword
            With frmPassword
                .DoingPasswordChange = True
                .ShowDialog(Me)
                ' The setting, button text and change button are updated only when the dialog
                ' reports "Entered", so cancelling leaves protection off.
                If .PasswordStatus = "Entered" Then
                    My.Settings.FeedIndexCode = .EncodedPassword
                    cmdPassword.Text = "Disable song edit password protection..."
                    cmdChangePassword.Enabled = True
                End If
                .Dispose()
            End With
        Else
            'remove the password
            If MsgBox("Are you sure you want to turn off song edit password protection?", MsgBoxStyle.YesNo, "Confirm disable song edit password protection") = MsgBoxResult.Yes Then
                ' Clearing the setting is what turns protection off, and the change button is
                ' disabled because there is then no password to change.
                My.Settings.FeedIndexCode = ""
                cmdPassword.Text = "Enable password protection..."
                cmdChangePassword.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the password dialog in change mode; nothing is read back here, so any new value must
    ''' be stored by the dialog itself.
    ''' </summary>
    Private Sub cmdChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePassword.Click
        'change the password
        Dim frmPassword As New frmPassword
        With frmPassword
            .DoingPasswordChange = True
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Closes any visible song browser first, then leaves creating the file to frmNewSongFile.
    ''' </summary>
    Private Sub mnuCreateDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateDatabase.Click
        'create a new database file
        If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
        'close the song browser if it's visible so that it will repopulate when it is recreated next.
        Dim frmNewSongFile As New frmNewSongFile
        With frmNewSongFile
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub mnuSelectDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectDatabase.Click
        'switch to an alternate database file
        If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
        Dim TempFromDB As String 'to hold the passed over value from each If statement result. If there is no error, then this one is assigned to FromDB and returned to the caller.
        ' The chosen path is accepted only if its folder matches the data folder after
        ' PlatformPath normalises both sides, and only the bare filename is stored in the setting.
        TempFromDB = InputFileSingle("Select the song database file file you would like to switch to", GetDataFolder(False), ".mdb", True, "PridaTia song database files|*.mdb", "Open", "")
        If TempFromDB <> "" Then
            'selected something, does it pass the smell test? Can't be outside of the usual data folder, MUST be in the data folder.
            If PlatformPath(PathOnly(TempFromDB)) <> PlatformPath(GetDataFolder(False)) Then
                MsgBox("PridaTia song database files must be in the PridaTia data folder. Move the file to the PridaTia data folder at: " & GetDataFolder(False) & " and try again.")
            Else
                ' The setting is written before the reload calls below. The browser is closed
                ' again, the song list is rebuilt, the editor is reset to index 0 and
                ' reinitialised, and Dirty is cleared last so the reload does not leave the form
                ' marked as changed.
                My.Settings.SongDatabaseFilename = NoPath(TempFromDB)
                MsgBox("Song database file successfully changed to: " & NoPath(TempFromDB) & ".")

                'then unload the frmSongBrowser if it was loaded and visible before being instantiated again if needed.
                If frmSongBrowser.Visible Then frmSongBrowser.cmdClose.PerformClick()
                frmMain.PopulateSongListAndSongListViewFromDatabase()
                CurrentWorkingSongIndex = 0
                Initialize(False)
                Dirty = False
                frmMain.RefreshAfterSongEdit()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Double-clicking either list reuses the matching menu command, so mouse and menu go through
    ''' the same code.
    ''' </summary>
    Private Sub lstPlayOrder_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstPlayOrder.MouseDoubleClick
        'remove selected piece
        mnuPlayOrderRemove.PerformClick()
    End Sub

    Private Sub lstPieces_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstPieces.MouseDoubleClick
        'In lstPieces add the piece to the play order list
        mnuAddSelectedPiecesToPlayOrder.PerformClick()
    End Sub

    ''' <summary>
    ''' Each selected piece is cloned (a late-bound call) and appended in selection order, so
    ''' picking the same piece twice adds two entries; Dirty is set only if something was added.
    ''' </summary>
    Private Sub mnuAddSelectedPiecesToPlayOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddSelectedPiecesToPlayOrder.Click
        'In lstPieces add the piece to the play order list
        If lstPieces.SelectedItems.Count > 0 Then
            For Each Piece In lstPieces.SelectedItems
                lstPlayOrder.Items.Add(Piece.clone)
                Dirty = True
            Next
        End If
    End Sub


    ''' <summary>
    ''' The menu text holds the current state. Hiding narrows the form to 22 pixels past the right
    ''' edge of gbPlayOrder, e.g. Left 400 and Width 300 give a width of 722. Showing restores
    ''' OriginalWidth, and the choice is saved in settings.
    ''' </summary>
    Private Sub mnuShowHidePreview_Click(sender As System.Object, e As System.EventArgs) Handles mnuShowHidePreview.Click
        'show or hide the separate (external to project) preview window
        If mnuShowHidePreview.Text = "Show preview" Then
            Me.Width = OriginalWidth
            My.Settings.ShowSongEditPreview = True
            mnuShowHidePreview.Text = "Hide preview"
        Else
            Me.Width = Me.gbPlayOrder.Left + Me.gbPlayOrder.Width + 22
            My.Settings.ShowSongEditPreview = False
            mnuShowHidePreview.Text = "Show preview"
        End If
    End Sub


End Class
