' Drives the Bible part of the main form: loading a version's book, chapter and verse counts,
' keeping six From/To combo boxes consistent, and turning a selection, pasted text or a search hit
' into elements for the active cue controller. A version change saves the current dropdown state,
' refills the book lists from the Books, BookChapters and ChapterVerses arrays, then tries to
' restore the same passage by name and falls back to the old indexes. Setting a combo's
' SelectedIndex raises its change handler, so refilling a book cascades into its chapter and then
' its verse list. The From/To handlers also push the opposite end so the range never runs
' backwards. Option Compare Text makes the string comparisons here, such as book-name matching and
' the placeholder-item checks, case-insensitive.
Option Compare Text
Imports System.IO
Imports ZenvoNia.modPublicFunctionsAndSubs
Imports ZenvoNia.modTypesEnumsConstants

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads book, chapter and verse data for the version picked in cboBibleVersions, using the
    ''' source chosen in cboBibleVersionsSource. The three flags let callers run it silently,
    ''' keeping the cursor, skipping the missing-file prompt and skipping the import dialog for the
    ''' placeholder item.
    ''' </summary>
    Friend Sub BibleVersionSelectionChanged(Optional ByVal DontChangeCursor As Boolean = False, Optional ByVal DontPromptXMLBibleNotFound As Boolean = False, Optional ByVal DontSelectXMLBible As Boolean = False)
        Dim BibleSelBeforeFromBook As Integer
        Dim BibleSelBeforeFromChapter As Integer
        Dim BibleSelBeforeFromVerse As Integer
        Dim BibleSelBeforeToBook As Integer
        Dim BibleSelBeforeToChapter As Integer
        Dim BibleSelBeforeToVerse As Integer
        Dim BibleSelBeforePassage As clsBiblePassage
        Dim Ans As MsgBoxResult
        If Not DontChangeCursor Then Cursor = Cursors.WaitCursor
        MySongView.Visible = False
        'Save cbo positions so we can try to set them after loading new bible
        BibleSelBeforeFromBook = cboFromBook.SelectedIndex
        BibleSelBeforeToBook = cboToBook.SelectedIndex
        BibleSelBeforeFromChapter = cboFromChapter.SelectedIndex
        BibleSelBeforeToChapter = cboToChapter.SelectedIndex
        BibleSelBeforeFromVerse = cboFromVerse.SelectedIndex
        BibleSelBeforeToVerse = cboToVerse.SelectedIndex
        BibleSelBeforePassage = BiblePassageFromDropDowns()
        ' Defaults to Yes, so when DontPromptXMLBibleNotFound is set a missing XML file's entry is
        ' removed without asking.
        Ans = MsgBoxResult.Yes
        Select Case cboBibleVersionsSource.SelectedIndex
            Case 0 'SQLite
                My.Settings.BibleVersion = cboBibleVersions.SelectedItem.ToString
                ' Closes any database left open before opening the new version's file, and the
                ' file is closed again once the counts are read.
                BibleData.CloseDatabaseFileNew()
                BibleData.OpenDatabaseFileNew(BibleDataPath(False) & My.Settings.BibleVersion)
                BibleData.PopulateBookNameChapterVerseQty(Books, BookChapters, ChapterVerses)
                PopulateBibleBookDropDownsFromArrays()
                BibleData.CloseDatabaseFileNew()
            Case 1 'XML Open Song
                ' The placeholder item opens the import dialog, after which the version list is
                ' rebuilt and the new selection saved.
                If cboBibleVersions.SelectedItem.ToString = "Select installed XML Bibles..." And Not DontSelectXMLBible Then
                    Dim OpenSongImportForm As New frmOpenSongImport
                    frmOpenSongImport.SetupForBibles()
                    frmOpenSongImport.ShowDialog(Me)
                    PopulateBibleVersions(cboBibleVersions, cboBibleVersionsSource.SelectedIndex, False)
                    My.Settings.BibleVersion = cboBibleVersions.SelectedItem.ToString
                Else
                    ' A real entry whose file no longer exists is offered for removal from both
                    ' the stored entries and the combo.
                    If cboBibleVersions.SelectedItem.ToString <> "Select installed XML Bibles..." AndAlso Not FileExists(XMLBibleNameToFilename(cboBibleVersions.SelectedItem.ToString)) Then
                        If Not DontPromptXMLBibleNotFound Then
                            Ans = MsgBox("The selected Open XML Bible file could not be found. It may have been renamed, moved, or deleted. Do you want to remove this item from the list? CLick 'Yes' to remove '" & My.Settings.BibleVersion & "'.", MsgBoxStyle.YesNo, "XML Bible not found")
                        End If
                        If Ans = MsgBoxResult.Yes Then
                            RemoveXMLBibleEntry(cboBibleVersions.SelectedItem.ToString)
                            cboBibleVersions.Items.Remove(cboBibleVersions.SelectedItem)
                        End If
                    End If
                End If
                ' After a removal SelectedItem can be Nothing, so the XML counts are only loaded
                ' when a real version is still selected.
                If Not cboBibleVersions.SelectedItem Is Nothing Then
                    If Not cboBibleVersions.SelectedItem.ToString = "Select installed XML Bibles..." Then
                        BibleData.PopulateBookNameChapterVerseQtyFromXML(cboBibleVersions.SelectedItem.ToString, Books, BookChapters, ChapterVerses)
                        PopulateBibleBookDropDownsFromArrays()
                    End If
                End If
            ' Both of these sources read the book structure from the King James database under
            ' BibleDataPath, not from the selected version.
            Case 2 '  eSword Installed
                My.Settings.BibleVersion = cboBibleVersions.SelectedItem.ToString
                BibleData.OpenDatabaseFileNew(BibleDataPath(False) & "King James")
                BibleData.PopulateBookNameChapterVerseQty(Books, BookChapters, ChapterVerses)
                PopulateBibleBookDropDownsFromArrays()
                BibleData.CloseDatabaseFileNew()
            Case 3 'eSword on-the-fly
                My.Settings.BibleVersion = cboBibleVersions.SelectedItem.ToString
                BibleData.OpenDatabaseFileNew(BibleDataPath(False) & "King James")
                BibleData.PopulateBookNameChapterVerseQty(Books, BookChapters, ChapterVerses)
                PopulateBibleBookDropDownsFromArrays()
                BibleData.CloseDatabaseFileNew()
        End Select
        'Try To set the cbo positions to what they were before
        If Not BibleDropDownsFromPassage(BibleSelBeforePassage) Then 'if we can't find passage from tile then set dropdown indexes individually
            Try
                If BibleSelBeforeFromBook <> -1 Then cboFromBook.SelectedIndex = BibleSelBeforeFromBook
                If BibleSelBeforeToBook <> -1 Then cboToBook.SelectedIndex = BibleSelBeforeToBook
                If BibleSelBeforeFromChapter <> -1 Then cboFromChapter.SelectedIndex = BibleSelBeforeFromChapter
                If BibleSelBeforeFromVerse <> -1 Then cboFromVerse.SelectedIndex = BibleSelBeforeFromVerse
                If BibleSelBeforeToChapter <> -1 Then cboToChapter.SelectedIndex = BibleSelBeforeToChapter
                If BibleSelBeforeToVerse <> -1 Then cboToVerse.SelectedIndex = BibleSelBeforeToVerse
            Catch
            End Try
        End If
        If Not DontChangeCursor Then Cursor = Cursors.Default
        ' The setting is written again at the end because removal or import may have changed the
        ' selection. The placeholder text is never stored.
        If Not cboBibleVersions.SelectedItem Is Nothing Then
            If Not cboBibleVersions.SelectedItem.ToString = "Select installed XML Bibles..." Then
                My.Settings.BibleVersion = cboBibleVersions.SelectedItem.ToString
            End If
        End If
    End Sub

    Private Sub AboutPridaTiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Call frmAbout.ShowDialog(Me)
    End Sub

    Private Sub mnuWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebsite.Click
        ' Starts the product website through the shell, which opens it in the default browser.
        Dim si As New ProcessStartInfo("http://www.productsite.example")
        System.Diagnostics.Process.Start(si)
    End Sub

    ''' <summary>
    ''' Rebuilds both book combos from Books and clears every chapter and verse combo, so no list is
    ''' left from the previous version.
    ''' </summary>
    Private Sub PopulateBibleBookDropDownsFromArrays()
        Dim I As Integer
        cboFromBook.Items.Clear()
        cboToBook.Items.Clear()
        cboFromChapter.Items.Clear()
        cboToChapter.Items.Clear()
        cboFromVerse.Items.Clear()
        cboToVerse.Items.Clear()
        For I = 0 To Books.Count - 1
            ' Prefixing "" turns a Nothing entry into an empty string, so unused array slots are
            ' skipped rather than added.
            If "" & Books(I) <> "" Then cboFromBook.Items.Add(Books(I))
            If "" & Books(I) <> "" Then cboToBook.Items.Add(Books(I))
        Next
        ' Selecting index 0 fires the book change handlers, which fill the chapter and verse
        ' lists. The Try covers an empty Books array, where index 0 does not exist.
        Try
            cboFromBook.SelectedIndex = 0
            cboToBook.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fills cboFromChapter with the numbers 1 to BookChapters(book), then selects chapter 1 and
    ''' refills the From verses. For example, a count of 3 gives 1, 2, 3.
    ''' </summary>
    Private Sub PopulateBibleFromChapterDropDown()
        Dim I As Integer
        cboFromChapter.Items.Clear()
        ' A book must be selected because its index is used straight into BookChapters.
        If cboFromBook.SelectedIndex = -1 Then cboFromBook.SelectedIndex = 0
        For I = 0 To BookChapters(cboFromBook.SelectedIndex) - 1
            cboFromChapter.Items.Add(I + 1.ToString)
        Next
        cboFromChapter.SelectedIndex = 0
        PopulateBibleFromVerseDropDown()
    End Sub

    ''' <summary>
    ''' Mirror of the From chapter filler for the To end of the range.
    ''' </summary>
    Private Sub PopulateBibleToChapterDropDown()
        Dim I As Integer
        cboToChapter.Items.Clear()
        If cboToBook.SelectedIndex = -1 Then cboToBook.SelectedIndex = 0
        For I = 0 To BookChapters(cboToBook.SelectedIndex) - 1
            cboToChapter.Items.Add(I + 1.ToString)
        Next
        cboToChapter.SelectedIndex = 0
        PopulateBibleToVerseDropDown()
    End Sub

    ''' <summary>
    ''' ChapterVerses is indexed by zero-based book and chapter, so book index 42 and chapter index
    ''' 2 read the verse count of the third chapter of the 43rd book and list verses 1 to that
    ''' count.
    ''' </summary>
    Private Sub PopulateBibleFromVerseDropDown()
        Dim I As Integer
        cboFromVerse.Items.Clear()
        If cboFromChapter.SelectedIndex = -1 Then cboFromChapter.SelectedIndex = 0
        For I = 0 To ChapterVerses(cboFromBook.SelectedIndex, cboFromChapter.SelectedIndex) - 1
            cboFromVerse.Items.Add(I + 1.ToString)
        Next
        ' The Try covers a chapter whose verse count is zero, leaving the verse list empty.
        Try
            cboFromVerse.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the From verse filler, reading the To book and chapter indexes.
    ''' </summary>
    Private Sub PopulateBibleToVerseDropDown()
        Dim I As Integer
        cboToVerse.Items.Clear()
        If cboToChapter.SelectedIndex = -1 Then cboToChapter.SelectedIndex = 0
        For I = 0 To ChapterVerses(cboToBook.SelectedIndex, cboToChapter.SelectedIndex) - 1
            cboToVerse.Items.Add(I + 1.ToString)
        Next
        Try
            cboToVerse.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Refills the From chapters, then moves the To book to match, so picking a start book gives a
    ''' one-book range. DoingFromToBook is set only by the To handler, and here it skips that sync
    ''' once before being cleared.
    ''' </summary>
    Private Sub cboFromBook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromBook.SelectedIndexChanged
        PopulateBibleFromChapterDropDown()
        If Not DoingFromToBook Then cboToBook.SelectedIndex = cboFromBook.SelectedIndex
        DoingFromToBook = False
    End Sub

    ''' <summary>
    ''' If the To book is moved before the From book, the From book follows it. The flag stops the
    ''' From handler from pushing the To book back. For example, with From at index 5 and To changed
    ''' to 2, From becomes 2 and To stays 2.
    ''' </summary>
    Private Sub cboToBook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToBook.SelectedIndexChanged
        PopulateBibleToChapterDropDown()
        If cboToBook.SelectedIndex < cboFromBook.SelectedIndex Then
            DoingFromToBook = True
            cboFromBook.SelectedIndex = cboToBook.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Within a single book, a From chapter past the To chapter drags the To chapter forward to it.
    ''' </summary>
    Private Sub cboFromChapter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromChapter.SelectedIndexChanged
        PopulateBibleFromVerseDropDown()
        If cboFromBook.SelectedIndex = cboToBook.SelectedIndex Then
            If cboFromChapter.SelectedIndex > cboToChapter.SelectedIndex Then cboToChapter.SelectedIndex = cboFromChapter.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Within a single book, a To chapter before the From chapter pulls the From chapter back to
    ''' it.
    ''' </summary>
    Private Sub cboToChapter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToChapter.SelectedIndexChanged
        PopulateBibleToVerseDropDown()
        If cboFromBook.SelectedIndex = cboToBook.SelectedIndex Then
            If cboToChapter.SelectedIndex < cboFromChapter.SelectedIndex Then cboFromChapter.SelectedIndex = cboToChapter.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Verse order is only enforced when both ends share a book and chapter. Across chapters any
    ''' verse pair is a valid range.
    ''' </summary>
    Private Sub cboFromVerse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFromVerse.SelectedIndexChanged
        If cboFromBook.SelectedIndex = cboToBook.SelectedIndex Then
            If cboFromChapter.SelectedIndex = cboToChapter.SelectedIndex Then
                If cboFromVerse.SelectedIndex > cboToVerse.SelectedIndex Then cboToVerse.SelectedIndex = cboFromVerse.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the From verse rule: an earlier To verse pulls the From verse back.
    ''' </summary>
    Private Sub cboToVerse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToVerse.SelectedIndexChanged
        If cboFromBook.SelectedIndex = cboToBook.SelectedIndex Then
            If cboFromChapter.SelectedIndex = cboToChapter.SelectedIndex Then
                If cboToVerse.SelectedIndex < cboFromVerse.SelectedIndex Then cboFromVerse.SelectedIndex = cboToVerse.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a passage from the dropdown text, with a display title, and loads it into the active
    ''' cue controller. Any failure shows a message that quotes txtBibleReference instead of
    ''' throwing.
    ''' </summary>
    Private Sub cmdBibleSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleSelect.Click
        Dim BiblePassageSelected As clsBiblePassage
        MySongView.Visible = False
        Cursor = Cursors.WaitCursor
        Try
            BiblePassageSelected = New clsBiblePassage
            With BiblePassageSelected
                .Version = My.Settings.BibleVersion
                ' A stored version of the form "a|b" keeps only the uppercased part after the bar,
                ' so "x|kjv" becomes "KJV".
                If InStr(.Version, "|") > 0 Then .Version = Split(.Version, "|")(1).ToUpper
                .AltLangVersion = My.Settings.BibleAltLangVersion
                ' Alternate-language book names are derived from the book's index through
                ' StandardBookNumberToEnglishBookName, so they follow list position rather than
                ' the displayed name.
                If My.Settings.AltBibleVersionSourceIndex > 0 Then
                    .AltLangFromBook = BibleData.StandardBookNumberToEnglishBookName(cboFromBook.SelectedIndex)
                    .AltLangToBook = BibleData.StandardBookNumberToEnglishBookName(cboToBook.SelectedIndex)
                End If
                .FromBook = cboFromBook.Text
                .ToBook = cboToBook.Text
                .FromChapter = cboFromChapter.Text
                .ToChapter = cboToChapter.Text
                .FromVerse = cboFromVerse.Text
                .ToVerse = cboToVerse.Text
                ' Builds a compact caption that repeats only the parts that differ. John 3:16 to
                ' 3:18 gives "John 3:16-18". John 3:16 to 4:2 gives "John 3:16-4:2". John 21:25 to
                ' Acts 1:3 gives "John 21:25-Acts 1:3".
                .Title = .FromBook & " " & .FromChapter & ":" & .FromVerse & "-"
                .AltLangTitle = .AltLangFromBook & " " & .FromChapter & ":" & .FromVerse & "-"
                If .ToBook <> .FromBook Then .Title = .Title & .ToBook & " " : .AltLangTitle = .AltLangTitle & .AltLangToBook & " "
                If .ToBook <> .FromBook Or .ToChapter <> .FromChapter Then .Title = .Title & .ToChapter.ToString & ":" : .AltLangTitle = .AltLangTitle & .ToChapter.ToString & ":"
                .Title = .Title & .ToVerse.ToString 'BUILD CAPTION
                .AltLangTitle = .AltLangTitle & .ToVerse.ToString
            End With

            ' Notes are cleared before populating so none carry over from the previous item.
            CueControllers(ActiveCueListIndex).MyOpNotes.Clear()
            CueControllers(ActiveCueListIndex).PopulateMyElementsFromBiblePassage(BiblePassageSelected, CreateVJPDTList, CreateVJTransitionsList)
            cmdBibleAddToCue.Enabled = True
            ' Records what the active cue list is showing, and SetFormCaption then reflects it.
            CurrentSelectedItems(ActiveCueListIndex).Type = "Bible"
            CurrentSelectedItems(ActiveCueListIndex).Title = BiblePassageSelected.Title
            SetFormCaption()
        Catch
            Cursor = Cursors.Default
            MsgBox("An error occured finding Bible passage: " & txtBibleReference.Text, MsgBoxStyle.Exclamation, "Bible passage error")
        End Try
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Captures the six dropdowns as displayed text so they can be matched against a newly loaded
    ''' version's lists.
    ''' </summary>
    Private Function BiblePassageFromDropDowns() As clsBiblePassage
        Dim retBiblePassage As clsBiblePassage
        retBiblePassage = New clsBiblePassage
        With retBiblePassage
            .FromBook = cboFromBook.Text
            .FromChapter = cboFromChapter.Text
            .FromVerse = cboFromVerse.Text
            .ToBook = cboToBook.Text
            .ToChapter = cboToChapter.Text
            .ToVerse = cboToVerse.Text
        End With
        Return retBiblePassage
    End Function

    ''' <summary>
    ''' Restores a passage into the dropdowns by matching book names and setting chapters and verses
    ''' by number. It returns True once both book names are found, even if the chapter or verse
    ''' indexes then fail.
    ''' </summary>
    Private Function BibleDropDownsFromPassage(ByVal PassedPassage As clsBiblePassage) As Boolean
        Dim FoundBibleBookFromCbo As Boolean
        Dim BBook As Object
        Dim BBook1 As Object
        BibleDropDownsFromPassage = False
        FoundBibleBookFromCbo = False
        With PassedPassage
            ' Selecting the From book also moves the To book through its change handler, so the To
            ' book is matched and set afterwards.
            For Each BBook In cboFromBook.Items
                If BBook.ToString = .FromBook Then
                    cboFromBook.SelectedItem = BBook
                    FoundBibleBookFromCbo = True
                    Exit For
                End If
            Next
            Try
                ' Processes pending window messages after the book change has triggered its
                ' chapter and verse refills.
                System.Windows.Forms.Application.DoEvents()
            Catch
            End Try
            If FoundBibleBookFromCbo Then
                FoundBibleBookFromCbo = False
                For Each BBook1 In cboToBook.Items
                    If BBook1.ToString = .ToBook Then
                        cboToBook.SelectedItem = BBook1
                        FoundBibleBookFromCbo = True
                        Exit For
                    End If
                Next
                Try
                    System.Windows.Forms.Application.DoEvents()
                Catch
                End Try
                If FoundBibleBookFromCbo Then
                    Try
                        ' The From chapter is set before the From verse because changing a chapter
                        ' refills its verse list and resets it to verse 1. A non-numeric or
                        ' out-of-range value throws and leaves the rest as they are.
                        cboFromChapter.SelectedIndex = CType(.FromChapter, Integer) - 1
                        cboFromVerse.SelectedIndex = CType(.FromVerse, Integer) - 1
                        cboToChapter.SelectedIndex = CType(.ToChapter, Integer) - 1
                        cboToVerse.SelectedIndex = CType(.ToVerse, Integer) - 1
                    Catch
                    End Try
                    BibleDropDownsFromPassage = True
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Empties both paste boxes and hides the paste group and its line-length panel.
    ''' </summary>
    Private Sub cmdBibleCopyPasteClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleCopyPasteClose.Click
        txtBibleCopyPaste.Text = ""
        txtBibleCopyPasteAltLang.Text = ""
        gbBibleCopyPaste.Visible = False
        pnlBibleLineLengthOuter.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the paste area on the primary language tab and gives that textbox focus.
    ''' </summary>
    Private Sub cmdBibleCopyPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleCopyPaste.Click
        pnlBibleLineLengthOuter.Visible = True
        TabBibleCopyPaste.SelectedTab = TabBibleCopyPaste.TabPages("TabPageBiblePrimaryLang")
        gbBibleCopyPaste.Visible = True
        txtBibleCopyPaste.Focus()
    End Sub

    ''' <summary>
    ''' Splits pasted text into a reference line and body, for the primary and optionally the
    ''' alternate language, and hands them to the active cue controller. The text must have the
    ''' reference alone on its first line.
    ''' </summary>
    Private Sub cmdBibleCopyPasteSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleCopyPasteSelect.Click
        Dim ReferenceAndHymnText(), ReferenceAndHymnTextAlt() As String
        ReferenceAndHymnTextAlt = Nothing
        ReferenceAndHymnText = Nothing
        ' Line endings are normalised to CRLF first, so the CRLF-based trimming, splitting and
        ' line counting below work on text pasted from any source.
        txtBibleCopyPaste.Text = CrLfLineEnds(txtBibleCopyPaste.Text)
        txtBibleCopyPasteAltLang.Text = CrLfLineEnds(txtBibleCopyPasteAltLang.Text)
        If txtBibleCopyPaste.Text = "" Then
            MsgBox("Paste bible text into box with the reference (IE: John3:16) on the first line by itself, then click 'Select'.", MsgBoxStyle.Information, "No bible text")
        Else
            ' Drops one leading blank line so the reference ends up as the first line. Text of two
            ' characters or fewer is left untouched.
            If txtBibleCopyPaste.Text.Length > 2 Then If txtBibleCopyPaste.Text.Substring(0, 2) = Constants.vbCrLf Then txtBibleCopyPaste.Text = txtBibleCopyPaste.Text.Substring(2)
            If txtBibleCopyPasteAltLang.Text.Length > 2 Then If txtBibleCopyPasteAltLang.Text.Substring(0, 2) = Constants.vbCrLf Then txtBibleCopyPasteAltLang.Text = txtBibleCopyPasteAltLang.Text.Substring(2)
            cmdBibleAddToCue.Enabled = True
            ' Removes lines that hold only an asterisk.
            txtBibleCopyPaste.Text = Replace(txtBibleCopyPaste.Text, vbCrLf & "*" & vbCrLf, "")

            txtBibleCopyPaste.Text = RemoveAllDelimiters(txtBibleCopyPaste.Text)
            If NumberOfLines(txtBibleCopyPaste.Text, vbCrLf) < 2 Then
                MsgBox("Put the reference (IE: John3:16) on the first line by itself, then the bible text on the next line.", MsgBoxStyle.Information, "Use separate line for reference")
            Else
                ' A limit of 2 keeps everything after the first line together. "John3:16" CRLF
                ' "For God so loved..." gives (0) the reference and (1) the whole body.
                ReferenceAndHymnText = Split(txtBibleCopyPaste.Text, vbCrLf, 2)
            End If
        End If

        ' The alternate text is parsed on its own but is only used when the primary text also
        ' parsed.
        If txtBibleCopyPasteAltLang.Text <> "" Then
            txtBibleCopyPasteAltLang.Text = Replace(txtBibleCopyPasteAltLang.Text, vbCrLf & "*" & vbCrLf, "")
            txtBibleCopyPasteAltLang.Text = RemoveAllDelimiters(txtBibleCopyPasteAltLang.Text)
            If NumberOfLines(txtBibleCopyPasteAltLang.Text, vbCrLf) < 2 Then
                MsgBox("In alternate language textbox: Put the reference (IE: John3:16) on the first line by itself, then the bible text on the next line.", MsgBoxStyle.Information, "Use separate line for reference")
            Else
                ReferenceAndHymnTextAlt = Split(txtBibleCopyPasteAltLang.Text, vbCrLf, 2)
            End If
        End If

        If ReferenceAndHymnText IsNot Nothing Then
            If ReferenceAndHymnTextAlt IsNot Nothing Then
                ' The primary pair is passed as body then reference, while the alternate pair is
                ' passed as reference then body.
                CueControllers(ActiveCueListIndex).PopulateMyElementsFromBibleDragDropText(ReferenceAndHymnText(1), ReferenceAndHymnText(0), ReferenceAndHymnTextAlt(0), ReferenceAndHymnTextAlt(1))
            Else
                CueControllers(ActiveCueListIndex).PopulateMyElementsFromBibleDragDropText(ReferenceAndHymnText(1), ReferenceAndHymnText(0), "", "")
            End If
        End If

        cmdBibleAddToCue.Enabled = True
    End Sub

    Private Sub cmdBibleCopyPasteClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleCopyPasteClear.Click
        txtBibleCopyPaste.Text = ""
        txtBibleCopyPasteAltLang.Text = ""
    End Sub

    ''' <summary>
    ''' Turns the active controller's current verse list into a cue item titled with its reference
    ''' plus the first verse's version, then adds it with position -1.
    ''' </summary>
    Private Sub cmdBibleAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleAddToCue.Click
        Dim CueItem As clsCueItem
        ' A verse list exists only after a passage, paste or search result has been loaded, so an
        ' empty state prompts the user instead.
        If CueControllers(ActiveCueListIndex).CurrentBibleVerseList IsNot Nothing Then
            CueItem = New clsCueItem
            CueItem.PopulateFromVerseList(CueControllers(ActiveCueListIndex).CurrentBibleVerseList, CueControllers(ActiveCueListIndex).CurrentBibleVerseListReference & " " & CueControllers(ActiveCueListIndex).CurrentBibleVerseList.First.Version)
            CueControllers(ActiveCueListIndex).AddCueItem(CueItem, -1)

            SetNotesToCurrentCueItem()
        Else
            MsgBox("Select a bible verse or verses, then try again.", MsgBoxStyle.Information, "No verses selected")
        End If
    End Sub

    Private Sub cmdBibleSearchResultsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBibleSearchResultsClose.Click
        gbBibleSearchResults.Visible = False
    End Sub

    ''' <summary>
    ''' On a single click, previews the clicked search result near the mouse.
    ''' CurrentBibleSearchResults must be in the same order as the listbox, because it is indexed by
    ''' SelectedIndex.
    ''' </summary>
    Private Sub lbBibleSearchResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbBibleSearchResults.Click
        If lbBibleSearchResults.SelectedItems.Count > 0 Then
            Cursor = Cursors.WaitCursor
            Dim Reference As String
            Dim BibleVerse As clsBibleVerse
            Dim BibleVerseList As List(Of clsBibleVerse)
            BibleVerse = New clsBibleVerse
            BibleVerseList = New List(Of clsBibleVerse)
            Reference = lbBibleSearchResults.SelectedItems(0)
            With CurrentBibleSearchResults(lbBibleSearchResults.SelectedIndex)
                BibleVerse.Reference = .Reference
                ' Verse text is wrapped to the projector width for the first Bible display
                ' setting, indented five spaces and padded with blank lines above and below.
                BibleVerse.VerseText = vbCrLf & FitTextToProjectorWidth(.VerseText, BiblePDTS(0), Feed1, "     ", "", -100) & vbCrLf

                BibleVerseList.Add(BibleVerse)
                Reference = CurrentBibleSearchResults(lbBibleSearchResults.SelectedIndex).Reference
                ' Repeated clicks on the hit already shown do nothing, so the preview is only
                ' redrawn for a new reference or when it is hidden.
                If MySongView.CurrentItemTitle <> Reference Or Not MySongView.IsVisible Then
                    With MySongView
                        PreviewMousex = MousePosition.X
                        PreviewMousey = MousePosition.Y
                        Try
                            System.Windows.Forms.Application.DoEvents()
                        Catch
                        End Try
                        ' The preview is offset to the right by a quarter of the listbox width
                        ' from the cursor, and focus is taken back by the form.
                        .PreviewBible(BibleVerseList, MousePosition.X + lbBibleSearchResults.Width / 4, MousePosition.Y, Reference)
                        .IsVisible = True
                        Me.Focus()
                    End With
                    PreviewMousex = MousePosition.X
                    PreviewMousey = MousePosition.Y
                End If
            End With

            BibleVerse = Nothing
            BibleVerseList = Nothing
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' On a double click, loads the selected search hit into the active cue controller as a
    ''' single-verse passage, with From and To set to the same book, chapter and verse.
    ''' </summary>
    Private Sub lbBibleSearchResults_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbBibleSearchResults.DoubleClick
        Dim BibleVerse As clsBibleVerse
        Dim BibleVerseList As List(Of clsBibleVerse)
        Dim tmpBibleVerse As clsBibleVerse
        Dim BiblePassage As clsBiblePassage
        BibleVerse = New clsBibleVerse
        BibleVerseList = New List(Of clsBibleVerse)
        BiblePassage = New clsBiblePassage
        ' A double click on empty space leaves no selection, so nothing is loaded.
        If lbBibleSearchResults.SelectedIndex = -1 Then Exit Sub
        tmpBibleVerse = CurrentBibleSearchResults(lbBibleSearchResults.SelectedIndex)
        With BibleVerse
            .VerseText = tmpBibleVerse.VerseText
            .VerseNumber = tmpBibleVerse.VerseNumber
            .Reference = tmpBibleVerse.Reference
            .Version = tmpBibleVerse.Version
            .VerseNumber = tmpBibleVerse.VerseNumber
            .ChapterNumber = tmpBibleVerse.ChapterNumber
            .BookTitle = tmpBibleVerse.BookTitle
            .BookNumber = tmpBibleVerse.BookNumber
            .AltLangReference = tmpBibleVerse.Reference
            .AltLangVersion = My.Settings.BibleAltLangVersion
            .AltLangBookTitle = tmpBibleVerse.AltLangBookTitle
        End With
        With BiblePassage
            .AltLangFromBook = tmpBibleVerse.AltLangBookTitle
            .AltLangToBook = tmpBibleVerse.AltLangBookTitle
            .AltLangVersion = My.Settings.BibleAltLangVersion
            .AltLangText = tmpBibleVerse.AltLangVerseText
            .FromBook = tmpBibleVerse.BookTitle
            .ToBook = tmpBibleVerse.BookTitle
            .Version = My.Settings.BibleVersion
            ' Same version trimming as for a dropdown selection: only the uppercased part after
            ' "|" is kept.
            If .Version.Contains("|") Then .Version = Split(.Version, "|")(1).ToUpper
            .Text = tmpBibleVerse.VerseText
            .ToVerse = tmpBibleVerse.VerseNumber
            .FromVerse = tmpBibleVerse.VerseNumber
            .ToChapter = tmpBibleVerse.ChapterNumber
            .FromChapter = tmpBibleVerse.ChapterNumber
        End With
        ' The user setting decides whether a blank line separates the reference from the verse
        ' text before it is fitted to the projector width.
        If My.Settings.BibleBlankLineAfterReference Then
            BibleVerse.VerseText = FitTextToProjectorWidth(BibleVerse.Reference & vbCrLf & vbCrLf & BibleVerse.VerseText, BiblePDTS(0), Feed1, "", "", -100)
        Else
            BibleVerse.VerseText = FitTextToProjectorWidth(BibleVerse.Reference & vbCrLf & BibleVerse.VerseText, BiblePDTS(0), Feed1, "", "", -100)
        End If
        BibleVerseList.Add(BibleVerse)
        CueControllers(ActiveCueListIndex).PopulateMyElementsFromBiblePassage(BiblePassage, CreateVJPDTList, CreateVJTransitionsList)
        cmdBibleAddToCue.Enabled = True

    End Sub


End Class
