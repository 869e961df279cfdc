' Lets the song editor insert new lyric piece labels such as "<Verse 2>", split a piece into
' numbered sub-pieces such as "<Chorus-1>" and "<Chorus-2>", and back up or restore the song
' database; it also handles the tab switch, the Help menu and the SundayPlus import. Splitting
' works on the primary-language lyrics box: PrevPiece, NextPiece and NextPiecePosition read the
' label around the caret, NextSubPiece builds the new label, and FixPlayOrderForSplit and
' ChangePlayOrderItem then carry the same renames into lstPlayOrder. These helpers all depend on
' the caret (SelectionStart), so the split routine moves the caret before each lookup. Option
' Compare Text makes string comparisons with = case-insensitive throughout, so label and tab-name
' matches ignore case.
Option Compare Text

Imports System.IO

Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form


#Region "Dim variables"
    
#End Region

    ''' <summary>
    ''' Appends a new piece label to whichever lyrics box is visible, using the name from
    ''' NextPieceName, which is derived from the last entry in lstPieces. A non-empty text is first
    ''' made to end in a blank line, so the label always starts a new paragraph.
    ''' </summary>
    Private Sub cmdNewPiece_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewPiece.Click
        Dim DefaultChorusName As String
        DefaultChorusName = NextPieceName()
        If txtPrimaryLanguageLyrics.Visible Then
            'If the new piece isn't right after two CRLs, then add in the CRLs.
            If txtPrimaryLanguageLyrics.Text.Length > 2 Then
                If txtPrimaryLanguageLyrics.Text.Substring(txtPrimaryLanguageLyrics.Text.Length - 2, 2) = vbCrLf Then
                Else
                    txtPrimaryLanguageLyrics.Text += vbCrLf
                End If
            End If
            'Add a CRL before the lyrics piece header if not at the start
            If txtPrimaryLanguageLyrics.Text.Length > 0 Then
                txtPrimaryLanguageLyrics.Text += vbCrLf
            End If
            txtPrimaryLanguageLyrics.Text += "<" & NextPieceName() & ">"
            txtPrimaryLanguageLyrics.Select(Len(txtPrimaryLanguageLyrics.Text) - 1, 0)
            txtPrimaryLanguageLyrics.Focus()
            ' The caret is moved to the end first so the box scrolls there, then the name inside
            ' the brackets is selected so typing replaces it. For example, with "<Verse 2>" at the
            ' end, the start is the length minus 8, which is the "V", and 7 characters are
            ' selected.
            txtPrimaryLanguageLyrics.Select(txtPrimaryLanguageLyrics.Text.Length - (NextPieceName.Length + 1), NextPieceName.Length)
            txtPrimaryLanguageLyrics.ScrollToCaret()
        Else
            'If the new piece isn't right after two CRLs, then add in the CRLs.
            If txtAlternateLanguageLyrics.Text.Length > 2 Then
                If txtAlternateLanguageLyrics.Text.Substring(txtAlternateLanguageLyrics.Text.Length - 2, 2) = vbCrLf Then
                Else
                    txtAlternateLanguageLyrics.Text += vbCrLf
                End If
            End If
            'Add a CRL before the lyrics piece header if not at the start
            If txtAlternateLanguageLyrics.Text.Length > 0 Then
                txtAlternateLanguageLyrics.Text += vbCrLf
            End If
            txtAlternateLanguageLyrics.Text += "<" & NextPieceName() & ">"
            txtAlternateLanguageLyrics.Select(Len(txtAlternateLanguageLyrics.Text) - 1, 0)
            txtAlternateLanguageLyrics.Focus()
            txtAlternateLanguageLyrics.Select(txtAlternateLanguageLyrics.Text.Length - (NextPieceName.Length + 1), NextPieceName.Length)
            txtAlternateLanguageLyrics.ScrollToCaret()
        End If
    End Sub
    ''' <summary>
    ''' Builds the name for a new piece from the last piece in lstPieces, dropping dashes and "&gt;"
    ''' characters, then increments a trailing digit or appends " 2". For example, "Verse 1" gives
    ''' "Verse 2", "Verse 9" gives "Verse 10" and "Chorus" gives "Chorus 2". It returns "" if
    ''' nothing is left after the removals.
    ''' </summary>
    Private Function NextPieceName() As String
        'Attempt compare previous piece name here and increment any numbers
        Dim ChorusNumber As Integer
        Dim Result As String = ""
        Dim TempString As String
        Dim testsong As New clsSong
        TempString = RemoveSubPartForEditWindow(GetLastPieceName() & ">")
        TempString = Replace(TempString, "-", "")
        TempString = Replace(TempString, ">", "")
        If TempString.Length > 0 Then
            ' Only the final character is examined, so a trailing number is treated as a single
            ' digit.
            If IsNumeric(TempString.Substring(TempString.Length - 1, 1)) Then
                ChorusNumber = CInt(TempString.Substring(TempString.Length - 1, 1))
                TempString = TempString.Substring(0, TempString.Length - 1) & CStr(ChorusNumber + 1.ToString)
            Else
                TempString &= " 2"
            End If
            Result += TempString
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Returns the text of the last lstPieces item, cut after its first dash, so "Chorus-2" becomes
    ''' "Chorus-" and any sub-piece number is ignored. An empty list yields "Verse 0", so the first
    ''' generated name ends in 1.
    ''' </summary>
    Private Function GetLastPieceName() As String
        Dim Result As String = ""
        Dim PieceName As String
        If lstPieces.Items.Count > 0 Then
            PieceName = lstPieces.Items(lstPieces.Items.Count - 1).Text
            If InStr(PieceName, "-") > 0 Then
                ' InStr is 1-based, so using its result as the Substring length keeps the dash
                ' itself.
                PieceName = PieceName.Substring(0, InStr(PieceName, "-"))
            End If
            Result = PieceName
        Else
            Result = "Verse 0"
        End If
        Return Result
    End Function
    ''' <summary>
    ''' New and Split only act on the primary-language lyrics, so they are enabled only while that
    ''' box is visible. The preview language follows the visible box, and the chords mode is reset
    ''' for the new tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        cmdNewPiece.Enabled = txtPrimaryLanguageLyrics.Visible
        cmdSplitPiece.Enabled = txtPrimaryLanguageLyrics.Visible
        If txtPrimaryLanguageLyrics.Visible Then
            AltLangPreview = False
            txtPrimaryLanguageLyrics.Focus()
        End If
        If txtAlternateLanguageLyrics.Visible Then
            AltLangPreview = True
            txtAlternateLanguageLyrics.Focus()
        End If
        CurrentFocus = ""
        SetChordsPreview()
        NeedUpdate = True
    End Sub
    ''' <summary>
    ''' Turns chord display and a monospace font on in the song controller only while the tab titled
    ''' "Chords" is selected. The focus call is wrapped in Try because it may fail while the tab is
    ''' still changing.
    ''' </summary>
    Private Sub SetChordsPreview()
        If TabControl1.SelectedTab.Text = "Chords" Then
            SongController.ShowChords = True
            SongController.MonoSpaceFont = True
            Try
                txtChords.Focus()
            Catch
            End Try
        Else
            SongController.ShowChords = False
            SongController.MonoSpaceFont = False
        End If
    End Sub

    ''' <summary>
    ''' Splits the current piece at the caret by inserting the next sub-piece label, for example
    ''' "&lt;Chorus-2&gt;" after "&lt;Chorus-1&gt;". It turns an unnumbered previous label into
    ''' "-1", renumbers the following sub-pieces of the same piece upward, and records each rename
    ''' in ChangedFrom and ChangedTo so the play order can follow. Index 0 holds the rename of the
    ''' previous label, and indexes 1 and up hold the renames of the following labels.
    ''' </summary>
    Private Sub cmdSplitPiece_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSplitPiece.Click
        TrimSongPieceLabels()
        If Not txtPrimaryLanguageLyrics.Text.Length > 0 Then Exit Sub
        Dim NewName As String
        Dim ChangedFrom(50) As String
        Dim ChangedTo(50) As String
        Dim Count As Integer
        Dim RenameCounter As Integer
        Dim RenameCounter2 As Integer
        NewName = ""

        Dim PrevChorus As String
        Dim NextPiece As String
        Dim OldPos As Integer

        PrevChorus = PrevPiece()
        NextPiece = Me.NextPiece
        OldPos = txtPrimaryLanguageLyrics.SelectionStart
        Dim testsong As New clsSong

        ' This is the 1-based position, found again after the new label is inserted. The replace in
        ' the loop subtracts 1 to get a 0-based start.
        RenameCounter2 = InStr(txtPrimaryLanguageLyrics.Text, NextPiece)
        Dim RenamingIndex As Integer
        Dim SBRenamingChoruses As System.Text.StringBuilder
        ' Guarantees at least two characters after the caret so the CRLF check below cannot run
        ' past the end. Setting Text resets the caret, so it is put back.
        If txtPrimaryLanguageLyrics.Text.Length <= txtPrimaryLanguageLyrics.SelectionStart + 2 Then
            txtPrimaryLanguageLyrics.Text &= vbCrLf
            txtPrimaryLanguageLyrics.SelectionStart = OldPos
        End If
        ' When the caret is on a line break, it is moved past the break so the new label begins
        ' the next line.
        If txtPrimaryLanguageLyrics.Text.Substring(txtPrimaryLanguageLyrics.SelectionStart, 2) = vbCrLf Then
            txtPrimaryLanguageLyrics.SelectionStart += 2
        End If
        Dim NewPieceName As String
        NewPieceName = NextSubPiece()
        RenameCounter = txtPrimaryLanguageLyrics.SelectionStart
        ' NextSubPiece returns the 3-character " -2" when no label precedes the caret, so this
        ' test skips the split in that case.
        If NewPieceName.Length > 3 Then
            txtPrimaryLanguageLyrics.Text = txtPrimaryLanguageLyrics.Text.Substring(0, txtPrimaryLanguageLyrics.SelectionStart) & vbCrLf & NewPieceName & vbCrLf & txtPrimaryLanguageLyrics.Text.Substring(txtPrimaryLanguageLyrics.SelectionStart, txtPrimaryLanguageLyrics.Text.Length - txtPrimaryLanguageLyrics.SelectionStart)
            NewName = NewPieceName
            txtPrimaryLanguageLyrics.Focus()
            txtPrimaryLanguageLyrics.SelectionLength = 0
            ' The inserted text is CRLF, the label and CRLF, so adding the label length plus 4
            ' places the caret just after the new label's line. Later label searches therefore
            ' start beyond it.
            txtPrimaryLanguageLyrics.SelectionStart = RenameCounter + NewPieceName.Length + 4

            txtPrimaryLanguageLyrics.ScrollToCaret()
            OldPos = txtPrimaryLanguageLyrics.SelectionStart
            If PrevChorus <> "" Then
                ' Replace changes every occurrence in the text, so "<Chorus>" becomes "<Chorus-1>"
                ' everywhere it appears.
                If InStr(PrevChorus, "-") = 0 Then
                    'FORMER PREVIOUS BUT NOW FIRST PIECE OF SPLIT HAS NO SUBPIECE NUMBER SO OLD PIECE
                    txtPrimaryLanguageLyrics.Text = Replace(txtPrimaryLanguageLyrics.Text, PrevChorus, PrevChorus.Substring(0, PrevChorus.Length - 1) & "-1>")
                    ChangedFrom(0) = PrevChorus
                    ChangedTo(0) = PrevChorus.Substring(0, PrevChorus.Length - 1) & "-1>"
                    txtPrimaryLanguageLyrics.SelectionLength = 0
                    txtPrimaryLanguageLyrics.SelectionStart = OldPos
                End If
            End If
            ' NextPiecePosition is 1-based, which is why the StringBuilder.Replace below subtracts
            ' 1 from it.
            RenameCounter2 = Me.NextPiecePosition
            txtPrimaryLanguageLyrics.SelectionLength = 0
            txtPrimaryLanguageLyrics.SelectionStart = RenameCounter2
            RenameCounter = CInt(GetSubPieceNumber(NewPieceName)) + 1
            SBRenamingChoruses = New System.Text.StringBuilder(txtPrimaryLanguageLyrics.Text)
            RenamingIndex = 1
            ' Renumbering continues only while the next label is a sub-piece with the same base
            ' name as the new label, with at most 49 renames so the 51-slot arrays are never
            ' overrun.
            While InStr(NextPiece, "-") > 0 And (Replace(RemoveSubPartForEditWindow(NewPieceName), ">", "") = Replace(RemoveSubPartForEditWindow(NextPiece), ">", "")) And RenamingIndex < 50
                ' Because the StringBuilder replace starts at the label's own position, earlier
                ' sub-pieces with the same text are left alone. For example, the old "<Chorus-2>"
                ' after the split point becomes "<Chorus-3>".
                txtPrimaryLanguageLyrics.Text = SBRenamingChoruses.Replace(NextPiece, RemoveSubPartForEditWindow(NextPiece) & "-" & RenameCounter.ToString & ">", RenameCounter2 - 1, txtPrimaryLanguageLyrics.Text.Length - RenameCounter2).ToString()
                ' InStr gives a 1-based position, so the caret lands one character inside the
                ' renamed label and the next NextPiece search starts past it.
                txtPrimaryLanguageLyrics.SelectionStart = InStr(txtPrimaryLanguageLyrics.Text, RemoveSubPartForEditWindow(NextPiece) & "-" & RenameCounter.ToString & ">")

                ChangedFrom(RenamingIndex) = NextPiece
                ChangedTo(RenamingIndex) = RemoveSubPartForEditWindow(NextPiece) & "-" & RenameCounter.ToString & ">"
                RenamingIndex += 1
                NextPiece = Me.NextPiece
                RenameCounter2 = Me.NextPiecePosition
                RenameCounter += 1
            End While
            testsong = Nothing
            txtPrimaryLanguageLyrics.SelectionStart = OldPos
            txtPrimaryLanguageLyrics.SelectionLength = 0
            ' The lyrics are final at this point; the play order is updated with the recorded
            ' renames and the added sub-piece.
            FixPlayOrderForSplit(ChangedFrom, ChangedTo, NewName)
            ChangedFrom = Nothing
            ChangedTo = Nothing
            Try
                txtAlternateLanguageLyrics.ScrollToCaret()
                txtPrimaryLanguageLyrics.ScrollToCaret()
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Applies the split's renames to lstPlayOrder, then inserts the new sub-piece after every
    ''' play-order entry of the sub-piece just before it. ChangedFrom entries that are empty are
    ''' skipped.
    ''' </summary>
    Private Sub FixPlayOrderForSplit(ByVal ChangedFrom() As String, ByVal ChangedTo() As String, ByVal Added1 As String)
        Dim x As Integer
        Dim Count As Integer
        Dim testsong As New clsSong

        ' The renames run from the last to the first so an entry is not renamed twice. For
        ' example, "-3" becomes "-4" before "-2" becomes "-3"; in the forward order, the new "-3"
        ' would then be turned into "-4".
        For count2 As Integer = ChangedFrom.Count - 1 To 0 Step -1
            If ChangedFrom(count2) & "" <> "" Then
                ChangePlayOrderItem(ChangedFrom(count2), ChangedTo(count2))
            End If
        Next

        Count = GetSubPieceNumber(Added1)
        Dim ReplaceStringeFrom As String
        ' For an added "<Chorus-2>" this gives "<Chorus-1>", the piece whose play-order entries
        ' the new one must follow.
        ReplaceStringeFrom = RemoveSubPartForEditWindow(Added1) & "-" & CInt(GetSubPieceNumber(Added1)) - 1.ToString & ">"
        Dim ChorusToMove(50) As Integer
        Dim NewCount As Integer
        Dim ToItem As ListViewItem
        NewCount = 0
        '"<Chorus-2>"
        If Count > 1 Then
            ' Nothing is inserted for a new sub-piece number of 1 or less; at most 50 matches are
            ' recorded.
            For Each ToItem In lstPlayOrder.Items
                'bug fix for if the first piece of a split song is repeated at the end of the song
                If "<" & ToItem.Text & ">" = ReplaceStringeFrom And NewCount < 50 Then
                    ChorusToMove(NewCount) = lstPlayOrder.Items.IndexOf(ToItem) + 1
                    NewCount += 1
                End If
            Next
            Added1 = Replace(Added1, ">", "")
            Added1 = Replace(Added1, "<", "")
            ' The insertions run from the last position back so earlier inserts don't shift the
            ' stored indexes of later ones.
            For x = NewCount - 1 To 0 Step -1
                lstPlayOrder.Items.Insert(ChorusToMove(x), Added1)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Play-order items hold bare names, so each is wrapped in angle brackets before comparing it
    ''' with a label. Every matching item is renamed to the bracket-free form of ChangeTo.
    ''' </summary>
    Private Sub ChangePlayOrderItem(ByVal ChangeFrom As String, ByVal ChangeTo As String)
        Dim NewName As String = ""
        Dim ToItem As ListViewItem
        For Each ToItem In lstPlayOrder.Items
            If "<" & ToItem.Text & ">" = ChangeFrom Then
                NewName = Replace(ChangeTo, "<", "")
                NewName = Replace(NewName, ">", "")
                ToItem.Text = NewName
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes play-order entries for which SongTools finds no lyric piece in CurrentSong, judged
    ''' by an empty result. The loop runs backward so that removing an item doesn't skip the next
    ''' one.
    ''' </summary>
    Private Sub FixPlayOrderForOrphans()
        If CurrentSong Is Nothing Then Exit Sub
        For PlayOrderItemIndex As Integer = lstPlayOrder.Items.Count - 1 To 0 Step -1
            If (SongTools.GetLyricPieceByPieceTitle(CurrentSong, lstPlayOrder.Items(PlayOrderItemIndex).Text, False, False, False, "Single")) = "" Then
                lstPlayOrder.Items(PlayOrderItemIndex).Remove()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Derives the next sub-piece label from the label before the caret. "&lt;Chorus&gt;" and
    ''' "&lt;Chorus-1&gt;" both give "&lt;Chorus-2&gt;", and "&lt;Chorus-2&gt;" gives
    ''' "&lt;Chorus-3&gt;".
    ''' </summary>
    Private Function NextSubPiece() As String
        Dim NewName As String
        Dim SubPieceNum As Integer
        NextSubPiece = ""
        NewName = ""
        SubPieceNum = 1
        Dim TempString As String

        TempString = PrevPiece()

        If TempString <> "" Then
            If InStr(TempString, "-") > 0 Then
                Try
                    ' The 1-based dash position equals the 0-based index just after the dash, and
                    ' the length leaves out the closing ">", so "<Chorus-1>" yields "1". If the
                    ' text is not numeric, the Catch keeps the number at 1.
                    SubPieceNum = CInt(TempString.Substring(InStr(TempString, "-"), TempString.Length - (InStr(TempString, "-") + 1)))
                Catch
                End Try
                TempString = TempString.Substring(0, InStr(TempString, "-") - 1) & ">"
            Else
                SubPieceNum = 1
            End If
            NewName = TempString.Substring(0, TempString.Length - 1) & "-" & CStr(SubPieceNum + 1.ToString) & ">"
        Else
            ' This value is 3 characters long, and the caller treats that as "no split".
            NewName = " -2"
        End If

        NextSubPiece = NewName
    End Function
    ''' <summary>
    ''' Returns the nearest piece-label line above the caret by scanning the lines of the text
    ''' before SelectionStart from last to first. It returns "" if there is none.
    ''' </summary>
    Private Function PrevPiece() As String
        Dim TempString As String
        Dim ChorusStartPosition As Integer
        PrevPiece = ""
        TempString = ""
        TempString = txtPrimaryLanguageLyrics.Text.Substring(0, txtPrimaryLanguageLyrics.SelectionStart)

        PrevPiece = ""
        For Count As Integer = NumberOfLines(TempString, vbCrLf) To 0 Step -1
            If SongTools.IsPieceLabel(GetLine(Count, TempString, vbCrLf)) Then
                PrevPiece = GetLine(Count, TempString, vbCrLf)
                Exit For
            End If
        Next
        Return PrevPiece
    End Function
    ''' <summary>
    ''' Returns the first piece-label line at or after the caret, or "" if there is none.
    ''' </summary>
    Private Function NextPiece() As String
        Dim TempString As String
        Dim ChorusStartPosition As Integer
        NextPiece = ""
        TempString = ""
        TempString = txtPrimaryLanguageLyrics.Text.Substring(txtPrimaryLanguageLyrics.SelectionStart, txtPrimaryLanguageLyrics.Text.Length - txtPrimaryLanguageLyrics.SelectionStart)

        NextPiece = ""
        For Count As Integer = 0 To NumberOfLines(TempString, vbCrLf)
            If SongTools.IsPieceLabel(GetLine(Count, TempString, vbCrLf)) Then
                NextPiece = GetLine(Count, TempString, vbCrLf)
                Exit For
            End If
        Next
        Return NextPiece
    End Function
    ''' <summary>
    ''' Finds the same label as NextPiece and returns its 1-based position in the whole text, or 0
    ''' if there is no label after the caret.
    ''' </summary>
    Private Function NextPiecePosition() As Integer
        NextPiecePosition = 0
        Dim TempString As String
        Dim ChorusStartPosition As Integer
        TempString = ""
        Dim NextPiece As String
        NextPiece = ""
        TempString = txtPrimaryLanguageLyrics.Text.Substring(txtPrimaryLanguageLyrics.SelectionStart, txtPrimaryLanguageLyrics.Text.Length - txtPrimaryLanguageLyrics.SelectionStart)

        NextPiece = ""
        For Count As Integer = 0 To NumberOfLines(TempString, vbCrLf)
            If SongTools.IsPieceLabel(GetLine(Count, TempString, vbCrLf)) Then
                NextPiece = GetLine(Count, TempString, vbCrLf)
                Exit For
            End If
        Next

        If NextPiece <> "" Then
            ' Adding the 1-based InStr offset to the 0-based SelectionStart gives a 1-based
            ' position in the full text.
            NextPiecePosition = txtPrimaryLanguageLyrics.SelectionStart + InStr(TempString, NextPiece)
        End If
    End Function

    ''' <summary>
    ''' Copies the song database file into a folder the user picks, naming the copy with today's
    ''' short date. A cancelled dialog leaves SelectedPath empty, and nothing is copied.
    ''' </summary>
    Private Sub cmdBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        Dim FBD As New FolderBrowserDialog
        Dim BackupFileName As String
        With FBD
            .Description = "Select folder location for the backup"
            .RootFolder = DesktopFolderNumber
            .ShowNewFolderButton = True
            .ShowDialog(Me)
            If .SelectedPath <> "" Then
                ' The slashes in the date are replaced because they can't appear in a file name.
                BackupFileName = .SelectedPath & "\" & "PridaTia songfile backup " & Replace(Now.ToShortDateString, "/", "_") & ".WHPEB"
                BackupFileName = NextAvailableFilename(BackupFileName)
                Try
                    FileCopy(GetSongDatabasePathAndFilename, BackupFileName)
                    ' The last-backup time is recorded only after FileCopy returns; a failed copy
                    ' jumps to the error message instead.
                    My.Settings.LastBackedUp = Now
                    Try
                        Me.Focus()
                    Catch

                    End Try
                    MsgBox("Song database succesfully backed up to: " & BackupFileName, MsgBoxStyle.Information, "Backup Successful")
                Catch ex As Exception
                    DisplayErrorMessage(ex, "Backup error")
                End Try
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, replaces the song database with a chosen backup file, then reloads the
    ''' main song list and this editor from it.
    ''' </summary>
    Private Sub cmdRestoreSongDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRestoreSongDatabase.Click
        If MsgBox("Your current song database file will be replaced by the backup file you select. Any new songs entered since the backup was made will be lost. Proceed?", MsgBoxStyle.YesNo, "Confirm replace song database file") = MsgBoxResult.Yes Then

            Dim OFD As New OpenFileDialog
            OFD.Title = "Select folder location for the backup"
            OFD.InitialDirectory = GetDesktopFolder
            OFD.Multiselect = False
            OFD.CheckFileExists = True
            OFD.DefaultExt = "WHPEB"
            OFD.Filter = "PridaTia backup files(*.WHPEB)|*.WHPEB"
            OFD.ShowDialog(Me)
            Dim NewName As String
            If OFD.FileName <> "" Then
                ' The file is accepted only if its name contains one of the two backup name
                ' patterns, compared without regard to case.
                If InStr(OFD.FileName, "PridaTia songfile backup") <> 0 Or
                    InStr(OFD.FileName, "Song file auto-backup") <> 0 Then

                    Try
                        NewName = GetDataFolder(False) & "Copy of " & NoPath(GetSongDatabaseFilename)
                        NewName = NextAvailableFilename(NewName)
                        ' The current database is first renamed to a "Copy of" file in the data
                        ' folder, so it is kept before the backup is copied into its place.
                        Rename(GetSongDatabasePathAndFilename, NewName)
                        FileCopy(OFD.FileName, GetSongDatabasePathAndFilename)
                        MsgBox("Song database restore successful.", MsgBoxStyle.Information)

                        If frmSongBrowser.Visible Then
                            frmSongBrowser.cmdClose.PerformClick()
                        End If
                        ' The song list is rebuilt from the restored file, and the editor returns
                        ' to the first song with no unsaved changes.
                        frmMain.PopulateSongListAndSongListViewFromDatabase()
                        CurrentWorkingSongIndex = 0
                        Call Initialize(False)
                        Dirty = False
                        frmMain.RefreshAfterSongEdit()
                    Catch ex As Exception
                        DisplayErrorMessage(ex, "Song database restore error")
                    End Try
                Else
                    MsgBox("Not a valid PridaTia songfile backup.")
                End If
            Else
            End If
            OFD = Nothing
        End If
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        frmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Moves the tutorial to its table of contents and shows the form only if it is hidden, so it
    ''' is never shown twice.
    ''' </summary>
    Private Sub mnuHelpTutorials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTutorials.Click
        frmTutorial.ShowTableOfContents()
        If Not frmTutorial.Visible Then
            frmTutorial.Show(Me)
        End If
    End Sub

    Private Sub mnuWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebsite.Click
        Dim psi As New System.Diagnostics.ProcessStartInfo("http://www.songbook-software.example")
        System.Diagnostics.Process.Start(psi)
    End Sub
    ''' <summary>
    ''' The help form is shown first, so the home navigation acts on a visible window.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
        frmHelp.cmdHome.PerformClick()
    End Sub

    Private Sub mnuHelpSongEditing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSongEditing.Click
        Call frmHelp.GototHelpPage("SongEditing.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens the import dialog for SundayPlus .ptf files, after any pending edits have been
    ''' applied. The wait cursor stays until the method ends, whatever path it takes.
    ''' </summary>
    Private Sub mnuSundayPlusImport_Click(sender As System.Object, e As System.EventArgs) Handles mnuSundayPlusImport.Click
        Me.Cursor = Cursors.WaitCursor
        Dim AnswerApply As MsgBoxResult = MsgBoxResult.Ok
        If Dirty Then
            AnswerApply = MsgBox("You must apply the changes you have made before importing songs. Apply changes now?", MsgBoxStyle.OkCancel, "Apply changes?")
        End If

        If AnswerApply = MsgBoxResult.Ok Then
            ' Apply is also clicked when nothing was changed; the import goes ahead only if Dirty
            ' is false after applying.
            cmdApply.PerformClick()
            If Not Dirty Then

                If frmSongBrowser.Visible Then
                    frmSongBrowser.cmdClose.PerformClick()
                End If

                Dim ImportForm As New frmTextImportSelect
                With ImportForm
                    .lblDragDrop.Text = "Drag and drop SundayPlus .ptf files here"
                    .Text = "Importing SundayPlus file(s)"
                    .DoingCCLI = False
                    .Prompt = "Select SundayPlus file(s) to import."
                    .DefaultExtention = "ptf"
                    .FilterString = "SundayPlus files (*.ptf)|*.ptf"
                    If FileIO.FileSystem.DirectoryExists(My.Settings.SundayPlusImportFolder) Then
                        .InitialFolder = My.Settings.SundayPlusImportFolder
                    Else
                        .InitialFolder = GetDesktopFolder
                    End If
                    .ImportType = "SundayPlus"
                    ' Timer1 is stopped while the modal import dialog is open and restarted when
                    ' it closes.
                    Timer1.Enabled = False
                    .ShowDialog(Me)
                    Timer1.Enabled = True
                End With
                ImportForm.Dispose()
            End If
        End If
        ' Runs on every path, including a cancelled apply, so the wait cursor never remains.
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuHelpQuickStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpQuickStart.Click
        frmHelp.GototHelpPage("QuickStartGuide.html")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

    Private Sub mnuHelpGettingStarted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpGettingStarted.Click
        frmHelp.GototHelpPage("GettingStartedManual.mht")
        If Not frmHelp.Visible Then
            frmHelp.Show(Me)
        End If
    End Sub

End Class
